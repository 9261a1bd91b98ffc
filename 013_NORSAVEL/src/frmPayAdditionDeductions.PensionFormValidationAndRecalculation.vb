' Recalculates pensionable pay and the employee pension total from the form's controls and the pay
' object, checks and rebuilds the pay pension fund list, fills in an hourly pay addition, and sets
' the holiday-unit label and the deduction control states. RefreshPension calls
' RecalcuatePensionablePay and then RecalculateTotalPension, which reads the stored
' PensionablePay. PensionFormValidation rebuilds mcolPayPensionFunds and then hands it to
' RemoveNonePayPensions, which clears the main, additional and AE populated flags for any entry it
' drops. Every method shares one error pattern: it raises the error again and swaps a "NORSAVEL"
' source for its own name.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports TelreNia1718
Imports DORVAVO
Imports EvlaLio


Partial Friend Class frmPayAdditionDeductions

    Inherits System.Windows.Forms.Form

#Region "Constants"

#End Region

#Region "Declarations"

#End Region

#Region "Controls"

#End Region

    ''' <summary>
    ''' Adds up to four employee pension contributions into the function's own return variable: rows
    ''' 0 and 1 of the employee value array, the AE fund and the AVC. A blank box is skipped. A
    ''' checked percentage box makes the entry PensionablePay × value / 100; otherwise the text is
    ''' taken as a cash amount. Each part goes through FormatString with the currency format before
    ''' it is added, so each is rounded on its own. Example: PensionablePay 2000 with 5% in row 0
    ''' and 20 cash in row 1 gives 100 + 20 = 120.
    ''' </summary>
    Private Function RecalculateTotalPension() As Double

        'DESCRIPTION:   This function recaclulates the employee pension deduction value

        On Error GoTo ErrLabel

        Dim lintCounter As Integer
        Dim ldblPensionValue As Double

        For lintCounter = 0 To 1 Step 1
            If Not (txtEmployeeValue(CShort(lintCounter)).Text = vbNullString) Then
                ' Non-numeric text in a filled box makes CDbl fail, which jumps to ErrLabel and
                ' passes the error on to the caller.
                If chkEmployeePercentage(CShort(lintCounter)).CheckState = CheckState.Checked Then
                    'employee pension value is a percentage of pensionablePay
                    ldblPensionValue = FormatString((mObjPay.PensionablePay * CDbl(txtEmployeeValue(CShort(lintCounter)).Text)) / 100, mstr_CURRENCY_FORMAT)
                    RecalculateTotalPension += ldblPensionValue
                Else
                    RecalculateTotalPension += FormatString(txtEmployeeValue(CShort(lintCounter)).Text, mstr_CURRENCY_FORMAT)

                End If
            End If

        Next
        'AE fund pension value (PPP-249)
        If Not (txtAEEmployeeValue.Text = vbNullString) Then
            ' The AE fund box uses the same percentage-or-cash rule as the loop above, with its
            ' own checkbox.
            If chkAEEmployeePercentage.CheckState = CheckState.Checked Then
                'employee pension value is a percentage of pensionablePay
                ldblPensionValue = FormatString((mObjPay.PensionablePay * CDbl(txtAEEmployeeValue.Text)) / 100, mstr_CURRENCY_FORMAT)
                RecalculateTotalPension += ldblPensionValue
            Else
                RecalculateTotalPension += FormatString(txtAEEmployeeValue.Text, mstr_CURRENCY_FORMAT)

            End If
        End If

        'EE AVC pension value
        If Not (txtEmployeeAVCValue.Text = vbNullString) Then
            ' The AVC box follows the same rule, using chkEeAVCPercentage to choose between
            ' percentage and cash.
            If chkEeAVCPercentage.CheckState = CheckState.Checked Then
                'employee pension value is a percentage of pensionablePay
                ldblPensionValue = FormatString((mObjPay.PensionablePay * CDbl(txtEmployeeAVCValue.Text)) / 100, mstr_CURRENCY_FORMAT)
                RecalculateTotalPension += ldblPensionValue
            Else
                RecalculateTotalPension += FormatString(txtEmployeeAVCValue.Text, mstr_CURRENCY_FORMAT)

            End If
        End If

        ' Leaving here keeps the successful path from running into the handler code below.
        Exit Function

