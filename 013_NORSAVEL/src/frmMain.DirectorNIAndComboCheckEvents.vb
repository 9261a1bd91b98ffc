' Partial frmMain code for the pay calculation screen: it moves form values into the shared pay
' object (mObjPay) and NI collection (mcolPayNIs), opens the additions/deductions, save, NIC
' refund and brought-forward NI dialogs, works out director NI and rounded pay, and handles the
' company, NI code, director and rebate controls. Much of it branches on
' gobjGlobalData.CurrentUser.QPayMode: outside that mode the form also pushes its values onto
' gobjGlobalData.CurrentEmployee. The Dirty and Calculated flags are set here and read elsewhere
' on the form. Public functions send errors to ErrHandler, which renames a project-level error
' source to the method name and re-raises it to the caller. Event handlers show the error instead.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.IO
Imports ADODB
Imports Microsoft.Reporting.WinForms
Imports BELDAVO
Imports VELRERIX


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills mObjPay from the text boxes so the additions/deductions dialog works on current
    ''' figures, then returns the dialog's Dirty flag. Blank boxes become 0. Non-numeric text makes
    ''' CInt/CDbl/CDate raise an error, which goes to ErrHandler and is re-raised.
    ''' </summary>
    Public Function ChangeAdditionsandDeductions() As Boolean
        Dim blnReturnValue As Boolean

        Dim blnHoldSudentLoanFlag As Boolean
        Dim dblHoldSudentLoanRepaymentAmount As Double


        On Error GoTo ErrHandler

        ' Outside QPay mode, records that the change button was pressed and pushes the other
        ' user-entered values before the fields below are read.
        If gobjGlobalData.CurrentUser.QPayMode = False Then
            mblnChangeButtonPressedInCalcMode = True
            SetUserEnteredPayProperties()
        End If


        ' CInt rounds rather than truncates, so "12.6" is stored as 13.
        If txtPayAtWM.Text <> "" Then
            mObjPay.PayWM = CInt(txtPayAtWM.Text)
        Else
            mObjPay.PayWM = 0
        End If

        If txtTaxAtWM.Text <> "" Then
            mObjPay.TaxWM = CInt(txtTaxAtWM.Text)
        Else
            mObjPay.TaxWM = 0
        End If

        If gobjGlobalData.CurrentUser.QPayMode = False Then
            Dim mobjItem As DataItem
            ' Needs an NI code to be selected. A SelectedIndex of -1 makes Items.Item throw, which
            ' ends up in ErrHandler.
            mobjItem = CType(cboNICCode.Items.Item(cboNICCode.SelectedIndex), DataItem)
            gobjGlobalData.CurrentEmployee.FKLUNICode = CLng(mobjItem.ID)
        End If

        If txtBasicPay.Text = "" Then
            mObjPay.BasicPay = 0
        Else
            mObjPay.BasicPay = CDbl(txtBasicPay.Text)
        End If
        If txtBasicHours.Text = "" Then
            mObjPay.BasicHrs = 0
        Else
            mObjPay.BasicHrs = CDbl(txtBasicHours.Text)
        End If
        If txtBasicRate.Text = "" Then
            mObjPay.BasicRate = 0
        Else
            mObjPay.BasicRate = CDbl(txtBasicRate.Text)
        End If
        ' A blank date, or the mask's empty-date text, is replaced by a fixed early date so
        ' PayDate is never left unset.
        If mecPayslipDate.Text = "" Or mecPayslipDate.Text = DateEmpty() Then
            mObjPay.PayDate = #1/1/1800#
        Else
            mObjPay.PayDate = CDate(mecPayslipDate.Text)
        End If

        Dim frm As New frmPayAdditionDeductions
        frm.ShowDialog()
        ' Dirty is read before the dialog reference is dropped, so the caller learns whether the
        ' user changed anything.
        blnReturnValue = frm.Dirty
        frm = Nothing


        ' PopulateCalculationControls runs between saving and restoring these two values, so the
        ' student loan flag and amount set by the dialog survive whatever it writes to them.
        dblHoldSudentLoanRepaymentAmount = mObjPay.SLoanDedn
        blnHoldSudentLoanFlag = mObjPay.CalculateStudentLoan

        PopulateCalculationControls()

        mObjPay.CalculateStudentLoan = blnHoldSudentLoanFlag
        mObjPay.SLoanDedn = dblHoldSudentLoanRepaymentAmount
        Return blnReturnValue

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ChangeAdditionsandDeductions"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Clears Calculated, then outside QPay mode asks for a calculation description before saving.
    ''' A blank description or the text "Cancel" stops the save. The function returns True on every
    ''' path that reaches the end, including a cancelled save.
    ''' </summary>
    Public Function SaveCalculation() As Boolean
        Dim blnContinueSave As Boolean


        On Error GoTo ErrHandler

        Calculated = False

        blnContinueSave = True

        If gobjGlobalData.CurrentUser.QPayMode = False Then
            Dim frm As New frmSaveCyneTecCalculation

            With frm
                ' The dialog is prefilled with the surname only for an existing employee (key not
                ' -1) whose surname is not the default calculation name.
                If gobjGlobalData.CurrentEmployee.PKEmployee <> -1 Then
                    If gobjGlobalData.CurrentEmployee.Surname <> "TALMEVIK Calculation" Then
                        .txtCalculationDescription.Text = gobjGlobalData.CurrentEmployee.Surname
                    End If
                End If

                .ShowDialog()
                ' Trim makes a description of only spaces count as empty. "Cancel" must match
                ' exactly, case included, once trimmed.
                If Trim(.CalculationDescription) = "" Then
                    DisplayInformationMessage("No Calculation description has been entered - Save cancelled")
                    blnContinueSave = False
                ElseIf Trim(.CalculationDescription) = "Cancel" Then
                    Saving = False
                    Reset_Renamed()
                    frmMDI.PopulateControlsForCalcType()
                    blnContinueSave = False
                Else
                    ' When an existing record is saved under a different description, its key is
                    ' reset to -1, the same value the prefill check above treats as having no
                    ' record.
                    If gobjGlobalData.CurrentEmployee.PKEmployee <> -1 Then
                        If .CalculationDescription <> gobjGlobalData.CurrentEmployee.Surname Then
                            gobjGlobalData.CurrentEmployee.PKEmployee = -1
                        End If
                    End If
                    gobjGlobalData.CurrentEmployee.Surname = .CalculationDescription
                End If
            End With


            frm = Nothing
        End If

        If blnContinueSave Then
            ' QPay saves use the open-and-paid status and other saves use closed. In QPay mode,
            ' SavePay2 is chosen only when a marker directory exists on the local drive. Otherwise
            ' it is used only for one specific tax year.
            If gobjGlobalData.CurrentUser.QPayMode Then
                'See if Q-Pay using new Calculate functionality
                If Directory.Exists("C:\TALMEVIK1314USECALCULATE2") Then
                    SavePay2(qgPayStatus.qgPayStatusOpenandPaid)
                Else
                    SavePay(qgPayStatus.qgPayStatusOpenandPaid)
                End If
            Else
                If gobjGlobalData.TaxYear = "2012-2013" Then
                    SavePay2(qgPayStatus.qgPayStatusClosed)
                Else
                    SavePay(qgPayStatus.qgPayStatusClosed)
                End If
            End If

            ' After a save the tree is rebuilt for the current company and the controls are
            ' disabled. Outside QPay mode the form is also reset for the next calculation.
            PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
            EnableControls(False, False)

            If gobjGlobalData.CurrentUser.QPayMode = False Then
                Reset_Renamed()
            End If
        End If

        Return True

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.SaveCalculation"
            .Raise(Err.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Zeroes every brought-forward pay, tax, statutory payment and holiday figure on mObjPay. If
    ''' the NI collection has any items, it also clears the first one's brought-forward band
    ''' earnings, contributions, rebates, refunds and current refund code. Items after the first are
    ''' left alone.
    ''' </summary>
    Public Function ResetBFNIFigures() As Boolean

        On Error GoTo ErrHandler

        With mObjPay
            .BFNIEarnings = 0
            .BFNIGrs = 0
            .BFSSP = 0
            .BFSMP = 0
            .BFSAP = 0
            .BFSPP = 0
            .BFSharedPL = 0
            .BFOSPP = 0
            .BFSLoan = 0
            .BFWFTC = 0
            .BFGP = 0

            .BFTaxGrs = 0
            .BFTax = 0
            .BFKTax = 0
            .BFRound = 0
            .BFHolsTaken = 0
        End With

        If (mcolPayNIs.Count > 0) Then
            ' The collection index is 1-based, so Item(1) is the first NI record.
            With mcolPayNIs.Item(1)
                .BFUP2LELEarn = 0
                .BFLEL2ETEarn = 0
                .BFLEL2EeTEarn = 0
                .BFEeT2ErTEarn = 0
                .BFErT2UELEarn = 0
                .BFET2UELEarn = 0
                .BFET2UAP = 0
                .BFUAP2UEL = 0
                .BFAboveUELEarn = 0
                .BFNIEE = 0
                .BFNIER = 0
                .BFNITotal = 0
                .BFNIEeRebate = 0
                .BFNIErRebate = 0
                .BFNIEeRefund = 0
                .BFNIErRefund = 0

                .BFCOutEarn = 0
                .BFCOutContributions = 0


                .NIEeRefund = 0
                .NIErRefund = 0
                .NIRefundNICode = ""

                .LELToSecTEarn = 0
                .SecTToPriTEarn = 0
                .PriTToUAPEarn = 0

            End With
        End If

        Return True

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ResetBFNIFigures"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True only when the director box is ticked and the pay period count has reached the
    ''' end of the year. Weekly-type frequencies need 52 or more, so 53 passes. Monthly-type
    ''' frequencies need exactly 12, so 11 or 13 fail. Any other frequency gives False.
    ''' </summary>
    Public Function DirectorNICalculation() As Boolean
        Dim blnReturnValue As Boolean

        On Error GoTo ErrHandler

        blnReturnValue = False

        If chkDirector.CheckState = System.Windows.Forms.CheckState.Checked Then
            Select Case ReturnPayFrequency(gobjGlobalData.CurrentEmployee.PKEmployee, "")
                Case VELRERIX.qgPayFreqWeekly, VELRERIX.qgPayFreqFortnightly, VELRERIX.qgPayFreqFourWeekly
                    ' An empty txtPayAtWM makes CDbl raise, and the error is re-raised to the
                    ' caller rather than treated as False.
                    If CDbl(Me.txtPayAtWM.Text) >= 52 Then blnReturnValue = True
                Case VELRERIX.qgPayFreqMonthly, VELRERIX.qgPayFreqQuarterly, VELRERIX.qgPayFreqSixMonthly, VELRERIX.qgPayFreqAnnual
                    If CDbl(Me.txtPayAtWM.Text) = 12 Then blnReturnValue = True
            End Select
        End If

        DirectorNICalculation = blnReturnValue
        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.DirectorNICalculation"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Creates a new PAYEX and hands it back through robjPAYEX, set up for an annual, director-only
    ''' NI run, then calls NIC on it. Only the QPay branch assigns the return value, from the NI
    ''' code lookup. The other branch leaves it False.
    ''' </summary>
    Public Function CalculateDirectorNI(ByRef robjPAYEX As PAYEX) As Boolean
        Dim objLUNICodes As clsLUNICodes

        On Error GoTo ErrHandler

        robjPAYEX = New PAYEX
        robjPAYEX.PIN = "100000PX8003HX01"

        ' The first four characters of the tax year string set the engine's year and pick the
        ' contracted-out code list.
        robjPAYEX.TaxYear = LeftString(gobjGlobalData.TaxYear, 4)

        SetUserEnteredPayProperties()

        robjPAYEX.Director = True
        robjPAYEX.PayFreq = "A"
        If gobjGlobalData.CurrentUser.QPayMode Then
            objLUNICodes = New clsLUNICodes
            ' In QPay mode the NI code comes from the employee's stored lookup key, and only its
            ' first character is used. If the lookup returns False, NICode is left unset.
            CalculateDirectorNI = gobjVELRERIX.TorteTecSelectEntity("LUNICode", gobjGlobalData.CurrentEmployee.FKLUNICode, objLUNICodes)
            If CalculateDirectorNI Then robjPAYEX.NICode = LeftString(objLUNICodes.Item(1).NICode, 1)
        Else
            robjPAYEX.NICode = Me.cboNICCode.Text
        End If
        robjPAYEX.NICalc = LeftString(frmMDI.cboNICalc.Text, 1)
        ' NIContOut is 0 when the code is in that year's contracted-out list and 1 otherwise.
        If ValidContractedOutNICodes(Microsoft.VisualBasic.Left(gobjGlobalData.TaxYear, 4)).Contains(robjPAYEX.NICode) Then
            robjPAYEX.NIContOut = 0
        Else
            robjPAYEX.NIContOut = 1
        End If

        'Now Calculate the Director's NI
        robjPAYEX.BFNIPayTD = CDec(mObjPay.BFNIGrs)

        robjPAYEX.NIC()
        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CalculateDirectorNI"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' With vlngRoundToValue 5, rounds the whole-number part down to a multiple of five by
    ''' rewriting its units digit in the text, and drops the pence. Any other value uses Int, which
    ''' floors (Int(-2.5) is -3). It returns False, with the input unchanged, only if the built text
    ''' is not numeric.
    ''' </summary>
    Public Function RoundPay(ByVal vdblValueToRound As Double, ByVal vlngRoundToValue As Integer, _
                             ByRef rdblRoundedValue As Double) As Boolean
        Dim intDecimalPointPosition As Integer
        Dim strValueToReturn As String

        On Error GoTo ErrHandler

        Select Case vlngRoundToValue
            Case 5
                ' Example 127.9: the point is at position 4, the digit before it is 7, so "12" &
                ' "5.00" gives 125. For 123.45 the digit is 3, giving 120.
                intDecimalPointPosition = InStr(1, CStr(vdblValueToRound), ".")
                If intDecimalPointPosition = 0 Then
                    ' With no decimal point the last digit is tested instead. 38 becomes "3" &
                    ' "5.00", which is 35.
                    If CDbl(RightString(vdblValueToRound, 1)) >= 5 Then
                        strValueToReturn = LeftString(vdblValueToRound, Len(Trim(vdblValueToRound)) - 1) & "5.00"
                    Else
                        strValueToReturn = LeftString(vdblValueToRound, Len(Trim(vdblValueToRound)) - 1) & "0.00"
                    End If
                Else
                    If CDbl(Mid(vdblValueToRound, intDecimalPointPosition - 1, 1)) >= 5 Then
                        strValueToReturn = LeftString(vdblValueToRound, intDecimalPointPosition - 2) & "5.00"
                    Else
                        strValueToReturn = LeftString(vdblValueToRound, intDecimalPointPosition - 2) & "0.00"
                    End If
                End If

                If IsNumericNet(strValueToReturn) Then
                    rdblRoundedValue = CDbl(strValueToReturn)
                    RoundPay = True
                Else
                    rdblRoundedValue = vdblValueToRound
                    RoundPay = False
                End If

            Case Else
                rdblRoundedValue = Int(vdblValueToRound)
                RoundPay = True

        End Select
        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.RoundPay"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Show opens the NIC rebate form modally. Recalc reruns it from mObjPay.NIRecalcFromPeriod
    ''' without showing it. For every action, including any other value, the band, contribution and
    ''' total figures for NI codes 1 and 2 are then copied into module fields. Only code 1's lookup
    ''' key is copied.
    ''' </summary>
    Public Function DisplayNICRefundForm(ByVal vlngNICRefundFormAction As qgNICRefundFormActionEnum) As Boolean

        On Error GoTo ErrHandler

        Dim frm As New frmNICRebate

        With frm

            If vlngNICRefundFormAction = qgNICRefundFormActionEnum.qgNICRefundFormActionShow Then
                .ShowDialog()
            ElseIf vlngNICRefundFormAction = qgNICRefundFormActionEnum.qgNICRefundFormActionRecalc Then
                .Recalc(mObjPay.NIRecalcFromPeriod)
            End If
            mlngNICode1LUNICode = .NICode1LUNICode
            mdblNICode1UptoLEL = .NICode1UptoLEL
            mdblNICode1LELtoET = .NICode1LELtoET
            mdblNICode1ETtoUAP = .NICode1ETtoUAP
            mdblNICode1UAPtoUEL = .NICode1UAPtoUEL
            mdblNICode1AboveUEL = .NICode1AboveUEL
            mdblNICode1NIEE = .NICode1NIEE
            mdblNICode1NIER = .NICode1NIER
            mdblNICode1NITotal = .NICode1NITotal

            mdblNICode1LELtoST = .NICode1LELtoST
            mdblNICode1STtoPT = .NICode1SecTtoPriT
            mdblNICode1PTtoUAP = .NICode1PriTtoUAP

            mdblNICode1LELtoPT = .NICode1LELtoPT
            mdblNICode1PTtoST = .NICode1PriTtoSecT
            mdblNICode1STtoUAP = .NICode1SecTtoUAP
            mdblNICode1STtoUEL = .NICode1SecTtoUEL


            mdblNICode2UptoLEL = .NICode2UptoLEL
            mdblNICode2LELtoET = .NICode2LELtoET
            mdblNICode2ETtoUAP = .NICode2ETtoUAP
            mdblNICode2UAPtoUEL = .NICode2UAPtoUEL
            mdblNICode2AboveUEL = .NICode2AboveUEL
            mdblNICode2NIEE = .NICode2NIEE
            mdblNICode2NIER = .NICode2NIER
            mdblNICode2NITotal = .NICode2NITotal

            mdblNICode2LELtoST = .NICode2LELtoST
            mdblNICode2STtoPT = .NICode2SecTtoPriT
            mdblNICode2PTtoUAP = .NICode2PriTtoUAP

            mdblNICode2LELtoPT = .NICode2LELtoPT
            mdblNICode2PTtoST = .NICode2PriTtoSecT
            mdblNICode2STtoUAP = .NICode2SecTtoUAP
            mdblNICode2STtoUEL = .NICode2SecTtoUEL

        End With

        frm = Nothing
        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.DisplayNICRefundForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Private Sub cboCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCompany.Click

    End Sub

    ''' <summary>
    ''' Opening the list puts the standard window background back on the combo.
    ''' </summary>
    Private Sub cboCompany_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCompany.DropDown

        cboCompany.BackColor = System.Drawing.SystemColors.Window

    End Sub

    Private Sub cboCompany_FormattingEnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCompany.FormattingEnabledChanged
    End Sub

    ''' <summary>
    ''' Once the form is populated, typing a key other than Left, Right, Delete or Backspace tries
    ''' to auto-complete the company. It does this only when gobjGlobalData.CompanyClientCode is
    ''' off.
    ''' </summary>
    Private Sub cboCompany_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboCompany.KeyUp

        Dim intKeyCode As Short = eventArgs.KeyCode
        Dim intHoldKeyCode As Short = eventArgs.KeyData \ &H10000
        Dim strEntry, strEndMessage As String
        Dim intIndex As Integer
        Dim robjCompanys As clsCompanys
        Dim blnCompanysAvailable As Boolean

        On Error GoTo ErrHandler

        If Populated Then
            strEntry = cboCompany.Text
            intIndex = cboCompany.SelectedIndex
            If Not gobjGlobalData.CompanyClientCode Then
                If intKeyCode <> System.Windows.Forms.Keys.Left And _
            intKeyCode <> System.Windows.Forms.Keys.Right And _
            intKeyCode <> System.Windows.Forms.Keys.Delete And _
            intKeyCode <> System.Windows.Forms.Keys.Back Then
                    ' If auto-complete finds no match and the company lookup also returns False,
                    ' the user is offered a new company. Yes opens frmCompany and then reloads
                    ' both the combo and mrstCompanys. No puts back the current company name and
                    ' the index held before the keystroke.
                    If SetComboCompanyFaster(cboCompany, strEntry, mrstCompanys) Then
                    Else
                        robjCompanys = New clsCompanys
                        If gobjVELRERIX.TorteTecSelectEntities("Company", 0, robjCompanys) = False Then
                            strEndMessage = "Do you want to add a new Company?"
                            If MsgBox(strEndMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                                Dim frm As New frmCompany
                                frm.ShowDialog()
                                frm = Nothing
                                PopulateCompanyCombo(cboCompany)
                                blnCompanysAvailable = ReturnCompaniesUserCanViewFaster(mrstCompanys)
                            Else
                                cboCompany.Text = gobjGlobalData.CurrentCompany.CompanyName
                                cboCompany.SelectedIndex = intIndex
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Exit Sub

' As an event handler it shows the error rather than re-raising it, since no caller exists to
' catch it.
ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.cboCompany_KeyUp"
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cboNICCode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNICCode.TextChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' When the optCyneTec option is chosen on the MDI form, the selected item's ID is written
    ''' straight to the employee's NI lookup key. A SelectedIndex of -1 would throw here, and this
    ''' handler has no error trap.
    ''' </summary>
    Private Sub cboNICCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNICCode.SelectedIndexChanged
        Dirty = True
        If frmMDI.optCyneTec.Checked Then
            Dim mobjItem As DataItem
            mobjItem = CType(cboNICCode.Items.Item(cboNICCode.SelectedIndex), DataItem)
            gobjGlobalData.CurrentEmployee.FKLUNICode = CLng(mobjItem.ID)
        End If
    End Sub

    ''' <summary>
    ''' A failed ValidateControl cancels the event, which keeps focus on the NI code combo.
    ''' </summary>
    Private Sub cboNICCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboNICCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("cboNICCode") Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Ticking the box fills a blank director start date with a fixed day and month in the tax
    ''' year's starting year, joined with the locale date separator. Unticking clears the date.
    ''' Outside QPay mode the employee's Director flag follows the box.
    ''' </summary>
    Private Sub chkDirector_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDirector.CheckStateChanged
        Dim strDirectorStartDate As String

        Dirty = True
        If chkDirector.CheckState = System.Windows.Forms.CheckState.Checked Then
            If mecDirectorStartDate.Text = "" Or mecDirectorStartDate.Text = DateEmpty() Then
                strDirectorStartDate = "06" & DateSeparator() & "04" & DateSeparator() & LeftString(frmMDI.cboTaxYear.Text, 4)
                mecDirectorStartDate.Text = strDirectorStartDate
            End If
            If gobjGlobalData.CurrentUser.QPayMode = False Then gobjGlobalData.CurrentEmployee.Director = True
        Else
            mecDirectorStartDate.Text = DateEmpty()
            If gobjGlobalData.CurrentUser.QPayMode = False Then gobjGlobalData.CurrentEmployee.Director = False
        End If

    End Sub

    ''' <summary>
    ''' The Populated check stops the initial loading of the form from marking it dirty.
    ''' </summary>
    Private Sub chkNIHoliday_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNIHoliday.CheckStateChanged
        If Populated Then Dirty = True
    End Sub

    ''' <summary>
    ''' With no tax rebate due, a change only marks the form dirty. With a rebate due, a change made
    ''' by the user re-enables controls: calculate is offered only for calculation types other than
    ''' gross-to-net and umbrella, and for those Calculated is also cleared. A change made in code
    ''' clears mblnTaxRebateSetInCode, so only that one event is skipped.
    ''' </summary>
    Private Sub chkPayRebate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPayRebate.CheckStateChanged
        If mblnTaxRebateDue = False Then
            Dirty = True
        Else
            If mblnTaxRebateSetInCode = False Then
                If UCase(frmMDI.cboCalcType.Text) = "GROSS TO NET" Or UCase(frmMDI.cboCalcType.Text) = "UMBRELLA" Then
                    EnableControls(True, False)
                Else
                    Calculated = False
                    EnableControls(True, True)
                End If
            Else
                mblnTaxRebateSetInCode = False
            End If
        End If
    End Sub

    Private Sub chkW1M1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkW1M1.CheckStateChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' The form is marked dirty before the brought-forward NI dialog opens, so it stays dirty even
    ''' if the dialog changes nothing.
    ''' </summary>
    Private Sub cmdBFNIC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBFNIC.Click
        Dim frm As frmBFNI

        On Error GoTo ErrHandler

        Dirty = True

        frm = New frmBFNI
        frm.ShowDialog()

        frm = Nothing

        Exit Sub

ErrHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.cmdBFNIC_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub
End Class
