' Code-behind for the pay additions/deductions form. It loads the form's lookup collections and
' the pay summary fields, fills the description combos, clears a tab's controls for a new entry,
' and recalculates the addition and deduction totals. Most routines read the shared gobjGlobalData
' (current company and employee) and the form's mObjPay record, and fetch data through
' gobjVELRERIX. RefreshAdditions writes txtTotalPayments and RefreshDeductions adds to it, so
' additions should be refreshed first. The date helpers overlap a tax credit's dates with a pay
' period taken from the company's week or month table.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ValidDigit returns 0 for a rejected key, and marking the event Handled stops that character
    ''' reaching the box; any other code it returns replaces the typed character.
    ''' </summary>
    Private Sub txtDeductionAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDeductionAmount.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, True, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reformats the amount to two decimal places when focus leaves; Cancel is read and written
    ''' back unchanged, so this never blocks leaving the box.
    ''' </summary>
    Private Sub txtDeductionAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeductionAmount.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        modGeneric.FormatNumber_Renamed(txtDeductionAmount, 2)
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Sets the form-wide Dirty flag and the deduction-specific flag, so any edit to the amount
    ''' marks both as changed.
    ''' </summary>
    Private Sub txtDeductionAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeductionAmount.TextChanged
        Dirty = True
        DirtyDeduction = True
    End Sub

    ''' <summary>
    ''' On entry, hands the box to modGeneric.SelectText so its contents are selected for retyping.
    ''' </summary>
    Private Sub txtDeductionAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDeductionAmount.Enter
        modGeneric.SelectText(txtDeductionAmount, 0)
    End Sub
    Private Sub txtDeductionInterest_Change()
        DirtyDeduction = True
    End Sub

    ''' <summary>
    ''' Fills the read-only pay summary boxes from mObjPay. Numeric values are formatted and
    ''' non-numeric values are shown as they are. Any runtime error is re-raised to the caller with
    ''' this function's name as its source.
    ''' </summary>
    Private Function PopulatePayDetails() As Boolean

        On Error GoTo LocalErr

        ' Set up front; the only other way out is the re-raise in the error handler, so a
        ' completed call always returns True.
        PopulatePayDetails = True
        ' The tax year is read from the main MDI window's tax-year combo, which must be open when
        ' this runs.
        Dim objMDI As frmMDI = CType(System.Windows.Forms.Application.OpenForms("frmMDI"), frmMDI)

        ' In QPayMode the basic pay comes from the pay record; otherwise it is copied from the
        ' main form's basic pay box, formatted the same way.
        If gobjGlobalData.CurrentEmployee.QPayMode Then
            txtBasicPay.Text = FormatString(mObjPay.BasicPay, mstr_CURRENCY_FORMAT)
        Else
            txtBasicPay.Text = FormatString(frmMain.txtBasicPay.Text, mstr_CURRENCY_FORMAT)
        End If
        txtPension.Text = FormatString(mObjPay.PensionDeductions, mstr_CURRENCY_FORMAT)
        ' Each statutory pay field is formatted as "0.00" only when numeric; a non-numeric value
        ' such as an empty string is copied across unformatted rather than being passed to CDbl.
        If IsNumeric(mObjPay.SAP) Then
            txtSAPTotal.Text = FormatString(mObjPay.SAP, "0.00")
        Else
            txtSAPTotal.Text = mObjPay.SAP
        End If
        If IsNumeric(mObjPay.SMP) Then
            txtSMPTotal.Text = FormatString(mObjPay.SMP, "0.00")
        Else
            txtSMPTotal.Text = mObjPay.SMP
        End If
        ' VB And evaluates both sides, so the first four characters of the tax-year text must
        ' convert to a number even in QPayMode. Example: outside QPayMode, "2010/11" gives 2010 <
        ' 2011 and shows SPP; "2011/12", or any year in QPayMode, shows OSPP.
        If Not gobjGlobalData.CurrentEmployee.QPayMode And CDbl(LeftString(objMDI.cboTaxYear.Text, 4)) < 2011 Then
            If IsNumeric(mObjPay.SPP) Then
                txtSPPTotal.Text = FormatString(mObjPay.SPP, "0.00")
            Else
                txtSPPTotal.Text = mObjPay.SPP
            End If
        Else
            If IsNumeric(mObjPay.OSPP) Then
                txtSPPTotal.Text = FormatString(mObjPay.OSPP, "0.00")
            Else
                txtSPPTotal.Text = mObjPay.OSPP
            End If
        End If

        If IsNumeric(mObjPay.SSP) Then
            txtSSPTotal.Text = FormatString(mObjPay.SSP, "0.00")
        Else
            txtSSPTotal.Text = mObjPay.SSP
        End If

        If IsNumeric(mObjPay.SharedPL) Then
            txtShPPTotal.Text = FormatString(mObjPay.SharedPL, "0.00")
        Else
            txtShPPTotal.Text = mObjPay.SharedPL
        End If

        If IsNumeric(mObjPay.SSPDays) Then
            txtSSPDays.Text = FormatString(mObjPay.SSPDays, "0.00")
        Else
            txtSSPDays.Text = mObjPay.SSPDays
        End If

        Exit Function
