' Saves the pay currently held by the main form, with all of its child records, inside one
' database transaction, and brings the current employee up to date to match. Control first runs
' checks that may leave early: the employee lock in QPay mode, the duplicate-pay count and the
' superseded-pay check. Only then does it begin the transaction. The pay header is inserted, or
' updated after its child rows are deleted, so that its key exists before each child collection
' (NI, pensions, additions, AEOs, benefits, deductions, holidays, absences, statutory payments,
' auto-enrolment history) is written with that key as FKPay. Later it fills in the
' reference-period dates and statuses, updates the header again, writes auto-enrolment history,
' updates the employee, and commits or rolls back depending on one accumulated success flag. State
' is shared through form fields such as mObjPay and the mcol collections, and through
' gobjGlobalData.CurrentEmployee, which this method both reads and changes.
Imports VELRERIX
Imports BRASAVEL
Imports TelreNia1718
Imports TelreNia1718.CodeLists
Imports DORVAVO.Datasets
Imports DORVAVO.Datasets.Standard.dstEmployee
Imports GalneRen
Imports GalneRen.Common.clsSharedFunctions
Imports ADODB
Imports GalneRen.Generic
Imports GalneRen.AutoEnrolment.Enums

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Public Methods"
    ''' <summary>
    ''' vlngPayStatus is written into the header's PayStatus. The Boolean returned is whatever
    ''' bblnTransaction last held: the commit or rollback result, possibly overwritten by the calls
    ''' that run after a successful commit. An early exit returns the default False.
    ''' </summary>
    Public Function SavePay(ByVal vlngPayStatus As qgPayStatus, Optional ByRef rblnDuplicatePayRecord As Boolean = False) As Boolean
        Dim lobjCyneTecMDI As frmMDI
        Dim lfrmFrmCollection As System.Windows.Forms.FormCollection
        Dim blnRet As Boolean
        Dim lblnUpdateEmployee As Boolean
        Dim ldblHolidayPayCreditsAccruedCF As Double
        Dim ldblNonPenNHFirst As Double
        Dim ldblBFHolidayPayCreditsAccrued As Double
        Dim ldblTotalStatPayments As Double
        Dim dblHolidayPay As Double
        Dim dblBroughtForwardHolidayPay As Double
        Dim dblCarriedForwardHolidayPay As Double
        Dim dtmPRPStartDate As Date
        Dim dtmPRPEndDate As Date
        Dim dtePrepArr As Date
        Dim lintPRPDefinition As Integer
        Dim lngPKPay As Integer
        Dim lngPKEmployee As Integer
        Dim lngLUPayFrequencyId As Integer
        Dim llngPKPay As Integer
        Dim intRetirementAge As Integer
        Dim llngNICount As Integer
        Dim lblnSavePay As Boolean
        Dim blnVar As Boolean
        Dim blnInsert As Boolean
        Dim bblnTransaction As Boolean
        Dim lblnTransactionBegun As Boolean
        Dim llngErrNumber As Integer
        Dim lstrErrSource As String
        Dim lstrErrDescription As String
        Dim objAdditions As VELRERIX.clsAdditionDeductions
        Dim objCompanyExtension As VELRERIX.clsCompanyExtensions
        Dim objDepartments As VELRERIX.clsDepartments
        Dim objEmployees1 As VELRERIX.clsEmployees
        Dim mcolPays As VELRERIX.clsPays
        Dim objTaxCredit As VELRERIX.clsTaxCredits
        Dim ldtEmployee As DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable
        Dim objAEHistory As VELRERIX.clsAutoEnrolHistory   '1805
        Dim objQTAXBLCompany As BRASAVEL.clsCompany
        Dim m_objEmployeeAdditionDeduction As VELRERIX.clsEmployeeAdditionDeduction
        Dim objClsEmployees As BRASAVEL.clsEmployee
        Dim objEmployeePayFrequencyCurr As VELRERIX.clsEmployeePayFrequencyCurr
        Dim mObjpayAbsence As VELRERIX.clsPayAbsence
        Dim mObjPayAdd_iter As VELRERIX.clsPayAdditionDeduction
        Dim objPayAspp As VELRERIX.clsPayASPP
        Dim objPay As BRASAVEL.clsPay
        Dim objclsPayHoliday As VELRERIX.clsPayHoliday
        Dim mObjPayNi As VELRERIX.clsPayNI
        Dim mcolLUPayFrequencys As New VELRERIX.clsLUPayFrequencys
        Dim pension As VELRERIX.clsPayPensionFund
        Dim mObjPay1 As VELRERIX.clsPay
        Dim mObjpaysap As VELRERIX.clsPaySAP
        Dim objPaySharedParental As VELRERIX.clsPaySharedPL
        Dim mObjpaysick As VELRERIX.clsPaySick
        Dim mObjpaysmp As VELRERIX.clsPaySMP
        Dim mObjpaySpp As VELRERIX.clsPaySPP
        Dim objPayTaxCredit As VELRERIX.clsPayTaxCredit
        Dim objPensionFund As BRASAVEL.clsPensionFund
        Dim selemp As VELRERIX.clsUserEmployee
        Dim lstrDepartmentName As String = ""
        Dim strEmployeeFrequency As String
        Dim strTaxMonth As String
        Dim surname As String
        Dim strSQL As String
        Dim objEmployeePensionFund As New VELRERIX.clsEmployeePensionFund
        Dim recDuplicatePayRecords As New ADODB.Recordset
        ' The 1/1/1800 date is passed to SetAutoEnrolHistory as its last argument wherever no
        ' specific date applies. The same date is used for a DBNull PayDate and is tested against
        ' ContractualEnrolment and JobholderOptOut.
        Dim ldtmDefaultValue As Date = #1/1/1800#

        objPay = New BRASAVEL.clsPay
        objQTAXBLCompany = New BRASAVEL.clsCompany
        objPensionFund = New BRASAVEL.clsPensionFund
        objClsEmployees = New BRASAVEL.clsEmployee
        ldtEmployee = New DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable

        Dim LintPensionCount As Integer = 0
        Dim llngPKEmployeeHoliday As Integer = 0
        Dim llngPKEmployeeAbsence As Integer = 0
        Dim llngPKPayHoliday As Integer = 0
        Dim objClsPay As New BRASAVEL.clsPay
        Dim blnChargable As Boolean = False

        ' Any runtime error from here on jumps to err_Handler. That handler rolls back only when
        ' lblnTransactionBegun is True, so an error raised before the transaction starts is simply
        ' raised again.
        On Error GoTo err_Handler
        lfrmFrmCollection = Application.OpenForms
        ' The MDI form is found by name among the open forms. Its tax-year combo is read later,
        ' when holiday-credit statutory payments are calculated.
        lobjCyneTecMDI = CType(lfrmFrmCollection("frmMDI"), frmMDI)

        ' In QPay mode, and when no pay selection is active, the employee must be locked before
        ' saving. If the lock fails, the method leaves with False before any transaction is
        ' started.
        If gobjGlobalData.CurrentEmployee.QPayMode Then
            If Not gobjGlobalData.PaySelection Then
                If Not SetEmployeeLock(False, "Saving Pay Record") Then
                    Exit Function
                End If
            End If
        End If

        Dim cola As VELRERIX.clsCustomers
        Dim colb As VELRERIX.clsBillingRates

        '3660 Duplication of pay record
        If SecondPayment = 0 And gobjGlobalData.CurrentEmployee.QPayMode Then
            ' Counts existing status-3 pays for the same employee, tax period and pay frequency as
            ' mObjPay. The check is skipped for a second payment (SecondPayment > 0), because that
            ' save adds a further pay to a period that already has one.
            strSQL = "SELECT COUNT(lngPKPay) AS RecordCount FROM tblPay WHERE lngTaxWM = '" & CStr(mObjPay.TaxWM) & "' AND lngPayStatus = '3' AND lngFKLUPayFrequency = '" & CStr(mObjPay.FKLUPayFrequency) & "' AND lngFKEmployee = '" & CStr(gobjGlobalData.CurrentEmployee.PKEmployee) & "'"

            If gobjVELRERIX.TorteTecSelectRecordset(strSQL, recDuplicatePayRecords, 1) Then
                With recDuplicatePayRecords
                    ' COUNT returns a single row. The BOF/EOF test only guards against an empty
                    ' recordset, and any count of 1 or more aborts the save.
                    If Not (.BOF And .EOF) Then
                        .MoveFirst()
                        If .Fields("RecordCount").Value >= 1 Then
                            DisplayWarningMessage("A duplicate pay record has been detected for '" & gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname & "' within company '" & gobjGlobalData.CurrentCompany.CompanyName & "'." _
                                                  & System.Environment.NewLine & System.Environment.NewLine _
                                                  & "The save process for this pay record has been aborted.")

                            ' An audit row records the duplicate. The exit that follows happens
                            ' before the transaction is begun, so no database changes need to be
                            ' undone.
                            InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, _
                                              gobjGlobalData.CurrentEmployee.PKEmployee, _
                                              "Duplicate pay record detected", _
                                              "", "", _
                                              gobjGlobalData.CurrentUser.UserName, True)

                            SavePay = False
                            rblnDuplicatePayRecord = False
                            Exit Function
                        End If
                    End If
                End With
            End If
        End If

        Dim rowTaxMonth As DataItem

        ' rowTaxMonth holds the pay frequency item chosen in the MDI combo, or the first item when
        ' nothing is selected (SelectedIndex -1). Its ID is used for the superseded checks here
        ' and for the chargeable update after commit.
        If Not My.Forms.frmMDI.cboPayFrequency.SelectedIndex < 0 Then
            rowTaxMonth = CType(My.Forms.frmMDI.cboPayFrequency.Items(My.Forms.frmMDI.cboPayFrequency.SelectedIndex), DataItem)
        Else
            rowTaxMonth = CType(My.Forms.frmMDI.cboPayFrequency.Items(0), DataItem)
        End If

        '17603 MPAA - checking whether the pay of the employee for the tax month is superseded
        If Not mObjPay.PKPay = -1 Then
            'Edit mode
            If objClsPay.IsPaySuperseededForEmployeeAndPayWM(gobjGlobalData.CurrentEmployee.PKEmployee, CInt(rowTaxMonth.ID), mObjPay.TaxWM) Then
                blnChargable = True
            End If
        Else
            'if normal mode, check for the tax month the user selected
            If Not txtTaxAtWM.Text = "" Then
                ' CInt on the text box raises an error if the text is not numeric. Because no
                ' transaction has begun yet, the handler only raises it again.
                If objClsPay.IsPaySuperseededForEmployeeAndPayWM(gobjGlobalData.CurrentEmployee.PKEmployee, CInt(rowTaxMonth.ID), CInt(txtTaxAtWM.Text)) Then
                    blnChargable = True
                End If
            End If
        End If
        ' bblnTransaction is reused for the results of many later calls. lblnTransactionBegun
        ' therefore keeps a separate record of whether a transaction is open, for the error
        ' handler to use.
        bblnTransaction = gobjVELRERIX.TorteTecBeginTransaction
        lblnTransactionBegun = bblnTransaction
        ' lblnSavePay starts True, and each failed step in this method sets it to False; nothing
        ' in this method sets it back to True. At the end it alone decides between commit and
        ' rollback. When a step fails, the remaining steps still run.
        lblnSavePay = True
        ' A positive NIApplicableFromPeriod also switches on the extra NI code 2 amounts added to
        ' the PayNI row and the insert of a second PayNI record below. Otherwise -1 is stored.
        If NIApplicableFromPeriod > 0 Then
            mObjPay.NIRecalcFromPeriod = CLng(NIApplicableFromPeriod)
        Else
            mObjPay.NIRecalcFromPeriod = -1
        End If

        'Rounding any values (now that values are calculated to the penny - not connected to screen)
        RoundPayObjectValues()

        ' In standalone mode a new employee is inserted first, so the pay can carry its key. The
        ' entered surname is captured and restored around SetCyneTecDefaultEmployee, so the surname
        ' inserted is the one on screen.
        If Not gobjGlobalData.CurrentEmployee.QPayMode Then
            If gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then
                mObjPay.PKPay = -1
                mObjPay.PrintAssistantRecord = True

                surname = gobjGlobalData.CurrentEmployee.Surname

                ' SetCyneTecDefaultEmployee is called only when the employee has no company yet.
                If gobjGlobalData.CurrentEmployee.FKCompany = 0 Then
                    SetCyneTecDefaultEmployee()
                End If
                gobjGlobalData.CurrentEmployee.Surname = surname

                ' The employee's pay frequency key is found by matching the MDI combo text against
                ' the lookup records. If the lookup select fails, FKLUPayFrequency is left
                ' unchanged.
                If SelectLUPayFrequencyRecords(mcolLUPayFrequencys) Then
                    bblnTransaction = IdentifyLUPayFrequencyRecord(My.Forms.frmMDI.cboPayFrequency.Text, mcolLUPayFrequencys, lngLUPayFrequencyId)
                    gobjGlobalData.CurrentEmployee.FKLUPayFrequency = lngLUPayFrequencyId
                End If

                ' Ticking the director box turns on both Director and ApplyDirectorNIRules.
                ' DirectorDate is set only when the masked start date is not the empty-date text.
                If chkDirector.CheckState = CheckState.Checked Then
                    gobjGlobalData.CurrentEmployee.Director = True
                    gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules = True
                    If Not mecDirectorStartDate.Text = DateEmpty() Then
                        gobjGlobalData.CurrentEmployee.DirectorDate = CDate(mecDirectorStartDate.Text)
                    End If
                Else
                    gobjGlobalData.CurrentEmployee.Director = False
                    gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules = False
                End If

                ' The insert returns the new employee key, which goes onto the pay before the pay
                ' header is inserted. The employee is then linked to the current user through a
                ' UserEmployee row. A failure in either insert only clears lblnSavePay.
                If gobjVELRERIX.TorteTecInsertEntity("Employee", gobjGlobalData.CurrentEmployee, lngPKEmployee) Then
                    gobjGlobalData.CurrentEmployee.PKEmployee = lngPKEmployee
                    mObjPay.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

                    selemp = New VELRERIX.clsUserEmployee
                    With selemp
                        .FKEmployee = lngPKEmployee
                        .FKUser = gobjGlobalData.CurrentUser.PKUser
                    End With
                    If Not gobjVELRERIX.TorteTecInsertEntity("UserEmployee", selemp, -1) Then
                        lblnSavePay = False
                    End If
                Else
                    lblnSavePay = False
                End If
            End If
        End If

        ' These header fields are set on every save, whether the pay is being inserted or updated.
        ' CreationDate is reset to the current time even when an existing pay is edited.
        With mObjPay
            If gobjGlobalData.CurrentEmployee.ImpracticalToReportWork Then
                .LateSubmissionReason = 6
            End If

            .SSPBasicAdj = BasicPayAdjustment
            .Director = gobjGlobalData.CurrentEmployee.Director
            ' When mblnCalcDirForLastPeriodNotAppDirNI is set, the pay is marked as
            ' director-NI-applied, whatever the employee's own ApplyDirectorNIRules value.
            If mblnCalcDirForLastPeriodNotAppDirNI Then
                .DirectorsNIApplied = True
            Else
                .DirectorsNIApplied = gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules
            End If
            .PayStatus = vlngPayStatus
            .CreationDate = Now()
        End With

        '4437 Second Payment
        If SecondPayment > 0 Then
            ' For a second payment, the original pay key is saved in llngPKPay and PKPay is forced
            ' to -1. This sends the next block down the insert path. The original pay is reloaded
            ' further down and given status 4.
            llngPKPay = mObjPay.PKPay
            mObjPay.PKPay = -1
        End If

        blnInsert = True

        'BUG 3939 - perform an update if the pay record originated in cynetec.
        If mObjPay.PKPay <> -1 Then
            ' If the header update fails, blnInsert is set False, which skips all of the
            ' child-record saving below, and the cleared lblnSavePay leads to a rollback.
            If Not gobjVELRERIX.TorteTecUpdateEntity("Pay", mObjPay) Then  'This would be connected to ABM
                lblnSavePay = False
                blnInsert = False
            End If

            ' Child rows of the listed tables are deleted by the pay key so that the inserts below
            ' can write them again from the in-memory collections without leaving duplicates
            ' behind.
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PayNI", "Pay", mObjPay.PKPay)
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PayAdditionDeduction", "Pay", mObjPay.PKPay)
            ''NEW AEO table
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PayAEO", "Pay", mObjPay.PKPay)
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PayPensionFund", "Pay", mObjPay.PKPay)
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PayHoliday", "Pay", mObjPay.PKPay)
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PaySAP", "Pay", mObjPay.PKPay)
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PaySMP", "Pay", mObjPay.PKPay)
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PaySPP", "Pay", mObjPay.PKPay)
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PaySick", "Pay", mObjPay.PKPay)
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PaySharedPL", "Pay", mObjPay.PKPay)
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PayBenefitInKind", "Pay", mObjPay.PKPay)
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PayCarBenefitInKind", "Pay", mObjPay.PKPay)
            bblnTransaction = gobjVELRERIX.TorteTecDeleteEntityByFK("PayAbsence", "Pay", mObjPay.PKPay)
        Else
            'BUG 3948
            mObjPay.BACSReference = ""
            ' A DBNull PayDate is replaced with the 1/1/1800 date before the insert.
            If IsDBNull(mObjPay.PayDate) Then
                mObjPay.PayDate = #1/1/1800#
            End If
            ' The insert passes the new key back in lngPKPay. It is copied onto mObjPay, and every
            ' child record below takes its FKPay from there.
            blnInsert = gobjVELRERIX.TorteTecInsertEntity("Pay", mObjPay, lngPKPay)
            If Not blnInsert Then
                lblnSavePay = False
                blnInsert = False
            Else
                blnInsert = True

                'Without the new key you get a query mismatch because the values in mObjPay
                'have no record that matches a Where clause looking for specific PKPay values!
                mObjPay.PKPay = lngPKPay

            End If
        End If

        ' Child records are written only when the header was stored, because each one needs
        ' mObjPay.PKPay.
        If blnInsert Then
            If Not UpdateEmployeeObject(lblnUpdateEmployee, blnRet) Then
                lblnSavePay = False
            End If

            '4437 Employee status for second payment changes
            If SecondPayment > 0 Then
                mcolPays = New VELRERIX.clsPays

                ' Entity collections are indexed from 1. The first pay loaded for the saved key is
                ' the original pay, and it is updated to status 4 within the same transaction.
                If gobjVELRERIX.TorteTecSelectEntity("Pay", llngPKPay, mcolPays) Then
                    mObjPay1 = mcolPays(1)
                    mObjPay1.PayStatus = 4

                    If Not gobjVELRERIX.TorteTecUpdateEntity("Pay", mObjPay1) Then
                        lblnSavePay = False
                    End If
                Else
                    lblnSavePay = False
                End If
            End If


            ' Chooses which calculated NI row becomes the main PayNI record. A director always
            ' gets the first row. Otherwise a single row is used as it is, or the row whose NI
            ' code matches the pay's code, falling back to the first row when none matches. For
            ' example, with rows for codes A and M and a pay on code M, the second row is chosen.
            If mcolPayNIs.Count > 0 Then
                ''Setting NI per NI code
                If gobjGlobalData.CurrentEmployee.Director = True Then
                    mObjPayNi = mcolPayNIs(1)
                Else
                    If mcolPayNIs.Count = 1 Then
                        mObjPayNi = mcolPayNIs(1)
                    Else
                        For llngNICount = 1 To mcolPayNIs.Count
                            If mObjPay.FKLUNICode = mcolPayNIs(llngNICount).FKLUNICode Then
                                mObjPayNi = mcolPayNIs(llngNICount)
                                Exit For
                            End If
                        Next
                    End If
                    If mObjPayNi Is Nothing Then
                        mObjPayNi = mcolPayNIs(1)
                    End If
                End If

                With mObjPayNi
                    .FKPay = mObjPay.PKPay
                    .FKLUNICode = mObjPay.FKLUNICode

                    ' The refund amounts are copied when the refund code equals the employee's NI
                    ' code, which is tested separately from the row's own code.
                    If NIRefundCode = gobjGlobalData.CurrentEmployee.FKLUNICode Then
                        .NIEeRefund = mObjPay.NIEeRefund
                        .NIErRefund = mObjPay.NIErRefund
                    End If

                    ' When this row carries the refund code, each band earning from the rebate
                    ' object is added onto the row's own figure, so the rebate ends up in the main
                    ' row rather than in a separate one.
                    If NIRefundCode = .FKLUNICode Then
                        If Not mobjPayNIRebate Is Nothing Then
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
                            .SecT2UEL = .SecT2UEL + mobjPayNIRebate.SecT2UEL
                        End If
                    End If
                End With
                ' The NI code 2 band earnings and contributions calculated for the earlier periods
                ' are added on, and NITotal is recalculated from the new totals. For example, NIEE
                ' 50 + 10 and NIER 70 + 12 give an NITotal of 60 + 82 = 142.
                If NIApplicableFromPeriod > 0 Then
                    With mObjPayNi
                        .UP2LELEarn = .UP2LELEarn + mdblNICode2UptoLEL
                        .LEL2ETEarn = .LEL2ETEarn + mdblNICode2LELtoET
                        .ET2UAP = .ET2UAP + mdblNICode2ETtoUAP
                        .UAP2UEL = .UAP2UEL + mdblNICode2UAPtoUEL
                        .AboveUELEarn = .AboveUELEarn + mdblNICode2AboveUEL
                        .NIEE = .NIEE + mdblNICode2NIEE     ''((NI Code 2 rate) *  (F59-F53)
                        .NIER = .NIER + mdblNICode2NIER
                        .NITotal = .NIER + .NIEE

                        .LELToSecTEarn = .LELToSecTEarn + mdblNICode2LELtoST
                        .SecTToPriTEarn = .SecTToPriTEarn + mdblNICode2STtoPT
                        .PriTToUAPEarn = .PriTToUAPEarn + mdblNICode2PTtoUAP
                        .LELToPriTEarn = .LELToPriTEarn + mdblNICode2LELtoPT
                        .PriTToSecTEarn = .PriTToSecTEarn + mdblNICode2PTtoST
                        .SecTToUAPEarn = .SecTToUAPEarn + mdblNICode2STtoUAP
                        .SecT2UEL = .SecT2UEL + mdblNICode2STtoUEL

                    End With
                End If
                'rounding values to compensate uneven post decimal value
                RoundPayNIObjectValues(mObjPayNi)

                If Not gobjVELRERIX.TorteTecInsertEntity("PayNI", mObjPayNi, -1) Then
                    lblnSavePay = False
                End If
            End If

            ' Set for a director when the NI code 2 record has been handled. This sends the
            ' director to the Else branch below, where a refund-code row is written instead of
            ' mobjAdditionalPayNI.
            Dim blnAlreadySetOriginalNICode2Data As Boolean = False

            ''Adding 2nd NI record
            If NIApplicableFromPeriod > 0 Then
                If mObjPay.Director Then
                    blnAlreadySetOriginalNICode2Data = True
                End If
                ' The NI record for the original refund code is rounded and then inserted as a
                ' further PayNI row under the same pay.
                If Not mobjOriginalNIRefundCode Is Nothing Then
                    mobjOriginalNIRefundCode.FKPay = mObjPay.PKPay

                    RoundPayNIObjectValues(mobjOriginalNIRefundCode)

                    If Not gobjVELRERIX.TorteTecInsertEntity("PayNI", mobjOriginalNIRefundCode, -1) Then
                        lblnSavePay = False
                    End If
                End If

            End If

            ' For a director, the additional NI record is stored as its own row. Its contributions
            ' and rebates are then added into the header totals, so that tblPay agrees with the
            ' sum of the PayNI rows.
            If mObjPay.Director And Not blnAlreadySetOriginalNICode2Data Then

                ''BUG 3948 - set PayNI table with employee's NI Code & NIEE/R records etc
                ''Add additional NI2 NIEE / NIER etc
                If Not mobjAdditionalPayNI Is Nothing Then
                    mobjAdditionalPayNI.FKPay = mObjPay.PKPay

                    'rounding values to compensate uneven post decimal value
                    RoundPayNIObjectValues(mobjAdditionalPayNI)

                    ' Unlike the main row, where rebate band earnings are added on, here they
                    ' replace the row's figures. This happens only when the additional row carries
                    ' the refund code.
                    With mobjAdditionalPayNI
                        If NIRefundCode = .FKLUNICode Then
                            .NIEeRefund = mObjPay.NIEeRefund
                            .NIErRefund = mObjPay.NIErRefund

                            If Not mobjPayNIRebate Is Nothing Then
                                .AboveUELEarn = mobjPayNIRebate.AboveUELEarn
                                .UP2LELEarn = mobjPayNIRebate.UP2LELEarn
                                .LEL2ETEarn = mobjPayNIRebate.LEL2ETEarn
                                .ET2UAP = mobjPayNIRebate.ET2UAP
                                .UAP2UEL = mobjPayNIRebate.UAP2UEL

                                .LELToSecTEarn = mobjPayNIRebate.LELToSecTEarn
                                .SecTToPriTEarn = mobjPayNIRebate.SecTToPriTEarn
                                .PriTToUAPEarn = mobjPayNIRebate.PriTToUAPEarn
                                .LELToPriTEarn = mobjPayNIRebate.LELToPriTEarn
                                .PriTToSecTEarn = mobjPayNIRebate.PriTToSecTEarn
                                .SecTToUAPEarn = mobjPayNIRebate.SecTToUAPEarn
                                .SecT2UEL = mobjPayNIRebate.SecT2UEL


                            End If
                        End If
                    End With

                    If Not gobjVELRERIX.TorteTecInsertEntity("PayNI", mobjAdditionalPayNI, -1) Then
                        lblnSavePay = False
                    End If

                    'Adjust tblPay, so that NIER, NIEE values include those from tblPayNi for additional NI Code
                    With mObjPay
                        ' For example, a header NIEE of 100 plus an additional-row NIEE of 20
                        ' gives 120. NITotal grows by both the employee and the employer amounts
                        ' of that row.
                        .NIEE = .NIEE + mobjAdditionalPayNI.NIEE
                        .NIER = .NIER + mobjAdditionalPayNI.NIER
                        .NITotal = .NITotal + mobjAdditionalPayNI.NIEE + mobjAdditionalPayNI.NIER
                        .NIEeRebate = .NIEeRebate + mobjAdditionalPayNI.NIEeRebate
                        .NIErRebate = .NIErRebate + mobjAdditionalPayNI.NIErRebate


                    End With

                    ' OSPP and BFOSPP are filled from SPP and BFSPP on this director path before
                    ' the header is updated again. OSPP is later subtracted when the
                    ' holiday-credit statutory total is worked out.
                    mObjPay.OSPP = mObjPay.SPP
                    mObjPay.BFOSPP = mObjPay.BFSPP
                    mObjPay.OSPPReclaim = mObjPay.OSPPReclaim


                    If IsDBNull(mObjPay.PayDate) Then
                        mObjPay.PayDate = #1/1/1800#

                    End If

                    If Not gobjVELRERIX.TorteTecUpdateEntity("Pay", mObjPay) Then
                        lblnSavePay = False
                    End If
                End If
            Else
                ' When the refund code differs from the employee's NI code, a separate PayNI row
                ' is created under the refund code, holding the refund amounts and any rebate band
                ' earnings. The rebate object is cleared afterwards so that it is not applied
                ' again by a later save.
                If Not NIRefundCode = gobjGlobalData.CurrentEmployee.FKLUNICode Then
                    mObjPayNi = New VELRERIX.clsPayNI
                    With mObjPayNi
                        .FKPay = mObjPay.PKPay
                        .FKLUNICode = NIRefundCode
                        .NIEeRefund = mObjPay.NIEeRefund
                        .NIErRefund = mObjPay.NIErRefund

                        If Not mobjPayNIRebate Is Nothing Then
                            .AboveUELEarn = mobjPayNIRebate.AboveUELEarn
                            .UP2LELEarn = mobjPayNIRebate.UP2LELEarn
                            .LEL2ETEarn = mobjPayNIRebate.LEL2ETEarn
                            .ET2UAP = mobjPayNIRebate.ET2UAP
                            .UAP2UEL = mobjPayNIRebate.UAP2UEL
                            .LELToSecTEarn = mobjPayNIRebate.LELToSecTEarn
                            .SecTToPriTEarn = mobjPayNIRebate.SecTToPriTEarn
                            .PriTToUAPEarn = mobjPayNIRebate.PriTToUAPEarn
                            .LELToPriTEarn = mobjPayNIRebate.LELToPriTEarn
                            .PriTToSecTEarn = mobjPayNIRebate.PriTToSecTEarn
                            .SecTToUAPEarn = mobjPayNIRebate.SecTToUAPEarn
                        End If
                        .NIRefundNICode = gobjGlobalData.NICCodeforRefund
                    End With
                    If Not gobjVELRERIX.TorteTecInsertEntity("PayNI", mObjPayNi, -1) Then
                        lblnSavePay = False
                    End If
                    mobjPayNIRebate = Nothing
                End If
            End If

            If mcolPayPensionFunds.Count > 0 Then
                ' Each pension row is stored under the pay. The counter tracks auto-enrolment
                ' pensions: a second one shows a warning, but it is still inserted. After the
                ' loop, pension still refers to the last row, or is Nothing when the collection
                ' was empty, and this is tested further down.
                For Each pension In mcolPayPensionFunds.CollectionObj
                    If pension.AEPension Then
                        LintPensionCount = LintPensionCount + 1
                        If LintPensionCount > 1 Then
                            DisplayWarningMessage("A duplicate Pay Pension record has been detected." & vbNewLine & vbNewLine & _
                                                "Please contact Talmevik Support immediately on 0117 496 0000.")
                        End If
                    End If
                    pension.FKPay = mObjPay.PKPay
                    If Not gobjVELRERIX.TorteTecInsertEntity("PayPensionFund", pension, -1) Then
                        lblnSavePay = False
                    End If
                Next
            End If

            If mcolPayAdditions.Count > 0 Then
                For Each mObjPayAdd_iter In mcolPayAdditions.CollectionObj
                    objAdditions = New VELRERIX.clsAdditionDeductions
                    objDepartments = New VELRERIX.clsDepartments

                    ' lstrDepartmentName is declared outside the loop and is overwritten only when
                    ' the department lookup succeeds. It feeds the department default applied
                    ' further down.
                    If gobjVELRERIX.TorteTecSelectEntity("Department", mObjPayAdd_iter.FKDepartment, objDepartments) Then
                        lstrDepartmentName = objDepartments(1).DepartmentName

                    End If

                    If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", mObjPayAdd_iter.FKAdditionDeduction, objAdditions) Then
                        ' A variable addition whose row has no name is named after the
                        ' definition's Description, with the department appended, and the result
                        ' is cut to 50 characters. For example, "Overtime" with department "Sales"
                        ' becomes "Overtime_(Sales)". A 45-character description with
                        ' "_(Warehouse)" makes 57 characters and is cut to the first 50.
                        If mObjPayAdd_iter.VarName Is Nothing Then
                            blnVar = True
                        Else
                            If mObjPayAdd_iter.VarName.Length = 0 Then
                                blnVar = True
                            Else
                                blnVar = False
                            End If
                        End If

                        If objAdditions(1).Var And blnVar Then
                            mObjPayAdd_iter.VarName = objAdditions(1).Description
                            If objDepartments.Count > 0 Then
                                If (mObjPayAdd_iter.VarName & "_(" & objDepartments(1).DepartmentName & ")").Length > 50 Then
                                    mObjPayAdd_iter.VarName = (mObjPayAdd_iter.VarName & "_(" & objDepartments(1).DepartmentName & ")").Substring(0, 50)
                                Else
                                    mObjPayAdd_iter.VarName = mObjPayAdd_iter.VarName & "_(" & objDepartments(1).DepartmentName & ")"
                                End If


                            End If

                        End If

                    End If

                    With mObjPayAdd_iter
                        .FKPay = mObjPay.PKPay
                        ' Amounts are rounded to two places before being stored. ldblNonPenNHFirst
                        ' totals the rounded Amount of every addition row. The total is passed to
                        ' SaveAEOs and is subtracted from gross pay in the holiday-credit
                        ' calculation.
                        .Amount = System.Math.Round(.Amount, 2)
                        ldblNonPenNHFirst += .Amount
                        .BFLoanAmount = System.Math.Round(.BFLoanAmount, 2)

                        .BFLoanDeduction = System.Math.Round(.BFLoanDeduction, 2)

                        .GrossedUpAmount = System.Math.Round(.GrossedUpAmount, 2)


                        objCompanyExtension = New VELRERIX.clsCompanyExtensions

                        ' The row takes the employee's department when it has none while company
                        ' costing type is 2, or whenever no department name was found for it.
                        If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "company", gobjGlobalData.CurrentCompany.PKCompany, objCompanyExtension, "") Then
                            If ((.FKDepartment < 1 And objCompanyExtension(1).Costings = 2) Or lstrDepartmentName = "") Then
                                .FKDepartment = gobjGlobalData.CurrentEmployee.FKDepartment
                            End If
                        End If

                    End With

                    ' If the insert fails, the row is given default bank and payment-method values
                    ' and the first customer and first billing rate, and it is inserted once more.
                    ' Only a failure of that second insert clears lblnSavePay. If either lookup
                    ' fails, no second attempt is made.
                    If Not gobjVELRERIX.TorteTecInsertEntity("PayAdditionDeduction", mObjPayAdd_iter, -1) Then
                        cola = New VELRERIX.clsCustomers
                        colb = New VELRERIX.clsBillingRates

                        ''Defaulting back values on screen which were deleted or changed(company level)
                        If mObjPayAdd_iter.FKBankAccount = 0 Then
                            ' SetBankDetailstoBlank runs only when the global bank account is 0.
                            ' The row then takes the global value as it stands after that call.
                            If gobjGlobalData.FKBankAccount = 0 Then
                                SetBankDetailstoBlank()

                                mObjPayAdd_iter.FKBankAccount = gobjGlobalData.FKBankAccount

                            End If
                        End If

                        If gobjGlobalData.FKLUPaymentMethod = 0 Then
                            SetPaymentMethodtoBlank()
                            mObjPayAdd_iter.FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod
                        End If

                        If gobjVELRERIX.TorteTecSelectEntities("Customer", ClsQTACBL.TorteTecFieldSelectionEnum.qgcfeAllFields, cola) Then
                            If gobjVELRERIX.TorteTecSelectEntities("BillingRate", ClsQTACBL.TorteTecFieldSelectionEnum.qgcfeAllFields, colb) Then

                                mObjPayAdd_iter.FKBillingRate = colb(1).PKBillingRate
                                mObjPayAdd_iter.FKCustomer = cola(1).PKCustomer

                                If Not gobjVELRERIX.TorteTecInsertEntity("PayAdditionDeduction", mObjPayAdd_iter, -1) Then
                                    lblnSavePay = False
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            ' AEOs, benefits in kind, car benefits and deductions are saved under the new pay key
            ' by their own helpers. SaveAEOs and SaveDeductions receive lblnSavePay.
            SaveAEOs(mcolPayAEOs, mcolEmployeeAEOs, mObjPay.PKPay,
                     lblnSavePay, ldblNonPenNHFirst, blnRet)

            'save Employee pay benefitinKind 
            SavePayBenefitsInKind(mdtPayBenefitInKind, mObjPay.PKPay)
            'save Employee pay Car benefitinKind 
            SavePayCarBenefitsInKind(mdtPayCarBenefitInKind, mObjPay.PKPay)

            SaveDeductions(mcolPayDeductions, mcolEmployeeDeductions, mObjPay.PKPay, lblnSavePay)

            ' Fills the holiday pay, brought-forward and carried-forward amounts, which adjust the
            ' holiday-credit statutory total below.
            ReturnHolidayPay(dblHolidayPay, dblBroughtForwardHolidayPay, dblCarriedForwardHolidayPay)


            'Bug 3926
            If gobjGlobalData.CurrentCompany.HolCreditsIncStatPayments Then
                ' Without the company setting, statutory payments are removed from gross pay after
                ' the addition total. For example: gross 1000, additions 200, SSP 100, OSPP 50 and
                ' others 0 give 650. Then 30 brought forward less 20 carried forward makes 660.
                ldblTotalStatPayments = mObjPay.GrossPay - ldblNonPenNHFirst
            Else
                ' The tax year is read from the first four characters of the combo text, so
                ' "2010/11" gives 2010. Outside QPay mode, such a year subtracts SPP instead of
                ' OSPP and ignores shared parental pay.
                If Not (gobjGlobalData.CurrentEmployee.QPayMode) And CDbl(LeftString(lobjCyneTecMDI.cboTaxYear.Text, 4)) < 2011 Then
                    ldblTotalStatPayments = mObjPay.GrossPay - ldblNonPenNHFirst - mObjPay.SSP - mObjPay.SAP - mObjPay.SMP - mObjPay.SPP
                Else
                    ldblTotalStatPayments = mObjPay.GrossPay - ldblNonPenNHFirst - mObjPay.SSP - mObjPay.SAP - mObjPay.SMP - mObjPay.OSPP - mObjPay.SharedPL
                End If
            End If

            ldblTotalStatPayments = ldblTotalStatPayments + dblBroughtForwardHolidayPay - dblCarriedForwardHolidayPay

            ' Each holiday row is rounded through currency formatting. The brought-forward accrual
            ' is taken from the last row, and the accruals for this period are summed over all
            ' rows. A pending credit reset then replaces the row's brought-forward values with the
            ' employee's carried-forward figures and sets the adjustment to zero.
            For Each objclsPayHoliday In mcolPayHolidays.CollectionObj

                objclsPayHoliday.FKPay = mObjPay.PKPay
                'rounding values to compensate uneven post decimal value
                objclsPayHoliday.BFHolidayPayCreditsAccrued = FormatString(objclsPayHoliday.BFHolidayPayCreditsAccrued, mstr_CURRENCY_FORMAT)
                objclsPayHoliday.HolidayPayCreditsAccruedThisPeriod = FormatString(objclsPayHoliday.HolidayPayCreditsAccruedThisPeriod, mstr_CURRENCY_FORMAT)
                ldblBFHolidayPayCreditsAccrued = objclsPayHoliday.BFHolidayPayCreditsAccrued
                ldblHolidayPayCreditsAccruedCF = ldblHolidayPayCreditsAccruedCF + FormatString(objclsPayHoliday.HolidayPayCreditsAccruedThisPeriod, mstr_CURRENCY_FORMAT)

                If gobjGlobalData.CurrentEmployee.ResetHolidayCredits Then
                    objclsPayHoliday.BFHolidayPayCreditsAccrued = _
                        FormatString(gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued, mstr_CURRENCY_FORMAT)
                    objclsPayHoliday.BFHolidayPayCreditsTaken = _
                        FormatString(gobjGlobalData.CurrentEmployee.CFHolidayCreditsTaken, mstr_CURRENCY_FORMAT)

                    objclsPayHoliday.BFHolCreditsAdjustment = 0
                End If

                ' The new PayHoliday key comes back in llngPKPayHoliday. Rows that take, adjust or
                ' release credits are copied to an employee holiday record, and the row is updated
                ' with a link to it.
                If Not gobjVELRERIX.TorteTecInsertEntity("PayHoliday", objclsPayHoliday, llngPKPayHoliday) Then
                    lblnSavePay = False
                Else
                    If objclsPayHoliday.HolidayTaken > 0 Or objclsPayHoliday.HolidayCreditsAdjustment <> 0 _
                    Or objclsPayHoliday.HolidayPayCreditsTaken <> 0 Or objclsPayHoliday.ReleaseHolCreds Then

                        objclsPayHoliday.PKPayHoliday = llngPKPayHoliday

                        If CopyPayHolidaytoEmployeeHoliday(objclsPayHoliday, llngPKEmployeeHoliday) Then
                            objclsPayHoliday.FKEmployeeHoliday = llngPKEmployeeHoliday

                            If Not gobjVELRERIX.TorteTecUpdateEntity("PayHoliday", objclsPayHoliday) Then
                                lblnSavePay = False
                            End If
                        End If

                    End If
                End If
            Next

            If mcolPayHolidays.Count > 0 Then
                ' The first row's brought-forward accrual is set to the value captured in the
                ' loop, but only when holiday is accrued as a percentage, the pay has not been
                ' calculated, and no reset is pending.
                If gobjGlobalData.CurrentEmployee.HolidayGPPer > 0 And HasBeenCalculated = False And Not gobjGlobalData.CurrentEmployee.ResetHolidayCredits Then
                    mcolPayHolidays(1).BFHolidayPayCreditsAccrued = ldblBFHolidayPayCreditsAccrued
                End If


                ' The reset flag is cleared after its one use. The employee update below, and the
                ' one at the end of the method, store it as cleared.
                If gobjGlobalData.CurrentEmployee.ResetHolidayCredits Then
                    gobjGlobalData.CurrentEmployee.ResetHolidayCredits = False
                End If

                With gobjGlobalData.CurrentEmployee
                    ' Each carried-forward value is the first row's brought-forward value plus its
                    ' movement in this period. For example, 5 taken brought forward plus 2 taken
                    ' now gives 7 carried forward.
                    .BFHolidayCreditsTaken = FormatString(mcolPayHolidays(1).BFHolidayPayCreditsTaken, mstr_CURRENCY_FORMAT)
                    .CFHolidayCreditsTaken = FormatString(mcolPayHolidays(1).BFHolidayPayCreditsTaken + mcolPayHolidays(1).HolidayPayCreditsTaken, mstr_CURRENCY_FORMAT)

                    .BFHolidayCreditsAccrued = FormatString(mcolPayHolidays(1).BFHolidayPayCreditsAccrued, mstr_CURRENCY_FORMAT)
                    'CFHolidayCreditsAccrued added for stand alone assistant functionality
                    If (gobjGlobalData.CurrentCompany.CalculationType = 2 And gobjGlobalData.CurrentUser.QPayMode) Then
                        .CFHolidayCreditsAccrued = FormatString(mcolPayHolidays(1).BFHolidayPayCreditsAccrued + mcolPayHolidays(1).HolidayPayCreditsAccruedThisPeriod, mstr_CURRENCY_FORMAT)
                    Else
                        .CFHolidayCreditsAccrued = FormatString(mcolPayHolidays(1).BFHolidayPayCreditsAccrued + ldblHolidayPayCreditsAccruedCF, mstr_CURRENCY_FORMAT)
                    End If

                    .BFHolidayCreditsAdjustment = FormatString(mcolPayHolidays(1).BFHolCreditsAdjustment, mstr_CURRENCY_FORMAT)
                    .CFHolidayCreditsAdjustment = FormatString(mcolPayHolidays(1).BFHolCreditsAdjustment + mcolPayHolidays(1).HolidayCreditsAdjustment, mstr_CURRENCY_FORMAT)

                    'If a pay adjustment is made in subsequent pay object 
                    'mcolPayHolidays(1).BFHolidayPayCreditsAccrued will not yet account for it.  
                    'This will be done each time the AEs Hols in Hols Credits is recalced, 
                    'so simply add the brought forward holiday accrued shown in the object to the current holidays accrued in the object
                    If gobjGlobalData.CurrentCompany.AllowHolAccRelease Then
                        ' When holiday accrual release is allowed, the carried-forward accrual is
                        ' recalculated from the employee's brought-forward value. For example, 10
                        ' plus row accruals of 1.5 and 0.5 gives 12.
                        .CFHolidayCreditsAccrued = FormatString(.BFHolidayCreditsAccrued + ldblHolidayPayCreditsAccruedCF, mstr_CURRENCY_FORMAT)
                    End If

                    ' Outside bureau bulk pay, the employee takes a positive HolsTaken value from
                    ' the pay. In bulk pay the copy goes the other way, from the employee to the
                    ' pay.
                    If Not gobjGlobalData.BureauBulkPay Then
                        'CRF-1695
                        If mObjPay.CFHolsTaken > 0 Then
                            .HolsTaken = mObjPay.CFHolsTaken

                        End If

                    Else
                        mObjPay.CFHolsTaken = .HolsTaken
                    End If


                    'Right now, this is the first time we need to 'UPDATE' the Employee table
                    '   The only entries that require updating is the values for
                    '   BFHolidayCreditsTaken  "Brought Forward" credits Taken
                    '       Start of pay
                    '   BFHolidayCreditsAccrued "Brought Forward" credits Accrued
                    '       Start of pay
                    If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                        gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End If

                    If Not gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee) Then
                        lblnSavePay = False
                    End If
                End With
            End If


            'CRF 1368 : Removed Holiday Availability table
            'access year and absence type
            If mcolPayAbsences.Count > 0 Then
                For Each mObjpayAbsence In mcolPayAbsences.CollectionObj

                    With mObjpayAbsence
                        .FKPay = mObjPay.PKPay
                    End With

                    ' llngPKPayHoliday is reused to receive the PayAbsence key. It is reset to -1
                    ' before each insert so that no key from an earlier row carries over.
                    llngPKPayHoliday = -1

                    If Not gobjVELRERIX.TorteTecInsertEntity("PayAbsence", mObjpayAbsence, llngPKPayHoliday) Then

                        lblnSavePay = False
                    Else
                        mObjpayAbsence.PKPayAbsence = llngPKPayHoliday

                        ' When an employee absence record is created from this row, its key is
                        ' stored on the row and the row is updated.
                        If CopyPayAbsencetoEmployeeAbsence(mObjpayAbsence, llngPKEmployeeAbsence) Then

                            mObjpayAbsence.FKEmployeeAbsence = llngPKEmployeeAbsence

                            If Not gobjVELRERIX.TorteTecUpdateEntity("PayAbsence", mObjpayAbsence) Then
                                lblnSavePay = False
                            End If

                        End If

                    End If
                Next
            End If


            If mcolPaySicks.Count > 0 Then
                For Each mObjpaysick In mcolPaySicks.CollectionObj
                    With mObjpaysick
                        ' The SSP not-due reason is cut to 60 characters before the insert.
                        .SSPNotDueReason = LeftString(.SSPNotDueReason, 60)
                        .FKPay = mObjPay.PKPay
                    End With
                    If Not gobjVELRERIX.TorteTecInsertEntity("PaySick", mObjpaysick, -1) Then
                        lblnSavePay = False
                    End If
                Next mObjpaysick
            End If
            If mcolPaySAPs.Count > 0 Then
                For Each mObjpaysap In mcolPaySAPs.CollectionObj
                    With mObjpaysap
                        .FKPay = mObjPay.PKPay
                    End With
                    If Not gobjVELRERIX.TorteTecInsertEntity("PaySAP", mObjpaysap, -1) Then
                        lblnSavePay = False
                    End If
                Next mObjpaysap
            End If
            If mcolPaySMPs.Count > 0 Then
                For Each mObjpaysmp In mcolPaySMPs.CollectionObj
                    With mObjpaysmp
                        .FKPay = mObjPay.PKPay
                    End With
                    If Not gobjVELRERIX.TorteTecInsertEntity("PaySMP", mObjpaysmp, -1) Then
                        lblnSavePay = False
                    End If
                Next
            End If

            'SPP 
            If mcolPaySPPs.Count > 0 Then
                For Each mObjpaySpp In mcolPaySPPs.CollectionObj
                    With mObjpaySpp
                        .FKPay = mObjPay.PKPay
                    End With
                    If Not gobjVELRERIX.TorteTecInsertEntity("PaySPP", mObjpaySpp, -1) Then
                        lblnSavePay = False
                    End If
                Next
            End If

            If mcolPayASPPs.Count > 0 Then
                For Each objPayAspp In mcolPayASPPs.CollectionObj
                    With objPayAspp
                        .FKPay = mObjPay.PKPay
                    End With
                    If Not gobjVELRERIX.TorteTecInsertEntity("PayASPP", objPayAspp, -1) Then
                        lblnSavePay = False
                    End If
                Next
            End If

            If mcolPaySharedPLs.Count > 0 Then
                For Each objPaySharedParental In mcolPaySharedPLs.CollectionObj
                    With objPaySharedParental
                        .FKPay = mObjPay.PKPay
                    End With
                    If Not gobjVELRERIX.TorteTecInsertEntity("PaySharedPL", objPaySharedParental, -1) Then
                        lblnSavePay = False
                    End If
                Next
            End If
            '1805 changes start
            If Not mcolAutoEnrolHistorys Is Nothing Then
                For Each objAEHistory In mcolAutoEnrolHistorys.CollectionObj
                    ''New AEO table
                    objAEHistory.FKpay = mObjPay.PKPay

                    If Not gobjVELRERIX.TorteTecInsertEntity("AutoEnrolHistory", objAEHistory, -1) Then 'This needs to be connected to ABM
                        lblnSavePay = False
                    End If
                Next
            End If
            '1805 changes end
        End If
        ' These employee fields are set even when the header was not stored. The employee update
        ' at the end writes them inside the same transaction.
        gobjGlobalData.CurrentEmployee.FKLUPayFrequency = mObjPay.FKLUPayFrequency
        gobjGlobalData.CurrentEmployee.LastPayWM = mObjPay.PayWM
        gobjGlobalData.CurrentEmployee.LastTaxWM = mObjPay.TaxWM
        gobjGlobalData.CurrentEmployee.FPSSubmitted = False

        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
            gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
        End If

        ' The company's alignment setting gives the PRP definition, which is used to work out the
        ' pay reference period for this pay date, frequency and tax period. The resulting start
        ' and end dates are stored on the pay and drive the auto-enrolment checks below.
        objQTAXBLCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(lintPRPDefinition, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
        objPensionFund.GetPayReferencePeriod(mObjPay.PayDate, dtmPRPStartDate, dtmPRPEndDate, CInt(gobjGlobalData.CurrentEmployee.FKLUPayFrequency), CInt(mObjPay.TaxWM),
                                             CInt(gobjGlobalData.CurrentEmployee.PKEmployee), lintPRPDefinition, _
                                             gobjGlobalData.CurrentCompany.enmPayPeriodPRPType, _
                                             gobjGlobalData.CurrentCompany.PKCompany)

        mObjPay.PRPStartDate = dtmPRPStartDate
        mObjPay.PRPEndDate = dtmPRPEndDate

        mObjPay.WPKPay = 0
        mObjPay.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate

        ' pension is still the last pension row saved, or Nothing when there were none. Failed is
        ' set only when the pension fund API is in use for the employee and, in addition, the
        ' employee has an active AE pension or the last row has a negative MPEE or MPER.
        If IsNothing(pension) Then
            mObjPay.enmContributionSubmissionStatus = GalneRen.Payroll.Enums.SubmissionStatus.None
        Else
            'Contribution submission when employer is not using bulkupload
            If IsPensionFundApiInUseForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee) And _
            (gobjGlobalData.CurrentEmployee.ActiveAEPension Or _
                 pension.MPEE < 0 Or _
                 pension.MPER < 0) Then

                mObjPay.enmContributionSubmissionStatus = GalneRen.Payroll.Enums.SubmissionStatus.Failed

            Else

                mObjPay.enmContributionSubmissionStatus = GalneRen.Payroll.Enums.SubmissionStatus.None
            End If
        End If

        mObjPay.BroughtForward = False

        ' Reprocessing charge and reason come from the visible reprocess controls. When the pay
        ' was not found to be superseded and a multi-period run is in progress, both are reset to
        ' 0. When the frame is hidden, both are 0.
        If fraReprocess.Visible Then
            If chkChargable.Checked Then
                mObjPay.enmReprocessingCharge = 1
            Else
                mObjPay.enmReprocessingCharge = 0
            End If

            If rbBureauAdministrationError.Checked Then
                mObjPay.enmReprocessingReason = 1
            Else
                mObjPay.enmReprocessingReason = 2
            End If
            If Not blnChargable And gobjGlobalData.MultiPeriodInprogress Then
                mObjPay.enmReprocessingCharge = 0
                mObjPay.enmReprocessingReason = 0
            End If
        Else
            mObjPay.enmReprocessingCharge = 0
            mObjPay.enmReprocessingReason = 0
        End If

        ' The starter and leaver flags compare the employee's join and leave dates with this tax
        ' period and pay frequency.
        mObjPay.StarterInPeriod = StarterInPeriod(CInt(mObjPay.TaxWM), CInt(mObjPay.FKLUPayFrequency), gobjGlobalData.CurrentEmployee.JoinDate)     '2087

        mObjPay.LeaverInPeriod = LeaverInPeriod(CInt(mObjPay.TaxWM), CInt(mObjPay.FKLUPayFrequency), gobjGlobalData.CurrentEmployee.LeaveDate)


        ' A second header update in the same transaction writes the PRP dates, portal and
        ' submission statuses, reprocessing values and starter/leaver flags set since the insert.
        bblnTransaction = gobjVELRERIX.TorteTecUpdateEntity("Pay", mObjPay)

        '' END OF PAY RECORD

        'If it is new employee insert, save the retirement age on pay save 
        If gobjGlobalData.CurrentEmployee.RetirementAge = 0 Then
            gobjGlobalData.CurrentEmployee.RetirementAge = intRetirementAge
        End If
        ' Auto-enrolment history is written only for employees who are not subcontractors, not
        ' excluded and not on a final payment. Each branch first checks whether that history type,
        ' or the latest one, already exists, so the same event is not recorded twice.
        If Not gobjGlobalData.CurrentEmployee.Subcontractor And Not gobjGlobalData.CurrentEmployee.ExludedFromAE And Not FinalPayment Then
            If Reenrol Then
                If Not AutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 12) Then
                    SetAutoEnrolHistory(lblnSavePay, gobjGlobalData.CurrentCompany.ReEnrolmentDate, 12, mObjPay.PKPay, ldtmDefaultValue)
                End If
            Else
                ' 1/1/1800 marks a contractual enrolment date that was never set. Type 10 is
                ' written once the PRP end reaches that date.
                If CDate2Julian(dtmPRPEndDate) >= CDate2Julian(gobjGlobalData.CurrentEmployee.ContractualEnrolment) And gobjGlobalData.CurrentEmployee.ContractualEnrolment <> #1/1/1800# Then
                    If Not AutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 10) Then
                        SetAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, 10, mObjPay.PKPay, ldtmDefaultValue)
                    End If
                Else
                    '1805 db transitional period: human error/ Issue 6895 fix also need to be incorported, so needs to take duty start date
                    If mblnDBTransitionalPeriod And dtmPRPStartDate > gobjGlobalData.CurrentCompany.DutyStart Then
                        If Not AutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 4) Then

                            SetAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, 4, mObjPay.PKPay, ldtmDefaultValue)

                        End If
                    Else
                        'Employee inducted into qualifying pension scheme and is postponed
                        'first condition added for 19234-ex employee marked as not enrolled for not qualifying earnings join the new pension scheme
                        If gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging Then
                            ' For employees in a qualifying scheme before staging, type 3 is
                            ' written when they have no history yet, the duties start on or before
                            ' the PRP start and no AE pension is active. Otherwise type 1 is
                            ' written if they enrolled after the scheme ended.
                            If Not AutoEnrolHistoryExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee) And gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging And _
                            CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) <= CDate2Julian(dtmPRPStartDate) And Not gobjGlobalData.CurrentEmployee.ActiveAEPension Then
                                If Not DoesAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 3, False, dtmPRPStartDate) Then
                                    SetAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, 3, mObjPay.PKPay, ldtmDefaultValue)
                                End If
                            Else
                                If gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging And mblnEnrolledAfterCeasedQualifyingScheme Then
                                    If Not LatestAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 1) Then
                                        SetAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, 1, mObjPay.PKPay, dtmPRPStartDate)
                                    End If
                                End If
                            End If
                        Else
                            'This is for New Legislation from November 2017
                            If CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) <= CDate2Julian(dtmPRPEndDate) Then
                                ' Postponement path. An immediate opt-in of an auto-enrolled
                                ' employee writes type 2. Otherwise type 5 is written, using the
                                ' employee's postponement date when one is set and the company
                                ' enables it.
                                If mblnPostponedWorker And Not mblnDBTransitionalPeriod Then
                                    If mblnOptinNow And mblnAutoEnrolEmployee Then
                                        If Not LatestAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 2) Then
                                            SetAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, 2, mObjPay.PKPay, gobjGlobalData.CurrentEmployee.OptInEnrolment)
                                        End If
                                    Else
                                        'Bug DS-19989 EJ Postponement changes issued
                                        If gobjGlobalData.CurrentEmployee.EJPostponementDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE And gobjGlobalData.CurrentCompany.EnableEJPostponement Then
                                            If Not DoesAutoEnrolHistoryTypeExistForEmployeeByPertinentDate(gobjGlobalData.CurrentEmployee.PKEmployee, 5, gobjGlobalData.CurrentEmployee.EJPostponementDate) Then
                                                SetAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, 5, mObjPay.PKPay, gobjGlobalData.CurrentEmployee.EJPostponementDate)
                                            End If
                                        Else
                                            If Not DoesAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 5, False, dtmPRPStartDate) Then
                                                ' The yyyy/MM/dd strings sort in date order. The
                                                ' start is moved to the join date when the employee
                                                ' joined later in the period, or else to the duty
                                                ' start date. For example, a PRP starting on day 1
                                                ' with a join on day 15 starts on day 15. The moved
                                                ' date is also used by the enrolment, opt-out and
                                                ' pension-ended steps that follow.
                                                If dtmPRPStartDate.ToString("yyyy/MM/dd") < gobjGlobalData.CurrentEmployee.JoinDate.ToString("yyyy/MM/dd") And CDate(gobjGlobalData.CurrentEmployee.JoinDate.ToString("yyyy/MM/dd")) > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                                                    dtmPRPStartDate = gobjGlobalData.CurrentEmployee.JoinDate
                                                ElseIf dtmPRPStartDate.ToString("yyyy/MM/dd") < gobjGlobalData.CurrentCompany.DutyStart.ToString("yyyy/MM/dd") And CDate(gobjGlobalData.CurrentCompany.DutyStart.ToString("yyyy/MM/dd")) > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                                                    dtmPRPStartDate = gobjGlobalData.CurrentCompany.DutyStart
                                                End If
                                                SetAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, 5, mObjPay.PKPay, gobjGlobalData.CurrentEmployee.WorkerPostponeDate)
                                            End If
                                        End If
                                    End If
                                Else
                                    ' Without an active AE pension, a real opt-out date or an
                                    ' ended pension, the category decides the history type: 9, 8
                                    ' or 13. An employee who was in a qualifying scheme and has
                                    ' not enrolled again takes only the opt-in check.
                                    If Not gobjGlobalData.CurrentEmployee.ActiveAEPension And gobjGlobalData.CurrentEmployee.JobholderOptOut < #1/1/1901# And Not HasPensionBeenEnded(gobjGlobalData.CurrentEmployee.PKEmployee) Then
                                        'checks added for enrollment after ceased is false or not
                                        If Not gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging Or (gobjGlobalData.CurrentEmployee.EmpInQualifyingSchemePriorToStaging And mblnEnrolledAfterCeasedQualifyingScheme) Then
                                            If gobjGlobalData.CurrentEmployee.AECategory = GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.EntitledWorker Then
                                                If Not LatestAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 9) Then
                                                    SetAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, 9, mObjPay.PKPay, ldtmDefaultValue)
                                                End If
                                            ElseIf gobjGlobalData.CurrentEmployee.AECategory = GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.NonEligibleJobholder Then
                                                If Not LatestAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 8) Then
                                                    SetAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, 8, mObjPay.PKPay, ldtmDefaultValue)
                                                End If
                                            ElseIf gobjGlobalData.CurrentEmployee.AECategory = GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.Worker Then
                                                If Not LatestAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 13) Then
                                                    ' The type 13 date is the PRP start when the worker
                                                    ' is under 16 or 75 or over at that date. Otherwise
                                                    ' it is the join date when the worker is under 16 on
                                                    ' the pay date. If the worker is 75 or over on the
                                                    ' pay date, it is the join date when they were
                                                    ' already 75 on joining, and their 75th birthday
                                                    ' otherwise.
                                                    If Age(gobjGlobalData.CurrentEmployee.DOB, dtmPRPStartDate, 0) < 16 Or Age(gobjGlobalData.CurrentEmployee.DOB, dtmPRPStartDate, 0) >= 75 Then
                                                        dtePrepArr = dtmPRPStartDate
                                                    ElseIf Age(gobjGlobalData.CurrentEmployee.DOB, mObjPay.PayDate, 0) < 16 Then
                                                        dtePrepArr = gobjGlobalData.CurrentEmployee.JoinDate
                                                    ElseIf Age(gobjGlobalData.CurrentEmployee.DOB, mObjPay.PayDate, 0) >= 75 Then
                                                        If Age(gobjGlobalData.CurrentEmployee.DOB, gobjGlobalData.CurrentEmployee.JoinDate, 0) >= 75 Then
                                                            dtePrepArr = gobjGlobalData.CurrentEmployee.JoinDate
                                                        Else
                                                            dtePrepArr = DateAdd(DateInterval.Year, 75, gobjGlobalData.CurrentEmployee.DOB)
                                                        End If
                                                    End If
                                                    SetAutoEnrolHistory(lblnSavePay, dtePrepArr, 13, mObjPay.PKPay, ldtmDefaultValue)
                                                End If
                                            End If
                                        Else
                                            If mblnOptinNow And mblnAutoEnrolEmployee Then
                                                If Not LatestAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 2) Then
                                                    SetAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, 2, mObjPay.PKPay, gobjGlobalData.CurrentEmployee.OptInEnrolment)
                                                End If
                                            End If
                                        End If
                                    Else
                                        If mblnOptinNow And mblnAutoEnrolEmployee Then
                                            If Not LatestAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 2) Then
                                                SetAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, 2, mObjPay.PKPay, gobjGlobalData.CurrentEmployee.OptInEnrolment)
                                            End If
                                        End If
                                    End If
                                End If

                                ' When SetDateAutoEnrolHistory succeeds, the PRP start becomes the
                                ' employee's AE scheme join date.
                                If mblnAutoEnrolEmployee And Not LatestAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 3) Then
                                    If SetDateAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, dtmPRPEndDate) Then
                                        gobjGlobalData.CurrentEmployee.AESchemeJoinDate = dtmPRPStartDate
                                    End If
                                End If

                                If gobjGlobalData.CurrentEmployee.JobholderOptOut <> #1/1/1800# Then
                                    ' After the type 7 opt-out history is written, mblnOptOutNow
                                    ' is cleared so that the next save does not write it again.
                                    If mblnOptOutNow Then
                                        If Not DoesAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, _
                                                                                        7, True, dtmPRPStartDate) Then
                                            SetAutoEnrolHistory(lblnSavePay, dtmPRPStartDate, 7, mObjPay.PKPay, gobjGlobalData.CurrentEmployee.JobholderOptOut)
                                            mblnOptOutNow = False
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Ends pension contributions as needed for the PRP start and end dates. It receives
            ' lblnSavePay like the other helpers.
            setPensionContributionsEnded(dtmPRPStartDate, dtmPRPEndDate, lblnSavePay)
        End If

        ' A last employee update, still inside the transaction, stores the frequency, period,
        ' holiday, AE join date and portal-status changes made above.
        bblnTransaction = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

        'SAVE employee
        If lblnSavePay Then

            ' The audit label depends on whether the frequency text contains WEEK,
            ' case-insensitively. For example, "Weekly" with PayWM 12 gives "Week 12", while
            ' "Fortnightly" gives "Month 12".
            If InStr(1, UCase(My.Forms.frmMDI.cboPayFrequency.Text), "WEEK") > 0 Then
                strEmployeeFrequency = "Week"
            Else
                strEmployeeFrequency = "Month"
            End If

            strTaxMonth = strEmployeeFrequency & " " & CStr(mObjPay.PayWM)
            WriteAuditPayment(gobjGlobalData.CurrentCompany, gobjGlobalData.CurrentEmployee, "EMPLOYEE", strTaxMonth, CStr(mObjPay.PKPay))

            bblnTransaction = gobjVELRERIX.TorteTecCommitTransaction()
        Else
            'Need to test if it is locked by the current employee
            If gobjGlobalData.CurrentEmployee.LockedBy <> gobjGlobalData.CurrentUser.UserName And gobjGlobalData.CurrentEmployee.LockedBy <> "" Then
                DisplayWarningMessage("Update for employee: " & gobjGlobalData.CurrentEmployee.Surname & " " & gobjGlobalData.CurrentEmployee.Forenames & " could not be performed because " & gobjGlobalData.CurrentEmployee.LockedBy & " has locked the record." & vbNewLine & vbNewLine & "Please try again.")
                bblnTransaction = gobjVELRERIX.TorteTecRollbackTransaction
                bblnTransaction = False

            Else
                DisplayWarningMessage("Update for employee: " & gobjGlobalData.CurrentEmployee.Surname & " " & gobjGlobalData.CurrentEmployee.Forenames & " could not be performed." _
                  & vbNewLine & vbNewLine & "Please try again.")
                bblnTransaction = gobjVELRERIX.TorteTecRollbackTransaction
                bblnTransaction = False
            End If
        End If
        ' The transaction is finished, so from here on the error handler no longer rolls back.
        lblnTransactionBegun = False

        ' These steps run after the commit and outside it, and each one replaces bblnTransaction.
        ' For example, a successful commit followed by a failed re-enrolment status update makes
        ' SavePay return False, although the pay is stored.
        If bblnTransaction Then
            '1805 changes start
            If mblnOptinNow And mblnAutoEnrolEmployee Then
                If Not LatestAutoEnrolHistoryTypeExistForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, 2) Then
                    SetAutoEnrolHistory(bblnTransaction, dtmPRPStartDate, 2, mObjPay.PKPay, gobjGlobalData.CurrentEmployee.OptInEnrolment)
                End If
            End If


            If Reenrol Then
                If objClsEmployees.GetEmployeeRow(gobjGlobalData.CurrentEmployee.PKEmployee, ldtEmployee) Then
                    bblnTransaction = objClsEmployees.Set3YearReenromentStatusForEmployee(ldtEmployee.Rows(0), mblnDBTransitionalPeriod)
                End If
            End If

            '1805 changes end

            SavePayUserNotifications()

            'CYNETEC-1399: setting one superseded record to chargeable
            If gobjGlobalData.CurrentCompany.EnableInvoicing And blnChargable Then
                ' With invoicing enabled and the pay found to be superseded, the first superseded
                ' record for the employee, frequency and tax period is marked chargeable.
                bblnTransaction = objClsPay.UpdateFirstSuperceededRecordToChargable(gobjGlobalData.CurrentEmployee.PKEmployee, CInt(rowTaxMonth.ID), mObjPay.TaxWM)

            End If
        End If

        '4437 Employee status for second payment changes
        SecondPayment = 0

        mObjPayNi = Nothing
        mObjPayAdd_iter = Nothing
        pension = Nothing
        objPayTaxCredit = Nothing
        selemp = Nothing
        objEmployeePayFrequencyCurr = Nothing
        m_objEmployeeAdditionDeduction = Nothing
        objEmployees1 = Nothing
        mcolLUPayFrequencys = Nothing
        objTaxCredit = Nothing

        Return bblnTransaction
' An error with source NORSAVEL is renamed to this method and raised again to the caller, after
' any transaction still open is rolled back. Return stops normal flow before this label.
err_Handler:
        ' The error number, source and description are copied into locals before any rollback, and
        ' the error is raised again with those saved values. The source test ignores case.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.SavePay"
            End If
            llngErrNumber = .Number
            lstrErrSource = .Source
            lstrErrDescription = .Description
            If lblnTransactionBegun Then bblnTransaction = gobjVELRERIX.TorteTecRollbackTransaction
            'Raise error if error has occured
            .Raise(llngErrNumber, lstrErrSource, lstrErrDescription)
        End With
    End Function

#End Region

End Class