ErrLabel:
        ' A source of "NORSAVEL" is replaced by this method's name so the reported source points
        ' here. A source set deeper down is kept as it is. UCase makes the match case-insensitive.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.RecalculateTotalPension"
        End If
        ' Raising the error again with its number and description means the caller sees the
        ' failure rather than a partial total.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Starts from BasicPay + SSP + SMP. It then adds each pay addition and subtracts each pay
    ''' deduction whose company record, matched by FKAdditionDeduction against PKAdditionDeduction,
    ''' has Pension set. Entries with no matching record, or with Pension off, leave the sum
    ''' unchanged. Example: basic 1500, SSP 100, SMP 0, one pensionable addition of 200 and one
    ''' pensionable deduction of 50 give 1750.
    ''' </summary>
    Private Function RecalcuatePensionablePay() As Double

        'DESCRIPTION:   This function recaclulates pensionablePay for an employee
        '               whenever an addition/deduction or the Pay details are recalculated.

        On Error GoTo ErrLabel

        Dim lintCompCounter As Integer
        Dim lobjClsCompAdditionDeductions As clsAdditionDeduction
        Dim lobjClsPayAdditionDeductions As clsPayAdditionDeduction


        RecalcuatePensionablePay = mObjPay.BasicPay + mObjPay.SSP + mObjPay.SMP

        For Each lobjClsPayAdditionDeductions In mcolPayAdditions.CollectionObj
            lintCompCounter = lobjClsPayAdditionDeductions.FKAdditionDeduction
            For Each lobjClsCompAdditionDeductions In mcolCompanyAdditions.CollectionObj
                If (lobjClsCompAdditionDeductions.PKAdditionDeduction = lintCompCounter) Then
                    If (lobjClsCompAdditionDeductions.Pension = True) Then
                        RecalcuatePensionablePay = RecalcuatePensionablePay + lobjClsPayAdditionDeductions.Amount
                        ' Scanning stops once a pensionable match has been counted, so each pay
                        ' entry is counted at most once even if the key repeats; a match without
                        ' Pension keeps scanning.
                        Exit For
                    End If
                End If
            Next
        Next

        ' Deductions use the same key lookup as additions but lower the total instead of raising
        ' it.
        For Each lobjClsPayAdditionDeductions In mcolPayDeductions.CollectionObj
            lintCompCounter = lobjClsPayAdditionDeductions.FKAdditionDeduction
            For Each lobjClsCompAdditionDeductions In mcolCompanyAdditions.CollectionObj
                If lobjClsCompAdditionDeductions.PKAdditionDeduction = lintCompCounter Then
                    If (lobjClsCompAdditionDeductions.Pension = True) Then
                        RecalcuatePensionablePay = RecalcuatePensionablePay - lobjClsPayAdditionDeductions.Amount
                        Exit For
                    End If
                End If
            Next
        Next

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.RecalcuatePensionablePay"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' The order matters. PensionablePay must be stored on mObjPay first, because
    ''' RecalculateTotalPension reads it from there for percentage entries. Returns True when both
    ''' steps finish; failures are raised, not returned as False.
    ''' </summary>
    Private Function RefreshPension() As Boolean

        On Error GoTo ErrLabel

        mObjPay.PensionablePay = RecalcuatePensionablePay()
        txtPension.Text = FormatString(RecalculateTotalPension(), mstr_CURRENCY_FORMAT)
        ' PensionDeductions is read back from the formatted text so the stored deduction equals
        ' what the box shows.
        mObjPay.PensionDeductions = CDbl(txtPension.Text)

        RefreshPension = True

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.RefreshPension"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Fills an hourly addition's hours, rate and amount from the hours, rate and factor boxes. The
    ''' rate is kept to four decimals and the amount to two. Example: 10 hours, rate 12.5 and factor
    ''' 1.5 give Rate 18.7500 and Amount 187.50.
    ''' </summary>
    Private Function PopulateHourlyPayAddition(ByRef robjPayAddition As clsPayAdditionDeduction) As Double

        'DESCRIPTION:   This function populates the pay addition object. The mode will
        '               always be an update mode.

        On Error GoTo ErrLabel

        With robjPayAddition

            ' A blank hours box counts as zero hours.
            If (txtAdditionAmount.Text = vbNullString) Then
                .NumberOfHours = CDbl("0.00")
            Else
                .NumberOfHours = FormatString(txtAdditionAmount.Text, mstr_CURRENCY_FORMAT)
            End If
            ' Outside QPay mode, a blank rate or factor gives a zero rate. In QPay mode, a blank
            ' rate falls back to CalculatePayRate for the pay frequency times the factor; a blank
            ' factor there cannot be converted and raises an error.
            If gobjGlobalData.CurrentEmployee.QPayMode = False Then

                If (Trim(txtAdditionRateHours.Text) = vbNullString Or Trim(txtAdditionRateFactor.Text) = vbNullString) Then
                    .Rate = CDbl(0)
                Else
                    .Rate = FormatString((CDbl(txtAdditionRateFactor.Text) * CDbl(txtAdditionRateHours.Text)), "###################0.0000")
                End If
            Else
                If Trim(txtAdditionRateHours.Text) = vbNullString Then
                    .Rate = FormatString((CalculatePayRate(mObjPay.FKLUPayFrequency) * CDbl(txtAdditionRateFactor.Text)), "###################0.0000")
                Else
                    .Rate = FormatString((CDbl(txtAdditionRateHours.Text) * CDbl(txtAdditionRateFactor.Text)), "###################0.0000")
                End If
            End If
            ' When the rate box is tagged strVAR, its own text is also kept as OriginalRateForVar,
            ' to four decimals.
            If txtAdditionRateHours.Tag = strVAR Then
                .OriginalRateForVar = FormatString(txtAdditionRateHours.Text, "###################0.0000")
            End If
            .Rate = FormatString(.Rate, "###################0.0000")
            ' The amount is hours times rate. Against the basic-pay marker, the rate is rebuilt
            ' from mdblPayRate times the factor, rounded to four decimals. A blank rate box gives
            ' a zero amount, and blank hours count as 0.
            If (txtAdditionRateHours.Text = mstr_BASIC_PAY_RATE) Then
                .Amount = FormatString(CDbl(IIf(txtAdditionAmount.Text = vbNullString, "0", txtAdditionAmount.Text)) * FormatString(mdblPayRate * CDbl(txtAdditionRateFactor.Text), "###################0.0000"), mstr_CURRENCY_FORMAT)
            ElseIf Not (txtAdditionRateHours.Text = vbNullString) Then
                .Amount = FormatString(CDbl(IIf(txtAdditionAmount.Text = vbNullString, "0", txtAdditionAmount.Text)) * .Rate, mstr_CURRENCY_FORMAT)
            Else

                .Amount = CDbl("0.00")
            End If
            ' This final rounding to two decimals applies to the result of every branch above.
            .Amount = System.Math.Round(.Amount, 2)

        End With

        PopulateHourlyPayAddition = True

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.populateHourlyPayAddition"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    ''' <summary>
    ''' Checks that the scheme types pair correctly, rebuilds mcolPayPensionFunds from the main,
    ''' additional and AE controls, drops entries left at "(None)" and then rejects negative
    ''' percentages. Any failure shows a warning and returns False at once; changes made to the
    ''' collection before that point stay in place. Returns True only when every check passes.
    ''' </summary>
    Private Function PensionFormValidation() As Boolean

        On Error GoTo ErrLabel

        Dim lintCounter As Integer
        Dim lstrWarningMessage As String

        Dim lobjClsPayPensionFund As clsPayPensionFund

        PensionFormValidation = True

        'rule 1
        Select Case LeftString(cboSchemeType.Item(0).Text, 1)
            Case "H", "I"
                If Not LeftString(cboSchemeType.Item(1).Text, 1) = "H" Xor Not LeftString(cboSchemeType.Item(1).Text, 1) = "I" Xor Not cboSchemeType.Item(1).Text = "(None)" Then
                    lstrWarningMessage = "Additional pension must be of type H or I"
                    DisplayWarningMessage(lstrWarningMessage)
                    PensionFormValidation = False
                    Exit Function
                End If
        End Select

        Select Case LeftString(cboSchemeType.Item(1).Text, 1)
            Case "F", "G"
                ' An additional type starting with F or G is refused when no main scheme type is
                ' chosen.
                If cboSchemeType.Item(0).Text = "(None)" Then
                    lstrWarningMessage = "Pension type " & cboSchemeType.Item(1).Text & " must have a main pension"
                    DisplayWarningMessage(lstrWarningMessage)
                    PensionFormValidation = False
                    Exit Function
                End If
        End Select
        'End rule 1

        mcolPayPensionFunds.Clear()

        ' The main pension counts as filled unless the first fund name box shows "(None)".
        If cboFundName.Item(0).Text = "(None)" And cboFundName.Item(0).Text = "(None)" Then
            mblnMainPensionPopulated = False
        Else
            mblnMainPensionPopulated = True
        End If

        ' The additional pension counts as filled unless the second scheme type box shows
        ' "(None)".
        If cboSchemeType.Item(1).Text = "(None)" And cboSchemeType.Item(1).Text = "(None)" Then
            mblnAdditionalPensionPopulated = False
        Else
            mblnAdditionalPensionPopulated = True
        End If
        'AE fund (PPP-249)
        If cboAEFundName.Text = "(None)" Then
            mblnAEPensionPopulated = False
        Else
            mblnAEPensionPopulated = True
        End If

        For Each lobjClsPayPensionFund In mcolPayPensionFunds.CollectionObj
            If lobjClsPayPensionFund.MainPension And mblnMainPensionPopulated And lobjClsPayPensionFund.AEPension = False Then

                ModificationModePension = qgModificationModeEnum.qgModificationModeUpdate
                If ValidatePensionControls(True) Then
                    PopulatePensionFundCollection(True, lobjClsPayPensionFund, False)
                Else
                    PensionFormValidation = False
                    Exit Function
                End If

            End If

            If lobjClsPayPensionFund.MainPension = False And mblnAdditionalPensionPopulated And lobjClsPayPensionFund.AEPension = False Then
                ModificationModePension = qgModificationModeEnum.qgModificationModeUpdate
                If ValidatePensionControls(False) Then
                    PopulatePensionFundCollection(False, lobjClsPayPensionFund, False)
                Else
                    PensionFormValidation = False
                    Exit Function
                End If
            End If
            'AE fund
            If mblnAEPensionPopulated And lobjClsPayPensionFund.AEPension Then
                ModificationModeAEPension = qgModificationModeEnum.qgModificationModeUpdate
                If ValidateAEPensionControls() Then
                    PopulatePensionFundCollection(False, lobjClsPayPensionFund, True)
                Else
                    PensionFormValidation = False
                    Exit Function
                End If
            End If
        Next

        'insert pension fund if required
        If mblnMainPensionPopulated Then
            ' Each filled slot is validated, switched to insert mode and appended as a new blank
            ' entry. The new entry is then filled through Item(Count), the last position in the
            ' collection.
            If ValidatePensionControls(True) Then
                ModificationModePension = qgModificationModeEnum.qgModificationModeInsert
                mcolPayPensionFunds.Add("")
                If PopulatePensionFundCollection(True, mcolPayPensionFunds.Item(mcolPayPensionFunds.Count), False) Then
                    mblnMainPensionPopulated = True
                End If

            Else
                PensionFormValidation = False
                Exit Function

            End If
        End If

        ' The additional slot follows the same steps, so added entries sit after the main one and
        ' before the AE one.
        If mblnAdditionalPensionPopulated Then
            If ValidatePensionControls(False) Then
                'insert pension fund if required
                ModificationModePension = qgModificationModeEnum.qgModificationModeInsert
                mcolPayPensionFunds.Add("")
                If PopulatePensionFundCollection(False, mcolPayPensionFunds.Item(mcolPayPensionFunds.Count), False) Then
                    mblnAdditionalPensionPopulated = True
                End If
            Else
                PensionFormValidation = False
                Exit Function
            End If
        End If
        'AE fund
        If mblnAEPensionPopulated Then
            ' AE validation and insertion use their own modification mode,
            ' ModificationModeAEPension, separate from the main and additional mode.
            If ValidateAEPensionControls() Then
                ModificationModeAEPension = qgModificationModeEnum.qgModificationModeInsert
                mcolPayPensionFunds.Add("")
                If PopulatePensionFundCollection(False, mcolPayPensionFunds.Item(mcolPayPensionFunds.Count), True) Then
                    mblnAEPensionPopulated = True
                End If
            Else
                PensionFormValidation = False
                Exit Function
            End If
        End If


        ' Removes entries whose scheme type is "(None)" or whose keys are -1, and clears the
        ' matching populated flags through the ByRef arguments.
        RemoveNonePayPensions(mcolPayPensionFunds, mblnMainPensionPopulated, mblnAdditionalPensionPopulated, mblnAEPensionPopulated)

        ' A checked percentage holding a negative number blocks the save. Non-numeric text passes
        ' this check untouched and only fails later, where it is converted.
        For lintCounter = 0 To 1

            If chkEmployeePercentage(CType(lintCounter, Short)).CheckState = System.Windows.Forms.CheckState.Checked Then
                If IsNumericNet(txtEmployeeValue.Item(CType(lintCounter, Short)).Text) Then
                    If CDbl(txtEmployeeValue.Item(CType(lintCounter, Short)).Text) < 0 Then
                        If lintCounter = 0 Then
                            lstrWarningMessage = "Negative Employee Pension Deduction Percentage."
                        Else
                            lstrWarningMessage = "Negative Additional Employee Pension Deduction Percentage."
                        End If

                        DisplayWarningMessage(lstrWarningMessage)
                        PensionFormValidation = False
                        Exit Function
                    End If
                End If

            End If
            If chkEmployeePercentage(CType(lintCounter, Short)).CheckState = System.Windows.Forms.CheckState.Checked Then
                If IsNumericNet(txtEmployeeValue.Item(CType(lintCounter, Short)).Text) Then
                    If CDbl(txtEmployeeValue.Item(CType(lintCounter, Short)).Text) < 0 Then
                        If lintCounter = 0 Then
                            lstrWarningMessage = "Negative Employer Pension Deduction Percentage."
                        Else
                            lstrWarningMessage = "Negative Additional Employer Pension Deduction Percentage."
                        End If
                        lstrWarningMessage = "Negative Employer Pension Deduction Percentage."
                        DisplayWarningMessage(lstrWarningMessage)
                        PensionFormValidation = False
                        Exit Function
                    End If
                End If
            End If

        Next
        'AE fund
        If chkAEEmployeePercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' The AE and AVC percentages get the same negative-value check, each guarded by its
            ' own checkbox.
            If IsNumericNet(txtAEEmployeeValue.Text) Then
                If CDbl(txtAEEmployeeValue.Text) < 0 Then
                    lstrWarningMessage = "Negative AE Employee Pension Deduction Percentage."
                    DisplayWarningMessage(lstrWarningMessage)
                    PensionFormValidation = False
                    Exit Function
                End If
            End If
        End If
        'EE AVC Pension
        If chkEeAVCPercentage.CheckState = System.Windows.Forms.CheckState.Checked Then
            If IsNumericNet(txtEmployeeAVCValue.Text) Then
                If CDbl(txtEmployeeAVCValue.Text) < 0 Then
                    lstrWarningMessage = "Negative AE Employee AVC Pension Deduction Percentage."
                    DisplayWarningMessage(lstrWarningMessage)
                    PensionFormValidation = False
                    Exit Function
                End If
            End If
        End If

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.PensionFormValidation"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Drops pay pension entries that carry no real scheme. If every fund and scheme box shows
    ''' "(None)", the whole collection is emptied. Otherwise the lookup key of the "(None)" scheme
    ''' type is found. Each entry with that key, or with -1 as its fund or scheme key, is removed,
    ''' and the flag for its kind (main, AE or additional) is set to False. Returns True only if
    ''' something was removed.
    ''' </summary>
    Private Function RemoveNonePayPensions(ByRef rcolPayPensionFunds As clsPayPensionFunds, ByRef rblnMainPensionPopulated As Boolean, ByRef rblnAdditionalPensionPopulated As Boolean, ByRef rblnAEPensionPopulated As Boolean) As Boolean


        'description   : This method goes thorugh the pay pension fund collection and removes the
        '                pension funds whose Lupension is "(none)"

        On Error GoTo ErrLabel

        Dim lobjPayPensionFund As clsPayPensionFund
        Dim lobjclsPensionSchemeTypes As clsLUPensionSchemeTypes
        Dim lobjclsLUPensionSchemeTypes As clsLUPensionSchemeTypes
        Dim intCounter As Integer
        Dim lintSchemeTypeReference As Integer
        Dim lblnReturn As Boolean

        If cboFundName.Item(0).Text = "(None)" And cboFundName.Item(1).Text = "(None)" And cboSchemeType.Item(0).Text = "(None)" And cboSchemeType.Item(1).Text = "(None)" And cboAEFundName.Text = "(None)" Then
            rcolPayPensionFunds.Clear()
        Else
            lobjclsLUPensionSchemeTypes = New clsLUPensionSchemeTypes
            lobjclsPensionSchemeTypes = New clsLUPensionSchemeTypes

            ' Loads the scheme type lookup records so the key of the "(None)" row can be found on
            ' the next line.
            SelectLUPensionSchemeTypeRecords(lobjclsPensionSchemeTypes, lobjclsLUPensionSchemeTypes)

            IdentifyLUPensionSchemeRecord("(None)", lobjclsPensionSchemeTypes, lintSchemeTypeReference)

            For Each lobjPayPensionFund In rcolPayPensionFunds.CollectionObj
                With lobjPayPensionFund
                    ' intCounter holds the current entry's 1-based position, which Remove needs.
                    intCounter = intCounter + 1
                    If .FKLUPensionSchemeType = lintSchemeTypeReference Or .FKPensionFund = -1 Or .FKLUPensionSchemeType = -1 Then
                        If .MainPension Then
                            rblnMainPensionPopulated = False
                        Else
                            'AE Fund (PPP-249)
                            If .AEPension = True Then
                                rblnAEPensionPopulated = False
                            Else
                                rblnAdditionalPensionPopulated = False
                            End If
                        End If

                        ' The position is clamped to the last index so Remove is never given a
                        ' position past the end.
                        If intCounter > rcolPayPensionFunds.Count Then
                            intCounter = rcolPayPensionFunds.Count
                        End If

                        rcolPayPensionFunds.Remove(intCounter)
                        ' Stepping back after a removal keeps positions aligned. Removing position
                        ' 1 resets the counter to 0, so the entry that moved into position 1 is
                        ' counted as 1 again.
                        intCounter = intCounter - 1
                        lblnReturn = True
                    End If
                End With
            Next lobjPayPensionFund
        End If

        RemoveNonePayPensions = lblnReturn

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.RemoveNonePayPensions"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Sets the holiday unit label from HolidayHours: hours when it is set, days when it is not.
    ''' The singular form appears only when the box holds exactly 1, so 0, 2 or 0.5 give the plural,
    ''' and an empty box also gives the plural. Non-numeric text makes CDbl raise an error.
    ''' </summary>
    Private Function SetHolidayHoursDaysCaption() As Boolean

        On Error GoTo ErrLabel

        If Len(txtHolidayTaken.Text) > 0 Then
            If mObjPay.HolidayHours Then
                If CDbl(txtHolidayTaken.Text) = 1 Then
                    lblHolidayHoursDays.Text = "Hour"
                Else
                    lblHolidayHoursDays.Text = "Hours"
                End If
            Else
                If CDbl(txtHolidayTaken.Text) = 1 Then
                    lblHolidayHoursDays.Text = "Day"
                Else
                    lblHolidayHoursDays.Text = "Days"
                End If
            End If
        Else
            If mObjPay.HolidayHours Then
                lblHolidayHoursDays.Text = "Hours"
            Else
                lblHolidayHoursDays.Text = "Days"
            End If

        End If

        SetHolidayHoursDaysCaption = True

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.SetHolidayHoursDaysCaption"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Always leaves the deduction amount box editable. The description combo changes only when
    ''' deductions exist and a list row has focus. It becomes display-only if that deduction carries
    ''' a brought-forward loan amount or loan deduction above zero, and editable otherwise. With no
    ''' focused row it keeps its previous state.
    ''' </summary>
    Private Function EnableDecrementingDeductionControls() As Boolean

        'DESCRIPTION:   This function disables the deduction controls and what is more, if the
        '               deduction item selected originated from the Last pay details, all the
        '               deduction items will remain disabled.

        On Error GoTo ErrLabel

        ShowControlColourTextBox(txtDeductionAmount, qgControlTypeEnum.qgControlTypeEdit)

        If mcolPayDeductions.Count > 0 Then
            If Not lvwDeduction.FocusedItem Is Nothing Then

                ' ListView indexes start at 0 and the deduction collection at 1, hence the +1 to
                ' reach the matching deduction.
                If mcolPayDeductions.Item(lvwDeduction.FocusedItem.Index + 1).BFLoanAmount > 0 Or mcolPayDeductions.Item(lvwDeduction.FocusedItem.Index + 1).BFLoanDeduction > 0 Then
                    ShowControlColourcbo(cboDeductionDescription, qgControlTypeEnum.qgControlTypedisplay)
                    ShowControlColourTextBox(txtDeductionAmount, qgControlTypeEnum.qgControlTypeEdit)

                Else
                    ShowControlColourcbo(cboDeductionDescription, qgControlTypeEnum.qgControlTypeEdit)
                    ShowControlColourTextBox(txtDeductionAmount, qgControlTypeEnum.qgControlTypeEdit)

                End If
            End If
        End If

        EnableDecrementingDeductionControls = True

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPayAdditionDeduction.EnableDecrementingDeductionControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Class
