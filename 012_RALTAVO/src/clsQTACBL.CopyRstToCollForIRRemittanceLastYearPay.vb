' Copies the rows of ADODB recordsets into the program's typed collections, with one private
' function for each collection type. Each function rewinds the recordset, adds one item per row
' through the collection's Add, and copies each named column into the matching property. Database
' nulls are replaced by defaults: -1 for lng fields, an empty string for str fields and 0 for dbl
' fields, plus #1/1/1800# for dates and False for the flag in the last-year pay copy. The filled
' collection comes back through the ByRef argument, and the Boolean result only reports whether
' the recordset was found away from BOF. Errors other than a missing column are raised again,
' naming the method as their source.
Imports ADODB
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Builds a clsIRRemittanceExcludeCTs from rst with one item per row, in the recordset's order.
    ''' If rst is at BOF, as an empty recordset is, the function returns False and rcol receives a
    ''' new, empty collection rather than Nothing. rst is passed ByRef and its cursor is moved, so
    ''' after a full copy the caller's recordset is left at EOF.
    ''' </summary>
    Private Function CopyRstToCollForIRRemittanceExcludeCT(ByRef rst As ADODB.Recordset, ByRef rcol As clsIRRemittanceExcludeCTs) As Boolean
        'qtac0010 start
        On Error GoTo PROC_ERR
        Dim bOK As Boolean
        Dim retcol As New clsIRRemittanceExcludeCTs
        ' This first instance is only a placeholder, because the first Add replaces it with the
        ' item that the collection itself creates.
        Dim theRemitExcludeCT As New clsIRRemittanceExcludeCT

        With rst
            ' An empty recordset has BOF true, so this test separates "no rows" from "rows found".
            ' A non-empty recordset whose cursor was moved before its first record also fails the
            ' test and is treated as empty.
            If Not .BOF Then
                ' Rewinding means rows the caller has already passed over are still copied, so a
                ' caller that left the cursor at EOF still gets every row.
                .MoveFirst()
                Do While Not .EOF
                    ' Add with an empty key appends a fresh item and returns it, and every
                    ' property below is written on that returned object, which is already held by
                    ' retcol.
                    theRemitExcludeCT = retcol.Add("")
                    ' Nulls are traced like this: a row with lngFKCompany null and dblIncomeTax
                    ' 123.45 gives FKCompany = -1 and IncomeTax = 123.45. Because -1 marks a
                    ' missing key or count, code that reads Section, PayPeriod or SortOrder must
                    ' not take -1 as a real value.
                    If IsDBNull(.Fields("lngPKReportIRRemittance").Value) Then
                        theRemitExcludeCT.PKReportIRRemittance = -1
                    Else
                        ' The field's value is converted to the property's type on assignment, and
                        ' a value that cannot be converted raises an error that PROC_ERR passes on
                        ' to the caller.
                        theRemitExcludeCT.PKReportIRRemittance = .Fields("lngPKReportIRRemittance").Value
                    End If
                    If IsDBNull(.Fields("lngFKLUPayFrequency").Value) Then
                        theRemitExcludeCT.FKLUPayFrequency = -1
                    Else
                        theRemitExcludeCT.FKLUPayFrequency = .Fields("lngFKLUPayFrequency").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        theRemitExcludeCT.FKCompany = -1
                    Else
                        theRemitExcludeCT.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngFKLUTaxYear").Value) Then
                        theRemitExcludeCT.FKLUTaxYear = -1
                    Else
                        theRemitExcludeCT.FKLUTaxYear = .Fields("lngFKLUTaxYear").Value
                    End If
                    If IsDBNull(.Fields("lngSection").Value) Then
                        theRemitExcludeCT.Section = -1
                    Else
                        theRemitExcludeCT.Section = .Fields("lngSection").Value
                    End If
                    If IsDBNull(.Fields("lngPayPeriod").Value) Then
                        theRemitExcludeCT.PayPeriod = -1
                    Else
                        theRemitExcludeCT.PayPeriod = .Fields("lngPayPeriod").Value
                    End If
                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        theRemitExcludeCT.SortOrder = -1
                    Else
                        theRemitExcludeCT.SortOrder = .Fields("lngSortOrder").Value
                    End If
                    If IsDBNull(.Fields("strPayPeriodDesc").Value) Then
                        theRemitExcludeCT.PayPeriodDesc = ""
                    Else
                        theRemitExcludeCT.PayPeriodDesc = .Fields("strPayPeriodDesc").Value
                    End If
                    ' Money columns default to 0 instead of -1, so once copied, a null amount
                    ' cannot be told apart from a stored zero.
                    If IsDBNull(.Fields("dblIncomeTax").Value) Then
                        theRemitExcludeCT.IncomeTax = 0#
                    Else
                        theRemitExcludeCT.IncomeTax = .Fields("dblIncomeTax").Value
                    End If
                    If IsDBNull(.Fields("dblSLoan").Value) Then
                        theRemitExcludeCT.SLoan = 0#
                    Else
                        theRemitExcludeCT.SLoan = .Fields("dblSLoan").Value
                    End If
                    If IsDBNull(.Fields("dblTaxCredits").Value) Then
                        theRemitExcludeCT.TaxCredits = 0#
                    Else
                        theRemitExcludeCT.TaxCredits = .Fields("dblTaxCredits").Value
                    End If
                    If IsDBNull(.Fields("dblNetNic").Value) Then
                        theRemitExcludeCT.NetNic = 0#
                    Else
                        theRemitExcludeCT.NetNic = .Fields("dblNetNic").Value
                    End If
                    If IsDBNull(.Fields("dblSicknessPaymentRec").Value) Then
                        theRemitExcludeCT.SicknessPaymentRec = 0#
                    Else
                        theRemitExcludeCT.SicknessPaymentRec = .Fields("dblSicknessPaymentRec").Value
                    End If
                    If IsDBNull(.Fields("dblMaternityPaymentRec").Value) Then
                        theRemitExcludeCT.MaternityPaymentRec = 0#
                    Else
                        theRemitExcludeCT.MaternityPaymentRec = .Fields("dblMaternityPaymentRec").Value
                    End If
                    If IsDBNull(.Fields("dblMaternityPaymentNIComp").Value) Then
                        theRemitExcludeCT.MaternityPaymentNIComp = 0#
                    Else
                        theRemitExcludeCT.MaternityPaymentNIComp = .Fields("dblMaternityPaymentNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblPaternityPaymentRec").Value) Then
                        theRemitExcludeCT.PaternityPaymentRec = 0#
                    Else
                        theRemitExcludeCT.PaternityPaymentRec = .Fields("dblPaternityPaymentRec").Value
                    End If
                    If IsDBNull(.Fields("dblPaternityPaymentNIComp").Value) Then
                        theRemitExcludeCT.PaternityPaymentNIComp = 0#
                    Else
                        theRemitExcludeCT.PaternityPaymentNIComp = .Fields("dblPaternityPaymentNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblAdoptionPaymentRec").Value) Then
                        theRemitExcludeCT.AdoptionPaymentRec = 0#
                    Else
                        theRemitExcludeCT.AdoptionPaymentRec = .Fields("dblAdoptionPaymentRec").Value
                    End If
                    If IsDBNull(.Fields("dblAdoptionPaymentNIComp").Value) Then
                        theRemitExcludeCT.AdoptionPaymentNIComp = 0#
                    Else
                        theRemitExcludeCT.AdoptionPaymentNIComp = .Fields("dblAdoptionPaymentNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblSubContractorTax").Value) Then
                        theRemitExcludeCT.SubContractorTax = 0#
                    Else
                        theRemitExcludeCT.SubContractorTax = .Fields("dblSubContractorTax").Value
                    End If
                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        theRemitExcludeCT.FKUser = -1
                    Else
                        theRemitExcludeCT.FKUser = .Fields("lngFKUser").Value
                    End If
                    If IsDBNull(.Fields("dblOrdPatPaymentRec").Value) Then
                        theRemitExcludeCT.OrdPatPaymentRec = 0#
                    Else
                        theRemitExcludeCT.OrdPatPaymentRec = .Fields("dblOrdPatPaymentRec").Value
                    End If
                    If IsDBNull(.Fields("dblAddPatPaymentRec").Value) Then
                        theRemitExcludeCT.AddPatPaymentRec = 0#
                    Else
                        theRemitExcludeCT.AddPatPaymentRec = .Fields("dblAddPatPaymentRec").Value
                    End If
                    If IsDBNull(.Fields("dblOrdPatPaymentNIComp").Value) Then
                        theRemitExcludeCT.OrdPatPaymentNIComp = 0#
                    Else
                        theRemitExcludeCT.OrdPatPaymentNIComp = .Fields("dblOrdPatPaymentNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblAddPatPaymentNIComp").Value) Then
                        theRemitExcludeCT.AddPatPaymentNIComp = 0#
                    Else
                        theRemitExcludeCT.AddPatPaymentNIComp = .Fields("dblAddPatPaymentNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblSSPRec2").Value) Then
                        theRemitExcludeCT.SSPRec2 = 0#
                    Else
                        theRemitExcludeCT.SSPRec2 = .Fields("dblSSPRec2").Value
                    End If
                    If IsDBNull(.Fields("dblNI2").Value) Then
                        theRemitExcludeCT.NI2 = 0#
                    Else
                        theRemitExcludeCT.NI2 = .Fields("dblNI2").Value
                    End If
                    If IsDBNull(.Fields("dblSSPPaid2").Value) Then
                        theRemitExcludeCT.SSPPaid2 = 0#
                    Else
                        theRemitExcludeCT.SSPPaid2 = .Fields("dblSSPPaid2").Value
                    End If
                    If IsDBNull(.Fields("dblSharedPLNIComp").Value) Then
                        theRemitExcludeCT.SharedPLNIComp = 0#
                    Else
                        theRemitExcludeCT.SharedPLNIComp = .Fields("dblSharedPLNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblSharedPLRec").Value) Then
                        theRemitExcludeCT.SharedPLRec = 0#
                    Else
                        theRemitExcludeCT.SharedPLRec = .Fields("dblSharedPLRec").Value
                    End If
                    ' Without this step the loop would never reach EOF and would keep adding items
                    ' for the same row.
                    .MoveNext()
                Loop
                theRemitExcludeCT = Nothing
                ' True is set only after every row has been read without an error being passed up.
                bOK = True
            Else
                bOK = False
            End If
        End With

        ' rcol is set on both branches, so an empty recordset gives the caller an empty
        ' collection, not Nothing.
        rcol = retcol

        theRemitExcludeCT = Nothing
        ' Clearing the local reference does not empty the collection, because rcol still refers to
        ' the same object.
        retcol = Nothing

        CopyRstToCollForIRRemittanceExcludeCT = bOK
        ' Keeps the normal path from running into the error handler below.
        Exit Function
