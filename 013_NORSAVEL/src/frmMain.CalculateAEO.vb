' Works out the deduction for one attachment of earnings order in a pay run. CalculateAEO builds
' the employee's attachable earnings from pay, attachable additions, tax-flagged deductions, NI,
' tax and pensions. It reduces them by orders already deducted this run and dispatches on the
' order's lookup description. Fixed-amount orders go to CalculateAEODeduction, Scottish
' maintenance orders to CalculateCMADeduction, and the rest to CallAEOFromTable, which reads the
' pay-frequency record through CalculateAEOFromTable and then runs the balance check.
' rdblTotalAEODeductions and rdblAdminCharge carry over between successive orders, so the order in
' which orders are processed changes the earnings each one sees.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports BELDAVO
Imports DORVAVO
Imports VELRERIX


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "PAYE Calculation"

    ''' <summary>
    ''' Returns True on success; any error is re-raised rather than returned as False.
    ''' rdblTotalAEODeductions is both input (deductions from orders handled earlier in the run) and
    ''' output (grown by this order's deduction). Wherever it serves as the earlier-deductions
    ''' figure, rdblAdminCharge is subtracted from it first. Results reach the caller through the
    ''' ByRef arguments and robjPayAEO.Amount.
    ''' </summary>
    Private Function CalculateAEO(ByRef robjPayAEO As clsPayAEO, ByRef robjEmployeeAEO As clsEmployeeAEO,
                                  ByVal vobjPAYEX As PAYEX, ByRef rdblTotalAEODeductions As Double,
                                  ByVal vobjPay As clsPay, ByRef rdblDeductionTaken As Double,
                                  ByVal vobjLUAEO As clsLUAEO, ByRef rdblAdminCharge As Double, ByVal vdblAEODirNIEE As Double,
                                  ByRef rblnNotFullCMAPayment As Boolean, ByRef rdblCMAFullAmount As Double,
                                  ByRef rdblCMAEarnings As Double) As Boolean
        Dim objAdditionDeduction As clsAdditionDeductions
        Dim objPayAdditionDeduction As clsPayAdditionDeduction
        Dim dblNonTSAdditions As Double
        Dim dblTSDeductions As Double
        Dim dblAEONIEE As Double
        Dim dblAttachmentEarnings As Double

        Dim lstrAEOType As String
        Dim lngPayFrequencyMultiplier As Integer

        Dim lobjEmployeeAEO As clsEmployeeAEO
        Dim lngAEOType As qgAEOType
        Dim dtmTempDate As Date
        On Error GoTo SubError
        ' Reset so that a description matching no case, or a pay-frequency lookup that fails,
        ' leaves a deduction of zero.
        rdblDeductionTaken = 0

        lobjEmployeeAEO = robjEmployeeAEO

        ' Fills lngPayFrequencyMultiplier from the pay frequency key. It scales the fixed orders'
        ' result and the CCAEO earlier-deductions figure below.
        ReturnPayFrequencyMultiplier(vobjPay.FKLUPayFrequency, lngPayFrequencyMultiplier)

        ' Totals the additions whose AdditionDeduction definition is flagged AttachableEarnings.
        ' An addition whose definition cannot be loaded is skipped, not counted.
        For Each objPayAdditionDeduction In PayAdditions.CollectionObj
            objAdditionDeduction = New clsAdditionDeductions
            If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction",
                    objPayAdditionDeduction.FKAdditionDeduction, objAdditionDeduction) Then
                If objAdditionDeduction(1).AttachableEarnings Then
                    dblNonTSAdditions = dblNonTSAdditions + objPayAdditionDeduction.Amount
                End If
            End If
        Next

        ' Totals the deductions whose definition carries the Tax flag. The standard branch
        ' subtracts these from attachable earnings.
        For Each objPayAdditionDeduction In PayDeductions.CollectionObj
            objAdditionDeduction = New clsAdditionDeductions
            If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction",
                    objPayAdditionDeduction.FKAdditionDeduction, objAdditionDeduction) Then
                If objAdditionDeduction(1).Tax Then
                    dblTSDeductions = dblTSDeductions + objPayAdditionDeduction.Amount
                End If
            End If
        Next
        ' Directors' NI is supplied by the caller; everyone else uses employee NI net of the
        ' rebate. Only the standard branch below reads this value.
        If vobjPay.Director Then
            dblAEONIEE = vdblAEODirNIEE
        Else
            dblAEONIEE = vobjPAYEX.NIEE - vobjPAYEX.NIEeRebate
        End If
        ' For calculation type 2 in QPayMode, tax and NI are recalculated on the PAYEX object
        ' first. Earnings are then taken from its own basic pay, with no SSP or additions, and NI
        ' comes straight from PAYEX even for directors.
        If gobjGlobalData.CurrentCompany.CalculationType = 2 And gobjGlobalData.CurrentUser.QPayMode Then
            vobjPAYEX.Tax()
            vobjPAYEX.NIC()
            dblAttachmentEarnings = CStr(VB.Format(vobjPAYEX.BasicPay - (vobjPAYEX.NIEE - vobjPAYEX.NIEeRebate) - vobjPAYEX.TaxTP - _
                vobjPAYEX.EePens1 - vobjPAYEX.EePens2 - vobjPAYEX.EePens3 - vobjPAYEX.EePens4, mstr_CURRENCY_FORMAT))
        Else
            ' Example: basic 1000, SSP 0, attachable additions 100, tax-flagged deductions 50, NI
            ' 80, tax 120, pensions 50 gives 800. Formatting to the currency pattern and
            ' converting back rounds the figure to currency precision.
            dblAttachmentEarnings = CStr(VB.Format(vobjPay.BasicPay + vobjPay.SSP + dblNonTSAdditions - dblTSDeductions - dblAEONIEE -
                        vobjPAYEX.TaxTP - vobjPAYEX.EePens1 - vobjPAYEX.EePens2 - vobjPAYEX.EePens3 - vobjPAYEX.EePens4,
                        mstr_CURRENCY_FORMAT))
        End If

        ' For a pay covering several weeks the earnings become a per-week figure, so 800 with
        ' NoWksPay 2 gives 400. The deduction is scaled back up after the Select.
        If vobjPay.NoWksPay > 1 Then
            dblAttachmentEarnings = CStr(FormatString(dblAttachmentEarnings / vobjPay.NoWksPay, mstr_CURRENCY_FORMAT))
        End If

        lstrAEOType = vobjLUAEO.Description

        ' Matching is on the exact description text, so a description that differs in any
        ' character falls through every case and yields no deduction.
        Select Case lstrAEOType
            Case "PAEO -Priority AEO", "CPAEO - Consolidated Priority AEO", "DEO 2012 - Child Maintenance Payments", "DEO 1993 or 2003 - Deduction from Earnings Order", _
                 "NPAEO - Non-Priority AEO", "CNPAEO - Consolidated non-priority AEO", "AE on AOS - Attachment of Earnings on an Admin Order", "DEA - Fixed Value"
                ' These orders are calculated by their own rules rather than from the pay-period
                ' table. They are given earlier deductions net of the admin charge, the frequency
                ' multiplier and the student loan deduction.
                Call CalculateAEODeduction(robjPayAEO, robjEmployeeAEO, vobjPay.PayDate, rdblDeductionTaken,
                                           vobjLUAEO, dblAttachmentEarnings, rdblTotalAEODeductions - rdblAdminCharge, lngPayFrequencyMultiplier,
                                           vobjPAYEX.SLoanDedn)
            Case "CCAEO - Community Charge AEO"
                dtmTempDate = robjEmployeeAEO.AEODateOfIssue
                ' The issue date picks the table, and orders issued before 1 April 1992 also add
                ' the four pension deductions back into earnings. Both bands subtract earlier
                ' deductions divided by NoWksPay and multiplied by multiplier / NoWksPay. With a
                ' total of 60, no admin charge, NoWksPay 2 and multiplier 2, that is 60 / 2 * (2 /
                ' 2) = 30.
                If CDate2Julian(dtmTempDate) < CDate2Julian(CDate("01/04/1992")) Then
                    'CCAEO - Community Charge AEO (pre Apr 92)
                    lngAEOType = qgAEOType.qgAEOTypeCCAEOPreApr1992
                    dblAttachmentEarnings = CStr(FormatString(dblAttachmentEarnings _
                                                           + vobjPAYEX.EePens1 + vobjPAYEX.EePens2 + vobjPAYEX.EePens3 + vobjPAYEX.EePens4, mstr_CURRENCY_FORMAT)) _
                                            - CStr(FormatString((rdblTotalAEODeductions - rdblAdminCharge) / vobjPay.NoWksPay * (lngPayFrequencyMultiplier / vobjPay.NoWksPay),
                                                             mstr_CURRENCY_FORMAT))
                Else
                    'CCAEO - Community Charge AEO (post Apr 92)
                    lngAEOType = qgAEOType.qgAEOTypeCCAEOPostApr1992
                    dblAttachmentEarnings = CStr(FormatString(dblAttachmentEarnings, mstr_CURRENCY_FORMAT)) _
                        - CStr(FormatString((rdblTotalAEODeductions - rdblAdminCharge) / vobjPay.NoWksPay * (lngPayFrequencyMultiplier / vobjPay.NoWksPay),
                                         mstr_CURRENCY_FORMAT))
                End If
                CallAEOFromTable(robjPayAEO, robjEmployeeAEO, vobjPay.PayDate, vobjPay.FKLUPayFrequency, rdblDeductionTaken,
                                 vobjLUAEO, dblAttachmentEarnings, lngAEOType)
            Case "CTAEO - Council Tax AEO"
                ' There are three bands by issue date: before 1 October 1998, after 1 April 2007,
                ' and everything between. The later test is strict, so an order issued exactly on
                ' 1 April 2007 uses the post-October-1998 table.
                If CDate2Julian(robjEmployeeAEO.AEODateOfIssue) < CDate2Julian(CDate("01/10/1998")) Then
                    'CTAEO - council tax AEO pre Oct 1998
                    lngAEOType = qgAEOType.qgAEOTypeCTAEOPreOct1998
                ElseIf CDate2Julian(robjEmployeeAEO.AEODateOfIssue) > CDate2Julian(CDate("01/04/2007")) Then
                    lngAEOType = qgAEOType.qgAEOTypeCTAEOPostApr2007
                Else
                    'CTAEO - council tax AEO post Oct 1998
                    lngAEOType = qgAEOType.qgAEOTypeCTAEOPostOct1998
                End If
                ' Earlier deductions are removed per week. With a total of 60, no admin charge and
                ' NoWksPay 2, earnings of 400 become 400 - 30 = 370.
                dblAttachmentEarnings = dblAttachmentEarnings - CStr(FormatString((rdblTotalAEODeductions - rdblAdminCharge) / vobjPay.NoWksPay, mstr_CURRENCY_FORMAT))
                CallAEOFromTable(robjPayAEO, robjEmployeeAEO, vobjPay.PayDate, vobjPay.FKLUPayFrequency, rdblDeductionTaken,
                                    vobjLUAEO, dblAttachmentEarnings, lngAEOType)
            Case "DEA - Percentage"
                lngAEOType = qgAEOType.qgAEOTypeDEAPercentage
                dblAttachmentEarnings = dblAttachmentEarnings - CStr(FormatString((rdblTotalAEODeductions - rdblAdminCharge) / vobjPay.NoWksPay, mstr_CURRENCY_FORMAT))
                CallAEOFromTable(robjPayAEO, robjEmployeeAEO, vobjPay.PayDate, vobjPay.FKLUPayFrequency, rdblDeductionTaken,
                                    vobjLUAEO, dblAttachmentEarnings, lngAEOType)
            Case "DEA - Higher Rate Percentage"
                lngAEOType = qgAEOType.qgAEOTypeDEAHigherPercentage
                dblAttachmentEarnings = dblAttachmentEarnings - CStr(FormatString((rdblTotalAEODeductions - rdblAdminCharge) / vobjPay.NoWksPay, mstr_CURRENCY_FORMAT))
                CallAEOFromTable(robjPayAEO, robjEmployeeAEO, vobjPay.PayDate, vobjPay.FKLUPayFrequency, rdblDeductionTaken,
                                    vobjLUAEO, dblAttachmentEarnings, lngAEOType)
            Case "FAEO - Magistrates Courts Fines"
                ' Magistrates' fines use the post-October-1998 council tax table type.
                lngAEOType = qgAEOType.qgAEOTypeCTAEOPostOct1998
                dblAttachmentEarnings = dblAttachmentEarnings - CStr(FormatString((rdblTotalAEODeductions - rdblAdminCharge) / vobjPay.NoWksPay, mstr_CURRENCY_FORMAT))
                CallAEOFromTable(robjPayAEO, robjEmployeeAEO, vobjPay.PayDate, vobjPay.FKLUPayFrequency, rdblDeductionTaken,
                                    vobjLUAEO, dblAttachmentEarnings, lngAEOType)
            Case "SEA - Scottish Earnings Arrestment Order"
                ' Both sides are rounded to currency precision before subtracting, with the same
                ' per-week earlier-deductions figure as the council tax case.
                dblAttachmentEarnings = CStr(FormatString(dblAttachmentEarnings, mstr_CURRENCY_FORMAT)) _
                    - CStr(FormatString((rdblTotalAEODeductions - rdblAdminCharge) / vobjPay.NoWksPay, mstr_CURRENCY_FORMAT))
                lngAEOType = qgAEOType.qgAEOTypeScottishArrestment
                CallAEOFromTable(robjPayAEO, robjEmployeeAEO, vobjPay.PayDate, vobjPay.FKLUPayFrequency, rdblDeductionTaken,
                                 vobjLUAEO, dblAttachmentEarnings, lngAEOType)

            Case "SCMA - Scottish Current Maintenance Arrestment Order"
                ' Current maintenance arrestment has its own routine. Through the CMA arguments it
                ' also reports whether the full amount could be paid, the full amount and the
                ' earnings it used.
                CalculateCMADeduction(robjPayAEO, robjEmployeeAEO, vobjPay.PayDate, rdblDeductionTaken,
                                          vobjLUAEO, dblAttachmentEarnings, vobjPay.FKLUPayFrequency,
                                          rdblTotalAEODeductions - rdblAdminCharge, rblnNotFullCMAPayment, rdblCMAFullAmount, rdblCMAEarnings)
            Case "SCAO - Scottish Conjoined Arrestment Order"
                ' A conjoined order can hold an earnings arrestment part, worked from the Scottish
                ' arrestment table, and a maintenance part signalled by LoanDeduction above zero.
                If robjEmployeeAEO.CAOEARequired Then
                    lngAEOType = qgAEOType.qgAEOTypeScottishArrestment
                    CallAEOFromTable(robjPayAEO, robjEmployeeAEO, vobjPay.PayDate, vobjPay.FKLUPayFrequency, rdblDeductionTaken,
                                    vobjLUAEO, dblAttachmentEarnings, lngAEOType)
                    'If there is a CAO ER add this deduction to rdblTotalAEODeductions for subsequent CMA calculation
                    If robjEmployeeAEO.LoanDeduction > 0 Then rdblTotalAEODeductions = CStr(FormatString(rdblTotalAEODeductions + rdblDeductionTaken, mstr_CURRENCY_FORMAT))
                End If
                ' The maintenance part receives the running total already raised by any arrestment
                ' part, so it sees less available earnings. rdblDeductionTaken is passed in again,
                ' still holding any arrestment amount.
                If robjEmployeeAEO.LoanDeduction > 0 Then
                    'There is also a CMA
                    CalculateCMADeduction(robjPayAEO, robjEmployeeAEO, vobjPay.PayDate, rdblDeductionTaken,
                                          vobjLUAEO, dblAttachmentEarnings, vobjPay.FKLUPayFrequency,
                                          rdblTotalAEODeductions - rdblAdminCharge, rblnNotFullCMAPayment, rdblCMAFullAmount, rdblCMAEarnings)
                End If
        End Select

        ' Scales the per-week result back to the whole pay. For the fixed orders the factor is
        ' NoWksPay / multiplier, so 50 with NoWksPay 4 and multiplier 4 stays 50. Every other type
        ' is multiplied by NoWksPay, so a per-week 25 over 2 weeks becomes 50.
        If vobjPay.NoWksPay > 1 Then
            If vobjLUAEO.Description = "PAEO -Priority AEO" _
                    Or vobjLUAEO.Description = "DEO 2012 - Child Maintenance Payments" _
                    Or vobjLUAEO.Description = "DEO 1993 or 2003 - Deduction from Earnings Order" _
                    Or vobjLUAEO.Description = "CPAEO - Consolidated Priority AEO" _
                    Or vobjLUAEO.Description = "NPAEO - Non-Priority AEO" _
                    Or vobjLUAEO.Description = "CNPAEO - Consolidated non-priority AEO" _
                    Or vobjLUAEO.Description = "AE on AOS - Attachment of Earnings on an Admin Order" _
                    Or vobjLUAEO.Description = "DEA - Fixed Value" Then
                rdblDeductionTaken = FormatString(rdblDeductionTaken * (vobjPay.NoWksPay / lngPayFrequencyMultiplier), mstr_CURRENCY_FORMAT)
            Else
                rdblDeductionTaken = FormatString(rdblDeductionTaken * vobjPay.NoWksPay, mstr_CURRENCY_FORMAT)
            End If

            ' These types run the balance check again on the scaled figure, because any earlier
            ' check saw only the per-week amount.
            If vobjLUAEO.Description = "SCAO - Scottish Conjoined Arrestment Order" _
            Or vobjLUAEO.Description = "SCMA - Scottish Current Maintenance Arrestment Order" _
            Or vobjLUAEO.Description = "SEA - Scottish Earnings Arrestment Order" _
            Or vobjLUAEO.Description = "CTAEO - Council Tax AEO" _
            Or vobjLUAEO.Description = "CCAEO - Community Charge AEO" _
            Or vobjLUAEO.Description = "FAEO - Magistrates Courts Fines" _
            Or vobjLUAEO.Description = "DEA - Percentage" _
            Or vobjLUAEO.Description = "DEA - Higher Rate Percentage" Then
                CalculateDecBalance(robjEmployeeAEO.LoanAmount, robjPayAEO.BFLoanAmount, robjPayAEO.BFLoanDeduction, rdblDeductionTaken)
            Else
                ' Other orders are limited to a positive brought-forward balance; a zero or
                ' negative balance leaves the deduction unlimited. This cap applies only when
                ' NoWksPay exceeds 1.
                If rdblDeductionTaken > robjPayAEO.BFLoanAmount And robjPayAEO.BFLoanAmount > 0 Then
                    rdblDeductionTaken = robjPayAEO.BFLoanAmount
                End If
            End If
        End If

        ' The admin charge is considered only when something was deducted and the order is flagged
        ' to carry it.
        If rdblDeductionTaken > 0 And robjEmployeeAEO.AEOApplyAdminCharge Then
            TakeAdminChargeForAEO(robjPayAEO, vobjLUAEO.Description, rdblDeductionTaken, rdblAdminCharge)
        End If

        robjPayAEO.Amount = FormatString(rdblDeductionTaken, mstr_CURRENCY_FORMAT)

        lobjEmployeeAEO = Nothing
        ' The running total grows, so the next order processed in this run sees this deduction as
        ' already taken.
        rdblTotalAEODeductions = FormatString(rdblTotalAEODeductions + rdblDeductionTaken, mstr_CURRENCY_FORMAT)

        CalculateAEO = True
        Exit Function

' A source of "NORSAVEL" is replaced with this routine's name, so the caller can see where the
' error arose. Other sources pass through unchanged.
SubError:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.CalculateAEO"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Runs the pay-period table calculation, then the balance check with the order's loan amount
    ''' and brought-forward values. Returns True whenever no error is raised; CalculateAEO does not
    ''' read the result.
    ''' </summary>
    Private Function CallAEOFromTable(ByRef robjPayAEO As clsPayAEO, ByRef robjEmployeeAEO As clsEmployeeAEO, ByVal vdtmPayDate As Date, ByVal vlngLUPayFrequency As Integer, ByRef rdblDeductionTaken As Double, _
    ByVal vobjLUAEO As clsLUAEO, ByVal vdblAttachmentEarnings As Double, ByVal vlngAEOType As qgAEOType) As Boolean
        On Error GoTo SubError

        CalculateAEOFromTable(robjPayAEO, robjEmployeeAEO, vdtmPayDate, vlngLUPayFrequency, rdblDeductionTaken, vobjLUAEO, vdblAttachmentEarnings, vlngAEOType)

        CalculateDecBalance(robjEmployeeAEO.LoanAmount, robjPayAEO.BFLoanAmount, robjPayAEO.BFLoanDeduction, rdblDeductionTaken)

        CallAEOFromTable = True

        Exit Function


SubError:

        ' The error source is relabelled the same way as in CalculateAEO.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.CallAEOFromTable"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the pay frequency record by its key. It passes the record's first item, the order type
    ''' and the attachable earnings to CalculateAEOByPayPeriod, which sets rdblDeductionTaken. If
    ''' the record is not found, the deduction keeps its incoming value and True is still returned.
    ''' </summary>
    Private Function CalculateAEOFromTable(ByRef robjPayAEO As clsPayAEO, ByRef robjEmployeeAEO As clsEmployeeAEO, ByVal vdtmPayDate As Date,
    ByVal vlngLUPayFrequency As Integer, ByRef rdblDeductionTaken As Double,
    ByVal vobjLUAEO As clsLUAEO, ByVal vdblAttachmentEarnings As Double, ByVal vlngAEOType As qgAEOType) As Boolean
        On Error GoTo SubError

        Dim objLUPayFrequency As clsLUPayFrequencys

        objLUPayFrequency = New clsLUPayFrequencys
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngLUPayFrequency, objLUPayFrequency) Then
            CalculateAEOByPayPeriod(objLUPayFrequency.Item(1), vlngAEOType, vdblAttachmentEarnings, rdblDeductionTaken)
        End If

        CalculateAEOFromTable = True

        Exit Function


SubError:

        ' The error source is relabelled the same way as in CalculateAEO before the error is
        ' raised again.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.CalculateAEOFromTable"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

End Class
