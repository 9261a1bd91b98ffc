' Turns ADO recordset rows into in-memory collections of pay records for four payment kinds, with
' one private copier per kind built on the same pattern. Each copier moves to the first row and
' walks to EOF, adding one item per row to a fresh typed collection. It then fills that item
' column by column, replacing database nulls with fixed defaults: -1 for keys and counts, 1
' January 1800 for dates, 0 for amounts, False for flags and an empty string for text. The
' collection is handed back through the ByRef parameter, and the Boolean result is False when the
' recordset starts at BOF. Errors other than ADO's missing-column error are passed up to the
' caller, tagged with the copier's name.
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Copies the rows of rst into a new clsPaySAPs and assigns it to rcol, even when nothing is
    ''' copied. When rst is at BOF, as it is for an empty recordset, rcol still receives an empty
    ''' collection and the result is False, so callers should test the result rather than rcol. rst
    ''' is moved by this call and is left at EOF after a successful copy.
    ''' </summary>
    Private Function CopyRstToCollForPaySAP(ByRef rst As ADODB.Recordset, ByRef rcol As clsPaySAPs) As Boolean

        ' Any runtime error jumps to ErrLabel, which either skips the failing statement for a
        ' missing column or passes the error to the caller.
        On Error GoTo ErrLabel

        Dim pcolPaySAPs As clsPaySAPs
        Dim pPaySAP As clsPaySAP
        Dim fOK As Boolean

        'Create a new PaySAPs collection.
        pcolPaySAPs = New clsPaySAPs
        pPaySAP = New clsPaySAP

        With rst
            ' For an empty recordset both BOF and EOF are true, so the Else branch sets False and
            ' the empty collection is still returned below.
            If Not .BOF Then
                ' MoveFirst discards whatever position the caller left, so rows before the current
                ' one are copied too.
                .MoveFirst()
                Do While Not .EOF
                    ' Add is called with an empty string for every row, and the assignments below
                    ' fill the item that Add returned.
                    pPaySAP = pcolPaySAPs.Add("")
                    ' Each column follows the same test. A database null gets a default; otherwise
                    ' the field value is assigned and converted to the property's type. For
                    ' example, a row with lngPKPaySAP null and lngFKPay 42 gives PKPaySAP -1 and
                    ' FKPay 42.
                    If IsDBNull(.Fields("lngPKPaySAP").Value) Then
                        pPaySAP.PKPaySAP = -1
                    Else
                        pPaySAP.PKPaySAP = .Fields("lngPKPaySAP").Value
                    End If
                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        pPaySAP.FKPay = -1
                    Else
                        pPaySAP.FKPay = .Fields("lngFKPay").Value
                    End If
                    If IsDBNull(.Fields("dtmSAPStartDate").Value) Then
                        ' A null date becomes 1 January 1800, so readers of SAPStartDate cannot
                        ' tell a null apart from a stored date of 1 January 1800.
                        pPaySAP.SAPStartDate = #1/1/1800#
                    Else
                        pPaySAP.SAPStartDate = .Fields("dtmSAPStartDate").Value
                    End If
                    If IsDBNull(.Fields("dtmSAPEndDate").Value) Then
                        pPaySAP.SAPEndDate = #1/1/1800#
                    Else
                        pPaySAP.SAPEndDate = .Fields("dtmSAPEndDate").Value
                    End If
                    If IsDBNull(.Fields("dblSAPAmount").Value) Then
                        ' A null amount becomes 0, which looks the same as a stored zero amount.
                        pPaySAP.SAPAmount = 0
                    Else
                        pPaySAP.SAPAmount = .Fields("dblSAPAmount").Value
                    End If
                    If IsDBNull(.Fields("blnSAPNotDue").Value) Then
                        pPaySAP.SAPNotDue = False
                    Else
                        pPaySAP.SAPNotDue = .Fields("blnSAPNotDue").Value
                    End If
                    If IsDBNull(.Fields("strSAPNotDueReason").Value) Then
                        pPaySAP.SAPNotDueReason = ""
                    Else
                        pPaySAP.SAPNotDueReason = .Fields("strSAPNotDueReason").Value
                    End If
                    ' Null KIT day counts become 0, while a null WeekNo below becomes -1, so only
                    ' the week number keeps a null distinct from a stored zero.
                    If IsDBNull(.Fields("dblKITDays").Value) Then
                        pPaySAP.KITDays = 0
                    Else
                        pPaySAP.KITDays = .Fields("dblKITDays").Value
                    End If
                    If IsDBNull(.Fields("dblBFKITDays").Value) Then
                        pPaySAP.BFKITDays = 0
                    Else
                        pPaySAP.BFKITDays = .Fields("dblBFKITDays").Value
                    End If
                    If IsDBNull(.Fields("lngWeekNo").Value) Then
                        pPaySAP.WeekNo = -1
                    Else
                        pPaySAP.WeekNo = .Fields("lngWeekNo").Value
                    End If
                    If IsDBNull(.Fields("blnFirstSixWeeks").Value) Then
                        pPaySAP.FirstSixWeeks = False
                    Else
                        pPaySAP.FirstSixWeeks = .Fields("blnFirstSixWeeks").Value
                    End If
                    ' MoveNext must stay last in the loop body; without it EOF is never reached
                    ' and the loop keeps adding items for the same row.
                    .MoveNext()
                Loop
                ' Drops only the local reference to the last item; the collection still refers to
                ' it.
                pPaySAP = Nothing
                fOK = True
            Else
                fOK = False
            End If
        End With

        'Return the Paysaps Collection.
        rcol = pcolPaySAPs
        pPaySAP = Nothing
        ' Only the local reference is released; rcol now refers to the collection, so it stays
        ' available to the caller.
        pcolPaySAPs = Nothing
        CopyRstToCollForPaySAP = fOK
        Exit Function

