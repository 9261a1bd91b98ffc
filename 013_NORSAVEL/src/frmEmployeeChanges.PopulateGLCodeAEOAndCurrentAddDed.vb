' Loads the employee-changes form's GL-code combo, its earnings-order list and its addition and
' deduction edit controls from collections and data-layer lookups. PopulateGLCodeCombo rebuilds
' mcolGeneralLedgers for the current company, and PopulateCurrentGLCode searches that same
' collection, so it can only find codes after the combo has been loaded. PopulateAEOListView turns
' mcolEmployeeAEOs into lvwAEO rows. PopulateCurrentAddition and PopulateCurrentDeduction copy the
' focused row of lvwAddition or lvwDeduction back into the edit controls, reading each subitem by
' its position. Each routine re-raises any error to its caller, first replacing a Source of
' NORSAVEL with its own form and method name.
Imports VB = Microsoft.VisualBasic
Imports VELRERIX

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ' I2009 Single Format String

    ' I2009 Class level collection

    Private Function PopulateCurrentGLCode(ByVal vlngPKGeneralLedger As Integer) As String

        On Error GoTo ErrLabel

        Dim lobjGeneralLedger As clsGeneralLedger

        Dim lstrGLCode As String

        ' An empty string is returned when the collection is empty or no ledger has the requested
        ' key.
        lstrGLCode = ""
        ' Linear search over the ledgers loaded by PopulateGLCodeCombo; the first matching key
        ' wins, so a duplicate key later in the collection is never reached.
        For Each lobjGeneralLedger In mcolGeneralLedgers.CollectionObj
            With lobjGeneralLedger
                If .PKGeneralLedger = vlngPKGeneralLedger Then
                    lstrGLCode = .GLCode
                    Exit For
                End If
            End With
        Next lobjGeneralLedger
        lobjGeneralLedger = Nothing

        PopulateCurrentGLCode = lstrGLCode

        Exit Function

