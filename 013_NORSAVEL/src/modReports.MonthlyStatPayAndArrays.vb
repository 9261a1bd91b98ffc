Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports QuantumBusinessLogicLayer1718.BLLEnums
Imports ADODB
Imports QuantumDataAccessLayer1718
Imports NORMEVEX
Imports GalneRen1718

Partial Module modReports

    '================================HMRC Monthly Return - Returns deductions information to remit to HMRC

    ''' <summary>
    ''' Adds one pay record's tax, student loan, NI and rebate amounts to the weekly collections,
    ''' grouped by the tax week of its pay date. The collections must exist before the first call.
    ''' </summary>
    Private Function PopulateWeeklyArray(ByVal vrstReportData As ADODB.Recordset, ByVal vlngPayWm As Integer) As Boolean
        Dim lblnNewPeriod As Boolean
        Dim lblnNewArray As Boolean
        Dim llngGrsNI As Integer
        Dim llngTaxWk As Integer
        Dim llngTaxMth As Integer
        Dim lsngNIDeductedTotal As Double
        Dim lsngNIER As Double
        Dim lsngNIERReb As Double
        Dim lobjTaxWeekPeriod As New clsTaxWeekPeriod
        Dim lblnSuppressErr As Boolean
        Dim lindex As String = ""

        On Error GoTo PopulateWeeklyArray_Error

        PopulateWeeklyArray = False

        Dim lstrIndex As String
        With vrstReportData
            ' The week key comes from the pay date; later lookups recompute it from the same date,
            ' so they find the same week.
            lstrIndex = ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)
            ' An empty income tax collection means the first record always opens a new week.
            If mcolWeeklyIncTx.Count = 0 Then
                lblnNewArray = True
            Else
                If mcolWeeklyIncTx.Item(lstrIndex) Is Nothing Then
                    lblnNewArray = True
                Else
                    If lstrIndex > mcolWeeklyIncTx.Count Then
                        lblnNewArray = False
                    End If
                End If
            End If

            'Monthly Tax -Tax logic
            'Name: monthly tax
            'Group : Monthly tax week period - Reason for group: Need to total entries into single week periods.
            'Amount = tax ELSE IF 'UK LESS FOREIGN' tax is greater than zero then use 'UK less foreign' tax to accumulate total else use normal tax to accumulate total
            'Each tax week period will have the following data Name, Week number, Month Number.
            If lblnNewArray Then
                ' Only the income tax collection decides whether this record opens a new week;
                ' every series below follows this flag, so a week missing from income tax makes
                ' every series start that week afresh.
                lblnNewPeriod = True
                '684 data tax section - data requriement change 1
                ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, llngTaxWk, llngTaxMth, lindex)
                lobjTaxWeekPeriod = New clsTaxWeekPeriod
                lobjTaxWeekPeriod = mcolWeeklyIncTx.Add(lindex)
                lobjTaxWeekPeriod.WeekNo = llngTaxWk
                lobjTaxWeekPeriod.MonthNo = llngTaxMth
                ' When the foreign tax flag is set, tax after foreign relief replaces normal tax.
                ' The monthly totals use the same rule, so the two must change together.
                If .Fields("blnForiegnTaxDeduction").Value = True Then
                    lobjTaxWeekPeriod.Amount = .Fields("dblUKlessForiegnTaxDeduction").Value
                Else
                    lobjTaxWeekPeriod.Amount = .Fields("dblTax").Value
                End If
            Else
                If .Fields("blnForiegnTaxDeduction").Value = True Then
                    mcolWeeklyIncTx.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklyIncTx.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblUKlessForiegnTaxDeduction").Value
                Else
                    mcolWeeklyIncTx.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklyIncTx.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblTax").Value
                End If
            End If

            'Monthly Tax - Student Loan logic
            'Name: student loan
            'Group : None banded stakeholder - Stakeholder monthly statutory pay string
            'Amount = student loan.
            'Each active week period will have the following data Name, Week number, Month Number.
            If lblnNewPeriod Then
                ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, llngTaxWk, llngTaxMth, lindex)
                lobjTaxWeekPeriod = New clsTaxWeekPeriod
                'if stakeholder item is nothing then add else item equals existing item
                If Not (mcolWeeklyStudl.Item(lindex) Is Nothing) Then
                    'note if this happens the index was not set properly
                    lobjTaxWeekPeriod = mcolWeeklyStudl.Item(lindex)
                Else
                    lobjTaxWeekPeriod = mcolWeeklyStudl.Add(lindex)
                End If
                lobjTaxWeekPeriod.WeekNo = llngTaxWk
                lobjTaxWeekPeriod.MonthNo = llngTaxMth
                ' In a new week the amount is assigned rather than added. A week newly opened for
                ' income tax is expected to have no total in this series yet.
                lobjTaxWeekPeriod.Amount = .Fields("dblSLoanDedn").Value
            Else
                If mcolWeeklyStudl.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then
                    ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, llngTaxWk, llngTaxMth, lindex)
                    lobjTaxWeekPeriod = New clsTaxWeekPeriod
                    lobjTaxWeekPeriod = mcolWeeklyStudl.Add(lindex)
                    lobjTaxWeekPeriod.WeekNo = llngTaxWk
                    lobjTaxWeekPeriod.MonthNo = llngTaxMth
                    lobjTaxWeekPeriod.Amount = .Fields("dblSLoanDedn").Value
                Else
                    'note if this happens the index was not set properly
                    mcolWeeklyStudl.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklyStudl.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblSLoanDedn").Value
                End If
            End If

            'Monthly Tax - Gross NI
            'Name: Gross NI
            'Group : Monthly tax week period - Reason for group: Weekly NI DEDUCTED to calculate gross NI deduction
            'Amount = (employee NI + employer NI - employee NI refund - employer NI refund) . Accumulate totals to tax week periods
            'Each active week period will have the following data Name, Week number, Month Number.
            lsngNIDeductedTotal = .Fields("dblNIEE").Value + .Fields("dblNIER").Value - .Fields("dblNIEeRefund").Value - .Fields("dblNIErRefund").Value
            If lblnNewPeriod Then
                ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, llngTaxWk, llngTaxMth, lindex)
                lobjTaxWeekPeriod = New clsTaxWeekPeriod
                'if stakeholder item is nothing then add else item equals existing item
                If Not (mcolWeeklyGrsNI.Item(lindex) Is Nothing) Then
                    'note if this happens the index was not set properly
                    lobjTaxWeekPeriod = mcolWeeklyGrsNI.Item(lindex)
                Else
                    lobjTaxWeekPeriod = mcolWeeklyGrsNI.Add(lindex)
                End If
                lobjTaxWeekPeriod.WeekNo = llngTaxWk
                lobjTaxWeekPeriod.MonthNo = llngTaxMth
                lobjTaxWeekPeriod.Amount = lsngNIDeductedTotal

                '18002 Weekly NI & NIER logic change start
                lobjTaxWeekPeriod = New clsTaxWeekPeriod
                'if stakeholder item is nothing then add else item equals existing item
                If Not (mcolWeeklyNIER.Item(lindex) Is Nothing) Then
                    'note if this happens the index was not set properly
                    lobjTaxWeekPeriod = mcolWeeklyNIER.Item(lindex)
                Else
                    lobjTaxWeekPeriod = mcolWeeklyNIER.Add(lindex)
                End If
                lobjTaxWeekPeriod.WeekNo = llngTaxWk
                lobjTaxWeekPeriod.MonthNo = llngTaxMth
                ' Employer NI is kept in its own series under the same week key as gross NI, so it
                ' can be reported apart from the combined figure.
                lobjTaxWeekPeriod.Amount = .Fields("dblNIER").Value
                '18002 Weekly NI & NIER logic change end

            Else
                If mcolWeeklyGrsNI.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then
                    ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, llngTaxWk, llngTaxMth, lindex)
                    lobjTaxWeekPeriod = New clsTaxWeekPeriod
                    lobjTaxWeekPeriod = mcolWeeklyGrsNI.Add(lindex)
                    lobjTaxWeekPeriod.WeekNo = llngTaxWk
                    lobjTaxWeekPeriod.MonthNo = llngTaxMth
                    lobjTaxWeekPeriod.Amount = lsngNIDeductedTotal

                    '18002 Weekly NI & NIER logic change start
                    lobjTaxWeekPeriod = New clsTaxWeekPeriod
                    lobjTaxWeekPeriod = mcolWeeklyNIER.Add(lindex)
                    lobjTaxWeekPeriod.WeekNo = llngTaxWk
                    lobjTaxWeekPeriod.MonthNo = llngTaxMth
                    lobjTaxWeekPeriod.Amount = .Fields("dblNIER").Value
                    '18002 Weekly NI & NIER logic change end
                Else
                    'note if this happens the index was not set properly
                    mcolWeeklyGrsNI.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklyGrsNI.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + lsngNIDeductedTotal

                    '18002 Weekly NI & NIER logic change start
                    mcolWeeklyNIER.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklyNIER.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblNIER").Value
                    '18002 Weekly NI & NIER logic change end
                End If
            End If

            ' Rebates are combined before accumulating. For example, an employee rebate of 3 and
            ' an employer rebate of 7 add 10 to both the rebate series and the NI deduction total
            ' series.
            lsngNIERReb = .Fields("dblNIEeRebate").Value + .Fields("dblNIErRebate").Value

            'Monthly Tax - NI Reb
            'Name: NI reb.
            'Group : Monthly tax week period - Reason for group: Need to total rebates into week periods
            'Amount = employee NI rebate + employer NI rebate accumulate to week period
            'Each active week period will have the following data Name, Week number, Month Number.
            If lblnNewPeriod Then
                ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, llngTaxWk, llngTaxMth, lindex)
                lobjTaxWeekPeriod = New clsTaxWeekPeriod
                'if stakeholder item is nothing then add else item equals existing item
                If Not (mcolWeeklyNIReb.Item(lindex) Is Nothing) Then
                    'note if this happens the index was not set properly
                    lobjTaxWeekPeriod = mcolWeeklyNIReb.Item(lindex)
                Else
                    lobjTaxWeekPeriod = mcolWeeklyNIReb.Add(lindex)
                End If
                lobjTaxWeekPeriod.WeekNo = llngTaxWk
                lobjTaxWeekPeriod.MonthNo = llngTaxMth
                lobjTaxWeekPeriod.Amount = lsngNIERReb
            Else
                If mcolWeeklyNIReb.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then
                    ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, llngTaxWk, llngTaxMth, lindex)
                    lobjTaxWeekPeriod = New clsTaxWeekPeriod
                    lobjTaxWeekPeriod = mcolWeeklyNIReb.Add(lindex)
                    lobjTaxWeekPeriod.WeekNo = llngTaxWk
                    lobjTaxWeekPeriod.MonthNo = llngTaxMth
                    lobjTaxWeekPeriod.Amount = lsngNIERReb
                Else
                    'note if this happens the index was not set properly
                    mcolWeeklyNIReb.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklyNIReb.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + lsngNIERReb
                End If
            End If

            ' Holds only the employer NI rebate, not the employer NI contribution, despite the
            ' variable name.
            lsngNIER = .Fields("dblNIErRebate").Value

            'Monthly Tax - NI ER Reb
            'Name: NI ER reb.
            'Group : Monthly tax week period - Reason for group: Need to total rebates into week periods
            'Amount = employer NI rebate d accumulate to week period
            'Each active week period will have the following data Name, Week number, Month Number.
            If lblnNewPeriod Then
                ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, llngTaxWk, llngTaxMth, lindex)
                lobjTaxWeekPeriod = New clsTaxWeekPeriod
                'if stakeholder item is nothing then add else item equals existing item
                If Not (mcolWeeklyNIERReb.Item(lindex) Is Nothing) Then
                    'note if this happens the index was not set properly
                    lobjTaxWeekPeriod = mcolWeeklyNIERReb.Item(lindex)
                Else
                    lobjTaxWeekPeriod = mcolWeeklyNIERReb.Add(lindex)
                End If
                lobjTaxWeekPeriod.WeekNo = llngTaxWk
                lobjTaxWeekPeriod.MonthNo = llngTaxMth
                lobjTaxWeekPeriod.Amount = lsngNIER
            Else
                If mcolWeeklyNIERReb.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then
                    ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, llngTaxWk, llngTaxMth, lindex)
                    lobjTaxWeekPeriod = New clsTaxWeekPeriod
                    lobjTaxWeekPeriod = mcolWeeklyNIERReb.Add(lindex)
                    lobjTaxWeekPeriod.WeekNo = llngTaxWk
                    lobjTaxWeekPeriod.MonthNo = llngTaxMth
                    lobjTaxWeekPeriod.Amount = lsngNIER
                Else
                    'note if this happens the index was not set properly
                    mcolWeeklyNIERReb.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklyNIERReb.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + lsngNIER
                End If
            End If

            'monthly tax - ni total deduction
            'name: ni total deductions
            'group : None banded in stakeholder monthly statuatory pay string
            'amount = employee ni rebate + employer ni rebate
            'each active week period will have the following data name, week number, month number.
            If lblnNewPeriod Then
                ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, llngTaxWk, llngTaxMth, lindex)
                lobjTaxWeekPeriod = New clsTaxWeekPeriod
                'if stakeholder item is nothing then add else item equals existing item
                If Not (mcolWeeklyNIDedTotal.Item(lindex) Is Nothing) Then
                    'note if this happens the index was not set properly
                    lobjTaxWeekPeriod = mcolWeeklyNIDedTotal.Item(lindex)
                Else
                    lobjTaxWeekPeriod = mcolWeeklyNIDedTotal.Add(lindex)
                End If
                lobjTaxWeekPeriod.WeekNo = llngTaxWk
                lobjTaxWeekPeriod.MonthNo = llngTaxMth
                ' This series receives the same employee plus employer rebate sum as the NI rebate
                ' series, not the gross NI figure.
                lobjTaxWeekPeriod.Amount = lsngNIERReb
            Else
                If mcolWeeklyNIDedTotal.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then
                    ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, llngTaxWk, llngTaxMth, lindex)
                    lobjTaxWeekPeriod = New clsTaxWeekPeriod
                    lobjTaxWeekPeriod = mcolWeeklyNIDedTotal.Add(lindex)
                    lobjTaxWeekPeriod.WeekNo = llngTaxWk
                    lobjTaxWeekPeriod.MonthNo = llngTaxMth
                    lobjTaxWeekPeriod.Amount = lsngNIERReb
                Else
                    'note if this happens the index was not set properly
                    mcolWeeklyNIDedTotal.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = mcolWeeklyNIDedTotal.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + lsngNIERReb
                End If
            End If
        End With

        Exit Function

