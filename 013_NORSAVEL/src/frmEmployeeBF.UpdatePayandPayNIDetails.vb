' Saves the pay and NI figures entered on this form, and sets the input rules for the NI
' earnings-band text boxes. UpdatePayandPayNIDetails loads one Pay record by key, overwrites its
' fields from the form and saves it. It then inserts or updates up to three PayNI rows, one for
' each NI code combo not showing "(None)", matching rows to stored records by position.
' UpdateHolCreditsDetails writes the holiday credit figures onto the employee object it is given
' and saves that. The band box handlers select text on entry, filter keys through ValidDigit, set
' dirty flags once Populated is True, and on Validating turn blank text into 0.00 or format it to
' two decimals.
Partial Friend Class frmEmployeeBF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only vlngPKPay is used from the arguments: the tax period comes from cboTaxPeriod and all
    ''' other values from form controls, and the LEL threshold is looked up for the global current
    ''' employee.
    ''' </summary>
    Private Function UpdatePayandPayNIDetails(ByVal vlngFKEmployee As Integer, _
                                              ByRef vobjEmployee As VELRERIX.clsEmployee, _
                                              ByVal vlngTaxWM As Integer, _
                                              ByVal vlngPKPay As Integer) As Boolean

        Dim aintIndex As Integer

        Dim objPays As VELRERIX.clsPays

        Dim objPayNI As VELRERIX.clsPayNI
        Dim objPayNIs As VELRERIX.clsPayNIs

        ' Each array holds one value per NI row, indexed 0 to 2 to match cboNICode(0..2) and the
        ' text boxes with suffixes 0, 1 and 2.
        Dim asngTPs(2) As Double
        Dim asngUp2LELs(2) As Double
        Dim asngLEL2ETs(2) As Double
        Dim asngEarnAbove(2) As Double
        Dim asngNITotal(2) As Double
        Dim asngNIEE(2) As Double
        Dim asngNIER(2) As Double
        Dim asngNIEeRebate(2) As Double
        Dim asngNIErRebate(2) As Double

        Dim asngLELtoST(2) As Double
        Dim asngSTtoPT(2) As Double
        Dim asngPTtoUAP(2) As Double
        Dim asngLELtoPT(2) As Double
        Dim asngPTtoST(2) As Double
        Dim asngSTtoUEL(2) As Double
        Dim asngUAP2UEL(2) As Double

        Dim dblNILEL As Double

        Dim objNewPay As VELRERIX.clsPay
        Dim objCode As DataItem

        Dim lngNICode As Long

        Dim blnFalse As Boolean

        Dim blnPositiveMatchFound As Boolean


        objNewPay = New VELRERIX.clsPay
        objPays = New VELRERIX.clsPays

        ' blnFalse is the running success flag: it is True after a successful select, and each
        ' later save is ANDed into it.
        blnFalse = gobjVELRERIX.TorteTecSelectEntity("Pay", vlngPKPay, objPays)

        ' The collection is 1-based, so objPays(1) is the first match. A select that succeeds but
        ' returns no rows counts as a failure, and nothing is saved.
        If blnFalse = True AndAlso objPays.Count > 0 Then
            objNewPay = objPays(1)
        Else
            blnFalse = False
        End If

        ' The LEL threshold is fetched even when the select failed. It is used further down to
        ' zero NI earnings that fall under it.
        dblNILEL = GetNILELForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee)

        If blnFalse = True Then

            With objNewPay

                ' The tax period, pay period and pay date are rewritten only when the chosen tax
                ' period differs, so an unchanged period keeps the stored PayDate. cboTaxPeriod
                ' must hold a whole number for CInt.
                If .TaxWM <> CInt(cboTaxPeriod.Text) Then

                    .TaxWM = CInt(cboTaxPeriod.Text)
                    .PayWM = CInt(cboTaxPeriod.Text)
                    .PayDate = GetPayDate(.PayWM)

                End If

                ' Each blank box stores 0 and other text goes through CDbl. Gross pay and basic
                ' pay both take the gross figure.
                If txtGrossPay.Text = "" Then
                    .GrossPay = 0
                    .BasicPay = 0
                Else
                    .GrossPay = CDbl(txtGrossPay.Text)
                    .BasicPay = CDbl(txtGrossPay.Text)
                End If

                If txtTaxGrs.Text = "" Then
                    .TaxGrs = 0
                Else
                    .TaxGrs = CDbl(txtTaxGrs.Text)
                    ' CFTotalTaxablePayTD follows TaxGrs only when the box has text. The fallback
                    ' below covers the blank case.
                    .CFTotalTaxablePayTD = .TaxGrs
                End If

                ' A blank or zero taxable gross falls back to gross pay. For example, with
                ' txtTaxGrs blank and gross 1500, TaxGrs and CFTotalTaxablePayTD both become 1500.
                If .TaxGrs = 0 Then
                    .TaxGrs = .GrossPay
                    .CFTotalTaxablePayTD = .GrossPay
                End If

                If txtTaxPaid.Text = "" Then
                    .Tax = 0
                Else
                    .Tax = CDbl(txtTaxPaid.Text)
                End If

                If txtNetPay.Text = "" Then
                    .NetPay = 0
                Else
                    .NetPay = CDbl(txtNetPay.Text)
                End If

                If txtFreePay.Text = "" Then
                    .CFTotalFreePayTD = 0
                Else
                    .CFTotalFreePayTD = CDbl(txtFreePay.Text)
                End If


                ' Standard payments
                If txtSMPPaid.Text = "" Then
                    .SMP = 0
                Else
                    .SMP = CDbl(txtSMPPaid.Text)
                End If

                If txtSAPPaid.Text = "" Then
                    .SAP = 0
                Else
                    .SAP = CDbl(txtSAPPaid.Text)
                End If

                If txtOSPP.Text = "" Then
                    .OSPP = 0
                Else
                    .OSPP = CDbl(txtOSPP.Text)
                End If

                If txtShPP.Text = "" Then
                    .SharedPL = 0
                Else
                    .SharedPL = CDbl(txtShPP.Text)
                End If

                If txtStudentLoan.Text = "" Then
                    .SLoanDedn = 0
                Else
                    .SLoanDedn = CDbl(txtStudentLoan.Text)
                End If

                If txtRounding.Text = "" Then
                    .CFRound = 0
                Else
                    .CFRound = CDbl(txtRounding.Text)
                End If


                ' Resets every band array to 0. asngUp2LELs, asngLELtoST, asngSTtoPT, asngPTtoUAP,
                ' asngUAP2UEL and the two rebate arrays are set only here, so the PayNI fields
                ' they feed are saved as 0.
                For aintIndex = 0 To 2

                    asngTPs(aintIndex) = 0
                    asngUp2LELs(aintIndex) = 0
                    asngLEL2ETs(aintIndex) = 0
                    asngUAP2UEL(aintIndex) = 0
                    asngEarnAbove(aintIndex) = 0
                    asngNITotal(aintIndex) = 0
                    asngNIEE(aintIndex) = 0
                    asngNIER(aintIndex) = 0
                    asngNIEeRebate(aintIndex) = 0
                    asngNIErRebate(aintIndex) = 0

                    asngLELtoST(aintIndex) = 0
                    asngSTtoPT(aintIndex) = 0
                    asngPTtoUAP(aintIndex) = 0
                    asngLELtoPT(aintIndex) = 0
                    asngPTtoST(aintIndex) = 0
                    asngPTtoUAP(aintIndex) = 0
                    asngSTtoUEL(aintIndex) = 0

                Next aintIndex

                ' Unlike the Pay fields, these reads have no blank check, so each box must hold a
                ' number when this runs. All three rows are read whether or not their NI code is
                ' (None).
                asngTPs(0) = CDbl(txtUptoLEL0.Text)
                asngLELtoPT(0) = CDbl(txtLELtoPT0.Text)
                asngPTtoST(0) = CDbl(txtPTtoST0.Text)
                asngSTtoUEL(0) = CDbl(txtSTtoUEL0.Text)
                asngEarnAbove(0) = CDbl(txtAboveUEL0.Text)
                asngNIEE(0) = CDbl(txtEeNI0.Text)
                asngNIER(0) = CDbl(txtErNI0.Text)
                asngNITotal(0) = CDbl(txtTotalNI0.Text)

                asngTPs(1) = CDbl(txtUptoLEL1.Text)
                asngLELtoPT(1) = CDbl(txtLELtoPT1.Text)
                asngPTtoST(1) = CDbl(txtPTtoST1.Text)
                asngSTtoUEL(1) = CDbl(txtSTtoUEL1.Text)
                asngEarnAbove(1) = CDbl(txtAboveUEL1.Text)
                asngNIEE(1) = CDbl(txtEeNI1.Text)
                asngNIER(1) = CDbl(txtErNI1.Text)
                asngNITotal(1) = CDbl(txtTotalNI1.Text)

                asngTPs(2) = CDbl(txtUptoLEL2.Text)
                asngLELtoPT(2) = CDbl(txtLELtoPT2.Text)
                asngPTtoST(2) = CDbl(txtPTtoST2.Text)
                asngSTtoUEL(2) = CDbl(txtSTtoUEL2.Text)
                asngEarnAbove(2) = CDbl(txtAboveUEL2.Text)
                asngNIEE(2) = CDbl(txtEeNI2.Text)
                asngNIER(2) = CDbl(txtErNI2.Text)
                asngNITotal(2) = CDbl(txtTotalNI2.Text)

                ' The Pay totals sum all three rows, including rows whose NI code is (None). For
                ' example, employee NI of 10.50, 4.00 and 0 gives NIEE 14.50. The rebate totals
                ' come out as 0 because their arrays hold only zeros.
                .NITotal = asngNITotal(0) + asngNITotal(1) + asngNITotal(2)
                .NIEE = asngNIEE(0) + asngNIEE(1) + asngNIEE(2)
                .NIER = asngNIER(0) + asngNIER(1) + asngNIER(2)
                .NIEeRebate = asngNIEeRebate(0) + asngNIEeRebate(1) + asngNIEeRebate(2)
                .NIErRebate = asngNIErRebate(0) + asngNIErRebate(1) + asngNIErRebate(2)

                ' The Pay row is saved before any PayNI work. If this update fails, no PayNI rows
                ' are touched and False is returned.
                blnFalse = gobjVELRERIX.TorteTecUpdateEntity("Pay", objNewPay)

                If blnFalse = True Then

                    objPayNIs = New VELRERIX.clsPayNIs

                    ' If this select fails, the loop is skipped and the method returns the True
                    ' left by the Pay update.
                    If gobjVELRERIX.TorteTecSelectPayNIs(vlngPKPay, objPayNIs) = True Then

                        ' A single PayNI object is reused for every row. Any field not assigned
                        ' inside the loop keeps the value it had for the previous row.
                        objPayNI = New VELRERIX.clsPayNI

                        For aintIndex = 0 To 2

                            ' Rows whose combo shows (None) are skipped, and a stored PayNI record
                            ' in that position is neither updated nor removed.
                            If cboNICode(aintIndex).Text <> "(None)" Then

                                ' Rows are paired with stored records by position, not by NI code.
                                ' With one stored record and rows 0 and 1 chosen, row 0 updates
                                ' objPayNIs(1) and row 1 is inserted.
                                If aintIndex >= objPayNIs.Count Then
                                    ' Prospective array
                                    blnPositiveMatchFound = True
                                Else

                                    blnPositiveMatchFound = False
                                End If

                                ' Add/update NI array
                                If blnPositiveMatchFound = True Then

                                    ' Rows routed to TorteTecInsertEntity below are given -1 as
                                    ' their key.
                                    objPayNI.PKPayNI = -1
                                Else
                                    ' The collection is 1-based, hence aintIndex + 1.
                                    objPayNI.PKPayNI = objPayNIs(aintIndex + 1).PKPayNI
                                End If

                                objPayNI.FKPay = vlngPKPay

                                ' The stored NI code is the ID of the DataItem at the combo's
                                ' selected position, not the text it displays.
                                objCode = CType(cboNICode(aintIndex).Items(cboNICode(aintIndex).SelectedIndex), DataItem)
                                lngNICode = CLng(objCode.ID)

                                objPayNI.FKLUNICode = lngNICode
                                ' Every BF-prefixed field is written as 0 on each save, which
                                ' overwrites any stored values when an existing record is updated.
                                objPayNI.BFNIEarnings = 0
                                objPayNI.BFNIGrs = 0
                                objPayNI.BFUP2LELEarn = 0
                                objPayNI.BFLEL2ETEarn = 0
                                objPayNI.BFLEL2EeTEarn = 0
                                objPayNI.BFEeT2ErTEarn = 0
                                objPayNI.BFErT2UELEarn = 0
                                objPayNI.BFET2UELEarn = 0
                                objPayNI.BFAboveUELEarn = 0
                                objPayNI.BFNIEE = 0
                                objPayNI.BFNIER = 0
                                objPayNI.BFNITotal = 0
                                objPayNI.BFNIEeRebate = 0
                                objPayNI.BFNIErRebate = 0
                                objPayNI.BFNIEeRefund = 0
                                objPayNI.BFNIErRefund = 0
                                objPayNI.BFCOutEarn = 0
                                objPayNI.BFCOutContributions = 0
                                ' Of the earnings fields, only UP2LELEarn, LELToPriTEarn,
                                ' PriTToSecTEarn, SecT2UEL and AboveUELEarn carry form values. The
                                ' rest are fed from arrays that hold 0, or are set to 0 directly.
                                objPayNI.UP2LELEarn = asngTPs(aintIndex)
                                objPayNI.LEL2ETEarn = asngUp2LELs(aintIndex)
                                objPayNI.LELToSecTEarn = asngLELtoST(aintIndex)
                                objPayNI.SecTToPriTEarn = asngSTtoPT(aintIndex)
                                objPayNI.PriTToUAPEarn = asngPTtoUAP(aintIndex)

                                objPayNI.LELToPriTEarn = asngLELtoPT(aintIndex)
                                objPayNI.PriTToSecTEarn = asngPTtoST(aintIndex)
                                objPayNI.SecT2UEL = asngSTtoUEL(aintIndex)

                                objPayNI.LEL2EeTEarn = 0
                                objPayNI.EeT2ErTEarn = 0
                                objPayNI.ErT2UELEarn = 0
                                objPayNI.ET2UELEarn = 0
                                objPayNI.AboveUELEarn = asngEarnAbove(aintIndex)
                                objPayNI.NIEE = asngNIEE(aintIndex)
                                objPayNI.NIER = asngNIER(aintIndex)
                                objPayNI.NITotal = asngNITotal(aintIndex)
                                objPayNI.NIEeRebate = asngNIEeRebate(aintIndex)
                                objPayNI.NIErRebate = asngNIErRebate(aintIndex)
                                objPayNI.NIHolAmt = 0
                                objPayNI.COutEarn = 0
                                objPayNI.COutContributions = 0
                                objPayNI.NIEeRefund = 0
                                objPayNI.NIEeRefund = 0
                                objPayNI.NIRefundNICode = ""
                                objPayNI.ET2UAP = 0
                                objPayNI.UAP2UEL = asngUAP2UEL(aintIndex)
                                objPayNI.BFET2UAP = 0
                                objPayNI.BFUAP2UEL = 0
                                objPayNI.BFSecT2UEL = 0


                                ' NIGrs and NIEarnings are recalculated only when STGreaterThanPT
                                ' is True; otherwise they keep what the shared objPayNI already
                                ' holds. Example: 120 up to LEL, 50 LEL to PT, 0 PT to ST, 300 ST
                                ' to UEL and 20 above UEL give NIGrs 490 and NIEarnings 470, which
                                ' leaves out the part above UEL.
                                If gobjGlobalData.STGreaterThanPT = True Then

                                    objPayNI.NIGrs = objPayNI.UP2LELEarn + objPayNI.LELToPriTEarn + objPayNI.PriTToSecTEarn + objPayNI.SecT2UEL + objPayNI.AboveUELEarn
                                    objPayNI.NIEarnings = objPayNI.UP2LELEarn + objPayNI.LELToPriTEarn + objPayNI.PriTToSecTEarn + objPayNI.SecT2UEL

                                End If


                                ' Earnings below the employee's LEL are saved as nil. With
                                ' dblNILEL 123 and 100 entered up to LEL, NIEarnings and
                                ' UP2LELEarn become 0 while NIGrs stays 100. Earnings exactly at
                                ' the LEL are kept, because the test is strict.
                                If objPayNI.NIEarnings < dblNILEL Then
                                    objPayNI.NIEarnings = 0
                                    objPayNI.UP2LELEarn = 0
                                End If

                                ' The save call sits on the left of AndAlso, so it runs for every
                                ' row even after an earlier failure. The flag ends False if any
                                ' save fails.
                                If blnPositiveMatchFound = True Then
                                    blnFalse = gobjVELRERIX.TorteTecInsertEntity("PayNI", objPayNI, -1) AndAlso blnFalse
                                Else
                                    blnFalse = gobjVELRERIX.TorteTecUpdateEntity("PayNI", objPayNI) AndAlso blnFalse
                                End If

                            End If
                        Next aintIndex
                    End If

                End If

            End With

        End If

        objNewPay = Nothing
        objPayNI = Nothing

        ' Returns False if the select, the Pay update or any PayNI insert or update attempted
        ' fails.
        Return blnFalse

    End Function


    ''' <summary>
    ''' Blank boxes store 0, and other text goes through CDbl. A conversion error or a failed save
    ''' call lands in the handler at the end of this method.
    ''' </summary>
    Private Function UpdateHolCreditsDetails(ByVal vobjEmployee As VELRERIX.clsEmployee) As Boolean

        On Error GoTo UpdateHolCreditsDetails_Error

        With vobjEmployee
            ' store data
            If txtHolCreditsTaken.Text = "" Then
                .CFHolidayCreditsTaken = 0
            Else
                .CFHolidayCreditsTaken = CDbl(txtHolCreditsTaken.Text)
            End If

            ' store data
            If txtHolCreditsAccrued.Text = "" Then
                .CFHolidayCreditsAccrued = 0
            Else
                .CFHolidayCreditsAccrued = CDbl(txtHolCreditsAccrued.Text)
            End If

            ' setting flag to tell Employee table to update dates.
            .HolCreditsChanged = True
            ' Both flags are set on every call, whether or not the figures actually changed.
            .RecalcHolCredits = True
        End With
        ' update data
        Return gobjVELRERIX.TorteTecUpdateEntity("Employee", vobjEmployee)

' Reached only on error, since the Return above exits first. Errors whose source is "NORSAVEL" are
' relabelled with this method's name and then raised again.
UpdateHolCreditsDetails_Error:

        Dim objError As ErrObject

        objError = Err

        ' The comparison with the source name ignores case because of UCase.
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmEmployeeBF.UpdateHolCreditsDetails"
        End If
        ' The caller receives the failure as a raised error, not as a False return value.
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing


    End Function

    Private Sub _lblFormLabel_83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub fraBF_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles fraBF.Paint

    End Sub

    ''' <summary>
    ''' The Handles clause decides which control is served, not the name: this handler and the next
    ''' two serve txtLELtoPT0.
    ''' </summary>
    Private Sub txtLELtoST0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLELtoPT0.Enter
        SelectText(txtLELtoPT0, 0)
    End Sub

    Private Sub txtLELtoST0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLELtoPT0.KeyPress
        Dim intKeyAscii As Short = Asc(e.KeyChar)

        ' ValidDigit returns the key code to keep, and that code replaces the typed character. A
        ' result of 0 marks the key handled, so it never reaches the box.
        intKeyAscii = CShort(ValidDigit(intKeyAscii, False, True))

        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Dirty and DirtyEmpBFNI are set only once Populated is True, so text loaded while Populated
    ''' is False leaves the form unmarked.
    ''' </summary>
    Private Sub txtLELtoST0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLELtoPT0.TextChanged
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub


    ''' <summary>
    ''' These are the same three handlers as for txtLELtoPT0, serving txtLELtoPT1.
    ''' </summary>
    Private Sub txtLELtoST1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLELtoPT1.Enter
        SelectText(txtLELtoPT1, 0)
    End Sub

    Private Sub txtLELtoST1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLELtoPT1.KeyPress
        Dim intKeyAscii As Short = Asc(e.KeyChar)

        intKeyAscii = CShort(ValidDigit(intKeyAscii, False, True))

        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then

            e.Handled = True
        End If
    End Sub

    Private Sub txtLELtoST1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLELtoPT1.TextChanged
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub

    ''' <summary>
    ''' These are the same three handlers again, serving txtLELtoPT2.
    ''' </summary>
    Private Sub txtLELtoST2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLELtoPT2.Enter
        SelectText(txtLELtoPT2, 0)
    End Sub

    Private Sub txtLELtoST2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLELtoPT2.KeyPress
        Dim intKeyAscii As Short = Asc(e.KeyChar)

        intKeyAscii = CShort(ValidDigit(intKeyAscii, False, True))

        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then

            e.Handled = True
        End If
    End Sub

    Private Sub txtLELtoST2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLELtoPT2.TextChanged
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub


    ''' <summary>
    ''' These handlers serve txtPTtoST0 despite their STtoPT names, and they follow the same rules
    ''' as the LELtoPT handlers.
    ''' </summary>
    Private Sub txtSTtoPT0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPTtoST0.Enter
        SelectText(txtPTtoST0, 0)
    End Sub

    Private Sub txtSTtoPT0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPTtoST0.KeyPress
        Dim intKeyAscii As Short = Asc(e.KeyChar)

        intKeyAscii = CShort(ValidDigit(intKeyAscii, False, True))

        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then

            e.Handled = True
        End If
    End Sub

    Private Sub txtSTtoPT0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPTtoST0.TextChanged
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub

    ''' <summary>
    ''' These are the same handlers, serving txtPTtoST1.
    ''' </summary>
    Private Sub txtSTtoPT1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPTtoST1.Enter
        SelectText(txtPTtoST1, 0)
    End Sub

    Private Sub txtSTtoPT1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPTtoST1.KeyPress
        Dim intKeyAscii As Short = Asc(e.KeyChar)

        intKeyAscii = CShort(ValidDigit(intKeyAscii, False, True))

        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then

            e.Handled = True
        End If
    End Sub

    Private Sub txtSTtoPT1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPTtoST1.TextChanged
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub

    ''' <summary>
    ''' These are the same handlers, serving txtPTtoST2.
    ''' </summary>
    Private Sub txtSTtoPT2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPTtoST2.Enter
        SelectText(txtPTtoST2, 0)
    End Sub

    Private Sub txtSTtoPT2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPTtoST2.KeyPress
        Dim intKeyAscii As Short = Asc(e.KeyChar)

        intKeyAscii = CShort(ValidDigit(intKeyAscii, False, True))

        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then

            e.Handled = True
        End If
    End Sub

    Private Sub txtSTtoPT2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPTtoST2.TextChanged
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub

    ''' <summary>
    ''' These handlers serve txtSTtoUEL0 despite their PTtoUAP names, with the same text selection,
    ''' key filtering and dirty-flag rules.
    ''' </summary>
    Private Sub txtPTtoUAP0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTtoUEL0.Enter
        SelectText(txtSTtoUEL0, 0)
    End Sub

    Private Sub txtPTtoUAP0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSTtoUEL0.KeyPress
        Dim intKeyAscii As Short = Asc(e.KeyChar)

        intKeyAscii = CShort(ValidDigit(intKeyAscii, False, True))

        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then

            e.Handled = True
        End If
    End Sub

    Private Sub txtPTtoUAP0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTtoUEL0.TextChanged
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub

    ''' <summary>
    ''' These are the same handlers, serving txtSTtoUEL1.
    ''' </summary>
    Private Sub txtPTtoUAP1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTtoUEL1.Enter
        SelectText(txtSTtoUEL1, 0)
    End Sub

    Private Sub txtPTtoUAP1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSTtoUEL1.KeyPress
        Dim intKeyAscii As Short = Asc(e.KeyChar)

        intKeyAscii = CShort(ValidDigit(intKeyAscii, False, True))

        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then

            e.Handled = True
        End If
    End Sub

    Private Sub txtPTtoUAP1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTtoUEL1.TextChanged
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub

    ''' <summary>
    ''' These are the same handlers, serving txtSTtoUEL2.
    ''' </summary>
    Private Sub txtPTtoUAP2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTtoUEL2.Enter
        SelectText(txtSTtoUEL2, 0)
    End Sub

    Private Sub txtPTtoUAP2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSTtoUEL2.KeyPress
        Dim intKeyAscii As Short = Asc(e.KeyChar)

        intKeyAscii = CShort(ValidDigit(intKeyAscii, False, True))

        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then

            e.Handled = True
        End If
    End Sub

    Private Sub txtPTtoUAP2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTtoUEL2.TextChanged
        If Populated = True Then
            Dirty = True
            DirtyEmpBFNI = True
        End If
    End Sub


    ''' <summary>
    ''' Unlike the band boxes above, edits in txtUptoLEL0 set no dirty flag in this handler.
    ''' </summary>
    Private Sub _txtUptoLEL_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUptoLEL0.TextChanged

    End Sub


    ' Cancel : Returns whether the event is to be cancelled.
    Private Sub txtLELtoST0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLELtoPT0.Validating
        ' e.Cancel is copied out and written back unchanged, so these Validating handlers never
        ' keep focus in the box.
        Dim Cancel As Boolean = e.Cancel

        ' Blank or whitespace-only text becomes 0.00, so the CDbl reads in
        ' UpdatePayandPayNIDetails get a number for any box the user has left. Other text is
        ' formatted to two decimals by FormatNumber_Renamed.
        If Trim(txtLELtoPT0.Text) <> "" Then

            FormatNumber_Renamed(txtLELtoPT0, 2)
        Else
            txtLELtoPT0.Text = "0.00"
        End If

        e.Cancel = Cancel
    End Sub

    ' Cancel : Returns whether the event is to be cancelled.
    Private Sub txtLELtoST1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLELtoPT1.Validating
        Dim Cancel As Boolean = e.Cancel
        ' The same blank-to-0.00 rule applies here, for txtLELtoPT1.
        If Trim(txtLELtoPT1.Text) <> "" Then

            FormatNumber_Renamed(txtLELtoPT1, 2)
        Else
            txtLELtoPT1.Text = "0.00"
        End If

        e.Cancel = Cancel
    End Sub

    ' Cancel : Returns whether the event is to be cancelled.
    Private Sub txtLELtoST2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLELtoPT2.Validating
        Dim Cancel As Boolean = e.Cancel

        ' The same rule applies here, for txtLELtoPT2.
        If Trim(txtLELtoPT2.Text) <> "" Then

            FormatNumber_Renamed(txtLELtoPT2, 2)
        Else
            txtLELtoPT2.Text = "0.00"
        End If

        e.Cancel = Cancel
    End Sub

    ' Cancel : Returns whether the event is to be cancelled.
    Private Sub txtSTtoPT1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPTtoST1.Validating
        Dim Cancel As Boolean = e.Cancel
        ' The same rule applies here, for txtPTtoST1.
        If Trim(txtPTtoST1.Text) <> "" Then

            FormatNumber_Renamed(txtPTtoST1, 2)
        Else
            txtPTtoST1.Text = "0.00"
        End If

        e.Cancel = Cancel
    End Sub


    ' Cancel : Returns whether the event is to be cancelled.
    Private Sub txtSTtoPT0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPTtoST0.Validating
        Dim Cancel As Boolean = e.Cancel
        ' The same rule applies here, for txtPTtoST0.
        If Trim(txtPTtoST0.Text) <> "" Then

            FormatNumber_Renamed(txtPTtoST0, 2)
        Else
            txtPTtoST0.Text = "0.00"
        End If

        e.Cancel = Cancel
    End Sub

    ' Cancel : Returns whether the event is to be cancelled.
    Private Sub txtSTtoPT2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPTtoST2.Validating
        Dim Cancel As Boolean = e.Cancel
        ' The same rule applies here, for txtPTtoST2.
        If Trim(txtPTtoST2.Text) <> "" Then

            FormatNumber_Renamed(txtPTtoST2, 2)
        Else
            txtPTtoST2.Text = "0.00"
        End If

        e.Cancel = Cancel
    End Sub

    ' Cancel : Returns whether the event is to be cancelled.
    Private Sub txtPTtoUAP0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSTtoUEL0.Validating
        Dim Cancel As Boolean = e.Cancel
        ' The same rule applies here, for txtSTtoUEL0.
        If Trim(txtSTtoUEL0.Text) <> "" Then
            FormatNumber_Renamed(txtSTtoUEL0, 2)
        Else
            txtSTtoUEL0.Text = "0.00"
        End If

        e.Cancel = Cancel
    End Sub

    ' Cancel : Returns whether the event is to be cancelled.
    Private Sub txtPTtoUAP1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSTtoUEL1.Validating
        Dim Cancel As Boolean = e.Cancel
        ' The same rule applies here, for txtSTtoUEL1.
        If Trim(txtSTtoUEL1.Text) <> "" Then
            FormatNumber_Renamed(txtSTtoUEL1, 2)
        Else
            txtSTtoUEL1.Text = "0.00"
        End If

        e.Cancel = Cancel
    End Sub

    ' Cancel : Returns whether the event is to be cancelled.
    Private Sub txtPTtoUAP2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSTtoUEL2.Validating
        Dim Cancel As Boolean = e.Cancel
        ' The same rule applies here, for txtSTtoUEL2.
        If Trim(txtSTtoUEL2.Text) <> "" Then
            FormatNumber_Renamed(txtSTtoUEL2, 2)
        Else
            txtSTtoUEL2.Text = "0.00"
        End If

        e.Cancel = Cancel
    End Sub

    Private Sub _cboNICode_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNICode2.SelectedIndexChanged
    End Sub


    ''' <summary>
    ''' Handles cmdLELtoPTEarnAvail despite its name, and opens frmNIPriTEarnings as a modal dialog.
    ''' </summary>
    Private Sub cmdEmployeeBF_Click_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLELtoPTEarnAvail.Click

        On Error GoTo cmdEmployeeBF_Click_Error


        ' Or evaluates all three tests, and any one combo set to something other than (None) is
        ' enough to open the dialog.
        If cboNICode0.Text <> "(None)" Or cboNICode1.Text <> "(None)" Or cboNICode2.Text <> "(None)" Then

            Dim pob = New frmNIPriTEarnings()
            pob.ShowDialog()
            pob.Dispose()
            pob = Nothing
            ' Both branches exit before the label, so the code below runs only after an error.
            Exit Sub
        Else
            DisplayWarningMessage("An NI Code must be selected.")
            Exit Sub

        End If

cmdEmployeeBF_Click_Error:
        Dim objError As ErrObject

        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmEmployeeBF.cmdEmployeeBF_Click"
        End If
        ' Unlike UpdateHolCreditsDetails, this handler shows the error to the user instead of
        ' raising it again.
        DisplayErrorMessage(Err)
        objError = Nothing

    End Sub

    Private Sub _cboNICode_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNICode0.SelectedIndexChanged

    End Sub

    Private Sub frmEmployeeBF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 key support
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Call ShowHelp(Me)
        End If

    End Sub

    ''' <summary>
    ''' Sets Dirty and DirtyEmpBF on every change, without the Populated check that the NI band
    ''' boxes use.
    ''' </summary>
    Private Sub txtOSPP_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOSPP.TextChanged
        Dirty = True
        DirtyEmpBF = True

    End Sub

    Private Sub txtASPP_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dirty = True
        DirtyEmpBF = True
    End Sub

    Private Sub txtOSPP_Validating1(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOSPP.Validating
        Dim Cancel As Boolean = e.Cancel

        ' There is no blank check here, unlike the band boxes, so blank text is passed to
        ' FormatNumber_Renamed as it is.
        FormatNumber_Renamed(txtOSPP, 2)

        e.Cancel = Cancel
    End Sub

End Class