ErrLabel:
        With Err
            ' Only an error whose Source is the project default, compared case-insensitively, is
            ' retagged with this method's name. An error already tagged by a deeper routine keeps
            ' its origin when it is raised again to the caller.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateCurrentGLCode"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function PopulateGLCodeCombo() As Boolean

        On Error GoTo ErrLabel

        Dim lintCompanyPrimaryKey As Integer
        Dim lobjGeneralLedger As clsGeneralLedger
        Dim lblnOK As Boolean

        Dim loldcur As System.Windows.Forms.Cursor

        ' The current cursor is saved so it can be put back after the wait cursor is shown during
        ' the query.
        loldcur = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'get primarykey
        lintCompanyPrimaryKey = gobjGlobalData.CurrentCompany.PKCompany
        'instantiate 'mcolGeneralLedgers' class
        mcolGeneralLedgers = New clsGeneralLedgers


        'call function
        lblnOK = gobjVELRERIX.TorteTecSelectGLCodesForCompany(lintCompanyPrimaryKey, mcolGeneralLedgers)
        'if returned rows

        If mcolGeneralLedgers.Count > 0 Then

            ' The combo is refilled only when the query returned ledgers. Otherwise it is just
            ' cleared, so a company with no ledgers never keeps another company's codes.
            With cboGLCodeAddition
                '       clear items from combo
                .Items.Clear()
                'loop through returned rows
                For Each lobjGeneralLedger In mcolGeneralLedgers.CollectionObj
                    'add items to combo
                    If lobjGeneralLedger.GLCode = "" Then
                        ' Each item's ID is the ledger primary key as text, which is what
                        ' GetListIndexFromItemDataCbo matches when a row's Tag is mapped back to a
                        ' selection. A blank GL code is shown as (None) rather than as an empty
                        ' entry.
                        .Items.Add(New DataItem(CStr(lobjGeneralLedger.PKGeneralLedger), "(None)"))
                    Else
                        .Items.Add(New DataItem(CStr(lobjGeneralLedger.PKGeneralLedger), lobjGeneralLedger.GLCode))
                    End If
                Next lobjGeneralLedger
                'next row
            End With
        Else
            '  if no rows returned clear GLCode combos
            cboGLCodeAddition.Items.Clear()
        End If

        ' The saved cursor is restored only on this success path.
        System.Windows.Forms.Cursor.Current = loldcur

        lobjGeneralLedger = Nothing

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateGLCodeCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Builds one lvwAEO row per employee earnings order, in collection order. Each row needs a
    ''' TorteTecSelectEntity lookup for its description. Subitems must stay in the order of the list's
    ''' columns: protected earnings, issuing body ref, reference, loan amount, issue date, received
    ''' date, RB start, finish, payments finished, loan deduction, balance, admin charge, CAOEA.
    ''' </summary>
    Private Function PopulateAEOListView() As Boolean

        On Error GoTo ErrLabel

        Dim lblnOK As Boolean = False

        Dim lcolLUAEOs As clsLUAEOs
        Dim lstrSearch As String
        Dim lobjLUAEO As clsLUAEO
        Dim laddListVwItem As New System.Windows.Forms.ListViewItem
        Dim lintRow As Integer
        Dim loldcur As System.Windows.Forms.Cursor

        Dim ltcell As System.Windows.Forms.ListViewItem.ListViewSubItem

        loldcur = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        With lvwAEO

            ' The list is hidden while it is cleared and rebuilt, and shown again after the last
            ' row, so it is not redrawn one row at a time.
            .Visible = False
            .Items.Clear()
            .FullRowSelect = True

            ' mcolEmployeeAEOs is indexed from 1 while ListView items start at 0. Inserting at
            ' lintRow - 1 keeps the rows in collection order, for example order 1 at index 0 and
            ' order 2 at index 1.
            For lintRow = 1 To mcolEmployeeAEOs.Count
                'Inintilise the collection
                lcolLUAEOs = New clsLUAEOs

                ' A new collection is created for each order before the lookup, so a failed or
                ' empty lookup cannot reuse the previous order's description.
                lblnOK = gobjVELRERIX.TorteTecSelectEntity("LUAEO", mcolEmployeeAEOs.Item(lintRow).FKLUAEO, lcolLUAEOs)

                'assign the collection items into the list view items
                If lcolLUAEOs.Count > 0 Then
                    ' The row text is the trimmed lookup description and the row Tag holds the
                    ' lookup key as text.
                    laddListVwItem = .Items.Insert(lintRow - 1, Trim(lcolLUAEOs.Item(1).Description))
                    laddListVwItem.Tag = CStr(lcolLUAEOs.Item(1).PKLUAEO)
                Else
                    ' With no lookup record, the row still appears, with a blank first column and
                    ' no Tag, so the subitem positions stay aligned.
                    laddListVwItem = .Items.Insert(lintRow - 1, "")
                End If

                ltcell = laddListVwItem.SubItems.Add("")
                ' A zero amount is written as the literal 0.00 rather than passed through the
                ' currency format. Non-zero amounts use mstr_CURRENCY_FORMAT.
                If mcolEmployeeAEOs.Item(lintRow).ProtectedEarnings = 0 Then
                    ltcell.Text = "0.00"
                Else
                    ltcell.Text = FormatString(mcolEmployeeAEOs.Item(lintRow).ProtectedEarnings, mstr_CURRENCY_FORMAT)
                End If
                ' The Tag of the first subitem holds this earnings order's own primary key, which
                ' is the only place the row records which order it shows.
                ltcell.Tag = CStr(mcolEmployeeAEOs.Item(lintRow).PKEmployeeAEO)

                ltcell = laddListVwItem.SubItems.Add("")
                If mcolEmployeeAEOs.Item(lintRow).AOEIssuingBodyReference = "" Then
                    ' A single space, not an empty string, is the placeholder for a missing
                    ' reference. The same placeholder is used for unset dates and for an empty
                    ' balance.
                    ltcell.Text = " "
                Else
                    ltcell.Text = mcolEmployeeAEOs.Item(lintRow).AOEIssuingBodyReference
                End If

                ltcell = laddListVwItem.SubItems.Add("")
                If mcolEmployeeAEOs.Item(lintRow).AEOReferenceNumber = "" Then
                    ltcell.Text = " "
                Else
                    ltcell.Text = mcolEmployeeAEOs.Item(lintRow).AEOReferenceNumber
                End If

                ltcell = laddListVwItem.SubItems.Add("")
                If mcolEmployeeAEOs.Item(lintRow).LoanAmount = 0 Then
                    ltcell.Text = "0.00"
                Else
                    ltcell.Text = FormatString(mcolEmployeeAEOs.Item(lintRow).LoanAmount, mstr_CURRENCY_FORMAT)
                End If

                ltcell = laddListVwItem.SubItems.Add("")
                ' The issue, received and finish dates are compared with AEODateNotDefined, while
                ' the RB start date below is compared with DateNotDefined. A date equal to its
                ' sentinel shows as a blank cell.
                If mcolEmployeeAEOs.Item(lintRow).AEODateOfIssue = AEODateNotDefined() Then
                    ltcell.Text = " "
                Else
                    ltcell.Text = FormatString(mcolEmployeeAEOs.Item(lintRow).AEODateOfIssue, DateFormat())
                End If

                ltcell = laddListVwItem.SubItems.Add("")
                If mcolEmployeeAEOs.Item(lintRow).AEODateReceived = AEODateNotDefined() Then
                    ltcell.Text = " "
                Else
                    ltcell.Text = FormatString(mcolEmployeeAEOs.Item(lintRow).AEODateReceived, DateFormat())
                End If

                ltcell = laddListVwItem.SubItems.Add("")
                If mcolEmployeeAEOs.Item(lintRow).RBStartDate = DateNotDefined() Then
                    ltcell.Text = " "
                Else
                    ltcell.Text = FormatString(mcolEmployeeAEOs.Item(lintRow).RBStartDate, DateFormat())
                End If

                ltcell = laddListVwItem.SubItems.Add("")
                If mcolEmployeeAEOs.Item(lintRow).FinishDate = AEODateNotDefined() Then
                    ltcell.Text = " "
                Else
                    ltcell.Text = FormatString(mcolEmployeeAEOs.Item(lintRow).FinishDate, DateFormat())
                End If

                ltcell = laddListVwItem.SubItems.Add("")
                ' Flag columns hold Y when the flag is set. When it is false the subitem is left
                ' as the empty string it was added with.
                If mcolEmployeeAEOs.Item(lintRow).PaymentsFinished = True Then
                    ltcell.Text = "Y"
                End If

                ltcell = laddListVwItem.SubItems.Add("")
                If mcolEmployeeAEOs.Item(lintRow).LoanDeduction = 0 Then
                    ltcell.Text = "0.00"
                Else
                    ltcell.Text = FormatString(mcolEmployeeAEOs.Item(lintRow).LoanDeduction, mstr_CURRENCY_FORMAT)
                End If

                'print balance remaining on loan
                ltcell = laddListVwItem.SubItems.Add("")
                ' The balance is shown only for orders with a positive loan amount. It is the loan
                ' amount less BFLoanDeduction; for example 500 less 120 shows 380 in currency
                ' format, while 500 less 500 shows a blank cell instead of 0.00.
                With mcolEmployeeAEOs.Item(lintRow)
                    If .LoanAmount > 0 Then
                        Dim BalanceRemaining As Double = (.LoanAmount - .BFLoanDeduction)
                        If BalanceRemaining = 0 Then
                            ltcell.Text = " "
                        Else
                            ltcell.Text = FormatString(BalanceRemaining, mstr_CURRENCY_FORMAT)
                        End If
                    Else
                        ltcell.Text = " "
                    End If
                End With

                ltcell = laddListVwItem.SubItems.Add("")
                If mcolEmployeeAEOs.Item(lintRow).AEOApplyAdminCharge = True Then
                    ltcell.Text = "Y"
                End If

                ltcell = laddListVwItem.SubItems.Add("")
                If mcolEmployeeAEOs.Item(lintRow).CAOEARequired = True Then
                    ltcell.Text = "Y"
                End If
            Next lintRow

            ' The list is visible again before the first item is focused. When no orders exist,
            ' the list stays empty and nothing is focused.
            .Visible = True

            If .Items.Count > 0 Then
                .FocusedItem = .Items(0)
            End If

        End With

        System.Windows.Forms.Cursor.Current = loldcur

        laddListVwItem = Nothing
        ltcell = Nothing

        ' True is returned only when every row was built. The error path below re-shows the list
        ' and restores the cursor before the error goes back to the caller.
        PopulateAEOListView = True

        Exit Function