PopulateWeeklyArray_Error:
        With Err()
            ' The source is renamed only when the error was raised under this assembly's own name,
            ' so a source set further down keeps its name.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.PopulateWeeklyArray"
            End If
            ' Re-raising passes the failure to the caller instead of returning quietly, and no
            ' totals are rolled back.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds one pay record's statutory sick, maternity, adoption, paternity and shared parental pay
    ''' to the period arrays at index vlngPayWm.
    ''' </summary>
    Private Function PopulateMonthlyStatPay(ByVal vrstReportData As ADODB.Recordset, ByVal vlngPayWm As Integer) As Boolean
        On Error GoTo PopulateMonthlyStatPay_Error
        Dim lblnNewArray As Boolean = False

        With vrstReportData
            ' Only the size of the SSP array is checked. Every other statutory pay array must be
            ' sized at least as large, and a period above the limit is skipped without error.
            If vlngPayWm <= CInt(mdblMonthlySSP.Count) Then

                ' Each statutory pay type is added in full to both its Co and its Re array. Any
                ' difference between the two comes from how the arrays are read later, not from
                ' here.
                mdblMonthlySSP(vlngPayWm) = mdblMonthlySSP(vlngPayWm) + .Fields("dblSSP").Value
                mdblMonthlySMPCo(vlngPayWm) = mdblMonthlySMPCo(vlngPayWm) + .Fields("dblSMP").Value
                mdblMonthlySAPCo(vlngPayWm) = mdblMonthlySAPCo(vlngPayWm) + .Fields("dblSAP").Value
                mdblMonthlyOSPPCo(vlngPayWm) = mdblMonthlyOSPPCo(vlngPayWm) + .Fields("dblOSPP").Value
                mdblMonthlySHPLCo(vlngPayWm) = mdblMonthlySHPLCo(vlngPayWm) + .Fields("dblSharedPL").Value
                mdblMonthlySMPRe(vlngPayWm) = mdblMonthlySMPRe(vlngPayWm) + .Fields("dblSMP").Value
                mdblMonthlySAPRe(vlngPayWm) = mdblMonthlySAPRe(vlngPayWm) + .Fields("dblSAP").Value
                mdblMonthlyOSPPRe(vlngPayWm) = mdblMonthlyOSPPRe(vlngPayWm) + .Fields("dblOSPP").Value
                mdblMonthlySHPLRe(vlngPayWm) = mdblMonthlySHPLRe(vlngPayWm) + .Fields("dblSharedPL").Value
                ' The combined total adds SPP, SAP, SMP and shared parental pay. SSP and OSPP are
                ' left out, so for example SPP 100, SAP 0, SMP 150 and shared parental 0 give 250.
                mdblMonthlySMPSAPSPPRe(vlngPayWm) = mdblMonthlySMPSAPSPPRe(vlngPayWm) + .Fields("dblSPP").Value + .Fields("dblSAP").Value + .Fields("dblSMP").Value + .Fields("dblSharedPL").Value
                mdblMonthlySMPSAPSPPCo(vlngPayWm) = mdblMonthlySMPSAPSPPCo(vlngPayWm) + .Fields("dblSPP").Value + .Fields("dblSAP").Value + .Fields("dblSMP").Value + .Fields("dblSharedPL").Value

            End If
        End With

        Exit Function

