' Fills the addition and deduction editing controls from the row focused in the matching list
' view. "Y" columns become check box states and tagged key columns become combo selections, and
' the controls are cleared when a list is empty. Helper lookups turn a general ledger, customer or
' billing rate key into its code; the ledger lookup reads the form-level ledger cache, which
' PopulateGLCodeCombo reloads for one company and copies into both ledger combos.
' ModificationActions sends add, delete, undo, save and close requests to their routines and
' updates the Dirty flag around them. Every routine uses one error pattern: it renames a
' "NORSAVEL" error source to the routine's own name and raises the error again.
Partial Friend Class frmAdditionsDeductions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the focused row of lvwAddition into the addition controls by fixed sub-item position,
    ''' so each index here must match the column order the list view was filled in. A missing column
    ''' raises an out-of-range error, which the handler passes on to the caller.
    ''' </summary>
    Private Function PopulateCurrentAddition() As Boolean

        '******************************************************************************************
        'Description:   Procedure to populate controls with data from addition selected on screen.
        'Parameters:    None
        'Assumptions:   None
        'Returns:       True or throws an error.
        'Amendment History:
        '
        'Date       Reason
        '03/12/04   Added population of variable
        '22/12/04   Added population of gross up percentage
        '**************************************************************************************************

        On Error GoTo PROC_ERR

        Dim objListItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim objListView As System.Windows.Forms.ListView
        ' Populated is cleared first and only set True at the very end, so after an error part way
        ' through it is still False while the controls hold a mix of old and new values.
        Populated = False

        With lvwAddition

            objListView = lvwAddition
            ' An empty list clears every addition control. A list with rows but no focused item
            ' passes through both branches and leaves the controls exactly as they were.
            If objListView.Items.Count > 0 Then
                If objListView.FocusedItem Is Nothing = False Then
                txtAddition.Text = objListView.FocusedItem.Text
                ' Sub-item 0 is the item's own text, already copied into txtAddition above, so the
                ' extra columns start at index 1.
                objListItem = objListView.FocusedItem.SubItems(1)
                txtAdditionShortDesc.Text = objListItem.Text
                objListItem = objListView.FocusedItem.SubItems(2)
                ' Text "Y" checks the box, and "N", an empty cell or any other text unchecks it.
                ' The same rule holds for every flag column below.
                If objListItem.Text = "Y" Then
                    chkTaxAddition.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkTaxAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                objListItem = objListView.FocusedItem.SubItems(3)

                If objListItem.Text = "Y" Then
                    chkNIAddition.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkNIAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                objListItem = objListView.FocusedItem.SubItems(4)
                If objListItem.Text = "Y" Then
                    chkPensionAddition.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkPensionAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                objListItem = objListView.FocusedItem.SubItems(5)
                If objListItem.Text = "Y" Then
                    chkGrossUpAddition.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkGrossUpAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                objListItem = objListView.FocusedItem.SubItems(6)
                If objListItem.Text = "Y" Then
                    chkHolAddition.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkHolAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                objListItem = objListView.FocusedItem.SubItems(7)
                If objListItem.Text = "Y" Then
                    chkHolCreditAddition.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkHolCreditAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                ' Column 8 means different things by calculation type. When CalculationType is 2
                ' it drives chkUmbrellaExp, otherwise chkCISDedn, and the box not chosen keeps
                ' whatever state it already had.
                If gobjGlobalData.CurrentCompany.CalculationType = 2 Then

                    objListItem = objListView.FocusedItem.SubItems(
                                  8)
                    If objListItem.Text = "Y" Then
                        chkUmbrellaExp.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkUmbrellaExp.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                Else

                    objListItem = objListView.FocusedItem.SubItems(
                                  8)


                    If objListItem.Text = "Y" Then
                        chkCISDedn.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkCISDedn.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                End If
                ' Columns 9, 10 and 11 drive chkVar, chkAttachableEarnings and chkQE by the same
                ' "Y" rule whatever the calculation type.
                objListItem = objListView.FocusedItem.SubItems(9)
                If objListItem.Text = "Y" Then
                    chkVar.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkVar.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                objListItem = objListView.FocusedItem.SubItems(10)
                If objListItem.Text = "Y" Then
                    chkAttachableEarnings.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkAttachableEarnings.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                objListItem = objListView.FocusedItem.SubItems(11)
                If objListItem.Text = "Y" Then
                    chkQE.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkQE.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                ' Rate hours and rate factor are copied as raw text with no number check.
                objListItem = objListView.FocusedItem.SubItems(12)
                txtRateHours.Text = objListItem.Text

                objListItem = objListView.FocusedItem.SubItems(13)
                txtRateFactor.Text = objListItem.Text

                ' The ledger column carries its key in the sub-item Tag, not its text. The Tag is
                ' converted with CInt, which raises an error for text it cannot convert, and
                ' GetListIndexFromItemDataCbo turns it into a position in cboGLCodeAddition, so
                ' that combo must already hold the ledgers of the same company.
                objListItem = objListView.FocusedItem.SubItems(14)
                cboGLCodeAddition.SelectedIndex = GetListIndexFromItemDataCbo(cboGLCodeAddition, CInt(objListItem.Tag))

                objListItem = objListView.FocusedItem.SubItems(15)
                txtPayslipPriorityAddition.Text = objListItem.Text

                objListItem = objListView.FocusedItem.SubItems(16)
                ' Payment type follows the same Tag-to-position route as the ledger code, against
                ' cboPaymentType.
                cboPaymentType.SelectedIndex = GetListIndexFromItemDataCbo(cboPaymentType, CInt(objListItem.Tag))

                ' Department is read from column 17 only under job costing. Otherwise that column
                ' is never touched and cboDepartment keeps its previous selection.
                If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                    objListItem = objListView.FocusedItem.SubItems(17)
                    cboDepartment.SelectedIndex = GetListIndexFromItemDataCbo(cboDepartment, CInt(objListItem.Tag))
                End If
                End If
            Else
                ' Clears every addition control, including both boxes that share column 8, and
                ' sets each combo to -1 so nothing is selected.
                txtAddition.Text = ""
                txtAdditionShortDesc.Text = ""
                chkTaxAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkNIAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkPensionAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkGrossUpAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkHolAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkHolCreditAddition.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkCISDedn.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkUmbrellaExp.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkVar.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkAttachableEarnings.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkQE.CheckState = System.Windows.Forms.CheckState.Unchecked
                txtRateHours.Text = ""
                txtRateFactor.Text = ""
                cboGLCodeAddition.SelectedIndex = -1
                txtPayslipPriorityAddition.Text = ""
                cboPaymentType.SelectedIndex = -1
                cboDepartment.SelectedIndex = -1
            End If
        End With

        objListView = Nothing
        objListItem = Nothing

        ' Runs after both the copy and the clear branches, and also when nothing is focused, so it
        ' sees the controls in their final state.
        Call CheckRateFactor()

        Populated = True
        PopulateCurrentAddition = True

        Exit Function

' An error whose source is "NORSAVEL", compared in upper case, gets this routine's name as its
' source; errors from other sources keep their own. Raising again hands the error to the caller,
' so on failure the caller gets an error rather than a False result.
PROC_ERR:

        Dim objErr As ErrObject
        objErr = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmAdditionsDeductions.PopulateCurrentAddition"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
    End Function

    ''' <summary>
    ''' Does the same copy as PopulateCurrentAddition but for lvwDeduction, which has its own column
    ''' layout: the ledger key sits in column 8 and payslip priority in column 9, instead of 14 and
    ''' 15. It does not call CheckRateFactor, and it too leaves the controls alone when rows exist
    ''' but none is focused.
    ''' </summary>
    Private Function PopulateCurrentDeduction() As Boolean

        '******************************************************************************************
        'Description:   Procedure to populate controls with data from deduction selected on screen.
        'Parameters:    None
        '
        'Returns:       True or throws an error.
        'Amendment History:
        '
        'Date       Reason
        '__________________________
        '20/01/05   Added BACS Deduction
        '13/05/08   Attachable Earnings flag
        '**************************************************************************************************

        On Error GoTo PROC_ERR

        Dim objListItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim objListView As System.Windows.Forms.ListView
        ' Shares the Populated flag with PopulateCurrentAddition, so the flag is False while
        ' either copy is in progress or after either one fails.
        Populated = False

        With Me.lvwDeduction
            objListView = Me.lvwDeduction
            If objListView.Items.Count > 0 Then
                If objListView.FocusedItem Is Nothing = False Then
                    txtDeduction.Text = objListView.FocusedItem.Text
                    objListItem = objListView.FocusedItem.SubItems(1)
                    txtDeductionShortDesc.Text = objListItem.Text
                    objListItem = objListView.FocusedItem.SubItems(2)
                    If objListItem.Text = "Y" Then
                        chkTaxDeduction.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkTaxDeduction.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    objListItem = objListView.FocusedItem.SubItems(3)

                    If objListItem.Text = "Y" Then
                        ' NI is set through Checked rather than CheckState, which gives the same
                        ' result for a two-state box.
                        chkNIDeduction.Checked = True
                    Else
                        chkNIDeduction.Checked = False
                    End If

                    objListItem = objListView.FocusedItem.SubItems(4)
                    If objListItem.Text = "Y" Then
                        chkPensionDeduction.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkPensionDeduction.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    objListItem = objListView.FocusedItem.SubItems(5)
                    If objListItem.Text = "Y" Then
                        chkHolDeduction.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkHolDeduction.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    objListItem = objListView.FocusedItem.SubItems(6)
                    If objListItem.Text = "Y" Then
                        chkHolCreditDeduction.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkHolCreditDeduction.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    objListItem = objListView.FocusedItem.SubItems(7)
                    If objListItem.Text = "Y" Then
                        chkQEDed.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkQEDed.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    ' The ledger key comes from the Tag of column 8, not its text, so
                    ' cboGLCodeDeduction must hold the ledgers of the company the list was built
                    ' for.
                    objListItem = objListView.FocusedItem.SubItems(8)
                    cboGLCodeDeduction.SelectedIndex = GetListIndexFromItemDataCbo(cboGLCodeDeduction, CInt(objListItem.Tag))

                    ' Priority is copied as plain text with no range check. objListItem still
                    ' points at column 8 until the next assignment.
                    txtPayslipPriorityDeduction.Text = objListView.FocusedItem.SubItems(9).Text

                    ' Column 10 holds the BACS flag and follows the same "Y" rule.
                    objListItem = objListView.FocusedItem.SubItems(10)
                    If objListItem.Text = "Y" Then
                        chkBACSDeduction.CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkBACSDeduction.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If

                    ' Department is read from column 11 only under job costing; otherwise
                    ' cboDedDepartment keeps its earlier selection.
                    If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                        objListItem = objListView.FocusedItem.SubItems(11)
                        cboDedDepartment.SelectedIndex = GetListIndexFromItemDataCbo(cboDedDepartment, CInt(objListItem.Tag))
                    End If
                End If
            Else
                ' Clears every deduction control and sets both combos to -1, mirroring the
                ' addition clear.
                txtDeduction.Text = ""
                txtDeductionShortDesc.Text = ""
                chkTaxDeduction.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkNIDeduction.Checked = False
                chkPensionDeduction.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkHolDeduction.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkHolCreditDeduction.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkQEDed.CheckState = System.Windows.Forms.CheckState.Unchecked
                cboGLCodeDeduction.SelectedIndex = -1
                txtPayslipPriorityDeduction.Text = ""
                chkBACSDeduction.CheckState = System.Windows.Forms.CheckState.Unchecked
                cboDedDepartment.SelectedIndex = -1
            End If
        End With
        objListView = Nothing
        objListItem = Nothing
        Populated = True
        PopulateCurrentDeduction = True

        Exit Function
PROC_ERR:

        Dim objErr As ErrObject
        objErr = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmAdditionsDeductions.PopulateCurrentDeduction"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
    End Function

    ''' <summary>
    ''' Searches the form's cached ledger collection, not the database, for the given key and
    ''' returns that ledger's code. The result is an empty string when the key is absent, when the
    ''' cache is empty, and also when the matching ledger has a blank code, so callers cannot tell
    ''' those cases apart. The first match ends the search.
    ''' </summary>
    Private Function PopulateCurrentGLCode(vlngPKGeneralLedger As Integer) As String

        '******************************************************************************************
        'Description: Returns current General Ledger Code
        'Parameters:  Primary Key for required GeneralLedger Code
        'Assumptions: None
        'Returns:     General Ledger Code or throws an error.
        'Amendment History:
        '
        'Date       Reason
        '__________________________
        '27/11/2003 Created
        '**************************************************************************************************

        On Error GoTo PROC_ERR

        Dim objGeneralLedger As VELRERIX.clsGeneralLedger
        Dim strGLCode As String = ""

        ' mcolGeneralLedgers is cleared and reloaded by PopulateGLCodeCombo, so this lookup
        ' follows whichever company was loaded last.
        For Each objGeneralLedger In mcolGeneralLedgers.CollectionObj
            If objGeneralLedger.PKGeneralLedger = vlngPKGeneralLedger Then
                strGLCode = objGeneralLedger.GLCode
                Exit For
            End If
        Next
        objGeneralLedger = Nothing

        PopulateCurrentGLCode = strGLCode

        Exit Function
PROC_ERR:

        Dim objErr As ErrObject
        objErr = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmAdditionsDeductions.PopulateCurrentGLCode"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
    End Function



    ''' <summary>
    ''' Unlike the ledger lookup, this fetches every customer's code from the data layer on each
    ''' call and then scans for the key. For example, with keys 3, 7 and 9 loaded and vlngPKCustomer
    ''' = 7, it returns the second customer's code and stops the loop.
    ''' </summary>
    Private Function PopulateCurrentCustomerCode(vlngPKCustomer As Integer) As String

        '******************************************************************************************
        'Description: Returns current Customer Code
        'Parameters:  Primary Key for required Customer Code
        'Assumptions: None
        'Returns:     Customer Code or throws an error.
        'Amendment History:
        '
        'Date       Reason
        '__________________________
        '20/01/2005 Created
        '**************************************************************************************************

        On Error GoTo PROC_ERR

        Dim objCustomers As VELRERIX.clsCustomers
        Dim objCustomer As VELRERIX.clsCustomer
        Dim strCustomerCode As String = ""

        objCustomers = New VELRERIX.clsCustomers
        ' The select fills objCustomers in place, and its Boolean result gates the scan. A select
        ' that reports failure leaves strCustomerCode empty rather than raising here.
        If gobjVELRERIX.TorteTecSelectEntities("Customer", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionCodeOnly, objCustomers, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortOrderNone) = True Then
            For Each objCustomer In objCustomers.CollectionObj
                If objCustomer.PKCustomer = vlngPKCustomer Then
                    strCustomerCode = objCustomer.CustomerCode
                    Exit For
                End If
            Next
        End If
        objCustomer = Nothing
        PopulateCurrentCustomerCode = strCustomerCode

        Exit Function