PROC_ERR:
        With Err
            ' Error 3265 comes from asking for a field name that the recordset does not have.
            ' Resume Next carries on after the failing statement, so a query that leaves out a
            ' column does not stop the other columns and rows from being copied.
            If Err.Number = 3265 Then   'item not found in this collection
                Resume Next
            End If
            ' Only errors whose source is the application itself are relabelled with this method's
            ' name, and the comparison ignores case. Errors from ADO or other components keep
            ' their own source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForIRRemittanceExcludeCT"
            End If
            ' The error is raised again with its original number and description, so callers can
            ' test Err.Number as if it came straight from the failing call.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
        'qtac0010 end

    End Function

    'tr314 Start
    Private Function CopyRstToCollForLastYearPay(ByRef rst As ADODB.Recordset, ByRef rcol As clsLastYearPays) As Boolean

        ' Fills a clsLastYearPays the same way the function above fills its collection, with one
        ' item per row and rst left at EOF. It returns False with an empty rcol when rst starts at
        ' BOF. Beyond the lng, dbl and str defaults, this copy also maps null dates and the SSP
        ' flag to fixed values.
        On Error GoTo PROC_ERR

        Dim bOK As Boolean
        Dim retcol As New clsLastYearPays
        Dim theLastYearPay As New clsLastYearPay

        With rst
            ' An empty recordset fails this test, and rcol still receives a new collection with no
            ' items.
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    ' Each row's item is created inside retcol by Add before any field is read, so
                    ' an error later in the row leaves a partly filled item in the collection.
                    theLastYearPay = retcol.Add("")
                    If IsDBNull(.Fields("lngPKLastYearPay").Value) Then
                        theLastYearPay.PKLastYearPay = -1
                    Else
                        theLastYearPay.PKLastYearPay = .Fields("lngPKLastYearPay").Value
                    End If
                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        theLastYearPay.FKEmployee = -1
                    Else
                        theLastYearPay.FKEmployee = .Fields("lngFKEmployee").Value
                    End If
                    If IsDBNull(.Fields("lngFKLUPayFrequency").Value) Then
                        theLastYearPay.FKLUPayFrequency = -1
                    Else
                        theLastYearPay.FKLUPayFrequency = .Fields("lngFKLUPayFrequency").Value
                    End If
                    If IsDBNull(.Fields("lngTaxWM").Value) Then
                        theLastYearPay.TaxWM = -1
                    Else
                        theLastYearPay.TaxWM = .Fields("lngTaxWM").Value
                    End If
                    ' Null dates become #1/1/1800#, well before any real pay date. Consumers can
                    ' spot an unset PayDate, StartPIWDate or EndPIWDate by comparing with that
                    ' value, since a Date can never be Nothing.
                    If IsDBNull(.Fields("dtmPayDate").Value) Then
                        theLastYearPay.PayDate = #1/1/1800#
                    Else
                        theLastYearPay.PayDate = .Fields("dtmPayDate").Value
                    End If
                    If IsDBNull(.Fields("dblGrossPay").Value) Then
                        theLastYearPay.GrossPay = 0#
                    Else
                        theLastYearPay.GrossPay = .Fields("dblGrossPay").Value
                    End If
                    If IsDBNull(.Fields("dtmStartPIWDate").Value) Then
                        theLastYearPay.StartPIWDate = #1/1/1800#
                    Else
                        theLastYearPay.StartPIWDate = .Fields("dtmStartPIWDate").Value
                    End If
                    If IsDBNull(.Fields("dtmEndPIWDate").Value) Then
                        theLastYearPay.EndPIWDate = #1/1/1800#
                    Else
                        theLastYearPay.EndPIWDate = .Fields("dtmEndPIWDate").Value
                    End If
                    ' TotalNumberOfWeeks is a dbl column and so defaults to 0, unlike WaitingDays
                    ' just below.
                    If IsDBNull(.Fields("dblTotalNumberOfWeeks").Value) Then
                        theLastYearPay.TotalNumberOfWeeks = 0#
                    Else
                        theLastYearPay.TotalNumberOfWeeks = .Fields("dblTotalNumberOfWeeks").Value
                    End If
                    ' Here a null becomes -1 rather than 0, so zero waiting days stays distinct
                    ' from an unknown count.
                    If IsDBNull(.Fields("lngWaitingDays").Value) Then
                        theLastYearPay.WaitingDays = -1
                    Else
                        theLastYearPay.WaitingDays = .Fields("lngWaitingDays").Value
                    End If
                    If IsDBNull(.Fields("dblAverageHours").Value) Then
                        theLastYearPay.AverageHours = 0#
                    Else
                        theLastYearPay.AverageHours = .Fields("dblAverageHours").Value
                    End If
                    ' A null flag reads as False, so SSPNotDue is True only when the column
                    ' actually holds a true value.
                    If IsDBNull(.Fields("blnSSPNotDue").Value) Then
                        theLastYearPay.SSPNotDue = False
                    Else
                        theLastYearPay.SSPNotDue = .Fields("blnSSPNotDue").Value
                    End If
                    If IsDBNull(.Fields("strSSPNotDueReason").Value) Then
                        theLastYearPay.SSPNotDueReason = ""
                    Else
                        theLastYearPay.SSPNotDueReason = .Fields("strSSPNotDueReason").Value
                    End If
                    ' Like the other dbl amounts, a null average weekly earnings figure becomes 0,
                    ' so a later check cannot tell it from a real zero.
                    If IsDBNull(.Fields("dblAverageWeeklyEarnings").Value) Then
                        theLastYearPay.AverageWeeklyEarnings = 0#
                    Else
                        theLastYearPay.AverageWeeklyEarnings = .Fields("dblAverageWeeklyEarnings").Value
                    End If
                    If IsDBNull(.Fields("dblOptOutEeContributions").Value) Then
                        theLastYearPay.OptOutEeContributions = 0#
                    Else
                        theLastYearPay.OptOutEeContributions = .Fields("dblOptOutEeContributions").Value
                    End If
                    If IsDBNull(.Fields("dblOptOutErContribs").Value) Then
                        theLastYearPay.OptOutErContribs = 0#
                    Else
                        theLastYearPay.OptOutErContribs = .Fields("dblOptOutErContribs").Value
                    End If
                    If IsDBNull(.Fields("dblOptOutAVCContributions").Value) Then
                        theLastYearPay.OptOutAVCContributions = 0#
                    Else
                        theLastYearPay.OptOutAVCContributions = .Fields("dblOptOutAVCContributions").Value
                    End If
                    If IsDBNull(.Fields("dblOptOutGovContributions").Value) Then
                        theLastYearPay.OptOutGovContributions = 0#
                    Else
                        theLastYearPay.OptOutGovContributions = .Fields("dblOptOutGovContributions").Value
                    End If
                    If IsDBNull(.Fields("dblOptOutEeSalSac").Value) Then
                        theLastYearPay.OptOutEeSalSac = 0#
                    Else
                        theLastYearPay.OptOutEeSalSac = .Fields("dblOptOutEeSalSac").Value
                    End If
                    If IsDBNull(.Fields("dblOptOutSalSacAVC").Value) Then
                        theLastYearPay.OptOutSalSacAVC = 0#
                    Else
                        theLastYearPay.OptOutSalSacAVC = .Fields("dblOptOutSalSacAVC").Value
                    End If
                    If IsDBNull(.Fields("dblOptOutErNICSaving").Value) Then
                        theLastYearPay.OptOutErNICSaving = 0#
                    Else
                        theLastYearPay.OptOutErNICSaving = .Fields("dblOptOutErNICSaving").Value
                    End If
                    If IsDBNull(.Fields("dblOptOutErNICReinvestment").Value) Then
                        theLastYearPay.OptOutErNICReinvestment = 0#
                    Else
                        theLastYearPay.OptOutErNICReinvestment = .Fields("dblOptOutErNICReinvestment").Value
                    End If
                    If IsDBNull(.Fields("dblQualifyingEarnings").Value) Then
                        theLastYearPay.QualifyingEarnings = 0#
                    Else
                        theLastYearPay.QualifyingEarnings = .Fields("dblQualifyingEarnings").Value
                    End If
                    ' These keys default to -1 in the same way as the row's own FKEmployee and
                    ' FKLUPayFrequency.
                    If IsDBNull(.Fields("lngLastYearsFKCompany").Value) Then
                        theLastYearPay.LastYearsFKCompany = -1
                    Else
                        theLastYearPay.LastYearsFKCompany = .Fields("lngLastYearsFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngLastYearsFKEmployee").Value) Then
                        theLastYearPay.LastYearsFKEmployee = -1
                    Else
                        theLastYearPay.LastYearsFKEmployee = .Fields("lngLastYearsFKEmployee").Value
                    End If
                    .MoveNext()
                Loop
                ' Clearing theLastYearPay only drops the local reference, and the item stays in
                ' retcol.
                theLastYearPay = Nothing
                bOK = True
            Else
                bOK = False
            End If
        End With

        ' Assigned on both branches, so the caller always gets a collection unless an error was
        ' passed up.
        rcol = retcol

        theLastYearPay = Nothing
        retcol = Nothing

        CopyRstToCollForLastYearPay = bOK
        ' Keeps the normal path out of PROC_ERR.
        Exit Function

PROC_ERR:
        With Err
            ' A column missing from the query is absorbed here just as in the function above, so
            ' the copy goes on with the remaining statements.
            If Err.Number = 3265 Then   'item not found in this collection
                Resume Next
            End If
            ' The source is renamed only when it matches the application title, ignoring case, so
            ' the caller can see which copy routine failed.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForLastYearPay"
            End If
            ' Raise passes the error straight to the caller, so for any error other than 3265
            ' control never returns to the loop and rcol is left unassigned.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    'tr314 End

End Class
