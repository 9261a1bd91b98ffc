' Copies each row of an ADO recordset into a freshly built employee brought-forward collection,
' creating one item per row and moving every column into the matching property. Null integer
' columns become -1 and null amount columns become 0. The new collection replaces whatever the
' caller passed in rcol, and the Boolean result says whether the recordset had rows to copy.
' Errors numbered 3265 resume at the next statement. Other errors are re-raised to the caller,
' tagged with this method's name when their source is the application itself.
Partial Public Class clsQTACBL

    Private Function CopyRstToCollForEmployeeBF(ByRef rst As ADODB.Recordset, ByRef rcol As clsEmployeeBFs) As Boolean
        On Error GoTo ErrorHandler

        Dim Result As Boolean
        ' The collection is built locally and handed to rcol only after the loop finishes, so the
        ' caller's collection is left as it was if an error is raised part way through the copy.
        Dim colBF As New clsEmployeeBFs
        Dim objBF As New clsEmployeeBF

        With rst
            ' With BOF set, the loop and MoveFirst are skipped and the result is False. rcol still
            ' receives the empty new collection below.
            If Not .BOF Then
                ' Rewinds first, so every row is copied even if the caller left the cursor
                ' somewhere in the middle of the recordset.
                .MoveFirst()
                Do While Not .EOF
                    'Populate the Collection with lumps from the recordset
                    objBF = colBF.Add("")
                    ' Key and integer columns fall back to -1 when null, while amount columns fall
                    ' back to 0. For example, a row with a null lngFKEmployee and a null dblTax
                    ' yields FKEmployee = -1 and Tax = 0.
                    If IsDBNull(.Fields("lngPKEmployeeBF").Value) Then
                        objBF.PKEmployeeBF = -1
                    Else
                        ' CLng turns the stored numeric value into a Long. A value outside the
                        ' Long range raises an error, which goes to the handler below.
                        objBF.PKEmployeeBF = CLng(.Fields("lngPKEmployeeBF").Value)
                    End If
                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        objBF.FKEmployee = -1
                    Else
                        objBF.FKEmployee = CLng(.Fields("lngFKEmployee").Value)
                    End If
                    If IsDBNull(.Fields("lngTaxWM").Value) Then
                        objBF.TaxWM = -1
                    Else
                        objBF.TaxWM = CLng(.Fields("lngTaxWM").Value)
                    End If
                    ' Every dbl column from here to the end of the row is copied with CDbl, and a
                    ' null becomes 0, so a null amount cannot be told apart from a stored zero.
                    If IsDBNull(.Fields("dblGP").Value) Then
                        objBF.GP = 0
                    Else
                        objBF.GP = CDbl(.Fields("dblGP").Value)
                    End If
                    If IsDBNull(.Fields("dblTax").Value) Then
                        objBF.Tax = 0
                    Else
                        objBF.Tax = CDbl(.Fields("dblTax").Value)
                    End If
                    If IsDBNull(.Fields("dblNetPay").Value) Then
                        objBF.NetPay = 0
                    Else
                        objBF.NetPay = CDbl(.Fields("dblNetPay").Value)
                    End If
                    If IsDBNull(.Fields("dblRound").Value) Then
                        objBF.Round = 0
                    Else
                        objBF.Round = CDbl(.Fields("dblRound").Value)
                    End If
                    If IsDBNull(.Fields("dblSSP").Value) Then
                        objBF.SSP = 0
                    Else
                        objBF.SSP = CDbl(.Fields("dblSSP").Value)
                    End If
                    If IsDBNull(.Fields("dblSMP").Value) Then
                        objBF.SMP = 0
                    Else
                        objBF.SMP = CDbl(.Fields("dblSMP").Value)
                    End If
                    If IsDBNull(.Fields("dblSMPReclaim").Value) Then
                        objBF.SMPReclaim = 0
                    Else
                        objBF.SMPReclaim = CDbl(.Fields("dblSMPReclaim").Value)
                    End If
                    If IsDBNull(.Fields("dblSAP").Value) Then
                        objBF.SAP = 0
                    Else
                        objBF.SAP = CDbl(.Fields("dblSAP").Value)
                    End If
                    If IsDBNull(.Fields("dblSAPReclaim").Value) Then
                        objBF.SAPReclaim = 0
                    Else
                        objBF.SAPReclaim = CDbl(.Fields("dblSAPReclaim").Value)
                    End If
                    If IsDBNull(.Fields("dblSPP").Value) Then
                        objBF.SPP = 0
                    Else
                        objBF.SPP = CDbl(.Fields("dblSPP").Value)
                    End If
                    If IsDBNull(.Fields("dblSPPReclaim").Value) Then
                        objBF.SPPReclaim = 0
                    Else
                        objBF.SPPReclaim = CDbl(.Fields("dblSPPReclaim").Value)
                    End If
                    If IsDBNull(.Fields("dblSLoan").Value) Then
                        objBF.SLoan = 0
                    Else
                        objBF.SLoan = CDbl(.Fields("dblSLoan").Value)
                    End If
                    If IsDBNull(.Fields("dblWFTC").Value) Then
                        objBF.WFTC = 0
                    Else
                        objBF.WFTC = CDbl(.Fields("dblWFTC").Value)
                    End If
                    If IsDBNull(.Fields("dblNICars").Value) Then
                        objBF.NICars = 0
                    Else
                        objBF.NICars = CDbl(.Fields("dblNICars").Value)
                    End If
                    If IsDBNull(.Fields("dblNIHoliday").Value) Then
                        objBF.NIHoliday = 0
                    Else
                        objBF.NIHoliday = CDbl(.Fields("dblNIHoliday").Value)
                    End If
                    If IsDBNull(.Fields("dblTaxGrs").Value) Then
                        objBF.TaxGrs = 0
                    Else
                        objBF.TaxGrs = CDbl(.Fields("dblTaxGrs").Value)
                    End If
                    If IsDBNull(.Fields("dblHolidayCredits").Value) Then
                        objBF.HolidayCredits = 0
                    Else
                        objBF.HolidayCredits = CDbl(.Fields("dblHolidayCredits").Value)
                    End If
                    If IsDBNull(.Fields("dblHolidayAccrued").Value) Then
                        objBF.HolidayAccrued = 0
                    Else
                        objBF.HolidayAccrued = CDbl(.Fields("dblHolidayAccrued").Value)
                    End If
                    If IsDBNull(.Fields("dblFreePay").Value) Then
                        objBF.FreePay = 0
                    Else
                        objBF.FreePay = CDbl(.Fields("dblFreePay").Value)
                    End If
                    If IsDBNull(.Fields("dblLELToSecTEarnings").Value) Then
                        objBF.LELToSecTEarnings = 0
                    Else
                        objBF.LELToSecTEarnings = CDbl(.Fields("dblLELToSecTEarnings").Value)
                    End If
                    If IsDBNull(.Fields("dblSecTToPriTEarnings").Value) Then
                        objBF.SecTToPriTEarnings = 0
                    Else
                        objBF.SecTToPriTEarnings = CDbl(.Fields("dblSecTToPriTEarnings").Value)
                    End If
                    If IsDBNull(.Fields("dblPriTToUAPEarnings").Value) Then
                        objBF.PriTToUAPEarnings = 0
                    Else
                        objBF.PriTToUAPEarnings = CDbl(.Fields("dblPriTToUAPEarnings").Value)
                    End If
                    If IsDBNull(.Fields("dblOSPP").Value) Then
                        objBF.OSPP = 0
                    Else
                        objBF.OSPP = CDbl(.Fields("dblOSPP").Value)
                    End If
                    If IsDBNull(.Fields("dblASPP").Value) Then
                        objBF.ASPP = 0
                    Else
                        objBF.ASPP = CDbl(.Fields("dblASPP").Value)
                    End If
                    If IsDBNull(.Fields("dblOSPPReclaim").Value) Then
                        objBF.OSPPReclaim = 0
                    Else
                        objBF.OSPPReclaim = CDbl(.Fields("dblOSPPReclaim").Value)
                    End If
                    If IsDBNull(.Fields("dblASPPReclaim").Value) Then
                        objBF.ASPPReclaim = 0
                    Else
                        objBF.ASPPReclaim = CDbl(.Fields("dblASPPReclaim").Value)
                    End If
                    If IsDBNull(.Fields("dblShPP").Value) Then
                        objBF.ShPP = 0
                    Else
                        objBF.ShPP = CDbl(.Fields("dblShPP").Value)
                    End If
                    If IsDBNull(.Fields("dblShPPReclaim").Value) Then
                        objBF.ShPPReclaim = 0
                    Else
                        objBF.ShPPReclaim = CDbl(.Fields("dblShPPReclaim").Value)
                    End If
                    ' MoveNext must stay the last step of the loop body, because without it EOF
                    ' never becomes true and the loop never ends. After the loop the recordset is
                    ' left positioned at EOF.
                    .MoveNext()
                Loop
                objBF = Nothing
                Result = True
            Else
                Result = False
            End If
        End With

        ' This runs whether Result is True or False, so a recordset with no rows still replaces
        ' the caller's collection with an empty one.
        rcol = colBF

        objBF = Nothing
        ' Only the local reference is cleared here. rcol still refers to the same collection
        ' object.
        colBF = Nothing

        ' The result is set after rcol has been assigned, so a True return always comes with a
        ' filled collection.
        CopyRstToCollForEmployeeBF = Result
        Exit Function
ErrorHandler:
        With Err
            ' Resume Next skips only the statement that failed. The loop then carries on, so the
            ' property tied to that statement keeps whatever value it already had.
            If Err.Number = 3265 Then 'Item not found in this collection
                Resume Next
                'if we're here then we're trying to Find or Remove an item
                'that isn't there.
                'As error is no problem (we check the return codes if we
                'need to) just ignore.
            End If
            ' Only errors whose source matches the application title are renamed to this method.
            ' Errors raised by ADO or other components keep their own source. UCase makes the
            ' comparison ignore case.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForEmployeeBF"
            End If
            ' Raise passes the error up to the caller, so the caller must handle any failure other
            ' than 3265.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Return CopyRstToCollForEmployeeBF
    End Function

End Class