PROC_ERR:

        Dim objErr As ErrObject
        objErr = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmAdditionsDeductions.PopulateCurrentCustomerCode"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
    End Function

    ''' <summary>
    ''' Fetches every billing rate, not only those of one customer, and returns the RateCode of the
    ''' first one whose key matches. It returns an empty string on a failed select or no match.
    ''' </summary>
    Private Function PopulateCurrentBillingRateCode(vlngPKBillingRate As Integer) As String

        '******************************************************************************************
        'Description: Returns current Billing Rate Code
        'Parameters:  Primary Key for required Billing Rate Code
        'Assumptions: None
        'Returns:     Billing Rate Code or throws an error.
        'Amendment History:
        '
        'Date       Reason
        '__________________________
        '20/01/2005 Created
        '**************************************************************************************************

        On Error GoTo PROC_ERR

        Dim objBillingRates As VELRERIX.clsBillingRates
        Dim objBillingRate As VELRERIX.clsBillingRate
        Dim strBillingRateCode As String = ""

        objBillingRates = New VELRERIX.clsBillingRates
        If gobjVELRERIX.TorteTecSelectEntities("BillingRate", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionCodeOnly, objBillingRates, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortOrderNone) = True Then
            For Each objBillingRate In objBillingRates.CollectionObj
                If objBillingRate.PKBillingRate = vlngPKBillingRate Then
                    strBillingRateCode = objBillingRate.RateCode
                    Exit For
                End If
            Next
        End If
        objBillingRate = Nothing
        PopulateCurrentBillingRateCode = strBillingRateCode

        Exit Function
