' Saves the pay being edited on the main form, with its NI, pension, addition, AEO, deduction,
' holiday, absence and statutory-payment rows, inside one database transaction. SavePay2 may first
' lock the employee, inserts the employee when it has no key yet, then inserts or updates the Pay
' row and uses its key as the foreign key for every child row. A failed save does not stop the
' sequence: it clears one shared success flag, and at the end the transaction is either committed
' with an audit entry or rolled back with a warning. It reads collections, totals and flags that
' earlier form code has filled (the m-prefixed members, NIApplicableFromPeriod, NIRefundCode,
' SecondPayment) and resets SecondPayment to zero on a normal return.
Imports VELRERIX
Imports BRASAVEL

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


#Region "PayProcessing"
    ''' <summary>
    ''' vlngPayStatus becomes the Pay row's status. Returns False when the lock cannot be taken or
    ''' any save fails. When every save succeeds it returns whatever the commit call returned. A
    ''' runtime error rolls back the transaction, if one was begun, and is raised again to the
    ''' caller.
    ''' </summary>
    Public Function SavePay2(ByVal vlngPayStatus As qgPayStatus) As Boolean

        Dim vblnUpdateEmployeeAEO As Boolean
        Dim vblnFundHasChild As Boolean
        Dim vdblHolCredsAccrued As Double
        Dim vdblAdditionAmountTotal As Double
        Dim vdblHolCredsBFAccrued As Double
        Dim vdblHolCredsTaken As Double
        Dim vdblHolidayTotalGrossHolPay As Double
        Dim vdblHolidayGrossPayIncAdditions As Double
        Dim vlngPKPay As Integer
        Dim vlngPKEmployee As Integer
        Dim vlngPKID As Integer
        Dim vlngFirstSSPPKPayID As Integer
        Dim vblnSaveOK As Boolean
        Dim vblnDirectorsPayMode As Boolean
        Dim vblnPayNeedsUpdating As Boolean
        Dim mblnOK As Boolean
        Dim vblnOK3 As Boolean
        Dim vblnTransactionBegun As Boolean
        Dim vlngErrNumber As Integer
        Dim vstrErrSource As String
        Dim vstrErrDescription As String
        Dim vobjCoyExt As VELRERIX.clsCompanyExtensions

        Dim vobjColEmployee As VELRERIX.clsEmployees
        Dim vobjColLUPayFrequency As VELRERIX.clsLUPayFrequencys = New VELRERIX.clsLUPayFrequencys()
        Dim vobjPays As VELRERIX.clsPays
        Dim vobjPay As VELRERIX.clsPay
        Dim vobjCyneTecCredit As VELRERIX.clsTaxCredits
        Dim vdblHolidayAccruedToDateThisYear As Double
        Dim intTemp As Integer
        Dim vobjAddDed As VELRERIX.clsEmployeeAdditionDeduction
        Dim vobjEmployeePayFrequencyCurr As VELRERIX.clsEmployeePayFrequencyCurr
        Dim vcolForms As FormCollection 'collection to hold forms
        Dim vfrmMain As frmMDI
        Dim vobjPayAbsence As VELRERIX.clsPayAbsence
        Dim vobjPayAdditionDeduction As VELRERIX.clsPayAdditionDeduction
        Dim vobjPayASPP As VELRERIX.clsPayASPP
        Dim vobjPayHoliday As VELRERIX.clsPayHoliday
        Dim vobjPayNI As VELRERIX.clsPayNI
        Dim vobjPayPensionFund As VELRERIX.clsPayPensionFund
        Dim vobjPaySAP As VELRERIX.clsPaySAP
        Dim vobjPaySick As VELRERIX.clsPaySick
        Dim vobjPaySMP As VELRERIX.clsPaySMP
        Dim vobjPaySPP As VELRERIX.clsPaySPP
        Dim vobjTaxCredit As VELRERIX.clsPayTaxCredit
        Dim vobjUserEmployee As VELRERIX.clsUserEmployee

        Dim vstrAuditTaxDescription As String
        Dim vstrAuditDescription As String
        Dim vstrTemp As String

        On Error GoTo LocalErr
        vcolForms = Application.OpenForms
        ' The MDI form is looked up by name because its tax year combo is read later, when holiday
        ' pay is calculated for early tax years.
        vfrmMain = vcolForms("frmMDI")

        'Lock employee object
        If gobjGlobalData.CurrentEmployee.QPayMode = True And gobjGlobalData.PaySelection = False Then
            ' The lock is only taken in QPay mode outside a pay selection. A failed lock returns
            ' before any transaction has begun, so nothing needs rolling back.
            vblnPayNeedsUpdating = False
            If SetEmployeeLock(vblnPayNeedsUpdating, "Saving Pay Record") = False Then
                Return (False)
            End If
        End If

        'Begin processing logic
        vblnOK3 = gobjVELRERIX.TorteTecBeginTransaction()
        ' Kept apart from vblnOK3, which is reused below, so the error handler only rolls back
        ' when a transaction really started.
        vblnTransactionBegun = vblnOK3

        ' One success flag for the whole save. Every failed insert, update or select below clears
        ' it and processing carries on. Commit or rollback is decided once, at the end.
        vblnSaveOK = True

        'get the NI recalc from period into a whole number
        If NIApplicableFromPeriod > 0 Then
            ' A positive period is stored as it is. -1 marks that no NI recalculation period
            ' applies.
            mObjPay.NIRecalcFromPeriod = NIApplicableFromPeriod
        Else
            mObjPay.NIRecalcFromPeriod = -1
        End If
        'Round pay values to 2dp

        RoundPayObjectValues()

        'Save employee object if new
        If gobjGlobalData.CurrentEmployee.QPayMode = False And gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then

            ' -1 sends the pay down the insert branch below, because a brand new employee has no
            ' saved pay yet.
            mObjPay.PKPay = -1
            mObjPay.PrintAssistantRecord = True
            ' The surname is kept and written back after the default setup, so loading the
            ' defaults cannot overwrite the name that was typed.
            vstrTemp = gobjGlobalData.CurrentEmployee.Surname
            'extract Q tax default info
            If gobjGlobalData.CurrentEmployee.FKCompany = 0 Then SetCyneTecDefaultEmployee()
            gobjGlobalData.CurrentEmployee.Surname = vstrTemp
            ' Turns the pay frequency text on the MDI form into its lookup key. If the lookup
            ' records cannot be selected, the employee keeps its existing FKLUPayFrequency.
            If SelectLUPayFrequencyRecords(vobjColLUPayFrequency) Then
                vblnOK3 = IdentifyLUPayFrequencyRecord(frmMDI.cboPayFrequency.Text, vobjColLUPayFrequency, vlngPKID)
                gobjGlobalData.CurrentEmployee.FKLUPayFrequency = vlngPKID
            End If

            If chkDirector.CheckState = CheckState.Checked Then
                gobjGlobalData.CurrentEmployee.Director = True
                gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules = True
                ' The director date is only set when the masked field is not empty. Otherwise the
                ' employee's existing DirectorDate is left as it was.
                If mecDirectorStartDate.Text <> DateEmpty() Then
                    gobjGlobalData.CurrentEmployee.DirectorDate = CDate(mecDirectorStartDate.Text)
                End If
            Else
                gobjGlobalData.CurrentEmployee.Director = False
                gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules = False
            End If

            ' The insert returns the new key in vlngPKEmployee. Both the pay row and the user link
            ' need that key before they can be saved.
            If gobjVELRERIX.TorteTecInsertEntity("Employee", gobjGlobalData.CurrentEmployee, vlngPKEmployee) = True Then

                gobjGlobalData.CurrentEmployee.PKEmployee = vlngPKEmployee
                mObjPay.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

                'Add user employee link
                vobjUserEmployee = New VELRERIX.clsUserEmployee()

                ' Links the new employee to the user doing the save.
                With vobjUserEmployee
                    .FKEmployee = vlngPKEmployee
                    .FKUser = gobjGlobalData.CurrentUser.PKUser

                End With

                If gobjVELRERIX.TorteTecInsertEntity("UserEmployee", vobjUserEmployee) = False Then
                    vblnSaveOK = False
                End If
            Else
                vblnSaveOK = False
            End If
        End If

        'Save pay record
        With mObjPay
            .Director = gobjGlobalData.CurrentEmployee.Director

            'directors nic applied?
            If mblnCalcDirForLastPeriodNotAppDirNI Then
                ' When the director was calculated for the last period without director NI rules,
                ' the pay is still marked as having director NI applied. Otherwise the flag
                ' follows the employee's ApplyDirectorNIRules.
                .DirectorsNIApplied = True
            Else
                .DirectorsNIApplied = gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules
            End If

            .PayStatus = vlngPayStatus
            .CreationDate = Now
        End With
        ' For a second payment, the current key is kept so the first payment can be reloaded and
        ' re-marked later. The key is then reset so this payment is inserted as a new Pay row.
        If SecondPayment > 0 Then
            'keep pkpayid of first part of payment
            vlngFirstSSPPKPayID = mObjPay.PKPay
            mObjPay.PKPay = -1
        End If

        mblnOK = True

        ' A known key means an existing pay is being edited. The row is updated and all its child
        ' rows are deleted, so the inserts below recreate them without duplicates.
        If mObjPay.PKPay <> -1 Then

            ' In both branches the OSPP and BFOSPP fields take the current SPP values before the
            ' row is written.
            mObjPay.OSPP = mObjPay.SPP
            mObjPay.BFOSPP = mObjPay.BFSPP
            mObjPay.OSPPReclaim = mObjPay.OSPPReclaim
            If gobjVELRERIX.TorteTecUpdateEntity("Pay", mObjPay) = False Then
                vblnSaveOK = False
                mblnOK = False
            End If

            'for editable pay period - start with a clean slate
            'delete the pay's NI, additions, deductions, statutory payments etc. for the supplied payId.
            vblnOK3 = gobjVELRERIX.TorteTecDeleteEntityByFK("PayNI", "Pay", mObjPay.PKPay)
            ' The results of these deletes only land in vblnOK3. They do not affect vblnSaveOK.
            vblnOK3 = gobjVELRERIX.TorteTecDeleteEntityByFK("PayAdditionDeduction", "Pay", mObjPay.PKPay)
            vblnOK3 = gobjVELRERIX.TorteTecDeleteEntityByFK("PayAEO", "Pay", mObjPay.PKPay)
            vblnOK3 = gobjVELRERIX.TorteTecDeleteEntityByFK("PayPensionFund", "Pay", mObjPay.PKPay)
            vblnOK3 = gobjVELRERIX.TorteTecDeleteEntityByFK("PayHoliday", "Pay", mObjPay.PKPay)
            vblnOK3 = gobjVELRERIX.TorteTecDeleteEntityByFK("PaySAP", "Pay", mObjPay.PKPay)
            vblnOK3 = gobjVELRERIX.TorteTecDeleteEntityByFK("PaySMP", "Pay", mObjPay.PKPay)
            vblnOK3 = gobjVELRERIX.TorteTecDeleteEntityByFK("PaySPP", "Pay", mObjPay.PKPay)
            vblnOK3 = gobjVELRERIX.TorteTecDeleteEntityByFK("PayASPP", "Pay", mObjPay.PKPay)
            vblnOK3 = gobjVELRERIX.TorteTecDeleteEntityByFK("PaySharedPL", "Pay", mObjPay.PKPay)
            vblnOK3 = gobjVELRERIX.TorteTecDeleteEntityByFK("PaySick", "Pay", mObjPay.PKPay)
            vblnOK3 = gobjVELRERIX.TorteTecDeleteEntityByFK("PayAbsence", "Pay", mObjPay.PKPay)
        Else


            mObjPay.OSPP = mObjPay.SPP
            mObjPay.BFOSPP = mObjPay.BFSPP
            mObjPay.OSPPReclaim = mObjPay.OSPPReclaim
            ' A new Pay row always starts with an empty BACS reference.
            mObjPay.BACSReference = ""
            If gobjVELRERIX.TorteTecInsertEntity("Pay", mObjPay, vlngPKPay) = False Then
                vblnSaveOK = False
                mblnOK = False
            Else
                mblnOK = True

                'keep primary key to locate correct pay when coming back here
                mObjPay.PKPay = vlngPKPay
            End If
        End If

        ' Child rows are written only when the Pay row saved, because they all take its key. The
        ' employee update after this block runs either way and is rolled back with everything else
        ' on failure.
        If mblnOK = True Then

            ' Returns two flags. vblnUpdateEmployeeAEO is passed on to SaveAEOs below.
            If UpdateEmployeeObject(vblnFundHasChild, vblnUpdateEmployeeAEO) = False Then
                vblnSaveOK = False
            End If

            'save the other pay object for the second payment
            If SecondPayment > 0 Then
                vobjPays = New VELRERIX.clsPays
                ' The first payment is reloaded by the key kept earlier, and the first item of the
                ' returned collection is treated as that row.
                If gobjVELRERIX.TorteTecSelectEntity("Pay", vlngFirstSSPPKPayID, vobjPays) = True Then
                    vobjPay = vobjPays(1)
                    vobjPay.PayStatus = modEnums.qgPayStatus.qgPayStatusSecondPayment
                    If gobjVELRERIX.TorteTecUpdateEntity("Pay", vobjPay) = False Then
                        vblnSaveOK = False
                    End If
                Else
                    vblnSaveOK = False
                End If
            End If
            'so we've saved payid and employee object
            'now save the payNI object.

            If mcolPayNIs.Count > 0 Then

                ' A director always uses the first NI row. Otherwise a single row is used
                ' directly. With several rows, the one whose NI code matches the pay's code is
                ' chosen, falling back to the first row when none match.
                If gobjGlobalData.CurrentEmployee.Director = True Then
                    vobjPayNI = mcolPayNIs(1)
                Else
                    'get correct row (only one for payee/second object for dir)
                    If mcolPayNIs.Count = 1 Then
                        vobjPayNI = mcolPayNIs(1)
                    Else
                        For intTemp = 1 To mcolPayNIs.Count
                            If mObjPay.FKLUNICode = mcolPayNIs(intTemp).FKLUNICode Then
                                vobjPayNI = mcolPayNIs(intTemp)
                                Exit For
                            End If
                        Next intTemp
                    End If
                    If vobjPayNI Is Nothing Then vobjPayNI = mcolPayNIs(1)
                End If

                With vobjPayNI
                    ' The chosen row is given the pay's key and NI code, so the rebate test below
                    ' compares NIRefundCode with the pay's own code.
                    .FKPay = mObjPay.PKPay
                    .FKLUNICode = mObjPay.FKLUNICode

                    ' Refund amounts are copied only when the refund code is the employee's
                    ' current NI code.
                    If NIRefundCode = gobjGlobalData.CurrentEmployee.FKLUNICode Then
                        .NIEeRefund = mObjPay.NIEeRefund
                        .NIErRefund = mObjPay.NIErRefund
                    Else
                    End If

                    ' When a rebate object exists, its band earnings are added to this row's bands
                    ' one by one.
                    If NIRefundCode = .FKLUNICode Then
                        If Not (mobjPayNIRebate Is Nothing) Then
                            .AboveUELEarn = .AboveUELEarn + mobjPayNIRebate.AboveUELEarn
                            .UP2LELEarn = .UP2LELEarn + mobjPayNIRebate.UP2LELEarn
                            .LEL2ETEarn = .LEL2ETEarn + mobjPayNIRebate.LEL2ETEarn
                            .ET2UAP = .ET2UAP + mobjPayNIRebate.ET2UAP
                            .UAP2UEL = .UAP2UEL + mobjPayNIRebate.UAP2UEL
                            .LELToSecTEarn = .LELToSecTEarn + mobjPayNIRebate.LELToSecTEarn
                            .SecTToPriTEarn = .SecTToPriTEarn + mobjPayNIRebate.SecTToPriTEarn
                            .PriTToUAPEarn = .PriTToUAPEarn + mobjPayNIRebate.PriTToUAPEarn
                            .LELToPriTEarn = .LELToPriTEarn + mobjPayNIRebate.LELToPriTEarn
                            .PriTToSecTEarn = .PriTToSecTEarn + mobjPayNIRebate.PriTToSecTEarn
                            .SecTToUAPEarn = .SecTToUAPEarn + mobjPayNIRebate.SecTToUAPEarn
                        End If
                    End If
                End With


                ' During an NI recalculation, the recalculated band earnings and contributions are
                ' added on top of this period's figures. NITotal is then rebuilt from the new
                ' totals. For example, NIEE 40 plus 10 and NIER 45 plus 12 give NITotal 107.
                If NIApplicableFromPeriod > 0 Then
                    With vobjPayNI
                        'add the recalculated NI earnings and liabilities

                        .UP2LELEarn = .UP2LELEarn + mdblNICode2UptoLEL
                        .LEL2ETEarn = .LEL2ETEarn + mdblNICode2LELtoET
                        .ET2UAP = .ET2UAP + mdblNICode2ETtoUAP
                        .UAP2UEL = .UAP2UEL + mdblNICode2UAPtoUEL
                        .AboveUELEarn = .AboveUELEarn + mdblNICode2AboveUEL
                        .NIEE = .NIEE + mdblNICode2NIEE
                        .NIER = .NIER + mdblNICode2NIER
                        .NITotal = .NIER + .NIEE
                        .LELToSecTEarn = .LELToSecTEarn + mdblNICode2LELtoST
                        .SecTToPriTEarn = .SecTToPriTEarn + mdblNICode2STtoPT
                        .PriTToUAPEarn = .PriTToUAPEarn + mdblNICode2PTtoUAP
                        .LELToPriTEarn = .LELToPriTEarn + mdblNICode2LELtoPT
                        .PriTToSecTEarn = .PriTToSecTEarn + mdblNICode2PTtoST
                        .SecTToUAPEarn = .SecTToUAPEarn + mdblNICode2STtoUAP
                    End With
                End If
                ' Rounded before the insert, in the same way the Pay object was rounded at the
                ' start.
                RoundPayNIObjectValues(vobjPayNI)
                If gobjVELRERIX.TorteTecInsertEntity("PayNI", vobjPayNI) = False Then
                    vblnSaveOK = False
                End If
            End If

            vblnDirectorsPayMode = False
            If NIApplicableFromPeriod > 0 Then

                If mObjPay.Director Then
                    vblnDirectorsPayMode = True
                End If

                ' During a recalculation, the row for the original refund code is saved as an
                ' extra NI row of this pay.
                If Not (mobjOriginalNIRefundCode Is Nothing) Then
                    mobjOriginalNIRefundCode.FKPay = mObjPay.PKPay

                    RoundPayNIObjectValues(mobjOriginalNIRefundCode)
                    If gobjVELRERIX.TorteTecInsertEntity("PayNI", mobjOriginalNIRefundCode) = False Then
                        vblnSaveOK = False
                    End If
                End If
            End If

            ' For a director whose NI code has just changed to a deferred code, that code's row is
            ' saved as well. A pay can therefore carry up to three NI rows.
            If mObjPay.Director And mblnNICodeJustChangedToDeferredCode Then

                If Not (mobjNICodeJustChangedToDeferredNICode Is Nothing) Then
                    mobjNICodeJustChangedToDeferredNICode.FKPay = mObjPay.PKPay

                    RoundPayNIObjectValues(mobjNICodeJustChangedToDeferredNICode)
                    If gobjVELRERIX.TorteTecInsertEntity("PayNI", mobjNICodeJustChangedToDeferredNICode) = False Then
                        vblnSaveOK = False
                    End If
                End If
            End If

            If mcolPayPensionFunds.Count > 0 Then

                ' Each pension fund row is tied to the pay and inserted as it stands.
                For Each vobjPayPensionFund In mcolPayPensionFunds.CollectionObj
                    vobjPayPensionFund.FKPay = mObjPay.PKPay
                    'Save PayPensionFund object
                    If gobjVELRERIX.TorteTecInsertEntity("PayPensionFund", vobjPayPensionFund) = False Then
                        vblnSaveOK = False
                    End If

                Next vobjPayPensionFund
            End If
            If mcolPayAdditions.Count > 0 Then
                For Each vobjPayAdditionDeduction In mcolPayAdditions.CollectionObj
                    ' Each amount is rounded to 2dp before it is added to the total, so the total
                    ' matches the stored amounts. The loop must finish before SaveAEOs and the
                    ' holiday calculation below read vdblAdditionAmountTotal.
                    With vobjPayAdditionDeduction
                        .FKPay = mObjPay.PKPay
                        .Amount = Math.Round(.Amount, 2)
                        vdblAdditionAmountTotal += .Amount
                        .BFLoanAmount = Math.Round(.BFLoanAmount, 2)
                        .BFLoanDeduction = Math.Round(.BFLoanDeduction, 2)
                        .GrossedUpAmount = Math.Round(.GrossedUpAmount, 2)
                    End With
                    If gobjVELRERIX.TorteTecInsertEntity("PayAdditionDeduction", vobjPayAdditionDeduction) = False Then
                        vblnSaveOK = False
                    End If
                Next vobjPayAdditionDeduction
            End If
            ' Comes after the additions loop because it takes the finished addition total and the
            ' AEO flag from UpdateEmployeeObject.
            SaveAEOs(mcolPayAEOs, mcolEmployeeAEOs, mObjPay.PKPay, vblnSaveOK, vdblAdditionAmountTotal, vblnUpdateEmployeeAEO)

            'Save deductions
            SaveDeductions(mcolPayDeductions, mcolEmployeeDeductions, mObjPay.PKPay, vblnSaveOK)

            ' Fills the three holiday values passed in. Two of them, credits taken and total gross
            ' holiday pay, adjust the accrual base below.
            Call ReturnHolidayPay(vdblHolidayGrossPayIncAdditions, vdblHolCredsTaken, vdblHolidayTotalGrossHolPay)
            ' The base for accruing holiday credits is gross pay less additions. When the company
            ' does not count statutory payments, they are taken off as well. Before tax year 2011
            ' outside QPay mode, SPP is subtracted; otherwise OSPP and shared parental pay are.
            ' The year is the first four characters of the tax year combo.
            If gobjGlobalData.CurrentCompany.HolCreditsIncStatPayments = True Then
                vdblHolidayAccruedToDateThisYear = mObjPay.GrossPay - vdblAdditionAmountTotal
            Else
                If Not gobjGlobalData.CurrentEmployee.QPayMode And CDbl(LeftString(vfrmMain.cboTaxYear.Text, 4)) < 2011 Then
                    'only take gross pay (before overlapping spp pay is added to get net pay)
                    vdblHolidayAccruedToDateThisYear = mObjPay.GrossPay - vdblAdditionAmountTotal - mObjPay.SSP - mObjPay.SAP - mObjPay.SMP - mObjPay.SPP
                Else
                    vdblHolidayAccruedToDateThisYear = mObjPay.GrossPay - vdblAdditionAmountTotal - mObjPay.SSP - mObjPay.SAP - mObjPay.SMP - mObjPay.OSPP - mObjPay.SharedPL
                End If
            End If

            ' Worked example: gross 1000, additions 100 and SSP 50 give 850. Add credits taken of
            ' 20 and subtract gross holiday pay of 80, giving an accrual base of 790.
            vdblHolidayAccruedToDateThisYear = vdblHolidayAccruedToDateThisYear + vdblHolCredsTaken - vdblHolidayTotalGrossHolPay
            ' Every holiday row is inserted with amounts formatted to the currency format. The
            ' loop also collects the last row's brought-forward accrual and the sum of every row's
            ' accrual for this period.
            For Each vobjPayHoliday In mcolPayHolidays.CollectionObj
                With vobjPayHoliday

                    .FKPay = mObjPay.PKPay

                    .BFHolidayPayCreditsAccrued = FormatString(.BFHolidayPayCreditsAccrued, mstr_CURRENCY_FORMAT)
                    .HolidayPayCreditsAccruedThisPeriod = FormatString(.HolidayPayCreditsAccruedThisPeriod, mstr_CURRENCY_FORMAT)

                    ' Taken before any reset override below, so it holds the row's own
                    ' brought-forward figure.
                    vdblHolCredsBFAccrued = .BFHolidayPayCreditsAccrued

                    vdblHolCredsAccrued += FormatString(.HolidayPayCreditsAccruedThisPeriod, mstr_CURRENCY_FORMAT)

                    ' On a reset, each row starts from the employee's carried-forward credits, and
                    ' its adjustment is zeroed.
                    If gobjGlobalData.CurrentEmployee.ResetHolidayCredits = True Then
                        'show positive figure for credits
                        .BFHolidayPayCreditsAccrued = FormatString(gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued, mstr_CURRENCY_FORMAT)
                        .BFHolidayPayCreditsTaken = FormatString(gobjGlobalData.CurrentEmployee.CFHolidayCreditsTaken, mstr_CURRENCY_FORMAT)
                        .BFHolCreditsAdjustment = 0
                    End If

                    If gobjVELRERIX.TorteTecInsertEntity("PayHoliday", vobjPayHoliday) = False Then
                        vblnSaveOK = False
                    End If

                End With

            Next

            ' The employee's holiday totals are built from the first holiday row only.
            If mcolPayHolidays.Count > 0 Then

                'process for employee tables
                If gobjGlobalData.CurrentEmployee.HolidayGPPer > 0 And Not HasBeenCalculated Then
                    ' This runs after the rows were inserted. It only changes the first row's
                    ' brought-forward accrual for the employee totals below, setting it to the
                    ' value captured in the loop.
                    If gobjGlobalData.CurrentEmployee.ResetHolidayCredits = False Then
                        mcolPayHolidays(1).BFHolidayPayCreditsAccrued = vdblHolCredsBFAccrued
                    End If
                End If

                If gobjGlobalData.CurrentEmployee.ResetHolidayCredits = True Then
                    ' The reset is one-shot. Clearing it here reaches the database with the
                    ' employee update below.
                    gobjGlobalData.CurrentEmployee.ResetHolidayCredits = False
                End If

                With gobjGlobalData.CurrentEmployee

                    ' Carried-forward figures are brought-forward plus this period. For example, 5
                    ' taken before plus 3 taken now carries forward 8.
                    .BFHolidayCreditsTaken = FormatString(mcolPayHolidays(1).BFHolidayPayCreditsTaken, mstr_CURRENCY_FORMAT)
                    .CFHolidayCreditsTaken = FormatString(mcolPayHolidays(1).BFHolidayPayCreditsTaken + mcolPayHolidays(1).HolidayPayCreditsTaken, mstr_CURRENCY_FORMAT)
                    .BFHolidayCreditsAccrued = FormatString(mcolPayHolidays(1).BFHolidayPayCreditsAccrued, mstr_CURRENCY_FORMAT)
                    ' Under Formula2 with the user in QPay mode, the period's calculated accrual
                    ' is added directly. Otherwise the percentage of the accrual base is used. For
                    ' example, a base of 790 at HolidayGPPer 12.07 adds 95.353 before formatting.
                    If gobjGlobalData.CurrentCompany.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeFormula2 And gobjGlobalData.CurrentUser.QPayMode Then
                        .CFHolidayCreditsAccrued = FormatString(mcolPayHolidays(1).BFHolidayPayCreditsAccrued + mcolPayHolidays(1).HolidayPayCreditsAccruedThisPeriod, mstr_CURRENCY_FORMAT)
                    Else
                        .CFHolidayCreditsAccrued = FormatString(mcolPayHolidays(1).BFHolidayPayCreditsAccrued + (vdblHolidayAccruedToDateThisYear * (gobjGlobalData.CurrentEmployee.HolidayGPPer / 100)), mstr_CURRENCY_FORMAT)
                    End If

                    .BFHolidayCreditsAdjustment = FormatString(mcolPayHolidays(1).BFHolCreditsAdjustment, mstr_CURRENCY_FORMAT)
                    .CFHolidayCreditsAdjustment = FormatString(mcolPayHolidays(1).BFHolCreditsAdjustment + mcolPayHolidays(1).HolidayCreditsAdjustment, mstr_CURRENCY_FORMAT)

                    vobjCoyExt = New VELRERIX.clsCompanyExtensions
                    ' The company extension is only checked when its selection succeeds, and its
                    ' first row decides the case. Under Formula2, hiding retained holiday pay
                    ' zeroes the carried-forward accrual.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "company", gobjGlobalData.CurrentCompany.PKCompany, vobjCoyExt) = True Then
                        If gobjGlobalData.CurrentCompany.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeFormula2 And vobjCoyExt(1).ShowRetainedHolidayPay = False Then
                            .CFHolidayCreditsAccrued = 0
                        End If
                    End If
                    ' Runs last, so when release is allowed it overrides both earlier values. It
                    ' uses brought-forward plus the sum of all rows' accruals for this period.
                    If gobjGlobalData.CurrentCompany.AllowHolAccRelease = True Then .CFHolidayCreditsAccrued = FormatString(.BFHolidayCreditsAccrued + vdblHolCredsAccrued, mstr_CURRENCY_FORMAT)

                    ' In bureau bulk pay the employee's holidays taken are copied onto the pay.
                    ' Otherwise the pay's figure is copied onto the employee.
                    If gobjGlobalData.BureauBulkPay = False Then
                        .HolsTaken = mObjPay.CFHolsTaken
                    Else
                        mObjPay.CFHolsTaken = .HolsTaken
                    End If

                    'update user rowstatus if required
                    If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                        gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End If

                    ' The employee is written here for the holiday totals and again at the end of
                    ' the method.
                    If gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee) = False Then
                        vblnSaveOK = False
                    End If


                End With

            End If

            'PayAbsence object
            If mcolPayAbsences.Count > 0 Then
                For Each vobjPayAbsence In mcolPayAbsences.CollectionObj
                    With vobjPayAbsence
                        ' Absence rows, like every child row below, only need the pay key before
                        ' insert.
                        .FKPay = mObjPay.PKPay
                        If gobjVELRERIX.TorteTecInsertEntity("PayAbsence", vobjPayAbsence) = False Then
                            vblnSaveOK = False
                        End If
                    End With
                Next

            End If
            'If sick screen displayed, find out if any information entered
            If mcolPaySicks.Count > 0 Then

                For Each vobjPaySick In mcolPaySicks.CollectionObj
                    With vobjPaySick
                        ' Cut to 60 characters before the insert.
                        .SSPNotDueReason = LeftString(.SSPNotDueReason, 60)
                        .FKPay = mObjPay.PKPay
                        'save paysick
                        If gobjVELRERIX.TorteTecInsertEntity("PaySick", vobjPaySick) = False Then
                            vblnSaveOK = False
                        End If

                    End With

                Next

            End If
            'SAP object
            If mcolPaySAPs.Count > 0 Then
                For Each vobjPaySAP In mcolPaySAPs.CollectionObj

                    With vobjPaySAP
                        ' Each SAP row is tied to the pay before its insert.
                        .FKPay = mObjPay.PKPay
                        'Save PaySAP object
                        If gobjVELRERIX.TorteTecInsertEntity("PaySAP", vobjPaySAP) = False Then
                            vblnSaveOK = False
                        End If

                    End With

                Next
            End If
            'SMP object
            If mcolPaySMPs.Count > 0 Then
                For Each vobjPaySMP In mcolPaySMPs.CollectionObj

                    With vobjPaySMP
                        ' Each SMP row is tied to the pay before its insert.
                        .FKPay = mObjPay.PKPay
                        'Save PaySMP object
                        If gobjVELRERIX.TorteTecInsertEntity("PaySMP", vobjPaySMP) = False Then
                            vblnSaveOK = False
                        End If
                    End With

                Next
            End If
            'SPP object

            If mcolPaySPPs.Count > 0 Then
                'Save PaySPP object
                For Each vobjPaySPP In mcolPaySPPs.CollectionObj

                    With vobjPaySPP
                        ' Each SPP row is tied to the pay before its insert.
                        .FKPay = mObjPay.PKPay
                        If gobjVELRERIX.TorteTecInsertEntity("PaySPP", vobjPaySPP) = False Then
                            vblnSaveOK = False
                        End If
                    End With

                Next
            End If

            If mcolPayASPPs.Count > 0 Then
                'Save PayASPP object
                For Each vobjPayASPP In mcolPayASPPs.CollectionObj
                    With vobjPayASPP
                        ' Each ASPP row is tied to the pay before its insert.
                        .FKPay = mObjPay.PKPay

                        If gobjVELRERIX.TorteTecInsertEntity("PayASPP", vobjPayASPP) = False Then
                            vblnSaveOK = False
                        End If

                    End With

                Next

            End If
        End If

        'update employee rec

        gobjGlobalData.CurrentEmployee.FKLUPayFrequency = mObjPay.FKLUPayFrequency
        ' These employee fields are set even when the Pay row failed to save. In that case the
        ' transaction rolls everything back.
        gobjGlobalData.CurrentEmployee.LastPayWM = mObjPay.PayWM
        gobjGlobalData.CurrentEmployee.LastTaxWM = mObjPay.TaxWM

        'reset fpssubmitted flag
        gobjGlobalData.CurrentEmployee.FPSSubmitted = False

        'update user rowstatus if required
        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
            gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
        End If

        ' This final update persists the pay frequency, the last pay and tax periods, the cleared
        ' FPS flag and the portal status.
        If gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee) = False Then vblnSaveOK = False

        If vblnSaveOK = True Then

            'write audit trail for the payment
            If InStr(1, UCase(frmMDI.cboPayFrequency.Text), "WEEK") > 0 Then
                vstrAuditTaxDescription = "Week"
            Else
                vstrAuditTaxDescription = "Month"
            End If
            vstrAuditDescription = vstrAuditTaxDescription & " " & mObjPay.PayWM
            Call WriteAuditPayment(gobjGlobalData.CurrentCompany, gobjGlobalData.CurrentEmployee, "EMPLOYEE", vstrAuditDescription, mObjPay.PKPay)

            ' vblnOK3 is returned, so a failed commit returns False even though every save
            ' succeeded.
            vblnOK3 = gobjVELRERIX.TorteTecCommitTransaction()


        Else
            'check for lock record
            If gobjGlobalData.CurrentEmployee.LockedBy <> gobjGlobalData.CurrentUser.UserName And gobjGlobalData.CurrentEmployee.LockedBy <> "" Then
                ' The lock message is shown only when another, non-empty user holds the lock. Both
                ' branches roll back and return False.
                DisplayWarningMessage("Update for employee: " & gobjGlobalData.CurrentEmployee.Surname & " " & gobjGlobalData.CurrentEmployee.Forenames & " could not be performed because " & gobjGlobalData.CurrentEmployee.LockedBy & " has locked the record." & vbNewLine & vbNewLine & "Please try again.")
                'rollback up until the failure point
                vblnOK3 = gobjVELRERIX.TorteTecRollbackTransaction()
                vblnOK3 = False
            Else
                DisplayWarningMessage("Update for employee: " & gobjGlobalData.CurrentEmployee.Surname & " " & gobjGlobalData.CurrentEmployee.Forenames & " could not be performed." & vbNewLine & vbNewLine & "Please try again.")
                'rollback up until the failure point
                vblnOK3 = gobjVELRERIX.TorteTecRollbackTransaction()
                vblnOK3 = False
            End If
        End If
        ' Cleared on commit and on rollback, so the next save is not treated as a second payment.
        ' The error path returns before reaching this line.
        SecondPayment = 0

        'Release memory

        vobjPayNI = Nothing
        vobjPayAdditionDeduction = Nothing
        vobjPayPensionFund = Nothing
        vobjTaxCredit = Nothing
        vobjUserEmployee = Nothing
        vobjEmployeePayFrequencyCurr = Nothing
        vobjAddDed = Nothing
        vobjColEmployee = Nothing
        vobjColLUPayFrequency = Nothing
        vobjCyneTecCredit = Nothing
        ' True only when the commit call succeeded.
        Return vblnOK3

LocalErr:
        'Error handler
        With Err
            ' The error is raised again to the caller, with this method named as its source
            ' when the source was NORSAVEL.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.SavePay2"
            End If
            ' The error details are captured before the rollback call, so whatever the rollback
            ' does to Err cannot change the error that is raised.
            vlngErrNumber = .Number
            vstrErrSource = .Source
            vstrErrDescription = .Description
            ' Rolls back only if the transaction actually began, which includes errors raised
            ' before the begin call.
            If vblnTransactionBegun Then vblnOK3 = gobjVELRERIX.TorteTecRollbackTransaction()
            .Raise(vlngErrNumber, vstrErrSource, vstrErrDescription)
        End With

        Exit Function
    End Function


#End Region


End Class
