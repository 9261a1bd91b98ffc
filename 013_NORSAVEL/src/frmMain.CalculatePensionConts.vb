' Works out the employee and employer pension deductions for the current pay run. Up to four slots
' on a PAYEX object are filled from the pay's pension funds: slot 1 for the main fund, slot 2 for
' a non-main, non-AE fund, slot 3 for the auto-enrolment fund and slot 4 for its employee AVC. Its
' NI code and pay frequency are also set before its Pension method runs. When PAYErr is zero, the
' results are copied back through the ByRef arguments. A negative AE employee deduction then marks
' a refund and can record a government contribution on that pay fund.
Option Strict Off
Option Explicit On

Imports GalneRen.AutoEnrolment

Imports VELRERIX
Imports BELDAVO
Imports TelreNia1718
Imports NORSAVEL.modMain
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Constants"

#End Region


#Region "declarations"

#End Region


#Region "Pension Amounts"


#Region "Additional Pension Salary Sacrifice"
#End Region

#End Region

    ''' <summary>
    ''' Returns True only when the calculation ends with PAYErr zero. The pensionable pay arguments
    ''' are both input and output, and the deduction, rebate and pay arguments are written only on
    ''' success. rblnAPP, rlngenmPensionCalculationOperation, rdblEePercCont and rdblErPercCont are
    ''' set while the funds are loaded, so they change even when the method returns False.
    ''' rblnRefund is read as an input to decide whether the AE slot is loaded, and it can be set to
    ''' True afterwards. Runtime errors are re-raised to the caller.
    ''' </summary>
    Private Function CalculatePensionConts(ByRef rdblPensionablePay As Double, ByRef rdblPensionablePay2 As Double, ByRef rdblErPensionablePay As Double, ByRef rdblErPensionablePay2 As Double, ByRef robjPAYEX As PAYEX, ByRef rdblPensionDeductionEeeMain As Double, ByRef rdblPensionDeductionEerMain As Double, ByRef rdblPensionDeductionEeeAdd As Double, ByRef rdblPensionDeductionEerAdd As Double, ByRef rdblPensionEeeNICRebate As Double, ByRef rdblPensionEerNICRebate As Double, ByRef rblnAPP As Boolean, ByRef rdblAEPensionDeductionEee As Double, ByRef rdblAEPensionDeductionEer As Double, ByRef rdblPensionablePay3 As Double, ByRef rdblErPensionablePay3 As Double, ByRef rdblAVCAEPensionDedEee As Double, ByRef rblnRefund As Boolean, Optional ByRef rdblErPercCont As Double = 0.0, Optional ByRef rlngenmPensionCalculationOperation As Enums.PensionCalculationOperation = CType(0, Enums.PensionCalculationOperation), Optional ByRef rblnSwitchOffLimits As Boolean = False, Optional ByRef rdblEePercCont As Double = 0.0) As Boolean

        ' Holds the APP flag of the most recent main or AE fund whose record was read, and it
        ' carries over from one pay fund to the next.
        Dim blnIRAPP As Boolean
        ' Once any pay fund sets this flag, nothing clears it, so it stays set for every later
        ' fund in the loop.
        Dim blnOnlyOnePensionFundInPayAndOneOfPensionFundOptedOutOrExpired As Boolean
        Dim blnReturn As Boolean
        Dim blnSuccess As Boolean
        Dim blnPension2 As Boolean = False
        Dim blnGotPension2 As Boolean = False
        Dim blnGotPension3 As Boolean = False
        ' These four values are filled only by RefundPension, and only the last one is used
        ' afterwards.
        Dim dblPayPensionAddErRefundValue As Double
        Dim dblPayPensionMainEeRefundValue As Double
        Dim dblPayPensionMainErRefundValue As Double
        Dim rdblPayPensionAddEERefundValue As Double
        Dim objLUNiCode As clsLUNICodes
        Dim objLUPensionSchemeType As clsLUPensionSchemeTypes
        Dim objPensionFunds As clsPensionFunds
        ' This is not reset for each fund, so when a fund lookup fails it keeps the value read for
        ' an earlier fund.
        Dim objPensionCalculationOperation As Enums.PensionCalculationOperation
        Dim objEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim objPayPensionFund As VELRERIX.clsPayPensionFund

        Dim objPAYEX As PAYEX

        ' Set blnIRAPP False first
        blnIRAPP = False

        ' Any runtime error from here on jumps to PROC_ERR, which re-raises it and skips the
        ' cleanup at PROC_EXIT.
        On Error GoTo PROC_ERR

        blnReturn = False

        objPAYEX = robjPAYEX

        With objPAYEX

            ' Slot 1 pay is loaded first, and slot 2 is later given this same figure.
            .PensPay = CDec(rdblPensionablePay)

            ' PensWks begins as the pay's week count and is then scaled to the pay frequency.
            .PensWks = mObjPay.NoWksPay

            ' Weekly keeps the count as it is, 2-weekly halves it, 4-weekly quarters it, and every
            ' other frequency uses 1. For example, a NoWksPay of 4 on a 2-weekly payroll gives 2.
            Select Case modDeclarations.gobjGlobalData.PayFrequency

                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly

                    .PensWks = .PensWks

                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly

                    ' CShort rounds a half to the nearest even number, so an odd week count
                    ' divided by 2 is rounded rather than truncated.
                    .PensWks = CShort(.PensWks / 2)

                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly

                    .PensWks = CShort(.PensWks / 4)

                Case Else

                    .PensWks = 1

            End Select

            ' The outer loop takes each pay fund in turn. The inner loop flags the fund when its
            ' matching employee fund is opted out, has a non-AE end date set, or belongs to an
            ' employee with no active AE pension where the company allows assessment.
            If mcolPayPensionFunds.Count > 0 Then
                For Each objPayPensionFund In mcolPayPensionFunds.CollectionObj
                    For Each objEmployeePensionFund In mcolEmployeePensionFunds.CollectionObj
                        If objPayPensionFund.FKPensionFund = objEmployeePensionFund.FKPensionFund Then
                            If (objEmployeePensionFund.OptedOut = True) Or (objEmployeePensionFund.PensionEndDate > #1/1/1901# And objEmployeePensionFund.AEPension = False) Or (modDeclarations.gobjGlobalData.CurrentEmployee.ActiveAEPension = False And modDeclarations.gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = True) Then
                                blnOnlyOnePensionFundInPayAndOneOfPensionFundOptedOutOrExpired = True
                            End If
                        End If
                    Next
                    ' Main funds and non-main AE funds both refresh the APP flag and the
                    ' calculation operation. A non-main, non-AE fund leaves both as they were.
                    If objPayPensionFund.MainPension = True Or (objPayPensionFund.MainPension = False And objPayPensionFund.AEPension = True) Then
                        objPensionFunds = New clsPensionFunds
                        ' The APP flag and calculation operation are read from the current pay
                        ' fund, objPayPensionFund.
                        If gobjVELRERIX.TorteTecSelectEntity("PensionFund", CInt(objPayPensionFund.FKPensionFund), objPensionFunds) Then
                            blnIRAPP = objPensionFunds.Item(1).IRAPP
                            objPensionCalculationOperation = modMain.ReturnPensionCalculationOperation(objPensionFunds.Item(1))
                        End If
                    End If
                    ' This runs for every pay fund, so the caller gets the APP flag left by the
                    ' last fund processed.
                    rblnAPP = blnIRAPP
                    objLUPensionSchemeType = New clsLUPensionSchemeTypes

                    ' The main fund fills slot 1. Its fund record supplies the tax basis and
                    ' earnings band flags, and these stay unset if the lookup fails.
                    If objPayPensionFund.MainPension = True Then
                        blnPension2 = True
                        objPensionFunds = New clsPensionFunds
                        If gobjVELRERIX.TorteTecSelectEntity("PensionFund", CInt(objPayPensionFund.FKPensionFund), objPensionFunds) Then
                            .EeGrossLessBasicRateTax1 = objPensionFunds.Item(1).EeGrossLessBasicRateTax
                            .ErGrossLessBasicRateTax1 = objPensionFunds.Item(1).ErGrossLessBasicRateTax
                            .EeCalcBetweenLELandUAP1 = objPensionFunds.Item(1).EeCalcBetweenLELandUAP
                            .ErCalcBetweenLELandUAP1 = objPensionFunds.Item(1).ErCalcBetweenLELandUAP
                            .EeCalcBetweenLELandUEL1 = objPensionFunds.Item(1).EeCalcBetweenLELandUEL
                            .ErCalcBetweenLELandUEL1 = objPensionFunds.Item(1).ErCalcBetweenLELandUEL
                            ' The AboveUEL fund settings feed the CalcAboveLEL slot fields.
                            .EeCalcAboveLEL1 = objPensionFunds.Item(1).EeAboveUEL
                            .ErCalcAboveLEL1 = objPensionFunds.Item(1).ErAboveUEL
                        End If
                        blnSuccess = gobjVELRERIX.TorteTecSelectEntity("LUPensionSchemeType", CInt(objPayPensionFund.FKLUPensionSchemeType), objLUPensionSchemeType)
                        If blnSuccess = True Then
                            ' Only the first character of the scheme type description is passed on
                            ' as the scheme code.
                            .Pens1Scheme = LeftString(objLUPensionSchemeType.Item(1).Description, 1)
                        End If
                        ' The Perc flag is 0 when Cont holds a percentage and 1 when Cont holds a
                        ' fixed amount. The summary after the loop uses this flag to copy only
                        ' fixed amounts into the result fields.
                        If objPayPensionFund.EmployeePercentage = True Then
                            .Pens1EePerc = 0
                            .Pens1EeCont = CDec(objPayPensionFund.EePercent)
                        Else
                            If modDeclarations.gobjGlobalData.CurrentUser.QPayMode = False Then
                                .Pens1EeCont = CDec(objPayPensionFund.MPEE)
                            Else
                                ' When the saved value equals MPEE the saved value is used, and
                                ' otherwise MPEE is used, so both paths give the figure in MPEE.
                                If (objPayPensionFund.MPEE = mdblSavePensionMainEeValue) Then
                                    .Pens1EeCont = CDec(mdblSavePensionMainEeValue)
                                Else
                                    .Pens1EeCont = CDec(objPayPensionFund.MPEE)
                                End If
                            End If
                            .Pens1EePerc = 1
                        End If
                        If objPayPensionFund.EmployerPercentage = True Then
                            .Pens1ErCont = CDec(objPayPensionFund.ErPercent)
                            .Pens1ErPerc = 0
                        Else
                            If modDeclarations.gobjGlobalData.CurrentUser.QPayMode = False Then
                                .Pens1ErCont = CDec(objPayPensionFund.MPER)
                            Else
                                If (objPayPensionFund.MPER = mdblSavePensionMainErValue) Then
                                    .Pens1ErCont = CDec(mdblSavePensionMainErValue)
                                Else
                                    .Pens1ErCont = CDec(objPayPensionFund.MPER)
                                End If

                            End If
                            .Pens1ErPerc = 1
                        End If


                        ' One Limits setting on the pay fund switches the earnings limits on or
                        ' off for the employee and the employer together.
                        If objPayPensionFund.Limits = True Then
                            .Pens1EeLimits = 1
                            .Pens1ErLimits = 1

                        Else
                            .Pens1EeLimits = 0
                            .Pens1ErLimits = 0

                        End If
                        ' Pens1ErPays is 1 when the employer pays the employee's NI rebate, and 0
                        ' otherwise.
                        If objPayPensionFund.EmployerPaysEeNIRebate = True Then
                            .Pens1ErPays = 1
                        Else
                            .Pens1ErPays = 0
                        End If
                    ElseIf objPayPensionFund.MainPension = False And objPayPensionFund.AEPension = False Then
                        ' This branch covers a fund that is neither main nor AE. It gets the same
                        ' input pensionable pay as slot 1, not rdblPensionablePay2, which is only
                        ' written back after the calculation.
                        .PensPay2 = CDec(rdblPensionablePay)
                        blnPension2 = False
                        blnGotPension2 = True
                        objLUPensionSchemeType = New clsLUPensionSchemeTypes
                        ' A failed scheme type lookup leaves Pens2Scheme as it already stood on
                        ' the PAYEX object.
                        blnSuccess = gobjVELRERIX.TorteTecSelectEntity("LUPensionSchemeType", CInt(objPayPensionFund.FKLUPensionSchemeType), objLUPensionSchemeType)
                        If blnSuccess = True Then
                            .Pens2Scheme = LeftString(objLUPensionSchemeType.Item(1).Description, 1)
                        End If

                        If objPayPensionFund.EmployeePercentage = True Then
                            .Pens2EePerc = 0
                            .Pens2EeCont = CDec(objPayPensionFund.EePercent)
                        Else
                            .Pens2EePerc = 1      'As the end user will be setting the amount in the DFA each time this field needs to be set to 1
                            If modDeclarations.gobjGlobalData.CurrentUser.QPayMode = False Then
                                .Pens2EeCont = CDec(objPayPensionFund.MPEE)
                            Else
                                If (objPayPensionFund.MPEE = mdblSavePensionAddEeValue) Then
                                    .Pens2EeCont = CDec(mdblSavePensionAddEeValue)
                                Else
                                    .Pens2EeCont = CDec(objPayPensionFund.MPEE)
                                End If

                            End If
                        End If
                        If objPayPensionFund.EmployerPercentage = True Then
                            .Pens2ErPerc = 0
                            .Pens2ErCont = CDec(objPayPensionFund.ErPercent)
                        Else
                            .Pens2ErPerc = 1
                            If modDeclarations.gobjGlobalData.CurrentUser.QPayMode = False Then
                                .Pens2ErCont = CDec(objPayPensionFund.MPER)
                            Else
                                If (objPayPensionFund.MPER = mdblSavePensionAddErValue) Then
                                    .Pens2ErCont = CDec(mdblSavePensionAddErValue)
                                Else
                                    .Pens2ErCont = CDec(objPayPensionFund.MPER)
                                End If

                            End If
                        End If
                        ' The slot 2 band and tax flags are read after the contributions are set.
                        ' This order has no effect, since they are only used when Pension runs.
                        objPensionFunds = New clsPensionFunds
                        If gobjVELRERIX.TorteTecSelectEntity("PensionFund", CInt(objPayPensionFund.FKPensionFund), objPensionFunds) Then
                            .EeGrossLessBasicRateTax2 = objPensionFunds.Item(1).EeGrossLessBasicRateTax
                            .ErGrossLessBasicRateTax2 = objPensionFunds.Item(1).ErGrossLessBasicRateTax
                            .EeCalcBetweenLELandUAP2 = objPensionFunds.Item(1).EeCalcBetweenLELandUAP
                            .ErCalcBetweenLELandUAP2 = objPensionFunds.Item(1).ErCalcBetweenLELandUAP
                            .EeCalcBetweenLELandUEL2 = objPensionFunds.Item(1).EeCalcBetweenLELandUEL
                            .ErCalcBetweenLELandUEL2 = objPensionFunds.Item(1).ErCalcBetweenLELandUEL
                            .EeCalcAboveLEL2 = objPensionFunds.Item(1).EeAboveUEL
                            .ErCalcAboveLEL2 = objPensionFunds.Item(1).ErAboveUEL
                        End If
                    ElseIf objPayPensionFund.MainPension = False And objPayPensionFund.AEPension = True And (blnOnlyOnePensionFundInPayAndOneOfPensionFundOptedOutOrExpired = False Or rblnRefund = True) _
                                    And (modDeclarations.gobjGlobalData.CurrentEmployee.ActiveAEPension = True And modDeclarations.gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = True Or
                                    modDeclarations.gobjGlobalData.CurrentEmployee.QualTransferToAE = True And modDeclarations.gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = True Or
                                    modDeclarations.gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = False Or rblnRefund = True) Or
                                    modDeclarations.gobjGlobalData.CurrentEmployee.QPayMode = False Then

                        ' This branch is reached only for a non-main AE fund. Because And binds
                        ' tighter than Or in VB, a False QPayMode on the current employee lets the
                        ' fund through whatever the opt-out flag and company settings say.
                        rlngenmPensionCalculationOperation = objPensionCalculationOperation
                        ' The AE slot takes its own pensionable pay, rdblPensionablePay3, unlike
                        ' slot 2.
                        .PensPay3 = CDec(rdblPensionablePay3)
                        blnGotPension3 = True
                        ' The AE fund's calculation operation is both returned to the caller and
                        ' stored on the slot.
                        .NetPayArrangementPens3 = objPensionCalculationOperation

                        If objPayPensionFund.EmployeePercentage = True Then
                            .Pens3EePerc = 0
                            .Pens3EeCont = CDec(objPayPensionFund.EePercent)
                            ' The employee percentage is returned only for a percentage-based
                            ' fund, and otherwise rdblEePercCont keeps the value it came in with.
                            rdblEePercCont = CDbl(.Pens3EeCont)
                        Else
                            .Pens3EePerc = 1
                            If modDeclarations.gobjGlobalData.CurrentUser.QPayMode = False Then
                                .Pens3EeCont = CDec(objPayPensionFund.MPEE)
                            Else
                                If (objPayPensionFund.MPEE = mdblSavePensionAddEeValue) Then
                                    .Pens3EeCont = CDec(mdblSavePensionAddEeValue)
                                Else
                                    .Pens3EeCont = CDec(objPayPensionFund.MPEE)
                                End If
                            End If
                        End If

                        If objPayPensionFund.EmployerPercentage = True Then
                            .Pens3ErPerc = 0
                            .Pens3ErCont = CDec(objPayPensionFund.ErPercent)
                            rdblErPercCont = CDbl(.Pens3ErCont)
                        Else
                            ' A fixed-amount employer contribution reports 1.0 here, not a
                            ' percentage.
                            rdblErPercCont = 1.0
                        End If

                        ' Slot 4 holds the employee AVC on the AE fund, and it uses its own
                        ' percentage flag and value fields.
                        If objPayPensionFund.EeAVCPercentage = True Then
                            .Pens4EePerc = 0
                            .Pens4EeCont = CDec(objPayPensionFund.EEPerAVCValue)
                        Else
                            .Pens4EePerc = 1
                            If modDeclarations.gobjGlobalData.CurrentUser.QPayMode = False Then
                                .Pens4EeCont = CDec(objPayPensionFund.EmpAVCValue)
                            Else
                                If (objPayPensionFund.EmpAVCValue = mdblSaveAEAVCPenEeValue) Then
                                    .Pens4EeCont = CDec(mdblSaveAEAVCPenEeValue)
                                Else
                                    .Pens4EeCont = CDec(objPayPensionFund.EmpAVCValue)
                                End If
                            End If
                        End If


                        ' This sets both the employer flag and the amount for slot 3 in every
                        ' case. It therefore overrides the percentage-only assignment above with
                        ' the same figure, and adds the fixed-amount case.
                        If objPayPensionFund.EmployerPercentage = True Then
                            .Pens3ErPerc = 0
                            .Pens3ErCont = CDec(objPayPensionFund.ErPercent)
                        Else
                            .Pens3ErPerc = 1
                            If modDeclarations.gobjGlobalData.CurrentUser.QPayMode = False Then
                                .Pens3ErCont = CDec(objPayPensionFund.MPER)
                            Else
                                If (objPayPensionFund.MPER = mdblSaveAEPensionErValue) Then
                                    .Pens3ErCont = CDec(mdblSaveAEPensionErValue)
                                Else
                                    .Pens3ErCont = CDec(objPayPensionFund.MPER)
                                End If

                            End If
                        End If

                        ' Besides the band and tax flags, the AE slot also reads whether to
                        ' calculate between the AE lower and upper limits.
                        objPensionFunds = New clsPensionFunds
                        If gobjVELRERIX.TorteTecSelectEntity("PensionFund", CInt(objPayPensionFund.FKPensionFund), objPensionFunds) Then
                            .EeGrossLessBasicRateTax3 = objPensionFunds.Item(1).EeGrossLessBasicRateTax
                            .ErGrossLessBasicRateTax3 = objPensionFunds.Item(1).ErGrossLessBasicRateTax
                            .EeCalcBetweenLELandUAP3 = objPensionFunds.Item(1).EeCalcBetweenLELandUAP
                            .ErCalcBetweenLELandUAP3 = objPensionFunds.Item(1).ErCalcBetweenLELandUAP
                            .EeCalcBetweenLELandUEL3 = objPensionFunds.Item(1).EeCalcBetweenLELandUEL
                            .ErCalcBetweenLELandUEL3 = objPensionFunds.Item(1).ErCalcBetweenLELandUEL
                            .EeCalcAboveLEL3 = objPensionFunds.Item(1).EeAboveUEL
                            .ErCalcAboveLEL3 = objPensionFunds.Item(1).ErAboveUEL
                            .EECalcAELowerAndUpper3 = objPensionFunds.Item(1).EmployeeCalcBetweenAELowerAndUpper
                            .ERCalcAELowerAndUpper3 = objPensionFunds.Item(1).ErCalcBetweenAELowerAndUpper
                        End If

                        ' When the caller asks for limits to be switched off, every band and tax
                        ' flag just loaded for slot 3 is cleared, so the stored fund rules are
                        ' ignored for this run.
                        If rblnSwitchOffLimits = True Then
                            .EeGrossLessBasicRateTax3 = False
                            .ErGrossLessBasicRateTax3 = False
                            .EeCalcBetweenLELandUAP3 = False
                            .ErCalcBetweenLELandUAP3 = False
                            .EeCalcBetweenLELandUEL3 = False
                            .ErCalcBetweenLELandUEL3 = False
                            .EeCalcAboveLEL3 = False
                            .ErCalcAboveLEL3 = False
                            .EECalcAELowerAndUpper3 = False
                            .ERCalcAELowerAndUpper3 = False
                        End If
                    End If


                Next


            End If

            'Get NICode assoc with Employee
            If modDeclarations.gobjGlobalData.CurrentUser.QPayMode = True Then
                ' In QPay mode the NI code is the first character of the employee's recorded code.
                ' If the lookup fails, NICode keeps whatever the PAYEX object already held.
                objLUNiCode = New clsLUNICodes
                blnSuccess = gobjVELRERIX.TorteTecSelectEntity("LUNICode", CInt(modDeclarations.gobjGlobalData.CurrentEmployee.FKLUNICode), objLUNiCode)
                If blnSuccess = True Then
                    .NICode = LeftString(objLUNiCode.Item(1).NICode, 1)
                End If
            Else
                'DFA Mode - Take input from user on form to determine NI Code
                .NICode = Me.cboNICCode.Text
            End If
            'This information comes from the main payroll form
            Select Case modDeclarations.gobjGlobalData.PayFrequency
                ' Weekly, 2-weekly and 4-weekly payrolls pass the real week count, while monthly,
                ' annual and any other frequency use 1 week, and unknown frequencies are treated
                ' as monthly.
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly
                    .PayFreq = "W"
                    .PayWks = mObjPay.NoWksPay
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly
                    .PayFreq = "2"
                    .PayWks = mObjPay.NoWksPay
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly
                    .PayFreq = "4"
                    .PayWks = mObjPay.NoWksPay
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly
                    .PayFreq = "M"
                    .PayWks = 1
                Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyAnnually
                    .PayFreq = "A"
                    .PayWks = 1
                Case Else
                    .PayFreq = "M"
                    .PayWks = 1
            End Select
            'This information comes from the main payroll form
            .NICalc = LeftString(frmMDI.cboNICalc.Text, 1)

            ' The first four characters of the tax year pick the list of contracted-out NI codes.
            ' NIContOut is 0 when the NI code is in that list and 1 when it is not.
            If ValidContractedOutNICodes(CInt(Microsoft.VisualBasic.Left(modDeclarations.gobjGlobalData.TaxYear, 4))).Contains(.NICode) Then
                .NIContOut = 0
            Else
                .NIContOut = 1
            End If

            ' APP reflects the last fund that set blnIRAPP, not necessarily the main fund.
            If blnIRAPP = True Then
                .APP = 1
            Else
                .APP = 0
            End If

            ' Only fixed-amount contributions (Perc not 0) are copied into the result fields
            ' before the calculation, and percentage slots are left as they stand.
            If .Pens1EePerc <> 0 Then .EePens1 = .Pens1EeCont
            If .Pens1ErPerc <> 0 Then .ErPens1 = .Pens1ErCont
            If .Pens2EePerc <> 0 Then .EePens2 = .Pens2EeCont
            If .Pens2ErPerc <> 0 Then .ErPens2 = .Pens2ErCont
            If .Pens3EePerc <> 0 Then .EePens3 = .Pens3EeCont
            If .Pens3ErPerc <> 0 Then .ErPens3 = .Pens3ErCont
            If .Pens4EePerc <> 0 Then .EePens4 = .Pens4EeCont

            ' Each slot's employee and employer pay is loaded from its PensPay field. The AVC slot
            ' uses the AE slot's pay, since it is a contribution on the same fund.
            .EePensPay1 = CDbl(.PensPay)
            .ErPensPay1 = CDbl(.PensPay)
            .EePensPay2 = CDbl(.PensPay2)
            .ErPensPay2 = CDbl(.PensPay2)
            .EePensPay3 = CDbl(.PensPay3)
            .ErPensPay3 = CDbl(.PensPay3)
            .EePensPay4 = CDbl(.PensPay3)

            ' Pension performs the calculation on the loaded fields and reports failure through
            ' PAYErr.
            .Pension()

            ' Slots 1 and 2 are reset to their input pay after the calculation, so the caller gets
            ' back the figures that went in. Slots 3 and 4 keep whatever Pension left.
            .EePensPay1 = CDbl(.PensPay)
            .ErPensPay1 = CDbl(.PensPay)
            .EePensPay2 = CDbl(.PensPay2)
            .ErPensPay2 = CDbl(.PensPay2)
            .EePensPay3 = .EePensPay3
            .ErPensPay3 = .ErPensPay3
            .EePensPay4 = .EePensPay4

            ' A non-zero PAYErr leaves every deduction and pay output unchanged, and the method
            ' returns False.
            If .PAYErr = 0 Then
                rdblPensionDeductionEeeMain = CDbl(.EePens1)
                rdblPensionDeductionEeeAdd = CDbl(.EePens2)
                rdblPensionDeductionEerMain = CDbl(.ErPens1)
                rdblPensionDeductionEerAdd = CDbl(.ErPens2)
                rdblAEPensionDeductionEee = CDbl(.EePens3)
                rdblAEPensionDeductionEer = CDbl(.ErPens3)
                rdblAVCAEPensionDedEee = CDbl(.EePens4)
                rdblPensionEeeNICRebate = CDbl(.EeRebate)
                rdblPensionEerNICRebate = CDbl(.ErRebate)
                ' Passing through the currency format string rounds each pay figure to the
                ' precision that format shows before it goes back to the caller.
                rdblPensionablePay = CDbl(Format(.EePensPay1, mstr_CURRENCY_FORMAT))
                rdblErPensionablePay = CDbl(Format(.ErPensPay1, mstr_CURRENCY_FORMAT))
                rdblPensionablePay2 = CDbl(Format(.EePensPay2, mstr_CURRENCY_FORMAT))
                rdblErPensionablePay2 = CDbl(Format(.ErPensPay2, mstr_CURRENCY_FORMAT))
                rdblPensionablePay3 = CDbl(Format(.EePensPay3, mstr_CURRENCY_FORMAT))
                rdblErPensionablePay3 = CDbl(Format(.ErPensPay3, mstr_CURRENCY_FORMAT))

                ' A second pass over the pay funds looks for a refund on the auto-enrolment fund.
                If mcolPayPensionFunds.Count > 0 Then

                    For Each objPayPensionFund In mcolPayPensionFunds.CollectionObj
                        ' This re-reads the calculation operation for an AE fund, but the value is
                        ' not returned from this point on.
                        If objPayPensionFund.MainPension = False And objPayPensionFund.AEPension = True Then
                            objPensionFunds = New clsPensionFunds
                            If gobjVELRERIX.TorteTecSelectEntity("PensionFund", CInt(objPayPensionFund.FKPensionFund), objPensionFunds) Then
                                objPensionCalculationOperation = modMain.ReturnPensionCalculationOperation(objPensionFunds.Item(1))
                            End If

                        End If

                        ' A negative AE employee deduction means money is owed back. When the
                        ' company does not allow assessment, RefundPension is also called for the
                        ' fund.
                        If rdblAEPensionDeductionEee < 0 And (gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = False) And objPayPensionFund.AEPension = True Then
                            rblnRefund = True
                            If RefundPension(objPayPensionFund.FKPensionFund, dblPayPensionMainEeRefundValue, dblPayPensionMainErRefundValue, dblPayPensionAddErRefundValue, rdblPayPensionAddEERefundValue) Then
                                ' The government contribution is the negated additional employee
                                ' refund. For example, a refund of 12.50 records -12.50, and
                                ' nothing is recorded if RefundPension returns False.
                                objPayPensionFund.GovPenContribution = rdblPayPensionAddEERefundValue * -1
                            End If
                        ElseIf rdblAEPensionDeductionEee < 0 And objPayPensionFund.AEPension = True Then
                            rblnRefund = True          'SS-1526 To tidy up the R/F Charge value

                        End If
                        ' The loop stops after the auto-enrolment pay fund, so only that fund is
                        ' checked for a refund.
                        If objPayPensionFund.AEPension = True Then Exit For
                    Next
                End If
                ' Success depends only on PAYErr, and the refund step does not affect the result.
                blnReturn = True

            Else
                blnReturn = False
            End If
        End With


' The normal path and the PAYErr failure path both end here. An error path never reaches this
' label because PROC_ERR re-raises first.
PROC_EXIT:

        ' Errors are ignored during cleanup, so releasing references cannot replace the result.
        On Error Resume Next

        ' Only the local references are released, and the caller's robjPAYEX argument is not
        ' reassigned.
        objPAYEX = Nothing
        objLUNiCode = Nothing
        objPensionFunds = Nothing
        objLUPensionSchemeType = Nothing
        objPayPensionFund = Nothing

        ' The function returns True only when the PAYErr check passed.
        CalculatePensionConts = blnReturn

        Exit Function

PROC_ERR:

        With Err
            ' A Source of this project's name, in any case, is replaced by the form and method
            ' name so the re-raised error shows where it came from. Any other Source is kept.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CalculatePensionConts"
            ' The error is raised again to the caller with its original number and description.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