ErrLabel:
        With Err
            ' 3265 is ADO's item-not-found error, raised when a named column is absent from the
            ' recordset. Resume Next carries on with the statement after the failing one, so a
            ' query that lacks a column still produces items instead of stopping the copy.
            If Err.Number = 3265 Then
                Resume Next
            End If
            ' When the error's source is this application itself, it is replaced by the method
            ' name so the caller can see where it arose; sources from ADO or other components are
            ' kept. UCase makes the comparison case-insensitive.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPaySAP"
            End If
            'If you get an error, deal with it in the calling function.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern as CopyRstToCollForPaySAP, but for clsPaySicks with more columns: period dates,
    ''' hours, PIW dates, SSP fields, and qualifying and waiting day counts. lng count columns
    ''' default to -1 on null, while dbl columns such as AverageWeeklyEarnings default to 0.
    ''' </summary>
    Private Function CopyRstToCollForPaySick(ByRef rst As ADODB.Recordset, ByRef rcol As clsPaySicks) As Boolean

        On Error GoTo ErrLabel

        Dim pcolPaySicks As clsPaySicks
        Dim pPaySick As clsPaySick
        Dim fOK As Boolean

        'Create a new PaySicks collection.
        pcolPaySicks = New clsPaySicks
        pPaySick = New clsPaySick

        With rst
            ' As in the other copiers, a recordset at BOF yields False and an empty collection in
            ' rcol.
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    pPaySick = pcolPaySicks.Add("")
                    If IsDBNull(.Fields("lngPKPaySick").Value) Then
                        pPaySick.PKPaySick = -1
                    Else
                        pPaySick.PKPaySick = .Fields("lngPKPaySick").Value
                    End If
                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        pPaySick.FKPay = -1
                    Else
                        pPaySick.FKPay = .Fields("lngFKPay").Value
                    End If
                    If IsDBNull(.Fields("dtmSickStartDate").Value) Then
                        pPaySick.SickStartDate = #1/1/1800#
                    Else
                        pPaySick.SickStartDate = .Fields("dtmSickStartDate").Value
                    End If
                    If IsDBNull(.Fields("dtmSickEndDate").Value) Then
                        pPaySick.SickEndDate = #1/1/1800#
                    Else
                        pPaySick.SickEndDate = .Fields("dtmSickEndDate").Value
                    End If
                    ' A null SickHours becomes -1, not 0, so a stored value of zero hours stays
                    ' distinguishable from a missing one.
                    If IsDBNull(.Fields("lngSickHours").Value) Then
                        pPaySick.SickHours = -1
                    Else
                        pPaySick.SickHours = .Fields("lngSickHours").Value
                    End If
                    ' Each PIW date follows the same null rule on its own, so one can be 1 January
                    ' 1800 while the other holds a real date.
                    If IsDBNull(.Fields("dtmStartPIW").Value) Then
                        pPaySick.StartPIW = #1/1/1800#
                    Else
                        pPaySick.StartPIW = .Fields("dtmStartPIW").Value
                    End If
                    If IsDBNull(.Fields("dtmEndPIW").Value) Then
                        pPaySick.EndPIW = #1/1/1800#
                    Else
                        pPaySick.EndPIW = .Fields("dtmEndPIW").Value
                    End If
                    If IsDBNull(.Fields("dblSSPDue").Value) Then
                        pPaySick.SSPDue = 0
                    Else
                        pPaySick.SSPDue = .Fields("dblSSPDue").Value
                    End If
                    If IsDBNull(.Fields("blnSSPNotDue").Value) Then
                        pPaySick.SSPNotDue = False
                    Else
                        pPaySick.SSPNotDue = .Fields("blnSSPNotDue").Value
                    End If
                    If IsDBNull(.Fields("strSSPNotDueReason").Value) Then
                        pPaySick.SSPNotDueReason = ""
                    Else
                        pPaySick.SSPNotDueReason = .Fields("strSSPNotDueReason").Value
                    End If
                    ' A null QualifyingDays, WaitingDays or TotalWaitingDays becomes -1. Code that
                    ' adds these counts must exclude -1 first: two null rows summed would give -2.
                    If IsDBNull(.Fields("lngQualifyingDays").Value) Then
                        pPaySick.QualifyingDays = -1
                    Else
                        pPaySick.QualifyingDays = .Fields("lngQualifyingDays").Value
                    End If
                    If IsDBNull(.Fields("dblAverageWeeklyEarnings").Value) Then
                        pPaySick.AverageWeeklyEarnings = 0
                    Else
                        pPaySick.AverageWeeklyEarnings = .Fields("dblAverageWeeklyEarnings").Value
                    End If
                    ' TotalNumberOfWeeks comes from a dbl column and defaults to 0 on null, unlike
                    ' the lng counts around it.
                    If IsDBNull(.Fields("dblTotalNumberOfWeeks").Value) Then
                        pPaySick.TotalNumberOfWeeks = 0
                    Else
                        pPaySick.TotalNumberOfWeeks = .Fields("dblTotalNumberOfWeeks").Value
                    End If
                    If IsDBNull(.Fields("lngWaitingDays").Value) Then
                        pPaySick.WaitingDays = -1
                    Else
                        pPaySick.WaitingDays = .Fields("lngWaitingDays").Value
                    End If
                    If IsDBNull(.Fields("lngTotalWaitingDays").Value) Then
                        pPaySick.TotalWaitingDays = -1
                    Else
                        pPaySick.TotalWaitingDays = .Fields("lngTotalWaitingDays").Value
                    End If
                    ' Advancing here is what ends the loop at EOF; removing it would add items for
                    ' the same row without end.
                    .MoveNext()
                Loop
                pPaySick = Nothing
                ' True only reports that the recordset was not at BOF; it does not count the rows
                ' copied.
                fOK = True
            Else
                fOK = False
            End If
        End With

        'Return the PaySicks Collection.
        rcol = pcolPaySicks
        pPaySick = Nothing
        pcolPaySicks = Nothing
        CopyRstToCollForPaySick = fOK
        Exit Function

ErrLabel:
        With Err
            ' Same missing-column rule as in CopyRstToCollForPaySAP: error 3265 is passed over and
            ' copying goes on.
            If Err.Number = 3265 Then
                Resume Next
            End If
            ' Errors raised inside this application are tagged with this method's name before they
            ' are passed up.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPaySick"
            End If
            'If you get an error, deal with it in the calling function.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Copies SMP rows into a clsPaySMPs. The columns match the SAP copier apart from their SMP
    ''' prefix, with FirstSixWeeks read before the KIT day columns. rcol is set to the new
    ''' collection whether or not any rows exist.
    ''' </summary>
    Private Function CopyRstToCollForPaySMP(ByRef rst As ADODB.Recordset, ByRef rcol As clsPaySMPs) As Boolean

        On Error GoTo ErrLabel

        Dim pcolPaySMPs As clsPaySMPs
        Dim pPaySMP As clsPaySMP
        Dim fOK As Boolean

        'Create a new PaySMPs collection.
        pcolPaySMPs = New clsPaySMPs
        pPaySMP = New clsPaySMP

        With rst
            ' A recordset at BOF skips the loop and returns False with an empty collection.
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    pPaySMP = pcolPaySMPs.Add("")
                    If IsDBNull(.Fields("lngPKPaySMP").Value) Then
                        pPaySMP.PKPaySMP = -1
                    Else
                        pPaySMP.PKPaySMP = .Fields("lngPKPaySMP").Value
                    End If
                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        pPaySMP.FKPay = -1
                    Else
                        pPaySMP.FKPay = .Fields("lngFKPay").Value
                    End If
                    If IsDBNull(.Fields("dtmSMPStartDate").Value) Then
                        pPaySMP.SMPStartDate = #1/1/1800#
                    Else
                        pPaySMP.SMPStartDate = .Fields("dtmSMPStartDate").Value
                    End If
                    If IsDBNull(.Fields("dtmSMPEndDate").Value) Then
                        pPaySMP.SMPEndDate = #1/1/1800#
                    Else
                        pPaySMP.SMPEndDate = .Fields("dtmSMPEndDate").Value
                    End If
                    If IsDBNull(.Fields("dblSMPAmount").Value) Then
                        pPaySMP.SMPAmount = 0
                    Else
                        pPaySMP.SMPAmount = .Fields("dblSMPAmount").Value
                    End If
                    If IsDBNull(.Fields("blnSMPNotDue").Value) Then
                        pPaySMP.SMPNotDue = False
                    Else
                        pPaySMP.SMPNotDue = .Fields("blnSMPNotDue").Value
                    End If
                    If IsDBNull(.Fields("strSMPNotDueReason").Value) Then
                        pPaySMP.SMPNotDueReason = ""
                    Else
                        pPaySMP.SMPNotDueReason = .Fields("strSMPNotDueReason").Value
                    End If
                    ' A null FirstSixWeeks becomes False, which is the same as a stored False.
                    If IsDBNull(.Fields("blnFirstSixWeeks").Value) Then
                        pPaySMP.FirstSixWeeks = False
                    Else
                        pPaySMP.FirstSixWeeks = .Fields("blnFirstSixWeeks").Value
                    End If
                    If IsDBNull(.Fields("dblKITDays").Value) Then
                        pPaySMP.KITDays = 0
                    Else
                        pPaySMP.KITDays = .Fields("dblKITDays").Value
                    End If
                    If IsDBNull(.Fields("dblBFKITDays").Value) Then
                        pPaySMP.BFKITDays = 0
                    Else
                        pPaySMP.BFKITDays = .Fields("dblBFKITDays").Value
                    End If
                    ' A null WeekNo becomes -1 rather than 0, so a stored week zero stays distinct
                    ' from a null.
                    If IsDBNull(.Fields("lngWeekNo").Value) Then
                        pPaySMP.WeekNo = -1
                    Else
                        pPaySMP.WeekNo = .Fields("lngWeekNo").Value
                    End If
                    .MoveNext()
                Loop
                pPaySMP = Nothing
                fOK = True
            Else
                fOK = False
            End If
        End With

        'Return the PaySMPs Collection.
        rcol = pcolPaySMPs
        pPaySMP = Nothing
        pcolPaySMPs = Nothing
        ' The result reflects only the BOF check above; when ErrLabel passes an error up, this
        ' line is never reached.
        CopyRstToCollForPaySMP = fOK
        Exit Function