ErrLabel:
        lvwAEO.Visible = True
        System.Windows.Forms.Cursor.Current = loldcur
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateAEOListView"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function PopulateCurrentAddition() As Boolean

        On Error GoTo ErrLabel

        Dim lboolPopulated As Boolean
        Dim lblnOK As Boolean
        Dim lintRow As Integer
        Dim lcolAdditionDeductions As clsAdditionDeductions
        Dim lobjCompanyExtensions As clsCompanyExtensions
        Dim lobjDataItem As DataItem
        Dim llngFKAdditionDeduction As Long
        Dim lblnCosts As Boolean

        Dim ltrow As System.Windows.Forms.ListViewItem
        Dim ltcell As System.Windows.Forms.ListViewItem.ListViewSubItem

        'get lock
        lboolPopulated = Populated
        ' Populated is cleared while the controls are written, so the change events raised by
        ' setting them do not start auto-population. The saved value is put back at the end and
        ' also in the error handler.
        Populated = False '  to bypass autopopulate
        With lvwAddition
            If .Items.Count > 0 Then
                'set the focus item
                If .FocusedItem Is Nothing Then
                    ' When no row has focus, the first row is used and selected.
                    lintRow = 0
                Else
                    lintRow = .FocusedItem.Index
                End If
                'set row associated with current item control
                ltrow = .Items(lintRow)

                If Not ltrow Is Nothing Then
                    ltrow.Selected = True
                End If
                'populate actual employeerecord controls 
                cboAdditionDescription.SelectedIndex = GetListIndexFromItemDataCbo(cboAdditionDescription, CInt(ltrow.Tag))

                ' Subitems 1 to 6 are Y flags read in fixed order: tax, NI, pension, gross-up,
                ' holiday and holiday credits. Any text other than exactly Y unchecks the box.
                ltcell = ltrow.SubItems(1)
                If ltcell.Text = "Y" Then
                    chkAdditionTax.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAdditionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ltcell = ltrow.SubItems(2)
                If ltcell.Text = "Y" Then
                    chkAdditionNI.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAdditionNI.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ltcell = ltrow.SubItems(3)
                If ltcell.Text = "Y" Then
                    chkAdditionPension.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAdditionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ltcell = ltrow.SubItems(4)
                If ltcell.Text = "Y" Then
                    chkAdditionGrossUp.CheckState = System.Windows.Forms.CheckState.Checked
                    ' For an employee whose calculation type is 1, a gross-up addition only raises
                    ' a warning. The check box is still set to Checked.
                    If gobjGlobalData.CurrentEmployee.CalculationType = 1 Then
                        DisplayWarningMessage("You can not have a gross upable addition in a net to gross calculation")
                    End If
                Else
                    chkAdditionGrossUp.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ltcell = ltrow.SubItems(5)
                If ltcell.Text = "Y" Then
                    chkAdditionHol.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAdditionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ltcell = ltrow.SubItems(6)
                If ltcell.Text = "Y" Then
                    chkAdditionHolCredits.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAdditionHolCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ' Subitem 7 means different things depending on the company calculation type. For
                ' type 2 it drives the CIS deduction box, and otherwise the umbrella expenses box.
                ' The box that is not chosen keeps whatever state it already had.
                If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
                    ltcell = ltrow.SubItems(7)
                    If ltcell.Text = "Y" Then
                        chkCISDedn.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkCISDedn.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                Else
                    ltcell = ltrow.SubItems(7)
                    If ltcell.Text = "Y" Then
                        chkUmbrellaExp.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkUmbrellaExp.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                End If

                ltcell = ltrow.SubItems(8)
                ' The rate or hours value is shown with four decimal places.
                txtAdditionRateHours.Text = FormatString(ltcell.Text, "###################0.0000")

                ' When the description resolves to a combo item, its ID is used to fetch the
                ' addition/deduction record. That record's Var flag decides whether the rate or
                ' hours box can be edited, and its background colour is switched to match.
                If Not cboAdditionDescription.SelectedIndex = -1 Then
                    lobjDataItem = cboAdditionDescription.Items(cboAdditionDescription.SelectedIndex)
                    llngFKAdditionDeduction = CLng(lobjDataItem.ID)
                    lcolAdditionDeductions = New clsAdditionDeductions
                    lblnOK = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", llngFKAdditionDeduction, lcolAdditionDeductions)
                    If lblnOK Then
                        ' On a successful fetch the first record of the collection is taken as the
                        ' one for this key.
                        If lcolAdditionDeductions.Item(1).Var Then
                            chkVar.CheckState = System.Windows.Forms.CheckState.Checked
                            txtAdditionRateHours.ReadOnly = False
                            txtAdditionRateHours.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                        Else
                            chkVar.CheckState = System.Windows.Forms.CheckState.Unchecked
                            txtAdditionRateHours.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                            txtAdditionRateHours.ReadOnly = True
                        End If
                    End If
                End If

                ltcell = ltrow.SubItems(9)
                txtAdditionRateFactor.Text = FormatString(ltcell.Text, "#0.0000")
                ' When a rate factor is set but the rate or hours value is zero, the employee's
                ' pay rate is shown instead. For example, factor 1.5000 with 0.0000 hours and a
                ' pay rate of 12.5 fills the box with 12.5000.
                If CDbl(txtAdditionRateFactor.Text) > 0 And CDbl(txtAdditionRateHours.Text) = 0 Then
                    txtAdditionRateHours.Text = FormatString(gobjGlobalData.CurrentEmployee.PayRate, "###################0.0000")
                End If

                ltcell = ltrow.SubItems(10)
                txtAdditionAmount.Text = FormatString(ltcell.Text, mstr_CURRENCY_FORMAT)

                ' Costing is on only when the company's extension record has Costings equal to 1.
                ' If the lookup returns False, lblnCosts keeps its default of False.
                lobjCompanyExtensions = New clsCompanyExtensions
                If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyExtensions, "") Then
                    If lobjCompanyExtensions.Item(1).Costings = 1 Then
                        lblnCosts = True
                    Else
                        lblnCosts = False
                    End If
                End If

                ' The meaning of subitems 11 to 13 depends on the costing mode. With costings on,
                ' the Tags of 11 and 12 select the customer and billing-rate combos and 13 is the
                ' pay-and-bill reference.
                If lblnCosts Then
                    ltcell = ltrow.SubItems(11)
                    cboCustomerCode.SelectedIndex = GetListIndexFromItemDataCbo(cboCustomerCode, CInt(ltcell.Tag))

                    ltcell = ltrow.SubItems(12)
                    cboBillingRateCode.SelectedIndex = GetListIndexFromItemDataCbo(cboBillingRateCode, CInt(ltcell.Tag))

                    ltcell = ltrow.SubItems(13)
                    txtPayandBillRef.Text = ltcell.Text
                End If

                ' In job costing, the Tags of subitems 11 and 12 select the department and the GL
                ' code. The GL-code combo must already hold the current company's ledgers for a
                ' match to be found.
                If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                    ltcell = ltrow.SubItems(11)
                    cboAddDepartment.SelectedIndex = GetListIndexFromItemDataCbo(cboAddDepartment, CInt(ltcell.Tag))

                    ltcell = ltrow.SubItems(12)
                    cboGLCodeAddition.SelectedIndex = GetListIndexFromItemDataCbo(cboGLCodeAddition, CInt(ltcell.Tag))
                End If

                ' Only with neither costing mode is subitem 11 read as the variable flag. In that
                ' case it overrides the chkVar state set from the database record above.
                If lblnCosts = False And gobjGlobalData.Costing <> qgCosting.qgCostingJob Then

                    ltcell = ltrow.SubItems(11)
                    If ltcell.Text = "Y" Then
                        chkVar.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkVar.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                End If

            Else
                ' With no additions, every control is reset to blank or zero, including both the
                ' CIS and umbrella boxes and all costing combos.
                cboAdditionDescription.SelectedIndex = -1
                chkAdditionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkAdditionNI.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkAdditionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkAdditionGrossUp.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkAdditionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkAdditionHolCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkCISDedn.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkUmbrellaExp.CheckState = System.Windows.Forms.CheckState.Unchecked
                txtAdditionRateHours.Text = "0.0000"
                txtAdditionRateFactor.Text = "0.00"
                txtAdditionAmount.Text = "0.00"
                cboCustomerCode.SelectedIndex = -1
                cboBillingRateCode.SelectedIndex = -1
                txtPayandBillRef.Text = ""
                cboAddDepartment.SelectedIndex = -1
                cboGLCodeAddition.SelectedIndex = -1
            End If
        End With
        ltcell = Nothing
        'give back lock
        Populated = lboolPopulated
        ' True is returned only after the controls were filled and the saved Populated value was
        ' restored.
        PopulateCurrentAddition = True

        Exit Function