LocalErr:
        ' Only errors whose source is the generic project name get this function's name; errors
        ' that already carry a more specific source pass through unchanged. Raise then sends the
        ' error on to the caller.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulatePayDetails"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Loads the current company's additions into mcolCompanyAdditions and returns the data layer's
    ''' status. If the select raises, control jumps to LocalErr before the field is touched, so the
    ''' field keeps its previous collection.
    ''' </summary>
    Private Function SetCompanyAdditionsCollection()
        On Error GoTo LocalErr

        Dim objTempAdditionDeductions As VELRERIX.clsAdditionDeductions

        objTempAdditionDeductions = New VELRERIX.clsAdditionDeductions

        SetCompanyAdditionsCollection = gobjVELRERIX.TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objTempAdditionDeductions)

        mcolCompanyAdditions = Nothing
        mcolCompanyAdditions = New VELRERIX.clsAdditionDeductions
        ' The field ends up referring to the filled temporary collection; the fresh collection
        ' created on the line above is replaced at once.
        mcolCompanyAdditions = objTempAdditionDeductions

        Exit Function
LocalErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.SetCompanyAdditionsCollection"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Loads every pension scheme type row into mcolLUPensionSchemeTypes, using the same
    ''' fill-then-assign pattern. The field is only replaced when the select returns without
    ''' raising.
    ''' </summary>
    Private Function SetPensionSchemeTypeCollection()

        On Error GoTo LocalErr

        Dim objPenionSchemeTypeTemp As VELRERIX.clsLUPensionSchemeTypes

        objPenionSchemeTypeTemp = New VELRERIX.clsLUPensionSchemeTypes

        SetPensionSchemeTypeCollection = gobjVELRERIX.TorteTecSelectEntities("LUPensionSchemeType", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionAll, objPenionSchemeTypeTemp, Nothing, Nothing)
        mcolLUPensionSchemeTypes = Nothing
        mcolLUPensionSchemeTypes = New VELRERIX.clsLUPensionSchemeTypes
        mcolLUPensionSchemeTypes = objPenionSchemeTypeTemp

        ' Clearing the local reference leaves the collection held by the form field alone.
        objPenionSchemeTypeTemp = Nothing
        Exit Function
LocalErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.SetPensionSchemeTypeCollection"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the current company's pension funds into mcolPensionFunds and returns the select's
    ''' status. The field is replaced only after the fetch completes.
    ''' </summary>
    Private Function SetPensionFundCollection()
        On Error GoTo LocalErr

        Dim objPenionFundTemp As VELRERIX.clsPensionFunds

        objPenionFundTemp = New VELRERIX.clsPensionFunds

        SetPensionFundCollection = gobjVELRERIX.TorteTecSelectPensionFundsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objPenionFundTemp)

        mcolPensionFunds = Nothing
        mcolPensionFunds = New VELRERIX.clsPensionFunds
        mcolPensionFunds = objPenionFundTemp

        objPenionFundTemp = Nothing
        Exit Function
LocalErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.SetPensionFundCollection"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Deduction counterpart of SetCompanyAdditionsCollection. It fills mcolCompanyDeductions for
    ''' the current company and returns the select's status.
    ''' </summary>
    Private Function SetCompanyDeductionsCollection()
        On Error GoTo LocalErr

        Dim objTempAdditionDeductions As VELRERIX.clsAdditionDeductions

        objTempAdditionDeductions = New VELRERIX.clsAdditionDeductions

        SetCompanyDeductionsCollection = gobjVELRERIX.TorteTecSelectDeductionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objTempAdditionDeductions)

        mcolCompanyDeductions = Nothing
        mcolCompanyDeductions = New VELRERIX.clsAdditionDeductions
        mcolCompanyDeductions = objTempAdditionDeductions

        Exit Function
LocalErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.SetCompanyDeductionsCollection"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Fills a combo for the chosen entity. Company lists are fetched fresh from the data layer.
    ''' Pay lists are rebuilt by looking up each pay line's AdditionDeduction record. Absences get a
    ''' fixed list. The return is the status of the last data-layer call made, so it stays False for
    ''' the absence list or an empty pay list.
    ''' </summary>
    Private Function PopulateCombos(ByVal vlngEntity As qgCboEntityEnum, ByRef rctlCombo As ComboBox)
        On Error GoTo LocalErr

        Dim OurReturnStatus As Boolean
        Dim objTemp As VELRERIX.clsAdditionDeductions
        Dim objTemp2 As VELRERIX.clsAdditionDeductions
        Dim objAddition As VELRERIX.clsAdditionDeduction
        Dim objDeduction As VELRERIX.clsAdditionDeduction
        Dim objAdditionDeductionTemp As VELRERIX.clsAdditionDeduction
        Dim objtstAdditionDeduction As VELRERIX.clsAdditionDeductions
        Dim objtstDeductionDeduction As VELRERIX.clsAdditionDeductions

        Dim lngCount As Integer
        Dim strTable As String

        ' The caller's cursor is saved here and restored only on the normal exit path.
        Dim OurCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'The collection passed in should be one of the collections returned
        'by those private functions above
        objTemp = New VELRERIX.clsAdditionDeductions
        objTemp2 = New VELRERIX.clsAdditionDeductions

        Select Case vlngEntity
            Case qgCboEntityEnum.qgCompanyAddition
                'Additions Combo
                strTable = "Additions"
                objTemp = New VELRERIX.clsAdditionDeductions
                OurReturnStatus = gobjVELRERIX.TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objTemp)
            Case qgCboEntityEnum.qgPayAddition
                'Pay Additions Combo
                objTemp = New VELRERIX.clsAdditionDeductions
                ' objTemp is freshly created and empty, so the item added on each pass sits at
                ' index lngCount. That lets the copy below target objTemp.Item(lngCount). The
                ' lookup must return at least one row, because Item(1) is read.
                For lngCount = 1 To mcolPayAdditions.Count()

                    objtstAdditionDeduction = New VELRERIX.clsAdditionDeductions
                    OurReturnStatus = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", mcolPayAdditions.Item(lngCount).FKAdditionDeduction, objtstAdditionDeduction)
                    ' Add("") creates a blank entry whose fields are then filled by copying every
                    ' AdditionDeduction field from the looked-up record.
                    objAdditionDeductionTemp = objTemp.Add("")
                    gobjVELRERIX.CopyTableObjectValues("AdditionDeduction", objtstAdditionDeduction.Item(1), objTemp.Item(lngCount))
                Next
            Case qgCboEntityEnum.qgCompanydeduction
                'Deductions Combo
                strTable = "Deduction"
                objTemp2 = New VELRERIX.clsAdditionDeductions

                OurReturnStatus = gobjVELRERIX.TorteTecSelectDeductionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objTemp2)
            Case qgCboEntityEnum.qgPaydeduction
                'Pay Deductions Combo
                objTemp2 = New VELRERIX.clsAdditionDeductions
                ' Same rebuild as for pay additions, but over mcolPayDeductions into objTemp2. Pay
                ' lines appear in the combo in the order they are stored.
                For lngCount = 1 To mcolPayDeductions.Count()

                    objtstDeductionDeduction = New VELRERIX.clsAdditionDeductions
                    OurReturnStatus = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", mcolPayDeductions.Item(lngCount).FKAdditionDeduction, objtstDeductionDeduction)
                    objAdditionDeductionTemp = objTemp2.Add("")
                    gobjVELRERIX.CopyTableObjectValues("AdditionDeduction", objtstDeductionDeduction.Item(1), objTemp2.Item(lngCount))
                Next
        End Select
        With rctlCombo
            'First of all clear out rubbish
            .Items.Clear()

            Select Case vlngEntity
                Case qgCboEntityEnum.qgCompanyAddition, qgCboEntityEnum.qgPayAddition

                    'Need not be dealing with sorting as it can be sorted via the DBGrid
                    For Each objAddition In objTemp.CollectionObj
                        ' An addition is listed only if it is displayable and is neither holiday
                        ' pay nor salary exchange. Each item pairs the primary key with the
                        ' description, so later selection code can recover the key.
                        If (Not objAddition.HolidayPay And objAddition.Display And Not objAddition.SalaryExchange) Then
                            .Items.Add(New DataItem(objAddition.PKAdditionDeduction, objAddition.Description))

                        End If
                    Next
                    objTemp = Nothing
                    objAddition = Nothing
                    objAdditionDeductionTemp = Nothing
                    objtstAdditionDeduction = Nothing

                Case qgCboEntityEnum.qgCompanydeduction, qgCboEntityEnum.qgPaydeduction

                    Dim boolAdd As Boolean
                    For Each objDeduction In objTemp2.CollectionObj
                        ' Each deduction starts as eligible and is then filtered by the employee
                        ' check below and its own Display flag.
                        boolAdd = True
                        ' There are two 'Foreign Tax' rows in the table - PK 93 and 115 (??). Pay Deduction Pk = 93. So don't show PK 115 on
                        ' employee screen as we don't want the 'hidden' extra foreign tax payment being removed from current payments!
                        If (gobjGlobalData.CurrentEmployee.CalculationType = 2 Or gobjGlobalData.CurrentEmployee.CalculationType = 1) And objDeduction.Description = "Foreign Tax" Then
                            boolAdd = False
                        End If
                        ' Only displayable deductions that passed the foreign-tax check are
                        ' listed, keyed by primary key like the additions.
                        If objDeduction.Display And boolAdd Then
                            .Items.Add(New DataItem(objDeduction.PKAdditionDeduction, objDeduction.Description))

                        End If
                    Next
                    objTemp2 = Nothing
                    objDeduction = Nothing
                    objAdditionDeductionTemp = Nothing
                    objtstDeductionDeduction = Nothing

                ' Absence types are fixed constants, not data-layer rows, so no status is fetched
                ' and the function returns False for this case.
                Case qgCboEntityEnum.qgAbsences
                    .Items.Add(mstr_ABSENCE_AUTHORISED)
                    .Tag = ""

                    .Items.Add(mstr_ABSENCE_UNAUTHORISED)
                    .Tag = ""

                    .Items.Add(mstr_ABSENCE_SICK_LEAVE)
                    .Tag = "SSP"

                    .Items.Add(mstr_ABSENCE_MATERNITY)
                    .Tag = "SMP"

                    .Items.Add(mstr_ABSENCE_PATERNITY)
                    .Tag = "SPP"

                    .Items.Add(mstr_ABSENCE_ADOPTION)
                    .Tag = "SAP"

                    .Items.Add(mstr_ABSENCE_HOLIDAY)
                    .Tag = ""

                    .Items.Add(mstr_ABSENCE_SHARED_PARENTAL_LEAVE)
                    .Tag = "ShSP"
            End Select


        End With

        ' The cursor is restored here on success; on an error, control goes to LocalErr instead.
        PopulateCombos = OurReturnStatus
        System.Windows.Forms.Cursor.Current = OurCursor
        Exit Function
LocalErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulateCombos"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Blanks the inputs on one tab so a new entry can be typed. A control belongs to a tab when
    ''' the text after its three-letter prefix starts with "Addition" or "Deduction". Text boxes are
    ''' emptied and check boxes and radio buttons unchecked; other control types are left as they
    ''' are. Returns True when the loop completes.
    ''' </summary>
    Private Function ClearControlsForAddNew(ByRef vtab As qgEmployeeFormTabsEnum) As Boolean

        On Error GoTo LocalErr

        Dim TALMEVIKControl As System.Windows.Forms.Control
        Dim lngIndex As Integer
        Dim boolProcess As Boolean

        ' Me.Controls holds only the form's direct children, so controls nested inside containers
        ' are not visited by this loop.
        For Each TALMEVIKControl In Me.Controls
            boolProcess = False
            Select Case vtab
                Case qgEmployeeFormTabsEnum.qgPayAdditionDeductionTabAdditions
                    ' Example: "txtAdditionAmount" has Mid(…, 4, 8) = "Addition" and is processed
                    ' on the additions tab; "cboDeductionDescription" matches on the deductions
                    ' tab through Mid(…, 4, 9).
                    If Mid(TALMEVIKControl.Name, 4, 8) = "Addition" Then boolProcess = True
                Case qgEmployeeFormTabsEnum.qgPayAdditionDeductionTabDeductions
                    If Mid(TALMEVIKControl.Name, 4, 9) = "Deduction" Then boolProcess = True
            End Select
            ' Writes check-box names to the debug output only; it has no effect on clearing.
            If LeftString(TALMEVIKControl.Name, 3) = "chk" Then Debug.Print(TALMEVIKControl.Name)
            If boolProcess Then
                Select Case TALMEVIKControl.Name
                    Case "txtEmployee", "txtPension", "txtBasicPay"
                        ' Don't clear these - seem to be setting some overly empirical code in PopulateEmployeeCurrentAddition itself.
                    Case Else
                        If TypeOf TALMEVIKControl Is System.Windows.Forms.TextBox Then
                            TALMEVIKControl.Text = ""
                        ElseIf TypeOf TALMEVIKControl Is System.Windows.Forms.CheckBox Then
                            Dim chkActive As CheckBox
                            chkActive = CType(TALMEVIKControl, System.Windows.Forms.CheckBox)
                            chkActive.Checked = False
                        ElseIf TypeOf TALMEVIKControl Is System.Windows.Forms.RadioButton Then
                            Dim objRadioButton As System.Windows.Forms.RadioButton = CType(TALMEVIKControl, System.Windows.Forms.RadioButton)
                            objRadioButton.Checked = False
                        End If
                End Select
            End If
        Next

        ClearControlsForAddNew = True
        Exit Function
LocalErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.ClearControlsForAddNew"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Rebuilds the deductions list view and totals and reloads the current deduction. The
    ''' deduction total replaces txtTotalDeductions, while the payment part returned by
    ''' CalculateDeductionTotals is added to txtTotalPayments. That box must already hold a number,
    ''' such as the one RefreshAdditions writes.
    ''' </summary>
    Private Function RefreshDeductions() As Boolean

        ' Only rather than a full refresh - a. we populate the grid with all current deductions - no more no less -
        ' making sure it is displaying modeless b. we populate the combo item with all deductions - no more no less - 
        ' that is also in the grid and in addition display default data (using concept of new deductions apply to all)
        ' for the first line in the grid. This default data is displayed until the user makes a change to the grid
        ' data or the first combo item

        On Error GoTo LocalErr

        Dim dblAmount As Double
        Dim dblAmountPayment As Double

        Dim vdblNetPay As Double
        Dim vdblTotalPayments As Double
        Dim vdblTotaldeductions As Double

        ' Puts the deductions tab back into update mode, leaving any add-new state before the list
        ' is redrawn.
        ModificationModeDeduction = qgModificationModeEnum.qgModificationModeUpdate

        PopulateDeductionListView()

        ' CalculateDeductionTotals returns the deduction total and passes back a payment amount
        ' through dblAmountPayment. It uses the pay deductions, pension funds, the pay record and
        ' the pay AEOs.
        dblAmount = modMain.CalculateDeductionTotals(mcolPayDeductions, mcolPayPensionFunds, mObjPay, mcolPayAEOs, dblAmountPayment)
        txtTotalDeductions.Text = FormatString(dblAmount, mstr_CURRENCY_FORMAT)
        ' Adds onto the current total rather than replacing it. Example: after additions give
        ' 1,000.00 and deductions yield a 25.00 payment part, the box shows 1,025.00.
        txtTotalPayments.Text = FormatString(CDbl(txtTotalPayments.Text) + dblAmountPayment, mstr_CURRENCY_FORMAT)

        PopulateCurrentDeduction()
        ' Selects the first description, if any, so the combo shows the first line of the list.
        If cboDeductionDescription.Items.Count > 0 Then
            cboDeductionDescription.SelectedIndex = 0
        End If
        RefreshDeductions = True
        Exit Function
LocalErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.RefreshDeductions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Addition counterpart of RefreshDeductions. It switches to update mode, redraws the list
    ''' view, replaces txtTotalPayments with the addition total, reloads the current addition and
    ''' selects the first description.
    ''' </summary>
    Private Function RefreshAdditions() As Boolean

        ' Only rather than a full refresh - a. we populate the grid with all current Additions - no more no less -
        ' making sure it is displaying modeless b. we populate the combo item with all Additions - no more no less - 
        ' that is also in the grid and in addition display default data (using concept of new additions apply to all)
        ' for the first line in the grid. This default data is displayed until the user makes a change to the grid
        ' data or the first combo item

        On Error GoTo LocalErr

        Dim vdblTotalPayments As Double

        ModificationModeAddition = qgModificationModeEnum.qgModificationModeUpdate

        PopulateAdditionListView()

        vdblTotalPayments = modMain.CalculateAdditionTotals(mcolPayAdditions)
        ' Overwrites the payments total with the additions alone; any deduction payment part must
        ' be added afterwards by RefreshDeductions.
        txtTotalPayments.Text = FormatString(vdblTotalPayments, mstr_CURRENCY_FORMAT)

        PopulateCurrentAddition()
        If cboAdditionDescription.Items.Count > 0 Then
            cboAdditionDescription.SelectedIndex = 0
        End If
        RefreshAdditions = True
        Exit Function
LocalErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.RefreshAdditions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Clamps a tax credit's dates to the pay period and returns the overlap through the ByRef
    ''' dates. Example: credit 3 Jan–20 Jan with period 6 Jan–12 Jan gives 6 Jan–12 Jan. The caller
    ''' must check that the ranges overlap first, since disjoint ranges give an end before the
    ''' start.
    ''' </summary>
    Private Function ReturnStartandEndCalcPeriod(ByVal vdatTaxCreditStartDate As Date, ByVal vdatTaxCreditEndDate As Date, ByVal vdatPayPeriodStart As Date, ByVal vdatPayPeriodEnd As Date, ByRef rdatStartNumberDaysPaid As Date, ByRef rdatEndNumberDaysPaid As Date) As Boolean

        On Error GoTo LocalErr

        'This function checks the start and end of a tax credit to ascertain whether the tax credit falls into this
        'payperiod
        If vdatTaxCreditStartDate < vdatPayPeriodStart Then
            rdatStartNumberDaysPaid = vdatPayPeriodStart
        Else
            rdatStartNumberDaysPaid = vdatTaxCreditStartDate
        End If

        If vdatTaxCreditEndDate < vdatPayPeriodEnd Then
            rdatEndNumberDaysPaid = vdatTaxCreditEndDate
        Else
            rdatEndNumberDaysPaid = vdatPayPeriodEnd
        End If

        Exit Function
LocalErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.ReturnStartandEndCalcPeriod"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Works out a weekly-type pay period. The end is the week-end date of the company week at
    ''' mObjPay.TaxWM, and the start is counted back 7, 14 or 28 days. Example: weekly with a week
    ''' end of 12 Jan gives 5 Jan to 12 Jan. Returns the status of the company weeks select.
    ''' </summary>
    Private Function ReturnPayPeriodWeekStartAndEnd(ByVal vstrPayFrequency As String, ByRef rdatPayPeriodStart As Date, ByRef rdatPayPeriodEnd As Date) As Boolean

        On Error GoTo LocalErr

        Dim intNumberDaysDiff As Integer
        Dim OurReturnStatus As Boolean

        Dim objCompanyWeeks As VELRERIX.clsCompanyWeeks
        objCompanyWeeks = New VELRERIX.clsCompanyWeeks

        ' Company weeks are fetched again on every call and indexed by the pay record's tax week
        ' number, which must exist in that collection.
        OurReturnStatus = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyWeeks)


        'Get the start and end pay periods for this tax week
        Select Case vstrPayFrequency
            ' Frequency text is matched exactly; any other value leaves the offset at 0, so the
            ' start equals the end date.
            Case "Weekly"
                intNumberDaysDiff = -7
            Case "2-weekly"
                intNumberDaysDiff = -14
            Case "4-weekly"
                intNumberDaysDiff = -28
        End Select

        'We always take the last day of the tax week as being the end of the pay period
        rdatPayPeriodEnd = objCompanyWeeks(mObjPay.TaxWM).WeekEndDate
        rdatPayPeriodStart = DateAdd(DateInterval.Day, intNumberDaysDiff, rdatPayPeriodEnd)

        ReturnPayPeriodWeekStartAndEnd = OurReturnStatus
        Exit Function

LocalErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.ReturnPayPeriodWeekStartAndEnd"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Monthly counterpart of the weekly routine. It takes the month-end date of the company month
    ''' at mObjPay.TaxWM as the period end and returns the status of the company months select.
    ''' </summary>
    Private Function ReturnPayPeriodmonthStartAndEnd(ByRef rdatPayPeriodStart As Date, ByRef rdatPayPeriodEnd As Date) As Boolean

        On Error GoTo LocalErr

        'Get the start and end pay periods for this tax month
        ' removed 4 week handling, assume all monthly paid employes have same start date

        Dim objCompanyMonths As VELRERIX.clsCompanyMonths
        Dim OurReturnStatus As Boolean

        objCompanyMonths = New VELRERIX.clsCompanyMonths

        OurReturnStatus = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyMonths)

        'We always take the last day of the tax month as being the end of the pay period
        rdatPayPeriodEnd = objCompanyMonths(mObjPay.TaxWM).MonthEndDate
        rdatPayPeriodStart = DateAdd(DateInterval.Day, -6, rdatPayPeriodEnd)

        ReturnPayPeriodmonthStartAndEnd = OurReturnStatus
        Exit Function

LocalErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.ReturnPayPeriodmonthStartAndEnd"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns True and sets rlngNumDays only when the tax credit overlaps the pay period;
    ''' otherwise it returns False and leaves rlngNumDays unchanged.
    ''' </summary>
    Private Function ReturnTaxCreditDays(ByVal vdatTaxCreditStartDate As Date, ByVal vdatTaxCreditEndDate As Date, ByVal vdatPayPeriodStart As Date, ByVal vdatPayPeriodEnd As Date, ByRef rlngNumDays As Integer) As Boolean

        On Error GoTo LocalErr

        Dim datStartNumberDaysPaid As Date
        Dim datEndNumberDaysPaid As Date

        ReturnTaxCreditDays = False

        'First of all we have to identify the right days to include between the tax credit start and expiry date and the
        'pay period start and end date
        'This next works out which of these dates are the most appropriate to use for the days paid
        If vdatTaxCreditStartDate <= vdatPayPeriodEnd And vdatTaxCreditEndDate >= vdatPayPeriodStart Then
            ReturnStartandEndCalcPeriod(vdatTaxCreditStartDate, vdatTaxCreditEndDate, vdatPayPeriodStart, vdatPayPeriodEnd, datStartNumberDaysPaid, datEndNumberDaysPaid)

            'We now have the correct start and end date for this pay period so we calculate the number of days to be paid
            'as the last date minus the first date
            rlngNumDays = DateDiff(DateInterval.Day, datStartNumberDaysPaid, datEndNumberDaysPaid, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            ReturnTaxCreditDays = True
        End If

        Exit Function

LocalErr:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.ReturnTaxCreditDays"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' txtEmployeeValue is a control array; any element's edit marks the form and the pension data
    ''' as changed.
    ''' </summary>
    Private Sub txtEmployeeValue_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeValue.TextChanged
        Dim Index As Short = txtEmployeeValue.GetIndex(eventSender)
        Dirty = True
        DirtyPension = True
    End Sub

    ''' <summary>
    ''' GetIndex finds which array element raised Enter, so that element's text is the one selected.
    ''' </summary>
    Private Sub txtEmployeeValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeValue.Enter
        Dim Index As Short = txtEmployeeValue.GetIndex(eventSender)
        modGeneric.SelectText(txtEmployeeValue(Index), 0)
    End Sub
End Class
