' Collects and checks a company's year-end return on a form, then writes the company's XML file.
' Option buttons and amount boxes set the form's Dirty flag, and some of them enable or force
' linked sub-options. The statutory amount boxes are padded and reformatted before the totals are
' recalculated. ScheduleSubmission loads the company record, skips companies whose end-of-year
' status is "S", saves the form's changes and only then builds the XML file. The multi-select
' check box changes how many companies can be chosen, which groups and buttons are available, and
' whether overwriting an existing file asks first.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.IO
Imports NORSAVEL.modFBI


Partial Friend Class frmFBIP35
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Company key for the record lookup in ScheduleSubmission and the statutory totals lookup in
    ''' CheckStatutory; it is also part of the XML file name.
    ''' </summary>
    Private mlngCurrentCompany As Integer
    ''' <summary>
    ''' Set from the looked-up company record in ScheduleSubmission before it is used to build the
    ''' file name and passed to BuildXMLFile, so it holds the name of the company last scheduled.
    ''' </summary>
    Private mstrCompany As String

    Public WithEvents txtSSPRecovered As System.Windows.Forms.TextBox
    Public WithEvents txtSMPRecovered As System.Windows.Forms.TextBox
    Public WithEvents txtOSPPRecovered As System.Windows.Forms.TextBox
    Friend WithEvents grpTotals As System.Windows.Forms.GroupBox
    Public WithEvents txtASPPCompensation As System.Windows.Forms.TextBox
    Public WithEvents txtASPPRecovered As System.Windows.Forms.TextBox
    Public WithEvents chkMultiSelect As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' With no explicit values, members are numbered 0 and 1 in the order declared.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum

    ''' <summary>
    ''' Members are numbered 0 to 5 in the order declared, so inserting or reordering one changes
    ''' the number of every member after it.
    ''' </summary>
    Private Enum qgTabNumberEnum
        qgTabDeclarations
        qgTabChecklist1
        qgTabChecklist2
        qgTabTaxNI
        qgTabStatutory
        qgTabTotals
    End Enum

    Private Sub txtUniqueID_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtUniqueID.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        ' ValidAlphaNumeric returns 0 for a rejected key; the key is swapped for Chr(0) and then
        ' marked handled so the text box never receives it.
        KeyAscii = modGeneric.ValidAlphaNumeric(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when an XML file was built. It returns False if the company's status is
    ''' "S", AbortCheck reports True, the user declines to overwrite, or BuildXMLFile returns False.
    ''' If the save fails, the form is closed and False is returned. rlngValidationCount is passed
    ''' by reference to BuildXMLFile so the caller can read the count it produces.
    ''' </summary>
    Private Function ScheduleSubmission(ByRef rlngValidationCount As Integer)
        Dim blnCompanyC14 As Boolean
        Dim blnOK As Boolean
        Dim docReply As MSXML2.DOMDocument30 = Nothing
        Dim lngIRenvedPos As Integer

        Dim objCompanys As VELRERIX.clsCompanys
        Dim objGovTalkData As clsGovTalkData = Nothing
        Dim strFileName As String
        On Error GoTo ErrHandler

        objCompanys = New VELRERIX.clsCompanys
        ' mstrCompany is only refreshed when the lookup succeeds, and the status test reads only
        ' the first item of the returned collection.
        If modDeclarations.gobjVELRERIX.TorteTecSelectEntity("Company", Me.mlngCurrentCompany, objCompanys) = True Then
            Me.mstrCompany = objCompanys.Item(1).CompanyName
            If objCompanys.Item(1).EOYStatus = "S" Then
                blnCompanyC14 = True
            End If
        End If

        ' A company with end-of-year status "S" skips all remaining steps, so nothing is saved and
        ' no file is written.
        If blnCompanyC14 = False Then
            If AbortCheck(False, Me.chkMultiSelect.Checked) = False Then
                ' get data from list of tab boxes that have been uodated to the globals
                modDeclarations.gobjGlobalData.SummaryTotalNIC = Me.txtTotalNICs.Text
                ' The on-screen totals are copied to the global data before the save below, so the
                ' save and the XML build see the values currently shown.
                modDeclarations.gobjGlobalData.SummaryP14Tax = Me.txtTotalTax.Text
                modDeclarations.gobjGlobalData.SummaryStudentLoan = Me.txtSLoanDed.Text

                ' The save must succeed before any file is built; when it fails, the form closes
                ' and blnOK is still False.
                If ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave) = False Then
                    Me.Close()
                Else

                    'build the company level FBI file
                    strFileName = ReturnFBIFileName(modDeclarations.gobjGlobalData.FBIType, Me.mstrCompany, Me.mlngCurrentCompany, modEnums.qgXMLFileType.qgXMLFile, modDeclarations.gobjGlobalData.UniqueID)
                    ' The overwrite prompt appears only in single-company mode; with multi-select
                    ' checked, an existing file is rebuilt without asking.
                    If File.Exists(strFileName) = True And Me.chkMultiSelect.Checked = False Then
                        ' Answering No leaves blnOK False, so the caller sees the same result as a
                        ' failed build.
                        If MsgBox("XML file already exists. Do you wish to overwrite?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            blnOK = modFBI.BuildXMLFile(docReply, objGovTalkData, lngIRenvedPos, strFileName, Me.mlngCurrentCompany, Me.mstrCompany, Me.chkMultiSelect.Checked, rlngValidationCount)
                        End If
                    Else
                        'build the company level P35 file
                        blnOK = modFBI.BuildXMLFile(docReply, objGovTalkData, lngIRenvedPos, strFileName, Me.mlngCurrentCompany, Me.mstrCompany, Me.chkMultiSelect.Checked, rlngValidationCount)
                    End If
                End If
            End If
        End If

        ' Returning here keeps normal flow out of the error handler below.
        Return blnOK
ErrHandler:
        Dim objError As ErrObject

        ' Errors whose source is "NORSAVEL" are re-labelled with this method's name; any other
        ' source is kept. In both cases the error is raised again to the caller with its number
        ' and description unchanged.
        objError = Err
        With objError
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmFBI.ScheduleSubmission"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Shows fraSection only when the global Bureau or Specialist flag is set, and hides it
    ''' otherwise.
    ''' </summary>
    Private Function HideControls() As Boolean
        On Error GoTo ErrHandler

        If modDeclarations.gobjGlobalData.Bureau = True Or modDeclarations.gobjGlobalData.Specialist = True Then
            Me.fraSection.Visible = True
        Else
            Me.fraSection.Visible = False
        End If
        ' Lets pending window messages run so the visibility change is painted before the caller
        ' continues.
        Application.DoEvents()
        Exit Function
ErrHandler:
        Dim objError As ErrObject

        objError = Err
        With objError
            ' Only errors raised with this assembly's name as their source are re-labelled; all
            ' errors are raised again to the caller.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmFBI.HideControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Starts as True and becomes False whenever a recovered amount exceeds the paid total returned
    ''' by the lookup, or a compensation amount exceeds its recovered amount. Each failure adds one
    ''' line to rstrMsg. If the lookup returns False, no check runs and the result stays True. For
    ''' example, with SMP recovered 100, SMP paid 80 and SMP compensation 120, the result is False
    ''' and rstrMsg holds two lines.
    ''' </summary>
    Private Function CheckStatutory(ByRef rstrMsg As String) As Boolean
        Dim dblSAPCaptured As Double
        Dim dblSAPRecovered As Double
        Dim dblSMPRecovered As Double
        Dim dblOSPPRecovered As Double
        Dim dblASPPRecovered As Double
        On Error GoTo ErrHandler
        CheckStatutory = True
        ' The five totals are filled through the lookup's arguments and must be read after it
        ' returns True; the SSP check uses the fifth of them, dblSAPCaptured.
        If modDeclarations.gobjVELRERIX.TorteTecSelectTotalStatutoryPaidForCompany(Me.mlngCurrentCompany, dblSMPRecovered, dblOSPPRecovered, dblASPPRecovered, dblSAPRecovered, dblSAPCaptured) = True Then
                ' compare the amount recovered with the amount paid
                If CDbl(Me.txtSSPRecovered.Text) > dblSAPCaptured Then
                    ' The first failure replaces rstrMsg rather than appending to it, so any text
                    ' the caller passed in is dropped at this point.
                    rstrMsg = "SSP recovered is greater than the total SSP paid."
                    CheckStatutory = False
                End If
                If CDbl(Me.txtSMPRecovered.Text) > dblSMPRecovered Then
                    ' A newline is added only when earlier text exists, so a single failure
                    ' produces one line with no leading break.
                    If Len(rstrMsg) > 0 Then
                        rstrMsg = rstrMsg & vbNewLine
                    End If
                    rstrMsg = rstrMsg & "SMP recovered is greater than the total SMP paid."
                    CheckStatutory = False
                End If

            ' compare the amount recovered with the amount compensated
                If CDbl(Me.txtSMPCompensation.Text) > CDbl(Me.txtSMPRecovered.Text) Then
                    If Len(rstrMsg) > 0 Then
                        rstrMsg = rstrMsg & vbNewLine
                    End If
                    rstrMsg = rstrMsg & "NIC Compensation on SMP is greater than the SMP Recovered."
                    CheckStatutory = False
                End If
                If CDbl(Me.txtOSPPRecovered.Text) > dblOSPPRecovered Then
                    If Len(rstrMsg) > 0 Then
                        rstrMsg = rstrMsg & vbNewLine
                    End If
                    rstrMsg = rstrMsg & "OSPP recovered is greater than the total OSPP paid."
                    CheckStatutory = False
                End If
                If CDbl(Me.txtASPPRecovered.Text) > dblASPPRecovered Then
                    If Len(rstrMsg) > 0 Then
                        rstrMsg = rstrMsg & vbNewLine
                    End If
                    rstrMsg = rstrMsg & "ASPP recovered is greater than the total ASPP paid."
                    CheckStatutory = False
                End If
                If CDbl(Me.txtOSPPCompensation.Text) > CDbl(Me.txtOSPPRecovered.Text) Then
                    If Len(rstrMsg) > 0 Then
                        rstrMsg = rstrMsg & vbNewLine
                    End If
                    rstrMsg = rstrMsg & "NIC Compensation on OSPP is greater than the OSPP Recovered."
                    CheckStatutory = False
                End If
                If CDbl(Me.txtSAPRecovered.Text) > dblSAPRecovered Then
                    If Len(rstrMsg) > 0 Then
                        rstrMsg = rstrMsg & vbNewLine
                    End If
                    rstrMsg = rstrMsg & "SAP recovered is greater than the total SAP paid."
                    CheckStatutory = False
                End If
                If CDbl(Me.txtSAPCompensation.Text) > CDbl(Me.txtSAPRecovered.Text) Then
                    If Len(rstrMsg) > 0 Then
                        rstrMsg = rstrMsg & vbNewLine
                    End If
                    rstrMsg = rstrMsg & "NIC Compensation on SAP is greater than the SAP Recovered."
                    CheckStatutory = False
                End If
        End If
        Exit Function

ErrHandler:
        Dim objError As ErrObject

        objError = Err
        With objError
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmFBI.CheckStatutory"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub _optP14Enclosed_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optP14Enclosed_0.CheckedChanged
      ' Every option change marks the form as modified, even when the change was made in code by
      ' another handler.
      Me.Dirty = True
      
    End Sub

    Private Sub _optP14Enclosed_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optP14Enclosed_1.CheckedChanged
      Me.Dirty = True
      ' The warning appears only for the full-and-complete return type, and only when this option
      ' has just become checked.
      If modDeclarations.gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIFullandComplete Then
        If _optP14Enclosed_1.Checked Then
          Dim strMsg As String = "P38a or P38s form must be submitted if P14 is not submitted"
          modGeneric.DisplayWarningMessage(strMsg)
        End If
      End If
   
    End Sub

    Private Sub _optP38ADue_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optP38ADue_0.CheckedChanged
      Me.Dirty = True
      
      ' RadioButton.ToString includes "Checked: True" when the button is checked. This test makes
      ' the linked change only when this option becomes checked, not when it is cleared.
      If sender.ToString.Contains("True") Then
        _optFormForEveryone_1.Checked = True
      End If
      
      If modDeclarations.gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIFullandComplete Then
        ' The same P14 warning as in the _optP14Enclosed_1 handler is shown here whenever
        ' _optP14Enclosed_1 is still checked.
        If _optP14Enclosed_1.Checked Then
          Dim strMsg As String = "P38a or P38s form must be submitted if P14 is not submitted"
          modGeneric.DisplayWarningMessage(strMsg)
        End If
      End If

    End Sub

    Private Sub _optP38ADue_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optP38ADue_1.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optP11D_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optP11D_0.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optP11D_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optP11D_1.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optEmpOutOfUK_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optEmpOutOfUK_0.CheckedChanged
      Me.Dirty = True
      ' Setting _optEmpOutOfUKIsInc_0 in code raises its own CheckedChanged, which also marks the
      ' form dirty.
      If Me._optEmpOutOfUK_0.Checked Then
        Me._optEmpOutOfUKIsInc_0.Enabled = True
        Me._optEmpOutOfUKIsInc_1.Enabled = True
        Me._optEmpOutOfUKIsInc_0.Checked = True
      End If
    End Sub

    Private Sub _optEmpOutOfUK_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optEmpOutOfUK_1.CheckedChanged
      Me.Dirty = True
      ' The test reads _optEmpOutOfUK_0 rather than sender, so the sub-options are disabled and
      ' forced to _1 whenever _0 is not checked when this event fires.
      If Me._optEmpOutOfUK_0.Checked = False Then
        Me._optEmpOutOfUKIsInc_0.Enabled = False
        Me._optEmpOutOfUKIsInc_1.Enabled = False
        Me._optEmpOutOfUKIsInc_1.Checked = True
      End If
    End Sub

    Private Sub _optEmpOutOfUKIsInc_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optEmpOutOfUKIsInc_0.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optEmpOutOfUKIsInc_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optEmpOutOfUKIsInc_1.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optEmpPaidtoThirdParty_0_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optEmpPaidtoThirdParty_0.CausesValidationChanged

    End Sub

    Private Sub _optEmpPaidtoThirdParty_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optEmpPaidtoThirdParty_0.CheckedChanged

      Me.Dirty = True

      ' Checking _0 enables the IsInc pair and clearing it disables them. Unlike the other groups,
      ' the current IsInc choice is left as it is.
      If sender.ToString.Contains("True") Then
        Me._optEmpPaidtoThirdPartyIsInc_0.Enabled = True
        Me._optEmpPaidtoThirdPartyIsInc_1.Enabled = True
      Else
        Me._optEmpPaidtoThirdPartyIsInc_0.Enabled = False
        Me._optEmpPaidtoThirdPartyIsInc_1.Enabled = False
      End If

    End Sub

    Private Sub _optEmpPaidtoThirdParty_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optEmpPaidtoThirdParty_1.CheckedChanged

      Me.Dirty = True

      ' This is the mirror of the _0 handler: checking _1 disables the IsInc pair and clearing _1
      ' enables it.
      If sender.ToString.Contains("True") Then
        Me._optEmpPaidtoThirdPartyIsInc_0.Enabled = False
        Me._optEmpPaidtoThirdPartyIsInc_1.Enabled = False
      Else
        Me._optEmpPaidtoThirdPartyIsInc_0.Enabled = True
        Me._optEmpPaidtoThirdPartyIsInc_1.Enabled = True
      End If

    End Sub

    Private Sub _optEmpPaidtoThirdPartyIsInc_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optEmpPaidtoThirdPartyIsInc_0.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optEmpPaidtoThirdPartyIsInc_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optEmpPaidtoThirdPartyIsInc_1.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optExpensesorBenefits_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optExpensesorBenefits_0.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optExpensesorBenefits_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optExpensesorBenefits_1.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optFormForEveryone_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optFormForEveryone_0.CheckedChanged
      Me.Dirty = True

    End Sub

    Private Sub _optFormForEveryone_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optFormForEveryone_1.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optFreeOfTaxPayments_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optFreeOfTaxPayments_0.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optFreeOfTaxPayments_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optFreeOfTaxPayments_1.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optServicePayments_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optServicePayments_0.CheckedChanged
      Me.Dirty = True
      ' CheckedChanged fires both when _0 is checked and when it is cleared. The Else branch
      ' therefore covers moving away from _0, disabling the sub-options and forcing _1 so no
      ' enabled choice is left behind.
      If Me._optServicePayments_0.Checked Then
        Me._optServicePaymentsIsInc_0.Enabled = True
        Me._optServicePaymentsIsInc_1.Enabled = True
        Me._optServicePaymentsIsInc_0.Checked = True
      Else
        Me._optServicePaymentsIsInc_0.Enabled = False
        Me._optServicePaymentsIsInc_1.Enabled = False
        Me._optServicePaymentsIsInc_1.Checked = True
      End If
    End Sub

    Private Sub _optServicePayments_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optServicePayments_1.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optServicePaymentsIsInc_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optServicePaymentsIsInc_1.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub _optServicePaymentsIsInc_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optServicePaymentsIsInc_0.CheckedChanged
      Me.Dirty = True
    End Sub

    Private Sub txtSMPCompensation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSMPCompensation.Validating
      ' Cancel is copied and written back unchanged, so this handler never blocks focus from
      ' leaving the box.
      Dim Cancel As Boolean = e.Cancel

      ' A blank box becomes "0.00" so later CDbl calls on it have a number to read; any other text
      ' is formatted to two decimal places.
      If Me.txtSMPCompensation.Text = "" Then
        Me.txtSMPCompensation.Text = "0.00"
      Else
        modGeneric.FormatNumber_Renamed(Me.txtSMPCompensation, 2)
      End If
      ' Totals are recalculated after each amount is normalised, so they follow the value shown
      ' rather than the raw text typed.
      PopulateTotals()

      e.Cancel = Cancel
    End Sub

    Private Sub txtASPPRecovered_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtASPPRecovered.Enter
      ' Calls SelectText with 0 when the box gains focus, for the amount box's text.
      modGeneric.SelectText(Me.txtASPPRecovered, 0)
    End Sub

    Private Sub txtASPPRecovered_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtASPPRecovered.TextChanged
      ' Any edit marks the form as modified, including the reformatting done by the Validating
      ' handler.
      Me.Dirty = True
    End Sub

    Private Sub txtASPPRecovered_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtASPPRecovered.Validating
      Dim Cancel As Boolean = e.Cancel

      ' Blank text is set to "0.00" and any other text is formatted to two decimal places before
      ' the totals are recalculated.
      If Me.txtASPPRecovered.Text = "" Then
        Me.txtASPPRecovered.Text = "0.00"
      Else
        modGeneric.FormatNumber_Renamed(Me.txtASPPRecovered, 2)
      End If
      PopulateTotals()

      e.Cancel = Cancel
    End Sub

    Private Sub txtASPPCompensation_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtASPPCompensation.Enter
      ' Calls SelectText with 0 when the box gains focus, for the compensation box's text.
      modGeneric.SelectText(Me.txtASPPCompensation, 0)
    End Sub

    Private Sub txtASPPCompensation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtASPPCompensation.TextChanged
      Me.Dirty = True
    End Sub

    Private Sub txtASPPCompensation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtASPPCompensation.Validating
      Dim Cancel As Boolean = e.Cancel

      ' Blank text is set to "0.00" and any other text is formatted to two decimal places before
      ' the totals are recalculated.
      If Me.txtASPPCompensation.Text = "" Then
        Me.txtASPPCompensation.Text = "0.00"
      Else
        modGeneric.FormatNumber_Renamed(Me.txtASPPCompensation, 2)
      End If
      PopulateTotals()

      e.Cancel = Cancel
    End Sub

    Private Sub chkMultiSelect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMultiSelect.CheckedChanged
      ' Multi-select allows several companies to be chosen from lstCompany. It hides the
      ' per-company amount groups and disables transmit, save, print and preview.
      ' ScheduleSubmission also reads this box to skip its overwrite prompt.
      If chkMultiSelect.Checked = True Then

        lstCompany.SelectionMode = Windows.Forms.SelectionMode.MultiExtended
        cmdTransmit.Enabled = False
        Me.grpTaxNI.Visible = False
        Me.grpStatutory.Visible = False
        Me.grpTotals.Visible = False
        cmdFilePreview.Enabled = False
        cmdSave.Enabled = False
        cmdPrint.Enabled = False

      Else
        ' Turning multi-select off restores single selection and re-enables transmit, save and
        ' print. File preview stays disabled in both branches.
        lstCompany.SelectionMode = Windows.Forms.SelectionMode.One
        cmdTransmit.Enabled = True
        Me.grpTaxNI.Visible = True
        Me.grpStatutory.Visible = True
        Me.grpTotals.Visible = True
        cmdSave.Enabled = True
        cmdPrint.Enabled = True
        cmdFilePreview.Enabled = False
      End If

    End Sub

End Class
