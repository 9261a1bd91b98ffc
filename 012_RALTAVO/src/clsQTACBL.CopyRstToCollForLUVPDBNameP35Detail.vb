' Turns ADO recordset rows into the program's own collection objects for two kinds of record: a
' lookup list with key, sort order, modifiable flag and name, and a wide per-company detail record
' of amounts and flags. Each method rewinds the recordset and walks it to EOF. For every row it
' asks a new local collection to add an item, then copies each named column onto that item,
' replacing database nulls with fixed defaults. The filled collection is handed back through the
' ByRef parameter, and the Boolean result tells the caller whether any rows were copied. Both
' methods share one error scheme: a missing-column error resumes and lets the copy go on, while
' any other error is tagged with the method name and raised to the caller.
Partial Public Class clsQTACBL
    ''' <summary>
    ''' Fills rcol with one lookup item per row of rst and returns True, or returns False when rst
    ''' is at BOF. In both cases the caller's rcol is replaced by a new collection rather than
    ''' appended to.
    ''' </summary>
    Private Function CopyRstToCollForLUVPDBName(ByRef rst As ADODB.Recordset, _
                                  ByRef rcol As clsLUVPDBNames) As Boolean
    
    ' Every runtime error below, including field lookups inside the loop, jumps to Err_Handler,
    ' where Resume Next can return to the statement after the one that failed.
    On Error GoTo Err_Handler
    
    'copy all fields in rst to collection
    
    Dim rcolLocal As New clsLUVPDBNames
    ' This first instance is replaced at the first Add call, which supplies the object that the
    ' loop actually fills.
    Dim robjLocal As New clsLUVPDBName
    
    With rst
        ' When BOF is set, as it is for a recordset with no rows, the loop is skipped and the
        ' result is False. Otherwise MoveFirst rewinds the cursor, so rows before wherever the
        ' caller left it are copied too.
        If Not .BOF Then
            .MoveFirst()
            Do While Not .EOF
               
                ' Add is passed an empty string, and its return value is the object the fields are
                ' written to. Nothing later inserts robjLocal into the collection, so the values
                ' reach rcol only through that returned item.
                robjLocal = rcolLocal.Add("")
                
                ' Null columns get sentinel values instead of raising a conversion error: -1 for
                ' the key and sort order, False for the flag and an empty string for the name. For
                ' example, a row with lngPKLUVPDBName null, lngSortOrder 5 and strVPDBName "North"
                ' becomes an item with PKLUVPDBName -1, SortOrder 5 and VPDBName "North".
                If IsDBNull(.Fields("lngPKLUVPDBName").Value) Then
                    robjLocal.PKLUVPDBName = -1
                Else
                    ' CInt converts to a 32-bit Integer and rounds any fractional value to a whole
                    ' number. A value outside the Integer range raises an overflow error, which
                    ' Err_Handler re-raises.
                    robjLocal.PKLUVPDBName = CInt(.Fields("lngPKLUVPDBName").Value)
                End If
                
                If IsDBNull(.Fields("lngSortOrder").Value) Then
                    robjLocal.SortOrder = -1
                Else
                    robjLocal.SortOrder = CInt(.Fields("lngSortOrder").Value)
                End If
                
                If IsDBNull(.Fields("blnModifiable").Value) Then
                    robjLocal.Modifiable = False
                Else
                    ' CBool maps any nonzero stored value to True and zero to False.
                    robjLocal.Modifiable = CBool(.Fields("blnModifiable").Value)
                End If
                
                If IsDBNull(.Fields("strVPDBName").Value) Then
                    robjLocal.VPDBName = ""
                Else
                    robjLocal.VPDBName = CStr(.Fields("strVPDBName").Value)
                End If
                
                ' Advancing must stay in the loop body; without it the same row would be read
                ' forever and items would keep being added.
                .MoveNext()
            Loop
            
            robjLocal = Nothing
            ' True means at least one row was copied. It does not mean every column was present,
            ' since missing-column errors are resumed.
            CopyRstToCollForLUVPDBName = True
            
        Else
            'no records in recordset
            CopyRstToCollForLUVPDBName = False
        End If
    End With

    ' Assigned after the End With so the caller receives a collection on the False path too, where
    ' it is empty.
    rcol = rcolLocal
    
    robjLocal = Nothing
    rcolLocal = Nothing
    
' Normal execution falls through to here, and Exit Function keeps control from running into the
' error block.
Exit_Handler:
    Exit Function
    
Err_Handler:

    With Err
        ' 3265 is the ADO item-not-found error raised when a named field is absent from the
        ' recordset. Resuming lets the copy continue with the next statement rather than
        ' abandoning every row.
        If .Number = 3265 Then
            Resume Next
        Else
            ' An error raised from this application's own code carries the application title as
            ' its Source, which is replaced with the method name. Errors from ADO or other
            ' components keep their own Source. The comparison ignores case.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForLUVPDBName"
            End If
            ' The error goes up to the caller with its original number and description, and the
            ' function result is left unset.
            .Raise(.Number, .Source, .Description)
        End If
    End With
    
End Function


''' <summary>
''' Same pattern as the lookup copy, but over a wide row. Every column is read by its exact name, so
''' a column added to the query needs a matching block here, and a renamed one turns into a resumed
''' 3265 error rather than a failure.
''' </summary>
Private Function CopyRstToCollForP35Detail(ByRef rst As ADODB.Recordset, _
                                  ByRef rcol As clsP35Details) As Boolean
    
    On Error GoTo Err_Handler
    
    'copy all fields in rst to collection
    
    Dim rcolLocal As New clsP35Details
    Dim robjLocal As New clsP35Detail
    
    With rst
        If Not .BOF Then
            .MoveFirst()
            Do While Not .EOF
               
                robjLocal = rcolLocal.Add("")
                
                ' Null handling follows the column's type: Integer columns become -1, amount
                ' columns 0 and flag columns False. The 0 keeps null amounts neutral in any sum,
                ' while -1 marks a null key as distinct from zero.
                If IsDBNull(.Fields("lngPKP35Detail").Value) Then
                    robjLocal.PKP35Detail = -1
                Else
                    robjLocal.PKP35Detail = CInt(.Fields("lngPKP35Detail").Value)
                End If
                
                If IsDBNull(.Fields("lngFKCompany").Value) Then
                    robjLocal.FKCompany = -1
                Else
                    robjLocal.FKCompany = CInt(.Fields("lngFKCompany").Value)
                End If
                
                ' Amounts are read with CDbl, keeping fractional values. A row with
                ' dblSAPRecovered null and dblSAPCompensation 12.5 gives SAPRecovered 0 and
                ' SAPCompensation 12.5.
                If IsDBNull(.Fields("dblSAPRecovered").Value) Then
                    robjLocal.SAPRecovered = 0
                Else
                    robjLocal.SAPRecovered = CDbl(.Fields("dblSAPRecovered").Value)
                End If
                
                If IsDBNull(.Fields("dblSAPCompensation").Value) Then
                    robjLocal.SAPCompensation = 0
                Else
                    robjLocal.SAPCompensation = CDbl(.Fields("dblSAPCompensation").Value)
                End If
                
                If IsDBNull(.Fields("dblSMPRecovered").Value) Then
                    robjLocal.SMPRecovered = 0
                Else
                    robjLocal.SMPRecovered = CDbl(.Fields("dblSMPRecovered").Value)
                End If
                
                If IsDBNull(.Fields("dblSMPCompensation").Value) Then
                    robjLocal.SMPCompensation = 0
                Else
                    robjLocal.SMPCompensation = CDbl(.Fields("dblSMPCompensation").Value)
                End If
                
                If IsDBNull(.Fields("dblSPPRecovered").Value) Then
                    robjLocal.SPPRecovered = 0
                Else
                    robjLocal.SPPRecovered = CDbl(.Fields("dblSPPRecovered").Value)
                End If
                
                If IsDBNull(.Fields("dblSPPCompensation").Value) Then
                    robjLocal.SPPCompensation = 0
                Else
                    robjLocal.SPPCompensation = CDbl(.Fields("dblSPPCompensation").Value)
                End If
                
                If IsDBNull(.Fields("dblSSPRecovered").Value) Then
                    robjLocal.SSPRecovered = 0
                Else
                    robjLocal.SSPRecovered = CDbl(.Fields("dblSSPRecovered").Value)
                End If
                
                If IsDBNull(.Fields("dblStatutoryFunding").Value) Then
                    robjLocal.StatutoryFunding = 0
                Else
                    robjLocal.StatutoryFunding = CDbl(.Fields("dblStatutoryFunding").Value)
                End If
                
                If IsDBNull(.Fields("dblCISDeductions").Value) Then
                    robjLocal.CISDeductions = 0
                Else
                    robjLocal.CISDeductions = CDbl(.Fields("dblCISDeductions").Value)
                End If
                
                If IsDBNull(.Fields("dblSubContractorDeductions").Value) Then
                    robjLocal.SubContractorDeductions = 0
                Else
                    robjLocal.SubContractorDeductions = CDbl(.Fields("dblSubContractorDeductions").Value)
                End If
                
                If IsDBNull(.Fields("dblTaxNIAlreadyPaid").Value) Then
                    robjLocal.TaxNIAlreadyPaid = 0
                Else
                    robjLocal.TaxNIAlreadyPaid = CDbl(.Fields("dblTaxNIAlreadyPaid").Value)
                End If
                
                If IsDBNull(.Fields("dblTaxAdvance").Value) Then
                    robjLocal.TaxAdvance = 0
                Else
                    robjLocal.TaxAdvance = CDbl(.Fields("dblTaxAdvance").Value)
                End If
                
                If IsDBNull(.Fields("dblTaxCreditFunding").Value) Then
                    robjLocal.TaxCreditFunding = 0
                Else
                    robjLocal.TaxCreditFunding = CDbl(.Fields("dblTaxCreditFunding").Value)
                End If
                
                If IsDBNull(.Fields("dblTaxCredits").Value) Then
                    robjLocal.TaxCredits = 0
                Else
                    robjLocal.TaxCredits = CDbl(.Fields("dblTaxCredits").Value)
                End If
                
                If IsDBNull(.Fields("dblTotalNICs").Value) Then
                    robjLocal.TotalNICs = 0
                Else
                    robjLocal.TotalNICs = CDbl(.Fields("dblTotalNICs").Value)
                End If
                
                If IsDBNull(.Fields("dblTotalTax").Value) Then
                    robjLocal.TotalTax = 0
                Else
                    robjLocal.TotalTax = CDbl(.Fields("dblTotalTax").Value)
                End If
                
                If IsDBNull(.Fields("dblTotalTaxandNIC").Value) Then
                    robjLocal.TotalTaxandNIC = 0
                Else
                    robjLocal.TotalTaxandNIC = CDbl(.Fields("dblTotalTaxandNIC").Value)
                End If
                
                If IsDBNull(.Fields("dblTotalSLoan").Value) Then
                    robjLocal.TotalSLoan = 0
                Else
                    robjLocal.TotalSLoan = CDbl(.Fields("dblTotalSLoan").Value)
                End If
                
                If IsDBNull(.Fields("dblIncentivePayment").Value) Then
                    robjLocal.IncentivePayment = 0
                Else
                    robjLocal.IncentivePayment = CDbl(.Fields("dblIncentivePayment").Value)
                End If
                
                ' Boolean columns default to False on null. Each IsInc flag is its own column,
                ' read independently of the flag it is paired with.
                If IsDBNull(.Fields("blnP14Enclosed").Value) Then
                    robjLocal.P14Enclosed = False
                Else
                    robjLocal.P14Enclosed = CBool(.Fields("blnP14Enclosed").Value)
                End If
                
                If IsDBNull(.Fields("blnFormForEveryone").Value) Then
                    robjLocal.FormForEveryone = False
                Else
                    robjLocal.FormForEveryone = CBool(.Fields("blnFormForEveryone").Value)
                End If
                
                If IsDBNull(.Fields("blnFreeOfTaxPayments").Value) Then
                    robjLocal.FreeOfTaxPayments = False
                Else
                    robjLocal.FreeOfTaxPayments = CBool(.Fields("blnFreeOfTaxPayments").Value)
                End If
                
                If IsDBNull(.Fields("blnExpensesorBenefits").Value) Then
                    robjLocal.ExpensesorBenefits = False
                Else
                    robjLocal.ExpensesorBenefits = CBool(.Fields("blnExpensesorBenefits").Value)
                End If
                
                If IsDBNull(.Fields("blnEmpOutOfUK").Value) Then
                    robjLocal.EmpOutOfUK = False
                Else
                    robjLocal.EmpOutOfUK = CBool(.Fields("blnEmpOutOfUK").Value)
                End If
                
                If IsDBNull(.Fields("blnEmpOutOfUKIsInc").Value) Then
                    robjLocal.EmpOutOfUKIsInc = False
                Else
                    robjLocal.EmpOutOfUKIsInc = CBool(.Fields("blnEmpOutOfUKIsInc").Value)
                End If
                
                If IsDBNull(.Fields("blnEmpPaidtoThirdParty").Value) Then
                    robjLocal.EmpPaidtoThirdParty = False
                Else
                    robjLocal.EmpPaidtoThirdParty = CBool(.Fields("blnEmpPaidtoThirdParty").Value)
                End If
                
                If IsDBNull(.Fields("blnEmpPaidtoThirdPartyIsInc").Value) Then
                    robjLocal.EmpPaidtoThirdPartyIsInc = False
                Else
                    robjLocal.EmpPaidtoThirdPartyIsInc = CBool(.Fields("blnEmpPaidtoThirdPartyIsInc").Value)
                End If
                
                If IsDBNull(.Fields("blnServicePayments").Value) Then
                    robjLocal.ServicePayments = False
                Else
                    robjLocal.ServicePayments = CBool(.Fields("blnServicePayments").Value)
                End If
                
                If IsDBNull(.Fields("blnServicePaymentsIsInc").Value) Then
                    robjLocal.ServicePaymentsIsInc = False
                Else
                    robjLocal.ServicePaymentsIsInc = CBool(.Fields("blnServicePaymentsIsInc").Value)
                End If
                
                ' NoParts is the only non-key Integer column and, like the keys, becomes -1 on
                ' null rather than 0.
                If IsDBNull(.Fields("lngNoParts").Value) Then
                    robjLocal.NoParts = -1
                Else
                    robjLocal.NoParts = CInt(.Fields("lngNoParts").Value)
                End If
                
                If IsDBNull(.Fields("blnP38ADue").Value) Then
                    robjLocal.P38ADue = False
                Else
                    robjLocal.P38ADue = CBool(.Fields("blnP38ADue").Value)
                End If
                
                If IsDBNull(.Fields("blnP11DDue").Value) Then
                    robjLocal.P11DDue = False
                Else
                    robjLocal.P11DDue = CBool(.Fields("blnP11DDue").Value)
                End If
                
                ' The four OSPP and ASPP amounts come after the flags and follow the same
                ' null-to-0 rule as the earlier amounts.
                If IsDBNull(.Fields("dblOSPPRecovered").Value) Then
                    robjLocal.OSPPRecovered = 0
                Else
                    robjLocal.OSPPRecovered = CDbl(.Fields("dblOSPPRecovered").Value)
                End If
                
                If IsDBNull(.Fields("dblOSPPCompensation").Value) Then
                    robjLocal.OSPPCompensation = 0
                Else
                    robjLocal.OSPPCompensation = CDbl(.Fields("dblOSPPCompensation").Value)
                End If
                
                If IsDBNull(.Fields("dblASPPRecovered").Value) Then
                    robjLocal.ASPPRecovered = 0
                Else
                    robjLocal.ASPPRecovered = CDbl(.Fields("dblASPPRecovered").Value)
                End If
                
                If IsDBNull(.Fields("dblASPPCompensation").Value) Then
                    robjLocal.ASPPCompensation = 0
                Else
                    robjLocal.ASPPCompensation = CDbl(.Fields("dblASPPCompensation").Value)
                End If
                
                ' Without this advance the loop would never reach EOF.
                .MoveNext()
            Loop
            
            robjLocal = Nothing
            CopyRstToCollForP35Detail = True
            
        Else
            'no records in recordset
            CopyRstToCollForP35Detail = False
        End If
    End With

    ' As in the lookup copy, rcol is replaced even when no rows were found.
    rcol = rcolLocal
    
    robjLocal = Nothing
    rcolLocal = Nothing
    
Exit_Handler:
    Exit Function
    
Err_Handler:

    With Err
        ' Same resume rule as above: an absent column in this long list is skipped instead of
        ' stopping the whole copy.
        If .Number = 3265 Then
            Resume Next
        Else
            ' Only errors whose Source is this application are renamed, here to this method's
            ' name, before being raised again.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForP35Detail"
            End If
            .Raise(.Number, .Source, .Description)
        End If
    End With
    
End Function


End Class