ErrLabel:
        With Err
            If Err.Number = 3265 Then
                Resume Next
            End If
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPaySMP"
            End If
            'If you get an error, deal with it in the calling function.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' The smallest of the four copiers. Each clsPaySPP row needs seven columns: the two keys, the
    ''' period dates, the amount, and the not-due flag with its reason. Nulls get the same defaults
    ''' as in the other copiers.
    ''' </summary>
    Private Function CopyRstToCollForPaySPP(ByRef rst As ADODB.Recordset, ByRef rcol As clsPaySPPs) As Boolean

        On Error GoTo ErrLabel

        Dim pcolPaySPPs As clsPaySPPs
        Dim pPaySPP As clsPaySPP
        Dim fOK As Boolean

        'Create a new PaySPPs collection.
        pcolPaySPPs = New clsPaySPPs
        pPaySPP = New clsPaySPP

        With rst
            ' As above, a recordset at BOF leaves the new collection empty and returns False.
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    pPaySPP = pcolPaySPPs.Add("")
                    If IsDBNull(.Fields("lngPKPaySPP").Value) Then
                        pPaySPP.PKPaySPP = -1
                    Else
                        pPaySPP.PKPaySPP = .Fields("lngPKPaySPP").Value
                    End If
                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        pPaySPP.FKPay = -1
                    Else
                        pPaySPP.FKPay = .Fields("lngFKPay").Value
                    End If
                    If IsDBNull(.Fields("dtmSPPStartDate").Value) Then
                        pPaySPP.SPPStartDate = #1/1/1800#
                    Else
                        pPaySPP.SPPStartDate = .Fields("dtmSPPStartDate").Value
                    End If
                    If IsDBNull(.Fields("dtmSPPEndDate").Value) Then
                        pPaySPP.SPPEndDate = #1/1/1800#
                    Else
                        pPaySPP.SPPEndDate = .Fields("dtmSPPEndDate").Value
                    End If
                    If IsDBNull(.Fields("dblSPPAmount").Value) Then
                        pPaySPP.SPPAmount = 0
                    Else
                        pPaySPP.SPPAmount = .Fields("dblSPPAmount").Value
                    End If
                    If IsDBNull(.Fields("blnSPPNotDue").Value) Then
                        pPaySPP.SPPNotDue = False
                    Else
                        pPaySPP.SPPNotDue = .Fields("blnSPPNotDue").Value
                    End If
                    ' A null reason becomes an empty string, which is also what a stored empty
                    ' reason gives.
                    If IsDBNull(.Fields("strSPPNotDueReason").Value) Then
                        pPaySPP.SPPNotDueReason = ""
                    Else
                        pPaySPP.SPPNotDueReason = .Fields("strSPPNotDueReason").Value
                    End If
                    ' Keeps the loop moving toward EOF; every row between the first and the last
                    ' gets one item.
                    .MoveNext()
                Loop
                pPaySPP = Nothing
                fOK = True
            Else
                fOK = False
            End If
        End With

        'Return the PaySPPs Collection.
        rcol = pcolPaySPPs
        pPaySPP = Nothing
        pcolPaySPPs = Nothing
        CopyRstToCollForPaySPP = fOK
        Exit Function

ErrLabel:
        With Err
            ' As in the other copiers, ADO error 3265 is skipped. Every other error falls through
            ' to the Source tagging and the Raise below, so the function ends with that error
            ' rather than a return value.
            If Err.Number = 3265 Then
                Resume Next
            End If
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                ' Tags errors raised within this application with this method's name before they
                ' are passed up.
                .Source = "clsQTACBL.CopyRstToCollForPaySPP"
            End If
            'If you get an error, deal with it in the calling function.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
