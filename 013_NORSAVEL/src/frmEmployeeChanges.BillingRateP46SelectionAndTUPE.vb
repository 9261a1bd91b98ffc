Option Strict Off
Option Explicit On

Imports VELRERIX
Imports System.ComponentModel
Imports System.Windows.Forms
Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

#Region "Business Logic Private"
    Private Function PopulateCurrentBillingRateCode(ByVal vlngPKBillingRate As Integer) As String
        ' *************************************************************************************************
        ' Description   : Populates the Billing Rate Code field based upon the supplied 
        '                 BillingRate primary key. 
        ' -----------------------------------------------------------------------------------------------
        ' Parameters    :
        ' Pass In       :  vlngPKBillingRate - Primary Key for the BillingRate table
        '
        ' Pass Out      : CurrentBillingRateCode - Billing Rate Code
        ' -----------------------------------------------------------------------------------------------
        ' Modifications :
        ' -----------------------------------------------------------------------------------------------
        ' Date      Reason
        ' 21/01/04  Unwind BillingRate from Employee Project
        ' *************************************************************************************************
        On Error GoTo PROC_ERR

        Dim mblnOK As Boolean
        Dim mobjEmployeeBillingRates As clsBillingRates
        Dim mobjBillingRate As clsBillingRate
        Dim mstrCurrentBillingRateCode As String
        mstrCurrentBillingRateCode = ""

        ' Start by instantiating the EmplyeeBillingRates business collection class
        mobjEmployeeBillingRates = New clsBillingRates
        ' Loads every billing rate and searches the list here. If the load fails, or no key
        ' matches, the result is an empty string rather than an error.
        mblnOK = gobjVELRERIX.TorteTecSelectEntities("BillingRate", clsQTACBL.TorteTecFieldSelectionEnum.qgAll, mobjEmployeeBillingRates, Nothing, 0)
        If mblnOK Then
            For Each mobjBillingRate In mobjEmployeeBillingRates.CollectionObj
                With mobjBillingRate
                    ' The first rate with a matching key wins. Exit For stops the search so later
                    ' duplicates are ignored.
                    If .PKBillingRate = vlngPKBillingRate Then
                        mstrCurrentBillingRateCode = .RateCode
                        Exit For
                    End If
                End With ' mobjEmployeeBillingRate
            Next
        End If
        ' Tidy up.
        mobjBillingRate = Nothing
        PopulateCurrentBillingRateCode = mstrCurrentBillingRateCode
        Exit Function

PROC_ERR:
        With Err
            ' Only errors whose source is the bare project name get renamed to this routine.
            ' Errors from deeper layers keep their own source, and all errors are re-raised to the
            ' caller.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.PopulateCurrentBillingRateCode"
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With
    End Function

