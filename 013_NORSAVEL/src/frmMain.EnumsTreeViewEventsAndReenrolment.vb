' Holds part of the main form's code. It decides two auto-enrolment questions for employees:
' whether any of an employee's auto-enrolment pension funds uses the provider API, and whether the
' current employee falls into the three-year re-enrolment for a pay reference period. It wires the
' company tree view so that key presses and mouse clicks go through tvwCompany_NodeClick, a right
' button shows the employee pop-up menu, and a double click loads the employee. It keeps the
' reprocess frame's chargeable checkbox in step with the error-type radio buttons. It also stores
' and restores auto-enrolment pension settings through mobjTempPayPensionFund, so
' SaveAEPayPensionFundValues must run before SetAEPayPensionFundValues can change anything.
Imports NORSAVELDAL.Datasets
Imports TelreNia.Generic
Imports System.Math
Imports VELRERIX.Messages
Imports VELRERIX.Reports

Imports NORSAVELDAL.Datasets.Standard
Imports System.Runtime.Remoting.Messaging
Imports DORVAVO

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each member has an explicit value, so the numbers stay fixed even if members are reordered
    ''' or added.
    ''' </summary>
    Private Enum qgImagePayStatus
        qgPayImageStatusUnprocessed = 0
        qgPayImageStatusOpenandNotPaid = 1
        qgPayImageStatusOpenandPaid = 2
        qgPayImageStatusClosed = 3
    End Enum
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum


    Public Enum qgPayPeriodEnum
        qgPayPeriodFirst = 0
        qgPayPeriodnext = 1
        qgPayPeriodCurrent = 2
        ' Further periods that callers act on: the bureau bulk run, the next unpaid period and the
        ' previous period.
        qgPayPeriodBureauBulk = 3
        qgPayPeriodNextUnpaid = 4
        qgPayPeriodPrevious = 5
    End Enum

    ''' <summary>
    ''' Returns True as soon as at least one of the employee's auto-enrolment pension rows points to
    ''' a fund flagged blnUsePensionProviderAPI. Later funds cannot set it back to False.
    ''' </summary>
    Private Function IsPensionFundApiInUseForEmployee(ByVal vlngFKEmployee As Integer) As Boolean

        Dim iPensionFund As DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow

        Dim lblnIsApiInUse As Boolean = False

        Dim iEmployeePensionFundData As DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable
        Dim iEmployeePensionFund As New BRASAVEL.clsEmployeePensionFund
        iEmployeePensionFundData = New DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable

        Dim iPensionFundData As DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable
        Dim iPensionFunds As New BRASAVEL.clsPensionFund
        iPensionFundData = New DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundDataTable

        Try
            ' If the employee has no auto-enrolment pension rows, the loop is skipped and the
            ' result stays False.
            If iEmployeePensionFund.GetEmployeeAEPension(vlngFKEmployee, iEmployeePensionFundData) Then
                For Each iRow As DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeRow In iEmployeePensionFundData
                    If iPensionFunds.GetPensionFundRow(iRow.lngFKPensionFund, iPensionFundData) Then
                        ' Only the first row of the lookup is read, so each pension fund key is
                        ' taken to match one fund row.
                        iPensionFund = DirectCast(iPensionFundData.Rows(0), DORVAVO.Datasets.Standard.dstPensionFund.tblPensionFundRow)
                        If iPensionFund.blnUsePensionProviderAPI Then
                            lblnIsApiInUse = True
                        End If
                    End If
                Next

            End If

            Return lblnIsApiInUse
        Catch exError As Exception
            ' The error is shown to the user and not rethrown, so the function ends without a
            ' Return and the caller gets False.
            gobjMessage.DisplayExceptionError(exError)
        End Try

    End Function

    ''' <summary>
    ''' Determines if the employee should be considered for re-enrolment for the three-year cycle
    ''' </summary>
    ''' <param name="vdtmPayReferenceStartDate">The pay period start date</param>
    ''' <param name="vdtmPayReferenceEndDate">The pay period end date</param>
    ''' <returns>True if the employee may be considered for three-year re-enrolment, False otherwise</returns>
    ''' <remarks>In Anniversary queries it is possible to get an employeebeing shows up incorrectly 
    ''' we think this is where an employee has left and then restarted within the year
    ''' Therefore we need the following code to check for the most recent leaver (within 3 years) 
    ''' and if the restart date is within the pay period then the employee is not shown</remarks>
    Private Function IsThreeYearReenrolment(ByVal vdtmPayReferenceStartDate As Date, ByVal vdtmPayReferenceEndDate As Date) As Boolean

        Dim iMostRecentStartOrReEnrolmentDate As Date
        Dim iAutoEnrolHistoryRow As DORVAVO.Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryRow
        Dim iEmployeePensionFund As DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow

        Dim iAutoEnrolmentRules As New BRASAVEL.clsPensionFund
        Dim iAutoEnrolmentHistory As New BRASAVEL.clsAutoEnrolHistory
        Dim iAutoEnrolHistoryData As New DORVAVO.Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable
        Dim blnIsThreeYearReenrolment As Boolean = False

        Dim iClsEmployeePensionFund As New BRASAVEL.clsEmployeePensionFund
        Dim iClientAEPensionEndDate As Date
        Dim iPFData As New DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable

        Try

            ' Entry test, with all comparisons on Julian values. The employee has no active
            ' auto-enrolment pension, and the company re-enrolment date falls inside the period,
            ' with both ends included. Because And binds tighter than Or, the last group passes in
            ' two cases. One is a set TUPE date more than a year before the period start. The
            ' other is a join date more than a year before the period start, whatever the TUPE
            ' date.
            If gobjGlobalData.CurrentEmployee.ActiveAEPension = False And CDate2Julian(gobjGlobalData.CurrentCompany.ReEnrolmentDate) >= CDate2Julian(vdtmPayReferenceStartDate) And CDate2Julian(gobjGlobalData.CurrentCompany.ReEnrolmentDate) <= CDate2Julian(vdtmPayReferenceEndDate) And (CDate2Julian(gobjGlobalData.CurrentEmployee.TUPE) < CDate2Julian(DateAdd(DateInterval.Year, -1, vdtmPayReferenceStartDate)) And gobjGlobalData.CurrentEmployee.TUPE > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Or CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) < CDate2Julian(DateAdd(DateInterval.Year, -1, vdtmPayReferenceStartDate))) Then
                ' From here each check below can only clear the flag, never set it again, so the
                ' order of the exclusion checks does not change the result.
                blnIsThreeYearReenrolment = True

                If iAutoEnrolmentHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployeeAndType(gobjGlobalData.CurrentEmployee.PKEmployee, iAutoEnrolHistoryRow, GalneRen.AutoEnrolment.Enums.Activities.RemovedActiveMember) Then
                    ' Excludes the employee when the most recent removal as an active member falls
                    ' in the year before the period start. Both ends of that window are excluded.
                    ' For example, a removal six months before the start clears the flag, while
                    ' one eighteen months before, or on the start date itself, does not.
                    If CDate2Julian(iAutoEnrolHistoryRow.dtmPertinentDate) < CDate2Julian(vdtmPayReferenceStartDate) And CDate2Julian(iAutoEnrolHistoryRow.dtmPertinentDate) > CDate2Julian(DateAdd(DateInterval.Year, -1, vdtmPayReferenceStartDate)) Then
                        blnIsThreeYearReenrolment = False
                    End If
                End If
                ' Terminations use the same one-year window as removals.
                If iAutoEnrolmentHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployeeAndType(gobjGlobalData.CurrentEmployee.PKEmployee, iAutoEnrolHistoryRow, GalneRen.AutoEnrolment.Enums.Activities.TerminatedMember) Then
                    If CDate2Julian(iAutoEnrolHistoryRow.dtmPertinentDate) < CDate2Julian(vdtmPayReferenceStartDate) And CDate2Julian(iAutoEnrolHistoryRow.dtmPertinentDate) > CDate2Julian(DateAdd(DateInterval.Year, -1, vdtmPayReferenceStartDate)) Then
                        blnIsThreeYearReenrolment = False
                    End If
                End If
                ' A set JobholderOptOut takes priority. Only when it holds the default value is
                ' the last opt-out date used for the window check.
                If CDate(gobjGlobalData.CurrentEmployee.JobholderOptOut.ToString("dd/MM/yyyy")) > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    iMostRecentStartOrReEnrolmentDate = gobjGlobalData.CurrentEmployee.JobholderOptOut
                Else
                    iMostRecentStartOrReEnrolmentDate = gobjGlobalData.CurrentEmployee.DateEmpLastOptedOut
                End If
                If CDate2Julian(iMostRecentStartOrReEnrolmentDate) < CDate2Julian(vdtmPayReferenceStartDate) And CDate2Julian(iMostRecentStartOrReEnrolmentDate) > CDate2Julian(DateAdd(DateInterval.Year, -1, vdtmPayReferenceStartDate)) Then
                    blnIsThreeYearReenrolment = False
                End If
                'Now, if the employee has just ended their client pension with us, they do not form part of the three year re-enrolment, even though they 
                'do meet all other criteria
                If iClsEmployeePensionFund.GetEmployeeAEPension(gobjGlobalData.CurrentEmployee.PKEmployee, iPFData) Then
                    ' Only the first pension row's end date is used. If the lookup returns False,
                    ' the variable keeps its unassigned Date value.
                    iClientAEPensionEndDate = iPFData(0).dtmPensionEndDate
                End If
                ' A client pension ended within the year before the period start excludes the
                ' employee, using the same one-year window as the history checks.
                If CDate2Julian(iClientAEPensionEndDate) < CDate2Julian(vdtmPayReferenceStartDate) And CDate2Julian(iClientAEPensionEndDate) > CDate2Julian(DateAdd(DateInterval.Year, -1, vdtmPayReferenceStartDate)) Then
                    blnIsThreeYearReenrolment = False
                End If

                ' Last of all, the employee must still qualify for auto-enrolment as at the period
                ' end date.
                If Not EmployeeQualifiesForAE(vdtmPayReferenceEndDate) Then
                    blnIsThreeYearReenrolment = False
                End If

            End If
            Return blnIsThreeYearReenrolment

        Catch exError As Exception

            ' Errors go back to the caller rather than being shown here.
            Throw exError

        End Try

    End Function

    ''' <summary>
    ''' 'if parent node is on tree view then is selected on the left hand side
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>

    Private Sub tvwCompany_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvwCompany.KeyUp
        ' Passing False makes keyboard navigation reach the shared node handler the same way a
        ' non-right mouse click does.
        Dim mblnIsNodeClick As Boolean = False
        Try
            Dim selectedNode As TreeNode

            ' After a key press the tree's current selection is used, because key events carry no
            ' node.
            selectedNode = tvwCompany.SelectedNode

            tvwCompany_NodeClick(selectedNode, mblnIsNodeClick)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub


    Private Sub tvwCompany_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwCompany.AfterSelect
        ' Records the name of the newly selected node, not the node itself.
        SelectedTreeViewNode = tvwCompany.SelectedNode.Name
    End Sub

    Private Sub tvwCompany_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwCompany.NodeMouseClick
        Try
            ' The second argument is True only for the right mouse button. That lets the shared
            ' handler tell a context click from a normal selection.
            tvwCompany_NodeClick(e.Node, e.Button = MouseButtons.Right)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The right button shows the employee pop-up menu, its items set for the selected node.
    ''' </summary>
    Private Sub tvwCompany_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwCompany.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                ' The menu items are enabled for the current selection before the menu opens, so a
                ' stale enabled state is never shown. The location is relative to the tree view.
                EnablePopupMenus()
                frmMDI.mnuPopupEmployee.Show(tvwCompany, e.Location)
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A double click on an employee loads them, as the toolbar's Load Employee does.
    ''' </summary>
    Private Sub tvwCompany_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwCompany.DoubleClick
        Try
            ' Loading goes ahead only when EmployeeOperationAllowed agrees. Otherwise the double
            ' click does nothing.
            If EmployeeOperationAllowed() Then
                LoadEmployee()
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub tvwCompany_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwCompany.GotFocus
        Try
            ' Refreshes the menu state whenever the tree takes focus, as well as on right-click.
            EnablePopupMenus()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The notes dialog is shown modally and gets no state from this form.
    ''' </summary>
    Private Sub cmdViewNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewNote.Click
        Try
            Dim frmNotes As New frmEmployeeNotes
            frmNotes.ShowDialog()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub cmdMoreInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMoreInfo.Click
        Try
            Dim frmInfo As New frmMoreInfo
            ' The additional pay NI object is handed over before ShowDialog so the dialog can use
            ' it while open.
            frmInfo.AdditionalPayNI = mobjAdditionalPayNI
            frmInfo.ShowDialog()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub rbBureauAdministrationError_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBureauAdministrationError.CheckedChanged
        ' Both radio button handlers call the same routine, and CheckedChanged fires on the button
        ' losing the check as well as the one gaining it.
        ChargableCheckboxEnabling()
    End Sub

    ''' <summary>
    ''' A bureau administration error cannot be charged, so the box is disabled and cleared. Any
    ''' other choice only enables it and leaves its checked state as it was.
    ''' </summary>
    Private Sub ChargableCheckboxEnabling()
        Try

            If rbBureauAdministrationError.Checked Then
                chkChargable.Enabled = False
                chkChargable.Checked = False
            Else
                chkChargable.Enabled = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub

    Private Sub rbCustomerError_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCustomerError.CheckedChanged
        ChargableCheckboxEnabling()
    End Sub

    Private Sub ResetInvoiceReprocessState()

        Try
            ' Resets only outside a multi-period calculation, or once one has completed, and only
            ' while the reprocess frame is showing.
            If ((Not gobjGlobalData.MultiPeriodCalc) Or (gobjGlobalData.MultiPeriodCalcCompleted)) And fraReprocess.Visible Then
                chkChargable.Checked = False
                ' Selecting the bureau error raises CheckedChanged when the selection actually
                ' changes, which disables the chargeable box through ChargableCheckboxEnabling.
                rbBureauAdministrationError.Checked = True
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the six contribution values from mobjTempPayPensionFund onto every auto-enrolment
    ''' fund in the collection. Non-auto-enrolment funds are left unchanged.
    ''' </summary>
    Private Sub SetAEPayPensionFundValues()
        On Error GoTo ErrorHandler

        Dim iPayPensionFund As VELRERIX.clsPayPensionFund

        ' Without an earlier save there is nothing to restore, so the routine does nothing.
        If Not mobjTempPayPensionFund Is Nothing Then
            For Each iPayPensionFund In mcolPayPensionFunds.CollectionObj
                If iPayPensionFund.AEPension Then
                    iPayPensionFund.EePercent = mobjTempPayPensionFund.EePercent
                    iPayPensionFund.ErPercent = mobjTempPayPensionFund.ErPercent
                    iPayPensionFund.MPEE = mobjTempPayPensionFund.MPEE
                    iPayPensionFund.MPER = mobjTempPayPensionFund.MPER
                    iPayPensionFund.EmployeePercentage = mobjTempPayPensionFund.EmployeePercentage
                    iPayPensionFund.EmployerPercentage = mobjTempPayPensionFund.EmployerPercentage
                End If
            Next
        End If

        Exit Sub

ErrorHandler:
        With Err()
            ' The error source is renamed to this method only when it still shows the bare project
            ' name. Sources set deeper down are kept.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.SetAEPayPensionFundValues"
        End With
        Call DisplayErrorMessage(Err())
    End Sub

    ''' <summary>
    ''' Remembers an auto-enrolment fund from the collection for SetAEPayPensionFundValues to read
    ''' back later.
    ''' </summary>
    Private Sub SaveAEPayPensionFundValues()
        On Error GoTo ErrorHandler

        Dim iPayPensionFund As Object

        ' The loop does not stop at the first match, so with several auto-enrolment funds the last
        ' one wins. With none, mobjTempPayPensionFund keeps whatever it held before.
        For Each iPayPensionFund In mcolPayPensionFunds.CollectionObj
            ' The collection items are typed as Object, so AEPension is resolved by late binding
            ' at run time.
            If iPayPensionFund.AEPension = True Then
                mobjTempPayPensionFund = New VELRERIX.clsPayPensionFund
                mobjTempPayPensionFund = iPayPensionFund
            End If
        Next

        Exit Sub

ErrorHandler:
        With Err()
            ' The error is relabelled and reported the same way as in SetAEPayPensionFundValues.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.SaveAEPayPensionFundValues"
        End With
        Call DisplayErrorMessage(Err())
    End Sub

End Class
