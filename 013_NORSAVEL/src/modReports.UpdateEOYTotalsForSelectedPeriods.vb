' Writes per-month end-of-year total rows for a company through gobjVELRERIX and works out the
' HMRC amounts that the reports use. Each update function loads every EOYTotal row for the company
' with TorteTecSelectEntityByFK. It picks rows by MonthNumber, rounds values to two decimals
' through Format, and saves each changed row with TorteTecUpdateEntity. The selected-period
' functions read the range from the shared gObjReportValues, so TaxPeriodStart and TaxPeriodEnd
' must be set before they run. SetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns changes a row
' before it is saved, so its copy is stored. ClearThisPeriodStatutoryTotals zeroes the ten
' statutory figures that UpdateEOYTotalsStatutory writes onto one month's row.
#Region "Imports"

Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports VELRERIX
Imports BRASAVEL
Imports BELDAVO
Imports NorteTor
Imports QuataFen.clsPortal

#End Region

Partial Module modReports

#Region "Declarations"

#Region "Constants"

#End Region 'Constants

#Region "variables"

#End Region '"variables"

#End Region

#Region "public functions"

#Region "Statutory Pay"

    ''' <summary>
    ''' Sets the end month's row to this period's totals and zeroes the earlier months of the
    ''' selected range. It then returns, through the ByRef arguments, the summed calculated returns,
    ''' the summed payments and the amount still due.
    ''' </summary>
    Private Function UpdateEOYTotalsForSelectedPeriodsx(ByVal vlngPKCompany As Long, ByVal vdblTotalTaxandNIDuethisPeriod As Double, ByVal vdblSubContractorTax As Double, ByVal vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns As Boolean, ByRef rdblHMRCTotalDue As Double, ByRef rdblAlreadyPaid As Double, ByRef rdblNowDue As Double) As Boolean
        Dim mblnReturnValue As Boolean
        Dim mobjEOYTotals As New clsEoytotals
        Dim mobjEOYTotal As New VELRERIX.clsEOYTotal

        mblnReturnValue = True
        Try
            ' Only rdblHMRCTotalDue is reset here. rdblAlreadyPaid is added onto as it arrives, so
            ' the caller should pass it in as zero.
            rdblHMRCTotalDue = 0

            ' CInt raises an overflow for a key outside the Integer range, and the Catch then
            ' reports it and returns False. If the select returns False, no row is touched and the
            ' due total stays zero.
            If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", CInt(vlngPKCompany), mobjEOYTotals, "") = True Then
                For Each mobjEOYTotal In mobjEOYTotals.CollectionObj
                    ' With TaxPeriodStart 4 and TaxPeriodEnd 6, month 6 takes this period's totals
                    ' and months 4 and 5 are zeroed. Rows for other months are not saved.
                    If mobjEOYTotal.MonthNumber = gObjReportValues.TaxPeriodEnd Then
                        ' Format returns a string rounded to two decimals, which is converted back
                        ' on assignment. For example, 123.456 becomes "123.46" and then 123.46.
                        mobjEOYTotal.CalculatedIRReturns = Format(vdblTotalTaxandNIDuethisPeriod, "0.00")
                        mobjEOYTotal.SubContractorPayments = Format(vdblSubContractorTax, "0.00")
                        ' Called after CalculatedIRReturns is set, so any copy into IRPayments
                        ' uses this period's figure. It also runs before the update, so the copy
                        ' is saved with the row.
                        Call SetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns(vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns, mobjEOYTotal)

                        If gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", mobjEOYTotal) = False Then
                            Call DisplayWarningMessage("Failed to Update EOYTotals")
                            mblnReturnValue = False
                        End If
                    ElseIf mobjEOYTotal.MonthNumber < gObjReportValues.TaxPeriodEnd And mobjEOYTotal.MonthNumber >= gObjReportValues.TaxPeriodStart Then
                        ' Zeroing the earlier months leaves the whole range's figure on the end
                        ' month alone. Because CalculatedIRReturns is now zero, the helper's
                        ' greater-than-zero test cannot copy anything into IRPayments.
                        mobjEOYTotal.CalculatedIRReturns = Format(0, "0.00")
                        mobjEOYTotal.SubContractorPayments = Format(0, "0.00")
                        Call SetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns(vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns, mobjEOYTotal)
                        If gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", mobjEOYTotal) = False Then
                            Call DisplayWarningMessage("Failed to Update EOYTotals")
                            mblnReturnValue = False
                        Else


                        End If
                    End If
                    ' Runs for every loaded row of the company, including months outside the
                    ' selected range. Rows updated above contribute their new values.
                    rdblHMRCTotalDue = rdblHMRCTotalDue + mobjEOYTotal.CalculatedIRReturns
                    rdblAlreadyPaid = rdblAlreadyPaid + mobjEOYTotal.IRPayments
                Next
            End If
            ' Rounds both sums to two decimals before they are compared and subtracted, so small
            ' residue from the repeated additions does not affect the result.
            rdblHMRCTotalDue = Format(rdblHMRCTotalDue, "0.00")
            rdblAlreadyPaid = Format(rdblAlreadyPaid, "0.00")
            ' When copying is requested and nothing is recorded as paid, the whole amount counts
            ' as paid: due 500 and paid 0 give paid 500 and now due 0. Otherwise due 500 and paid
            ' 300 give now due 200, and a paid amount above the due amount gives a negative
            ' result.
            If vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns = True And rdblAlreadyPaid = 0 And rdblHMRCTotalDue > 0 Then
                rdblAlreadyPaid = rdblHMRCTotalDue
                rdblNowDue = 0
            Else
                rdblNowDue = rdblHMRCTotalDue - rdblAlreadyPaid
            End If
        Catch mobjException As Exception
            MsgBox("UpdateEOYTotalsForSelectedPeriods " & mobjException.Message)
            mblnReturnValue = False
        Finally
            UpdateEOYTotalsForSelectedPeriodsx = mblnReturnValue
        End Try

    End Function

    ''' <summary>
    ''' Writes the same rows as UpdateEOYTotalsForSelectedPeriodsx but returns no totals. Here the
    ''' payment helper runs only for the end month's row.
    ''' </summary>
    Private Function UpdateEOYTotalsForSelectedPeriods(ByVal vlngPKCompany As Long, ByVal vdblTotalTaxandNIDuethisPeriod As Double, ByVal vdblSubContractorTax As Double, ByVal vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns As Boolean) As Boolean
        Dim mblnReturnValue As Boolean
        Dim mobjEOYTotals As New clsEoytotals
        Dim mobjEOYTotal As New VELRERIX.clsEOYTotal

        mblnReturnValue = True
        Try


            If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", CInt(vlngPKCompany), mobjEOYTotals, "") = True Then
                For Each mobjEOYTotal In mobjEOYTotals.CollectionObj
                    If mobjEOYTotal.MonthNumber = gObjReportValues.TaxPeriodEnd Then
                        mobjEOYTotal.CalculatedIRReturns = Format(vdblTotalTaxandNIDuethisPeriod, "0.00")
                        mobjEOYTotal.SubContractorPayments = Format(vdblSubContractorTax, "0.00")
                        Call SetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns(vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns, mobjEOYTotal)
                        If gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", mobjEOYTotal) = False Then
                            Call DisplayWarningMessage("Failed to Update EOYTotals")
                            mblnReturnValue = False
                        End If
                    ElseIf mobjEOYTotal.MonthNumber < gObjReportValues.TaxPeriodEnd And mobjEOYTotal.MonthNumber >= gObjReportValues.TaxPeriodStart Then
                        mobjEOYTotal.CalculatedIRReturns = Format(0, "0.00")
                        mobjEOYTotal.SubContractorPayments = Format(0, "0.00")
                        gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", mobjEOYTotal)
                        If gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", mobjEOYTotal) = False Then
                            Call DisplayWarningMessage("Failed to Update EOYTotals")
                            mblnReturnValue = False
                        End If
                    End If
                Next
            End If
        Catch mobjException As Exception
            MsgBox("UpdateEOYTotalsForSelectedPeriods " & mobjException.Message)
            mblnReturnValue = False
        Finally
            UpdateEOYTotalsForSelectedPeriods = mblnReturnValue
        End Try

    End Function

    ''' <summary>
    ''' Writes the same rows as UpdateEOYTotalsForSelectedPeriods but never calls the payment
    ''' helper, so IRPayments keeps its loaded value.
    ''' </summary>
    Private Function UpdateEOYTotalsForSelectedPeriodsOriginal(ByVal vlngPKCompany As Long, ByVal vdblTotalTaxandNIDuethisPeriod As Double, ByVal vdblSubContractorTax As Double) As Boolean
        Dim mblnReturnValue As Boolean
        Dim mobjEOYTotals As New clsEoytotals
        Dim mobjEOYTotal As New VELRERIX.clsEOYTotal

        mblnReturnValue = True
        Try

            If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", CInt(vlngPKCompany), mobjEOYTotals, "") = True Then
                For Each mobjEOYTotal In mobjEOYTotals.CollectionObj
                    If mobjEOYTotal.MonthNumber = gObjReportValues.TaxPeriodEnd Then
                        mobjEOYTotal.CalculatedIRReturns = Format(vdblTotalTaxandNIDuethisPeriod, "0.00")
                        mobjEOYTotal.SubContractorPayments = Format(vdblSubContractorTax, "0.00")
                        If gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", mobjEOYTotal) = False Then
                            Call DisplayWarningMessage("Failed to Update EOYTotals")
                            mblnReturnValue = False
                        End If
                    ElseIf mobjEOYTotal.MonthNumber < gObjReportValues.TaxPeriodEnd And mobjEOYTotal.MonthNumber >= gObjReportValues.TaxPeriodStart Then
                        mobjEOYTotal.CalculatedIRReturns = Format(0, "0.00")
                        mobjEOYTotal.SubContractorPayments = Format(0, "0.00")
                        gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", mobjEOYTotal)
                        If gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", mobjEOYTotal) = False Then
                            Call DisplayWarningMessage("Failed to Update EOYTotals")
                            mblnReturnValue = False
                        End If
                    End If
                Next
            End If
        Catch mobjException As Exception
            MsgBox("UpdateEOYTotalsForSelectedPeriods " & mobjException.Message)
        Finally
            UpdateEOYTotalsForSelectedPeriodsOriginal = mblnReturnValue
        End Try

    End Function

    ''' <summary>
    ''' Copies CalculatedIRReturns into IRPayments only when copying is requested, no payment is
    ''' recorded and the calculated amount is positive. For example, 0 paid with 812.40 calculated
    ''' gives 812.40 paid, while an existing payment of 100 is kept. It changes the object only and
    ''' always returns True; the caller saves the row.
    ''' </summary>
    Private Function SetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns(ByVal vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns As Boolean, ByRef robjEOYTotal As VELRERIX.clsEOYTotal) As Boolean
        Dim mblnReturnValue As Boolean

        mblnReturnValue = True
        Try
            If vblnSetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns Then
                If robjEOYTotal.IRPayments = 0 And robjEOYTotal.CalculatedIRReturns > 0 Then
                    robjEOYTotal.IRPayments = robjEOYTotal.CalculatedIRReturns
                End If
            End If
        Catch mobjException As Exception
            MsgBox("SetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns " & mobjException.Message)
        Finally
            SetPaymentsMadeToHMRCEqualToHMRCCalculatedReturns = mblnReturnValue
        End Try

    End Function

    ''' <summary>
    ''' Returns "Yes" to flag a row for manual checking, or an empty string otherwise. A row with
    ''' nothing paid and nothing withheld is never flagged.
    ''' </summary>
    Private Function HMRCExportRowRequiresManualInvestigation(ByVal vdblHMRCTotaldue As Double, ByVal vdblAlreadyPaid As Double, ByVal vdblWithheldOverpayments As Double) As String
        Dim mstrReturnValue As String

        mstrReturnValue = ""
        Try
            If vdblAlreadyPaid > 0 Or vdblWithheldOverpayments <> 0 Then


                ' Both amounts are compared as strings in mstr_CURRENCY_FORMAT, so differences the
                ' format hides do not count. Due 250 and paid 250 leave the result empty, while
                ' due 250 and paid 200 give "Yes".
                If Format(vdblHMRCTotaldue, mstr_CURRENCY_FORMAT) <> Format(vdblAlreadyPaid, mstr_CURRENCY_FORMAT) Then
                    mstrReturnValue = "Yes"
                End If

                ' Any non-zero withheld overpayment, positive or negative, flags the row whatever
                ' the paid amount is.
                If vdblWithheldOverpayments <> 0 Then

                    mstrReturnValue = "Yes"
                End If
            End If

        Catch mobjException As Exception
            MsgBox("HMRCExportRowRequiresManualInvestigation " & mobjException.Message)
        Finally
            HMRCExportRowRequiresManualInvestigation = mstrReturnValue
        End Try

    End Function

    ''' <summary>
    ''' Resets the ten ByRef statutory totals to zero in place, ready to be filled for a new period,
    ''' and always returns True.
    ''' </summary>
    Private Function ClearThisPeriodStatutoryTotals(ByRef rdblSMPRecovery As Double, ByRef rdblSMPNICOMP As Double, ByRef rdblOSPPRecoveryThisPeriod As Double, ByRef rdblOSPPNICompThisPeriod As Double, ByRef rdblASPPRecoveryThisPeriod As Double, ByRef rdblASPPNICompThisPeriod As Double, ByRef rdblSHPPRecoveryThisPeriod As Double, ByRef rdblSHPPNICompThisPeriod As Double, ByRef rdblSAPRecoveryThisPeriod As Double, ByRef rdblSAPNICompThisPeriod As Double) As Boolean
        Dim mblnReturnValue As Boolean

        mblnReturnValue = True
        Try
            rdblSMPRecovery = 0
            rdblSMPNICOMP = 0
            rdblOSPPRecoveryThisPeriod = 0
            rdblOSPPNICompThisPeriod = 0
            rdblASPPRecoveryThisPeriod = 0
            rdblASPPNICompThisPeriod = 0
            rdblSHPPRecoveryThisPeriod = 0
            rdblSHPPNICompThisPeriod = 0
            rdblSAPNICompThisPeriod = 0
            rdblSAPRecoveryThisPeriod = 0
        Catch mobjException As Exception
            MsgBox("ClearThisPeriodStatutoryTotals " & mobjException.Message)
        Finally
            ClearThisPeriodStatutoryTotals = mblnReturnValue
        End Try

    End Function

    ''' <summary>
    ''' Writes the ten statutory figures, each rounded to two decimals, onto the company's row whose
    ''' MonthNumber equals vlngMonthNumber.
    ''' </summary>
    Private Function UpdateEOYTotalsStatutory(ByVal vlngPKCompany As Long, ByVal vlngMonthNumber As Long, ByVal vdblSMPRecovery As Double, ByVal vdblSMPNICOMP As Double, ByVal vdblOSPPRecoveryThisPeriod As Double, ByVal vdblOSPPNICompThisPeriod As Double, ByVal vdblASPPRecoveryThisPeriod As Double, ByVal vdblASPPNICompThisPeriod As Double, ByVal vdblSHPPRecoveryThisPeriod As Double, ByVal vdblSHPPNICompThisPeriod As Double, ByVal vdblSAPRecoveryThisPeriod As Double, ByVal vdblSAPNICompThisPeriod As Double) As Boolean
        Dim mblnReturnValue As Boolean
        Dim mobjEOYTotals As New clsEoytotals
        Dim mobjEOYTotal As New VELRERIX.clsEOYTotal

        mblnReturnValue = True
        Try

            If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", CInt(vlngPKCompany), mobjEOYTotals, "") = True Then
                For Each mobjEOYTotal In mobjEOYTotals.CollectionObj
                    If mobjEOYTotal.MonthNumber = vlngMonthNumber Then



                        ' Each Format call rounds to two decimals before the numeric property
                        ' takes the value back, matching the rounding used for the other EOYTotal
                        ' figures.
                        mobjEOYTotal.SMPRecovery = Format(vdblSMPRecovery, "0.00")
                        mobjEOYTotal.SMPNIComp = Format(vdblSMPNICOMP, "0.00")
                        mobjEOYTotal.OSPPRecovery = Format(vdblOSPPRecoveryThisPeriod, "0.00")
                        mobjEOYTotal.OSPPCompensation = Format(vdblOSPPNICompThisPeriod, "0.00")
                        mobjEOYTotal.ASPPRecovery = Format(vdblASPPRecoveryThisPeriod, "0.00")
                        mobjEOYTotal.ASPPCompensation = Format(vdblASPPNICompThisPeriod, "0.00")
                        mobjEOYTotal.ShPPRecovery = Format(vdblSHPPRecoveryThisPeriod, "0.00")
                        mobjEOYTotal.ShPPCompensation = Format(vdblSHPPNICompThisPeriod, "0.00")
                        mobjEOYTotal.SAPNIComp = Format(vdblSAPNICompThisPeriod, "0.00")
                        mobjEOYTotal.SAPRecovery = Format(vdblSAPRecoveryThisPeriod, "0.00")
                        If gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", mobjEOYTotal) = False Then
                            Call DisplayWarningMessage("Failed to Update EOYTotals")
                            mblnReturnValue = False
                        End If
                        ' Stops at the first matching row, so at most one row per month is
                        ' written. If no row matches, nothing is saved and the function still
                        ' returns True.
                        Exit For
                    End If
                Next
            End If
        Catch mobjException As Exception
            ' Errors, including a CInt overflow on the company key, are reported and turned into a
            ' False result.
            MsgBox("UpdateEOYTotalsStatutory " & mobjException.Message)
            mblnReturnValue = False
        Finally
            UpdateEOYTotalsStatutory = mblnReturnValue
        End Try

    End Function

#End Region

#End Region

End Module
