' Builds a pay-run addition or deduction line from an employee's standing addition/deduction
' record, filling the caller's object in place. It reads the addition/deduction definition by its
' key through gobjVELRERIX and uses that definition's Var, OptionalRate, Multiplier and ledger
' code to work out rate, hours and amount. It also reads the current employee's pay rate from
' gobjGlobalData, so that employee must be set before the call.
#Region " Imports "


Imports VELRERIX.clsQTACBL
Imports System.Data.SqlClient

Imports System.Security.Principal

#End Region

#Region " Code "

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Constants "

#End Region

#Region " Private Functions "

    Private Function CopyEmpAdditionToPayAddition(ByRef robjPayAddition As VELRERIX.clsPayAdditionDeduction, ByVal vobjEmployeeAddition As VELRERIX.clsEmployeeAdditionDeduction, ByRef rstrMsg As String) As Boolean

        ' Any runtime error jumps to the handler at the end and is raised again, so a failure
        ' reaches the caller as an error rather than as a False result.
        On Error GoTo CopyEmpAdditionToPayAddition_Error

        ' Provisional result, replaced below by whether the definition lookup found a record.
        CopyEmpAdditionToPayAddition = True

        With robjPayAddition

            ' Both keys are set to -1, the same no-value marker tested for on FKGeneralLedger, so
            ' the line carries no record key or pay link yet.
            .PKPayAdditionDeduction = -1

            .FKPay = -1
            .FKAdditionDeduction = vobjEmployeeAddition.FKAdditionDeduction
            .FKBankAccount = vobjEmployeeAddition.FKBankAccount
            .FKLUPaymentMethod = vobjEmployeeAddition.FKLUPaymentMethod

            Dim objAddition As New VELRERIX.clsAdditionDeductions
            Dim blnRecordFound As Boolean

            ' Fills objAddition with the definition for this key; its first item supplies every
            ' definition value read from here on.
            blnRecordFound = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", _
                                                              .FKAdditionDeduction, _
                                                              objAddition)
            ' The rest of the copy still runs after this, so a False result comes back with the
            ' object filled as far as the steps below reach.
            CopyEmpAdditionToPayAddition = blnRecordFound

            .Hours = vobjEmployeeAddition.Hours
            ' For hourly items Value holds a number of hours; otherwise it is a flat amount (see
            ' the Else branch).
            If .Hours Then
                .NumberOfHours = vobjEmployeeAddition.Value

                If objAddition.Item(1).Var And vobjEmployeeAddition.Rate <> 0.0# Then
                    If objAddition.Item(1).OptionalRate = 0.0# And vobjEmployeeAddition.Rate = 0.0# Then
                        .Rate = FormatString(FormatString(gobjGlobalData.CurrentEmployee.PayRate, "###################0.0000") * objAddition.Item(1).Multiplier, "###################0.0000")
                        .OriginalRateForVar = FormatString(gobjGlobalData.CurrentEmployee.PayRate, "###################0.0000")
                    Else
                        ' Worked example: employee rate 12.5 and multiplier 1.5 give 12.5000 × 1.5
                        ' = 18.7500 as Rate, with 12.5000 kept as OriginalRateForVar; a multiplier
                        ' of zero or less leaves the employee rate unscaled.
                        If objAddition.Item(1).Multiplier > 0.0# Then
                            .Rate = FormatString(FormatString(vobjEmployeeAddition.Rate, "###################0.0000") * objAddition.Item(1).Multiplier, "###################0.0000")
                            .OriginalRateForVar = FormatString(vobjEmployeeAddition.Rate, "###################0.0000")
                        Else
                            .Rate = FormatString(vobjEmployeeAddition.Rate, "###################0.0000")
                            .OriginalRateForVar = FormatString(vobjEmployeeAddition.Rate, "###################0.0000")
                        End If
                    End If
                Else
                    ' Without a usable employee rate on a Var item, a positive optional rate on
                    ' the definition wins over the employee's pay rate; OriginalRateForVar is set
                    ' only for Var definitions.
                    If objAddition.Item(1).OptionalRate > 0.0# Then
                        .Rate = FormatString(FormatString(objAddition.Item(1).OptionalRate, "###################0.0000") * objAddition.Item(1).Multiplier, "###################0.0000")
                        If objAddition.Item(1).Var = True Then
                            .OriginalRateForVar = FormatString(objAddition.Item(1).OptionalRate, "###################0.0000")
                        End If
                    Else
                        ' Falls back to the current employee's pay rate from gobjGlobalData scaled
                        ' by the multiplier, e.g. pay rate 10 and multiplier 2 give 20.0000.
                        .Rate = FormatString(FormatString(gobjGlobalData.CurrentEmployee.PayRate, "###################0.0000") * objAddition.Item(1).Multiplier, "###################0.0000")
                        If objAddition.Item(1).Var = True Then
                            .OriginalRateForVar = FormatString(gobjGlobalData.CurrentEmployee.PayRate, "###################0.0000")
                        End If
                    End If
                End If

                .Amount = FormatString(.Rate * .NumberOfHours, mstr_CURRENCY_FORMAT)

                ' This assignment replaces the one above; the rate is rounded to four places
                ' before being multiplied, e.g. 18.7500 × 8 hours gives 150 in currency format.
                .Amount = Format((Format(.Rate, "###################0.0000") * .NumberOfHours), mstr_CURRENCY_FORMAT)


            Else
                ' Non-hourly items have no hours or rate; the stored Value is taken as the amount
                ' unchanged.
                .NumberOfHours = 0.0#
                .Rate = 0.0#
                .Amount = vobjEmployeeAddition.Value
            End If

            ' A grossed-up amount is never copied from the employee record; each line starts at
            ' zero.
            .GrossedUpAmount = 0.0#

            .BFLoanAmount = vobjEmployeeAddition.BFLoanAmount
            ' Only the deduction is put through the currency format; the brought-forward loan
            ' amount is copied as it stands.
            .BFLoanDeduction = FormatString(vobjEmployeeAddition.BFLoanDeduction, mstr_CURRENCY_FORMAT)

            '---------------------------------------------------------------------------------
            ' Add field CISDedn
            '---------------------------------------------------------------------------------
            .CISDedn = vobjEmployeeAddition.CISDedn
            '---------------------------------------------------------------------------------

            '---------------------------------------------------------------------------------
            ' Add Pay and Bill fields to clsEmployeeAdditionDeduction
            '---------------------------------------------------------------------------------
            .FKCustomer = vobjEmployeeAddition.FKCustomer
            .FKBillingRate = vobjEmployeeAddition.FKBillingRate
            .PayandBillRef = vobjEmployeeAddition.PayandBillRef
            '---------------------------------------------------------------------------------

            '---------------------------------------------------------------------------------
            ' Add Umbrella Expenses
            '---------------------------------------------------------------------------------
            .UmbrellaExp = vobjEmployeeAddition.UmbrellaExp
            '---------------------------------------------------------------------------------

            '---------------------------------------------------------------------------------
            ' User defined G/L Codes
            '---------------------------------------------------------------------------------
            If vobjEmployeeAddition.FKGeneralLedger = -1 Then
                .FKGeneralLedger = objAddition.Item(1).FKGeneralLedger
            Else
                .FKGeneralLedger = vobjEmployeeAddition.FKGeneralLedger
            End If
            '---------------------------------------------------------------------------------

            '---------------------------------------------------------------------------------
            ' Analysis Codes
            '---------------------------------------------------------------------------------
            .FKDepartment = vobjEmployeeAddition.FKDepartment
            '---------------------------------------------------------------------------------

        End With

        Exit Function

CopyEmpAdditionToPayAddition_Error:

        With Err()
            ' Errors whose source is NORSAVEL (any letter case) are relabelled with this method's
            ' name before being raised again; other sources are passed on unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.CopyEmpAdditionToPayAddition"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

End Class

#End Region