PopulateMonthlyStatPay_Error:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.PopulateMonthlyStatPay"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Adds one pay record's tax, tax credits, student loan, NI and rebate amounts to the period
    ''' arrays at index vlngPayWm.
    ''' </summary>
    Private Function PopulateMonthlyArray(ByVal vrstReportData As ADODB.Recordset, ByVal vlngPayWm As Integer) As Boolean
        On Error GoTo PopulateMonthlyArray_Error
        Dim lblnNewArray As Boolean = False
        Dim lsngGrsNI As Double
        Dim lsngNIERReb As Double

        With vrstReportData
            ' Only the size of the income tax array is checked. All other monthly arrays must be
            ' sized at least as large, and a period above the limit adds nothing.
            If vlngPayWm <= CInt(mdblMonthlyIncTx.Count) Then
                'monthly tax incode
                If .Fields("blnForiegnTaxDeduction").Value = True Then
                    mdblMonthlyIncTx(vlngPayWm) = mdblMonthlyIncTx(vlngPayWm) + .Fields("dblUKlessForiegnTaxDeduction").Value
                Else
                    mdblMonthlyIncTx(vlngPayWm) = mdblMonthlyIncTx(vlngPayWm) + .Fields("dblTax").Value
                End If
                'monthly tax tax credits
                mdblMonthlyTaxCR(vlngPayWm) = mdblMonthlyTaxCR(vlngPayWm) + .Fields("ExprdblTaxCredits").Value
                'monthly tax student loan
                mdblMonthlyStudl(vlngPayWm) = mdblMonthlyStudl(vlngPayWm) + .Fields("dblSLoanDedn").Value
                'gross ni
                lsngGrsNI = .Fields("dblNIEE").Value + .Fields("dblNIER").Value - .Fields("dblNIEeRefund").Value - .Fields("dblNIErRefund").Value
                ' Same gross NI rule as the weekly series. For example, 50 + 60 - 5 - 0 gives 105
                ' added for the period.
                mdblMonthlyGrsNI(vlngPayWm) = mdblMonthlyGrsNI(vlngPayWm) + lsngGrsNI
                'ni er
                mdblMonthlyNIER(vlngPayWm) = mdblMonthlyNIER(vlngPayWm) + .Fields("dblNIER").Value
                'ni reb
                lsngNIERReb = .Fields("dblNIEeRebate").Value + .Fields("dblNIErRebate").Value
                mdblMonthlyNIReb(vlngPayWm) = mdblMonthlyNIReb(vlngPayWm) + lsngNIERReb
                'er ni reb
                mdblMonthlyNIERReb(vlngPayWm) = mdblMonthlyNIERReb(vlngPayWm) + .Fields("dblNIErRebate").Value
                'ni deduction total
                mdblMonthlyNIDedTotal(vlngPayWm) = mdblMonthlyNIDedTotal(vlngPayWm) + lsngNIERReb
            End If
        End With

        Exit Function

PopulateMonthlyArray_Error:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.PopulateMonthlyArray"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