#End Region
    ''' <summary>
    ''' Sets the check box and three labels to one consistent set of wording, so all four must be
    ''' changed together.
    ''' </summary>
    Private Function SetHolidayCreditsorRetentionLabels(ByVal vblnHolidayCredits As Boolean) As Boolean
        ' **************************************************************************************************
        ' Description   : Amends labels to say either "holiday credits" or "retention" depending on what
        '                 is being displayed
        ' -----------------------------------------------------------------------------------------------
        ' Modifications :
        ' -----------------------------------------------------------------------------------------------
        ' Date      Reason
        ' 09/03/04  CS021_CEL70 - Retention
        ' *************************************************************************************************
        On Error GoTo PROC_ERR

        With Me
            ' Only the wording changes. The same controls and fields serve both holiday credits
            ' and retention.
            If vblnHolidayCredits Then
                .chkHolidayCredits.Text = "Holiday Credits"
                .lblHolidayGPPer.Text = "Holiday as % of Gross Pay"
                .lblHolPayCredits.Text = "Holiday Pay Credits Taken"
                .lblHolPayCreditsTD.Text = "Holiday Pay Credits Accrued"
            Else
                .chkHolidayCredits.Text = "Retention"
                .lblHolidayGPPer.Text = "Retention as % of Gross Pay"
                .lblHolPayCredits.Text = "Retention Released"
                .lblHolPayCreditsTD.Text = "Retention Accrued"
            End If
        End With

        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.SetHolidayCreditsorRetentionLabels"
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With
    End Function

    ''' <summary>
    ''' Shows the P46 selection form modally. Execution waits here until the form is closed.
    ''' </summary>
    Private Function EfileP46Selection() As Boolean
        ' ***********************************************************************************
        ' Description  : To bnvoke the new P46 Start trigger
        ' Change record 
        ' Date         Reason
        ' -----------------------------------------------------------------------------------
        ' 08/02/10     CS156-Checking Box 'D' code when classed as 'Leaver'
        ' -----------------------------------------------------------------------------------

        On Error GoTo PROC_ERR
        Dim mobjP46Selection As frmP46Selection

        mobjP46Selection = New frmP46Selection

        mobjP46Selection.ShowDialog()

        ' The employee fields are reloaded only when the dialog reports a reset. Otherwise the
        ' values on screen, edited or not, stay as they are.
        If mobjP46Selection.ResetEmployee Then
            chkCasual.Checked = gobjGlobalData.CurrentEmployee.CasualWorker
            chkIrregularPayments.Checked() = gobjGlobalData.CurrentEmployee.IrregularPayment
            txtTaxCode.Text = gobjGlobalData.CurrentEmployee.CurTaxCode
            ' The NI combo is matched on item data, not on text, so the index follows the stored
            ' lookup key.
            cboNICodeLetter.SelectedIndex = GetListIndexFromItemDataCbo(cboNICodeLetter, gobjGlobalData.CurrentEmployee.FKLUNICode)
            ' Any plan type other than plan 2 selects plan 1, so an unset plan type also shows as
            ' plan 1.
            If gobjGlobalData.CurrentEmployee.enmStudentLoanPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType2 Then
                optPlanType2.Checked = True
            Else
                optPlanType1.Checked = True

            End If

        End If

        mobjP46Selection.Dispose()
        mobjP46Selection = Nothing

        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.EfileP46Selection"
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With
    End Function

    Private Sub cmdSave_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Enter

    End Sub

    Private Sub cmdSave_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.GotFocus

    End Sub

    Private Sub cmdSave_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles cmdSave.Paint

    End Sub

    Private Sub cmdSave_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.VisibleChanged

    End Sub

    Private Sub lvwPayHistory_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvwPayHistory.ItemSelectionChanged

    End Sub

    Private Sub chkSubcontractor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSubcontractor.CheckedChanged
        '****************************************************************************************************
        'Description  : Replaced Status cbo box use of '-' to blank IDetail Area 1 
        '****************************************************************************************************

        If chkSubcontractor.Checked = True Then
            '1.2.1.2 Adding space to the dropdown list on the edit screen to remove employee from the list in employee manageement.
            cboTitle.Text = Space(1)
        End If
    End Sub

    Private Sub lvwDeduction_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwDeduction.KeyUp

        ' Re-evaluates the delete option after a keyboard selection change. The mouse handler
        ' below covers clicks.
        EnableDeleteDeduction()

    End Sub

    Private Sub lvwDeduction_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwDeduction.MouseClick

        EnableDeleteDeduction()

    End Sub

    Private Sub lvwDeduction_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lvwDeduction.Validating

        ' Focus is held in the list while it has rows but none is selected. An empty list always
        ' passes. The same rule is used for the addition, AEO and pay history lists.
        If lvwDeduction.SelectedItems.Count = 0 And lvwDeduction.Items.Count > 0 Then
            DisplayValidationMessage("You must select a deduction.")
            e.Cancel = True
        End If
    End Sub

    Private Sub lvwAddition_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lvwAddition.Validating

        If lvwAddition.SelectedItems.Count = 0 And lvwAddition.Items.Count > 0 Then
            DisplayValidationMessage("You must select an addition.")
            e.Cancel = True
        End If

    End Sub

    Private Sub lvwAEO_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lvwAEO.Validating

        If lvwAEO.SelectedItems.Count = 0 And lvwAEO.Items.Count > 0 Then
            DisplayValidationMessage("You must select an AEO.")
            e.Cancel = True
        End If
    End Sub

    Private Sub lvwPayHistory_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lvwPayHistory.Validating

        If lvwPayHistory.SelectedItems.Count = 0 And lvwPayHistory.Items.Count > 0 Then
            DisplayValidationMessage("You must select a Pay History record.")
            e.Cancel = True
        End If

    End Sub

    Private Sub mecDateLeft_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecDateLeft.MaskInputRejected

    End Sub

    Private Sub txtSecondPhoneNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSecondPhoneNumber.TextChanged

        '************************************************************************************************************
        'Description   :
        '
        'Change Record
        '                   Modify to handle all the different events so that when changes are detect the tab
        '                   dirty flag is set.
        '                   Also reset the Dirty Flag for the tab so that you have to recurse around the tabs.
        '                   This has nothing to do with the form as a whole so do not change that.
        '                   Changes will be detected in changing events and in validating events
        '                   Static Data & variable data require different treatmemt.
        '***********************************************************************************************************
        Dirty = True
        ' A phone number edit marks both the form and the static data as changed, so saving covers
        ' the static data too.
        DirtyStaticData = True

    End Sub

    Private Sub mecTUPE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecTUPE.GotFocus

        SelectMaskedEditText(mecTUPE, 0)
    End Sub

    Private Sub mecTUPE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecTUPE.TextChanged
        '************************************************************************************************************
        'Description   :
        'Change Record
        '                   Modify to handle all the different events so that when changes are detect the tab
        '                   dirty flag is set.
        '                   Also reset the Dirty Flag for the tab so that you have to recurse around the tabs.
        '                   This has nothing to do with the form as a whole so do not change that.
        '                   Changes will be detected in changing events and in validating events
        '                   Static Data & variable data require different treatmemt.
        '***********************************************************************************************************
        Me.Dirty = True
        ' A TUPE edit marks both the general and the static data dirty flags, the same as the
        ' phone number field.
        DirtyStaticData = True
    End Sub

    Private Sub mecTUPE_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecTUPE.Validating
        Dim mblnCancel As Boolean

        ' Start from the incoming Cancel so an earlier handler's veto is kept. This handler can
        ' only set Cancel, never clear it.
        mblnCancel = e.Cancel

        If Not (ValidateControl("mecTUPE")) Then
            mblnCancel = True
        End If

        e.Cancel = mblnCancel
    End Sub


End Class