ErrLabel:
        Populated = lboolPopulated
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateCurrentAddition"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    Private Function PopulateCurrentDeduction() As Boolean

        On Error GoTo ErrLabel

        Dim lboolPopulated As Boolean
        Dim lblnOK As Boolean
        Dim lintRow As Integer
        Dim llngFKDeduction As Integer
        Dim lcolAdditionDeductions As clsAdditionDeductions
        Dim lobjDataItem As DataItem
        Dim lcolLUPaymentMethods As clsLUPaymentMethods
        Dim lintBlankFKBankAccount As Integer
        Dim llngFKLUPaymentMethod As Integer
        Dim ltrow As System.Windows.Forms.ListViewItem
        Dim ltcell As System.Windows.Forms.ListViewItem.ListViewSubItem

        'get lock
        lboolPopulated = Populated
        ' Populated is cleared for the same reason as in PopulateCurrentAddition, and it is
        ' restored both on success and in the error handler.
        Populated = False 'to bypass autopopulate
        With lvwDeduction
            If .Items.Count > 0 Then
                'set row associated with current item control
                If .FocusedItem Is Nothing Then
                    ' When no row has focus, the first row is used, so a non-empty list always
                    ' drives the controls.
                    ltrow = .Items(0)
                Else
                    ltrow = .FocusedItem
                End If
                If Not ltrow Is Nothing Then
                    ltrow.Selected = True
                End If
                'populate actual employeerecord controls 
                cboDeductionDescription.SelectedIndex = GetListIndexFromItemDataCbo(cboDeductionDescription, CInt(ltrow.Tag))

                ' Subitems 1 to 5 are Y flags for tax, NI, pension, holiday and holiday credits.
                ' Any other text unchecks the box.
                ltcell = ltrow.SubItems(1)
                If ltcell.Text = "Y" Then
                    chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ltcell = ltrow.SubItems(2)
                If ltcell.Text = "Y" Then
                    chkDeductionNi.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkDeductionNi.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ltcell = ltrow.SubItems(3)
                If ltcell.Text = "Y" Then
                    chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ltcell = ltrow.SubItems(4)
                If ltcell.Text = "Y" Then
                    chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ltcell = ltrow.SubItems(5)
                If ltcell.Text = "Y" Then
                    chkDeductionHolCredits.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkDeductionHolCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ltcell = ltrow.SubItems(6)
                txtDeductionStartingAmount.Text = FormatString(ltcell.Text, mstr_CURRENCY_FORMAT)

                ltcell = ltrow.SubItems(7)
                If Trim(ltcell.Text) = "" Then
                    ' The mask is removed before the text is emptied and then reapplied with
                    ' DateMask, so the start date is left blank rather than keeping the previous
                    ' row's date.
                    mecStartDate.Mask = ""
                    mecStartDate.Text = ""
                    mecStartDate.Mask = DateMask()
                Else
                    ' A non-blank start date is reformatted with DateFormat before it is placed in
                    ' the masked control.
                    mecStartDate.Text = FormatString(ltcell.Text, DateFormat())
                End If

                ltcell = ltrow.SubItems(8)
                txtDeductionAmount.Text = FormatString(ltcell.Text, mstr_CURRENCY_FORMAT)

                ltcell = ltrow.SubItems(9)
                If ltcell.Text <> "" Or ltcell.Text <> " " Then
                    txtDeductionBalance.Text = FormatString(ltcell.Text, mstr_CURRENCY_FORMAT)
                End If

                ' Subitem 10 sets the BACSDeduction property from its Y flag.
                ltcell = ltrow.SubItems(10)
                If ltcell.Text = "Y" Then
                    BACSDeduction = True
                Else
                    BACSDeduction = False
                End If

                ' Subitem 11 holds a bank account key as text. CInt raises an error for
                ' non-numeric text, which goes to the error handler.
                ltcell = ltrow.SubItems(11)
                lcolLUPaymentMethods = New clsLUPaymentMethods
                SelectLUPaymentMethodRecords(lcolLUPaymentMethods)

                ReturnBlankFKBankAccount(lintBlankFKBankAccount)
                ' A key equal to the blank-account key gives the N/A payment method. Any other key
                ' gives BACS, and that key becomes the bank account published below.
                If CInt(ltcell.Text) = lintBlankFKBankAccount Then
                    IdentifyLUPaymentMethodRecord("N/A", lcolLUPaymentMethods, llngFKLUPaymentMethod)
                Else
                    lintBlankFKBankAccount = CInt(ltcell.Text)
                    IdentifyLUPaymentMethodRecord("BACS", lcolLUPaymentMethods, llngFKLUPaymentMethod)
                End If

                ' The chosen payment method and bank account are stored in gobjGlobalData, not on
                ' the form.
                gobjGlobalData.FKLUPaymentMethod = llngFKLUPaymentMethod
                gobjGlobalData.FKBankAccount = lintBlankFKBankAccount

            Else
                ' With no deductions, the controls are reset and the global payment method falls
                ' back to N/A with the blank bank account, the same pair used for a row without an
                ' account.
                cboDeductionDescription.SelectedIndex = -1
                chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkDeductionNi.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkDeductionHolCredits.CheckState = System.Windows.Forms.CheckState.Unchecked
                txtDeductionStartingAmount.Text = "0.00"
                mecStartDate.Mask = ""
                mecStartDate.Text = ""
                mecStartDate.Mask = DateMask()
                txtDeductionAmount.Text = "0.00"
                txtDeductionBalance.Text = ""

                lcolLUPaymentMethods = New clsLUPaymentMethods
                SelectLUPaymentMethodRecords(lcolLUPaymentMethods)
                IdentifyLUPaymentMethodRecord("N/A", lcolLUPaymentMethods, llngFKLUPaymentMethod)
                gobjGlobalData.FKLUPaymentMethod = llngFKLUPaymentMethod
                ReturnBlankFKBankAccount(lintBlankFKBankAccount)
                gobjGlobalData.FKBankAccount = lintBlankFKBankAccount

            End If
        End With
        ltcell = Nothing

        ' Populated is restored before the enable routines run, so they see the caller's original
        ' value. They run for both the empty and the populated list, after the bank account and
        ' payment method have been set.
        Populated = lboolPopulated

        'enable start date and sort controls
        EnableDeductionStartDate()
        EnableDeductionControlsByPayStatus()
        EnableBankDetails()

        PopulateCurrentDeduction = True

        Exit Function

ErrLabel:
        Populated = lboolPopulated
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateCurrentDeduction"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