PROC_ERR:

        Dim objErr As ErrObject
        objErr = Err()
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmAdditionsDeductions.PopulateCurrentBillingRateCode"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
    End Function

    ''' <summary>
    ''' Reloads the form-level ledger cache for one company and rebuilds both ledger combos from it.
    ''' Each item is a DataItem holding the ledger key and its display text, so each combo position
    ''' maps back to a ledger key.
    ''' </summary>
    Private Function PopulateGLCodeCombo() As Boolean

        '******************************************************************************************
        'Description:   Procedure to populate combo with GeneralLedger codes.
        'Parameters:    None
        'Assumptions:   None
        'Returns:       True or False.
        '**************************************************************************************************

        Dim blnReturn As Boolean
        On Error GoTo PROC_ERR

        Dim objItem As DataItem
        Dim objSave As System.Windows.Forms.Cursor
        Dim lngCompanyID As Integer
        Dim objGeneralLedger As VELRERIX.clsGeneralLedger


        ' The current cursor is saved so it can be put back once the load finishes, and the wait
        ' cursor shows during the data call.
        objSave = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' When CompanyClientCode is True, the company comes from the current company. Otherwise
        ' cboCompany must have a selection, because index -1 makes Items.Item raise an error,
        ' which goes to the handler.
        If gobjGlobalData.CompanyClientCode = True Then
            lngCompanyID = gobjGlobalData.CurrentCompany.PKCompany
        Else
            objItem = CType(cboCompany.Items.Item(cboCompany.SelectedIndex), DataItem)
            lngCompanyID = objItem.ID
        End If

        ' The cache is emptied before the select, so a failed or empty load leaves no ledgers from
        ' a previously chosen company behind.
        mcolGeneralLedgers.Clear()
        blnReturn = gobjVELRERIX.TorteTecSelectGLCodesForCompany(lngCompanyID, mcolGeneralLedgers)

        With cboGLCodeAddition
            ' With no ledgers the combo is just emptied, which drops any earlier selection and
            ' leaves SelectedIndex at -1.
            If mcolGeneralLedgers.Count > 0 Then
                .Items.Clear()
                For Each objGeneralLedger In mcolGeneralLedgers.CollectionObj
                    ' A ledger with a blank code is listed as "(None)" but keeps its real key, so
                    ' choosing it still selects that ledger row. For example, key 12 with code ""
                    ' shows "(None)", and key 13 with code "4000" shows "4000".
                    If objGeneralLedger.GLCode = "" Then
                        .Items.Add(New DataItem(objGeneralLedger.PKGeneralLedger, "(None)"))
                    Else
                        .Items.Add(New DataItem(objGeneralLedger.PKGeneralLedger, objGeneralLedger.GLCode))
                    End If
                Next

            Else
                .Items.Clear()
            End If
        End With


        ' The deduction combo gets the same items in the same order, so a given ledger sits at the
        ' same position in both combos.
        With cboGLCodeDeduction
            If mcolGeneralLedgers.Count > 0 Then
                .Items.Clear()
                For Each objGeneralLedger In mcolGeneralLedgers.CollectionObj
                    If objGeneralLedger.GLCode = "" Then
                        .Items.Add(New DataItem(objGeneralLedger.PKGeneralLedger, "(None)"))
                    Else
                        .Items.Add(New DataItem(objGeneralLedger.PKGeneralLedger, objGeneralLedger.GLCode))
                    End If
                Next

            Else
                .Items.Clear()
            End If
        End With

        ' Puts back the cursor that was showing before the load.
        System.Windows.Forms.Cursor.Current = objSave

        objItem = Nothing
        objGeneralLedger = Nothing

        Exit Function
PROC_ERR:
        Dim objErr As ErrObject
        objErr = Err
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmAdditionsDeductions.PopulateGLCodeCombo"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
    End Function

    ''' <summary>
    ''' Loads the code fields of every customer through the data layer with the wait cursor showing,
    ''' then puts the previous cursor back.
    ''' </summary>
    Private Function PopulateCustomerCombo() As Boolean

        '******************************************************************************************
        'Description:   Procedure to populate combo with Customer codes for a certain company.
        'Parameters:    None
        'Assumptions:   None
        'Returns:       True or False.
        '
        'Amendment History:
        '
        'Date       Reason
        '20/01/05   Created
        '**************************************************************************************************

        Dim blnReturn As Boolean
        On Error GoTo PROC_ERR

        Dim objSave As System.Windows.Forms.Cursor
        Dim objCustomers As VELRERIX.clsCustomers
        Dim objCustomer As VELRERIX.clsCustomer

        objSave = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        objCustomers = New VELRERIX.clsCustomers

        ' No sort order and no extra criteria are passed, so the collection holds every customer
        ' the select returns.
        blnReturn = gobjVELRERIX.TorteTecSelectEntities("Customer", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionCodeOnly, objCustomers, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortOrderNone)
        If objCustomers.Count > 0 Then

        Else

        End If
        System.Windows.Forms.Cursor.Current = objSave

        objCustomer = Nothing
        objCustomers = Nothing

        Exit Function
PROC_ERR:
        Dim objErr As ErrObject
        objErr = Err
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmAdditionsDeductions.PopulateCustomerCombo"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
    End Function

    ''' <summary>
    ''' Loads the billing rates whose Customer foreign key equals vlngPKCustomer, passing strError
    ''' to the call, with the wait cursor showing while it runs.
    ''' </summary>
    Private Function PopulateBillingRateCode(vlngPKCustomer As Integer) As Boolean

        '******************************************************************************************
        'Description:   Procedure to populate combo with Billing Rate codes for a selected Customer.
        'Parameters:    Customer Primary Key (required)
        'Assumptions:   None
        'Returns:       True or False.
        'Amendment History:
        '
        'Date       Reason
        '20/01/05   Created
        '**************************************************************************************************

        Dim blnReturn As Boolean
        On Error GoTo PROC_ERR

        Dim objSave As System.Windows.Forms.Cursor
        Dim strError As String = ""
        Dim lngCustomerCombo As Integer
        Dim objBillingRates As VELRERIX.clsBillingRates
        Dim objBillingRate As VELRERIX.clsBillingRate

        objSave = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        objBillingRates = New VELRERIX.clsBillingRates

        blnReturn = gobjVELRERIX.TorteTecSelectEntityByFK("BillingRate", "Customer", vlngPKCustomer, objBillingRates, strError)
        If objBillingRates.Count > 0 Then

        Else

        End If
        System.Windows.Forms.Cursor.Current = objSave

        objBillingRate = Nothing
        objBillingRates = Nothing

        Exit Function
PROC_ERR:
        Dim objErr As ErrObject
        objErr = Err
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmAdditionsDeductions.PopulateBillingRateCode"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
    End Function

    ''' <summary>
    ''' Handles one action and keeps Dirty in step with it. Delete and Undo clear Dirty whatever
    ''' their routines do, and Save clears it only when ModificationSave returns True, so a failed
    ''' save still counts as unsaved. AddNew leaves Dirty to ModificationAddNew, which sets it True,
    ''' while Close and any value not listed leave it untouched.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        '******************************************************************************************
        'Description:   Procedure to carry out specific actions on the form.
        'Parameters:    Action required
        'Assumptions:   None
        'Returns:       Nothing or throws an error.
        '**************************************************************************************************

        On Error GoTo PROC_ERR

        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionAddNew
                Call ModificationAddNew()

            Case qgModificationActionEnum.qgModificationActionDelete
                Call ModificationDeleteData()
                Dirty = False

            Case qgModificationActionEnum.qgModificationActionUndo
                Call ModificationUndo()
                Dirty = False

            Case qgModificationActionEnum.qgModificationActionClose
                Me.Close()

            Case qgModificationActionEnum.qgModificationActionSave
                If ModificationSave() = True Then
                    Dirty = False
                End If

        End Select

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Dim objErr As ErrObject
        objErr = Err
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmAdditionsDeductions.ModificationActions"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing
    End Sub

    ''' <summary>
    ''' Switches the form to insert mode and blanks the controls on both the addition and deduction
    ''' tabs, whichever tab is showing, so a new record starts from empty fields.
    ''' </summary>
    Private Sub ModificationAddNew()

        Dim strClientCode As String = ""

        On Error GoTo PROC_ERR

        ModificationMode = qgModificationModeEnum.qgModificationModeInsert

        txtAddition.Text = ""
        txtAdditionShortDesc.Text = ""
        chkBACSDeduction.Checked = False
        chkCISDedn.Checked = False
        chkGrossUpAddition.Checked = False
        chkHolAddition.Checked = False
        chkHolCreditAddition.Checked = False
        chkHolCreditDeduction.Checked = False
        chkQEDed.Checked = False
        chkHolDeduction.Checked = False
        chkNIAddition.Checked = False
        chkNIDeduction.Checked = False
        chkPensionAddition.Checked = False
        chkPensionDeduction.Checked = False
        chkTaxAddition.Checked = False
        chkTaxDeduction.Checked = False
        chkUmbrellaExp.Checked = False
        chkVar.Checked = False
        chkQE.Checked = False
        ' Attachable earnings is the one flag that starts checked for a new record; every other
        ' box here starts unchecked.
        chkAttachableEarnings.Checked = True
        txtRateHours.Text = ""
        txtRateFactor.Text = ""
        txtPayslipPriorityAddition.Text = ""
        txtDeduction.Text = ""
        txtDeductionShortDesc.Text = ""
        txtPayslipPriorityDeduction.Text = ""
        cboGLCodeAddition.SelectedIndex = -1
        cboGLCodeDeduction.SelectedIndex = -1
        cboDedDepartment.SelectedIndex = -1
        cboDepartment.SelectedIndex = -1
        cboPaymentType.SelectedIndex = -1
        ' Runs after the resets, so any values it sets replace the blanks above instead of being
        ' wiped by them.
        SetDefaultValues()
        ' Marks the new record as unsaved at once, before anything is typed, so closing or
        ' switching rows can see there are pending changes.
        Dirty = True

        ' Focus goes to txtAddition on tab index 0 and to txtDeduction on any other tab, so the
        ' code field of the shown tab is ready for typing.
        If tabAdditionDeduction.SelectedIndex = 0 Then
            txtAddition.Focus()
        Else
            txtDeduction.Focus()
        End If

        Exit Sub

' Uses the same pattern as the other routines: a "NORSAVEL" source is renamed to this routine and
' the error is raised again to the caller.
PROC_ERR:
        Dim objErr As ErrObject
        objErr = Err
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "frmAdditionsDeductions.ModificationAddNew"
        End If
        objErr.Raise(Err.Number, objErr.Source, Err.Description)
        objErr = Nothing

    End Sub

End Class
