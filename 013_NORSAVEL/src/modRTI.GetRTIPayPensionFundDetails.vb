' Sums one employee's pension contributions into a "paid" and a "not paid" total, each for one pay
' and year-to-date. It loads every pay for the employee, skips pays with status 4, and loads each
' pay's pension-fund rows along with each row's fund and scheme type. It then adds MPEE plus
' EmpAVCValue to one bucket. The year-to-date total always receives the amount, but the single-pay
' total receives it only for vlngPKPay. The Finally block copies the four totals to the ByRef
' parameters, so callers receive whatever was summed even when an error cut the work short.
Imports VELRERIX
Imports BRASAVEL
Imports DORVAVO

Partial Module modRTI

    ''' <summary>
    ''' Totals one employee's pension contributions, net-pay-arrangement ("paid") and other ("not
    ''' paid"), for pay vlngPKPay and across every pay the query returns. Returns False when a
    ''' pay's fund rows cannot be read or an error occurs while summing.
    ''' </summary>
    Public Function GetRTIPayPensionFundDetails(vobjEmployee As VELRERIX.clsEmployee, ByVal vlngPKPay As Integer, ByRef rdblEmpeePenContribnsPaid As Double,
                                                ByRef rdblEmpeePenContribnsNotPaid As Double, ByRef rdblEmpeePenContribnsPaidYTD As Double, ByRef rdblEmpeePenContribnsNotPaidYTD As Double) As Boolean

        ' Set True at the start of the Try. It becomes False only when a pay's fund rows cannot be
        ' read or an exception is caught; a failed pay read does not stop the remaining pays being
        ' summed.
        Dim mblnOK As Boolean
        Dim mobjLUPensionSchemeTypes As clsLUPensionSchemeTypes
        Dim mobjPayPensionFunds As clsPayPensionFunds
        Dim mobjPays As clsPays
        Dim mobjPensionFunds As clsPensionFunds

        Dim mdblEmpeePenContribnsPaid As Double = 0
        Dim mdblEmpeePenContribnsNotPaid As Double = 0
        Dim mdblEmpeePenContribnsPaidYTD As Double = 0
        Dim mdblEmpeePenContribnsNotPaidYTD As Double = 0

        Dim mobjLUPensionSchemeType As VELRERIX.clsLUPensionSchemeType
        Dim mobjPay As VELRERIX.clsPay
        Dim mobjPayPensionFund As VELRERIX.clsPayPensionFund
        Dim mobjPensionFund As VELRERIX.clsPensionFund

        ' Set only in the default auto-enrolment branch. After the loop they decide whether
        ' AlreadyPaidEEPension is added to each year-to-date bucket.
        Dim mblnHasEMP As Boolean = False
        Dim mblnHasNonEMP As Boolean = False

        Try
            mblnOK = True

            mobjPays = New clsPays
            ' If the pay query fails, nothing is summed, mblnOK stays True and all four outputs
            ' come back as zero.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Pay", "Employee", vobjEmployee.PKEmployee, mobjPays, "") Then

                For Each mobjPay In mobjPays.CollectionObj

                    ' Pays with status 4 contribute to neither the single-pay nor the year-to-date
                    ' totals.
                    If Not mobjPay.PayStatus = 4 Then

                        mobjPayPensionFunds = New clsPayPensionFunds
                        ' A failed read marks the result False, but the loop still moves on to the
                        ' employee's next pay.
                        If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", mobjPay.PKPay, mobjPayPensionFunds, "") Then

                            For Each mobjPayPensionFund In mobjPayPensionFunds.CollectionObj

                                mobjPensionFunds = New clsPensionFunds
                                ' If the fund or scheme type lookup fails, the row is skipped
                                ' without affecting mblnOK. Item(1) takes the first element of
                                ' each result.
                                If gobjVELRERIX.TorteTecSelectEntity("PensionFund", mobjPayPensionFund.FKPensionFund, mobjPensionFunds) Then

                                    mobjPensionFund = mobjPensionFunds.Item(1)

                                    mobjLUPensionSchemeTypes = New clsLUPensionSchemeTypes
                                    If gobjVELRERIX.TorteTecSelectEntity("LUPensionSchemeType", mobjPayPensionFund.FKLUPensionSchemeType, mobjLUPensionSchemeTypes) Then

                                        mobjLUPensionSchemeType = mobjLUPensionSchemeTypes.Item(1)

                                        ' Default auto-enrolment funds are bucketed by their
                                        ' NetPayArrangement flag. All other funds are bucketed by
                                        ' the first letter of the scheme type description.
                                        If mobjPensionFund.DefaultAEPension Then

                                            'member of the default AE pension fund

                                            If mobjPensionFund.NetPayArrangement Then

                                                'Net pay arrangement: member concerned is the employee

                                                'only record pension info for the relevant pay run
                                                If mobjPayPensionFund.FKPay = vlngPKPay Then
                                                    ' For example, MPEE 50 and EmpAVCValue 10 on pay
                                                    ' vlngPKPay add 60 here and 60 to the year-to-date
                                                    ' total. On any other pay, only the year-to-date
                                                    ' total gets the 60.
                                                    mdblEmpeePenContribnsPaid = mdblEmpeePenContribnsPaid + mobjPayPensionFund.MPEE +
                                                        mobjPayPensionFund.EmpAVCValue
                                                End If

                                                'for YTD
                                                mdblEmpeePenContribnsPaidYTD = mdblEmpeePenContribnsPaidYTD + mobjPayPensionFund.MPEE +
                                                    mobjPayPensionFund.EmpAVCValue

                                                mblnHasEMP = True

                                            Else

                                                'NOT net pay arrangement: member concerned is the EE

                                                'only record pension info for the relevant pay run
                                                If mobjPayPensionFund.FKPay = vlngPKPay Then
                                                    mdblEmpeePenContribnsNotPaid = mdblEmpeePenContribnsNotPaid + mobjPayPensionFund.MPEE +
                                                        mobjPayPensionFund.EmpAVCValue
                                                End If

                                                'for YTD
                                                mdblEmpeePenContribnsNotPaidYTD = mdblEmpeePenContribnsNotPaidYTD + mobjPayPensionFund.MPEE +
                                                    mobjPayPensionFund.EmpAVCValue

                                                mblnHasNonEMP = True

                                            End If

                                        Else

                                            'member of the pension fund, but not auto-enrolment
                                            '========================================================

                                            If "ABF".Contains(mobjLUPensionSchemeType.Description.Substring(0, 1)) Then

                                                'EMP

                                                'only record pension info for the relevant pay run
                                                If mobjPayPensionFund.FKPay = vlngPKPay Then
                                                    mdblEmpeePenContribnsPaid = mdblEmpeePenContribnsPaid + mobjPayPensionFund.MPEE +
                                                        mobjPayPensionFund.EmpAVCValue
                                                End If

                                                'for YTD
                                                mdblEmpeePenContribnsPaidYTD = mdblEmpeePenContribnsPaidYTD + mobjPayPensionFund.MPEE +
                                                    mobjPayPensionFund.EmpAVCValue


                                            ElseIf "GHI".Contains(mobjLUPensionSchemeType.Description.Substring(0, 1)) Then

                                                'nonEMP

                                                'only record pension info for the relevant pay run
                                                If mobjPayPensionFund.FKPay = vlngPKPay Then
                                                    mdblEmpeePenContribnsNotPaid = mdblEmpeePenContribnsNotPaid + mobjPayPensionFund.MPEE +
                                                        mobjPayPensionFund.EmpAVCValue
                                                End If

                                                'for YTD
                                                mdblEmpeePenContribnsNotPaidYTD = mdblEmpeePenContribnsNotPaidYTD + mobjPayPensionFund.MPEE +
                                                    mobjPayPensionFund.EmpAVCValue

                                            End If

                                        End If

                                    End If

                                End If

                            Next

                        Else
                            mblnOK = False
                        End If

                    End If

                Next

            End If

            ' The employee's AlreadyPaidEEPension is added once to each flagged bucket. With 100
            ' already paid and both flags set, each year-to-date total gains 100.
            If mblnHasEMP Then
                mdblEmpeePenContribnsPaidYTD += vobjEmployee.AlreadyPaidEEPension
            End If

            If mblnHasNonEMP Then
                mdblEmpeePenContribnsNotPaidYTD += vobjEmployee.AlreadyPaidEEPension
            End If

            ' Jumps past End Try; the Finally block still runs before control reaches the label.
            GoTo Exit_Function

        Catch ex As Exception

            mblnOK = False

            ' Err carries the caught exception's details. A Source equal to NORSAVEL in any case
            ' is renamed to this module and method before the message is shown.
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If
                DisplayErrorMessage(Err)
            End With

        Finally
            mobjPayPensionFunds = Nothing
            mobjPensionFunds = Nothing

            ' Runs on both the normal and the error path, so partial sums reach the caller
            ' alongside a False result.
            rdblEmpeePenContribnsPaid = mdblEmpeePenContribnsPaid
            rdblEmpeePenContribnsNotPaid = mdblEmpeePenContribnsNotPaid
            rdblEmpeePenContribnsPaidYTD = mdblEmpeePenContribnsPaidYTD
            rdblEmpeePenContribnsNotPaidYTD = mdblEmpeePenContribnsNotPaidYTD

            ' Assigning to the function name sets the return value, which the empty label after
            ' End Try leaves unchanged.
            GetRTIPayPensionFundDetails = mblnOK

        End Try

Exit_Function:


    End Function

End Module
