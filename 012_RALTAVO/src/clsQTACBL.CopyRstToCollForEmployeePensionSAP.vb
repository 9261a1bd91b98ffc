' Converts ADO recordset rows into the business-layer collections for employee pension funds and
' employee SAP records, one collection item per row. Both functions follow the same path: check
' that the recordset is not empty, rewind to the first row, ask the collection to add a blank
' item, then copy each named column into a property, replacing a database NULL with a fixed
' default. The filled collection is handed back through the ByRef rcol argument, and the Boolean
' result only reports whether any rows were present. Error 3265 is passed over with Resume Next,
' and any other error is re-raised, with the source renamed to the method when it was only the
' application title.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports QTAC1617DAEOY
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Builds a new clsEmployeePensionFunds from every row of rst and replaces the caller's rcol
    ''' with it. NULL defaults are -1 for lng keys and counters, 0 for dbl amounts and percentages,
    ''' False for bln flags, an empty string for the scheme reference, and 1 January 1800 for the
    ''' end date. For example, a row with lngFKEmployee = 42 and a NULL dblMPEE yields an item with
    ''' FKEmployee 42 and MPEE 0.
    ''' </summary>
    Private Function CopyRstToCollForEmployeePensionFund(ByRef rst As ADODB.Recordset, ByRef rcol As clsEmployeePensionFunds) As Boolean
        'Purpose : Copies Recordset ROWS into Employee Pension Fund Collection
        'Inputs  : Employee Pension Fund Recordset
        'Outputs : Populates Employee Pension Fund Collection
        'Returns : TRUE if rows were copied, else FALSE
        On Error GoTo PROC_ERR

        ' The result is built in a local collection and copied to rcol only after the loop has
        ' finished, so an error re-raised mid-loop leaves the caller's rcol as it was.
        Dim col As New clsEmployeePensionFunds
        Dim objEmployeePensionFund As New clsEmployeePensionFund

        With rst
            ' BOF is True on an empty recordset, so no rows are read and the function returns
            ' False, but rcol still receives the new, empty collection further down.
            If .BOF = False Then
                ' loop through recordset
                .MoveFirst()
                ' Rows are read in recordset order, so item order follows the query's order, and
                ' afterwards rst is left at EOF, which the caller sees because it is the same
                ' recordset object.
                Do Until .EOF
                    'Add a new empty Employee Pension Fund with Default properties to Collection
                    objEmployeePensionFund = col.Add("")
                    'Populate the empty Pension Fund
                    If IsDBNull(.Fields("lngPKEmployeePensionFund").Value) Then
                        ' -1 stands in for a missing key so that the Long property always holds a
                        ' value, and readers can compare against -1 instead of testing for NULL.
                        objEmployeePensionFund.PKEmployeePensionFund = -1
                    Else
                        objEmployeePensionFund.PKEmployeePensionFund = CLng(.Fields("lngPKEmployeePensionFund").Value)
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        ' The same -1 default applies to every lng column in this method,
                        ' including the foreign keys, PenNo, OptIn and the enm state columns.
                        objEmployeePensionFund.FKEmployee = -1
                    Else
                        objEmployeePensionFund.FKEmployee = CLng(.Fields("lngFKEmployee").Value)
                    End If

                    If IsDBNull(.Fields("lngFKPensionFund").Value) Then
                        objEmployeePensionFund.FKPensionFund = -1
                    Else
                        objEmployeePensionFund.FKPensionFund = CLng(.Fields("lngFKPensionFund").Value)
                    End If

                    If IsDBNull(.Fields("lngFKLUPensionSchemeType").Value) Then
                        objEmployeePensionFund.FKLUPensionSchemeType = -1
                    Else
                        objEmployeePensionFund.FKLUPensionSchemeType = CLng(.Fields("lngFKLUPensionSchemeType").Value)
                    End If

                    If IsDBNull(.Fields("strEmployeeSchemeRef").Value) Then
                        objEmployeePensionFund.EmployeeSchemeRef = ""
                    Else
                        objEmployeePensionFund.EmployeeSchemeRef = CStr(.Fields("strEmployeeSchemeRef").Value)
                    End If

                    ' Amounts and percentages default to 0 rather than -1, so a NULL adds nothing
                    ' if these values are summed.
                    If IsDBNull(.Fields("dblMPEE").Value) Then
                        objEmployeePensionFund.MPEE = 0
                    Else
                        objEmployeePensionFund.MPEE = CDbl(.Fields("dblMPEE").Value)
                    End If

                    If IsDBNull(.Fields("dblMPER").Value) Then
                        objEmployeePensionFund.MPER = 0
                    Else
                        objEmployeePensionFund.MPER = CDbl(.Fields("dblMPER").Value)
                    End If

                    If IsDBNull(.Fields("blnMainPension").Value) Then
                        ' Flags default to False, so a NULL is read exactly like a stored No.
                        objEmployeePensionFund.MainPension = False
                    Else
                        objEmployeePensionFund.MainPension = CBool(.Fields("blnMainPension").Value)
                    End If

                    If IsDBNull(.Fields("blnEmployeePercentage").Value) Then
                        objEmployeePensionFund.EmployeePercentage = False
                    Else
                        objEmployeePensionFund.EmployeePercentage = CBool(.Fields("blnEmployeePercentage").Value)
                    End If

                    If IsDBNull(.Fields("blnEmployerPercentage").Value) Then
                        objEmployeePensionFund.EmployerPercentage = False
                    Else
                        objEmployeePensionFund.EmployerPercentage = CBool(.Fields("blnEmployerPercentage").Value)
                    End If

                    If IsDBNull(.Fields("dblEePercent").Value) Then
                        objEmployeePensionFund.EePercent = 0
                    Else
                        objEmployeePensionFund.EePercent = CDbl(.Fields("dblEePercent").Value)
                    End If

                    If IsDBNull(.Fields("dblErPercent").Value) Then
                        objEmployeePensionFund.ErPercent = 0
                    Else
                        objEmployeePensionFund.ErPercent = CDbl(.Fields("dblErPercent").Value)
                    End If

                    If IsDBNull(.Fields("blnLimits").Value) Then
                        objEmployeePensionFund.Limits = False
                    Else
                        objEmployeePensionFund.Limits = CBool(.Fields("blnLimits").Value)
                    End If

                    If IsDBNull(.Fields("blnEmployerPaysEeNIRebate").Value) Then
                        objEmployeePensionFund.EmployerPaysEeNIRebate = False
                    Else
                        objEmployeePensionFund.EmployerPaysEeNIRebate = CBool(.Fields("blnEmployerPaysEeNIRebate").Value)
                    End If

                    If IsDBNull(.Fields("lngPenNo").Value) Then
                        objEmployeePensionFund.PenNo = -1
                    Else
                        objEmployeePensionFund.PenNo = CLng(.Fields("lngPenNo").Value)
                    End If

                    If IsDBNull(.Fields("blnOptedOut").Value) Then
                        objEmployeePensionFund.OptedOut = False
                    Else
                        objEmployeePensionFund.OptedOut = CBool(.Fields("blnOptedOut").Value)
                    End If

                    If IsDBNull(.Fields("blnAEPension").Value) Then
                        objEmployeePensionFund.AEPension = False
                    Else
                        objEmployeePensionFund.AEPension = CBool(.Fields("blnAEPension").Value)
                    End If

                    If IsDBNull(.Fields("dtmPensionEndDate").Value) Then
                        ' A NULL end date becomes 1 January 1800, so code reading PensionEndDate
                        ' can compare against that value to tell an absent date from a stored one.
                        objEmployeePensionFund.PensionEndDate = #1/1/1800#
                    Else
                        objEmployeePensionFund.PensionEndDate = CDate(.Fields("dtmPensionEndDate").Value)
                    End If

                    If IsDBNull(.Fields("blnEeAVCPercentage").Value) Then
                        objEmployeePensionFund.EeAVCPercentage = False
                    Else
                        objEmployeePensionFund.EeAVCPercentage = CBool(.Fields("blnEeAVCPercentage").Value)
                    End If

                    If IsDBNull(.Fields("dblEmpAVCValue").Value) Then
                        objEmployeePensionFund.EmpAVCValue = 0
                    Else
                        objEmployeePensionFund.EmpAVCValue = CDbl(.Fields("dblEmpAVCValue").Value)
                    End If

                    If IsDBNull(.Fields("dblEEPerAVCValue").Value) Then
                        objEmployeePensionFund.EEPerAVCValue = 0
                    Else
                        objEmployeePensionFund.EEPerAVCValue = CDbl(.Fields("dblEEPerAVCValue").Value)
                    End If

                    If IsDBNull(.Fields("blnDBTransitionalPeriod").Value) Then
                        objEmployeePensionFund.DBTransitionalPeriod = False
                    Else
                        objEmployeePensionFund.DBTransitionalPeriod = CBool(.Fields("blnDBTransitionalPeriod").Value)
                    End If

                    If IsDBNull(.Fields("blnSalaryExchange").Value) Then
                        objEmployeePensionFund.SalaryExchange = False
                    Else
                        objEmployeePensionFund.SalaryExchange = CBool(.Fields("blnSalaryExchange").Value)
                    End If

                    If IsDBNull(.Fields("dblErNICReinvestment").Value) Then
                        objEmployeePensionFund.ErNICReinvestment = 0
                    Else
                        objEmployeePensionFund.ErNICReinvestment = CDbl(.Fields("dblErNICReinvestment").Value)
                    End If

                    If IsDBNull(.Fields("lngOptIn").Value) Then
                        objEmployeePensionFund.OptIn = -1
                    Else
                        objEmployeePensionFund.OptIn = CLng(.Fields("lngOptIn").Value)
                    End If

                    If IsDBNull(.Fields("lngFKAEGroup").Value) Then
                        objEmployeePensionFund.FKAEGroup = -1
                    Else
                        objEmployeePensionFund.FKAEGroup = CLng(.Fields("lngFKAEGroup").Value)
                    End If

                    If IsDBNull(.Fields("lngFKPaymentSource").Value) Then
                        objEmployeePensionFund.FKPaymentSource = -1
                    Else
                        objEmployeePensionFund.FKPaymentSource = CLng(.Fields("lngFKPaymentSource").Value)
                    End If

                    If IsDBNull(.Fields("lngenmPostponementState").Value) Then
                        objEmployeePensionFund.enmPostponementState = -1
                    Else
                        ' The Long from the column is assigned directly to enmPostponementState, a
                        ' conversion left implicit under Option Strict Off, and a NULL gives -1.
                        objEmployeePensionFund.enmPostponementState = CLng(.Fields("lngenmPostponementState").Value)
                    End If

                    If IsDBNull(.Fields("lngWPKEmployeePensionFund").Value) Then
                        objEmployeePensionFund.WPKEmployeePensionFund = -1
                    Else
                        objEmployeePensionFund.WPKEmployeePensionFund = CLng(.Fields("lngWPKEmployeePensionFund").Value)
                    End If

                    If IsDBNull(.Fields("lngenmPortalRowStatus").Value) Then
                        objEmployeePensionFund.enmPortalRowStatus = -1
                    Else
                        objEmployeePensionFund.enmPortalRowStatus = CLng(.Fields("lngenmPortalRowStatus").Value)
                    End If

                    ' MoveNext must remain the last step of the loop body, because without it EOF
                    ' is never reached and items keep being added for the same row.
                    .MoveNext()
                Loop

                objEmployeePensionFund = Nothing

                ' True only means that the recordset had at least one row, and it is still set
                ' when individual fields were passed over through the 3265 branch below.
                CopyRstToCollForEmployeePensionFund = True

            Else
                CopyRstToCollForEmployeePensionFund = False
            End If

        End With

        ' rcol is replaced rather than merged, so no items from the collection the caller passed
        ' in are carried into the result.
        rcol = col
        objEmployeePensionFund = Nothing
        col = Nothing
        Exit Function

PROC_ERR:
        ' Only error 3265 resumes, at the statement after the one that raised it, so the copy
        ' keeps going instead of stopping. Every other error goes to the Else branch.
        If (Err.Number = 3265) Then
            Resume Next
        Else
            ' When the error's source is just the application title, it is renamed to this class
            ' and method so the re-raised error shows where it happened, and a source set at a
            ' deeper level is left unchanged.
            If (UCase(Err.Source) = UCase(My.Application.Info.Title)) Then
                Err.Source = "clsQTACBL.CopyRstToCollForEmployeePensionFund"
            End If

            ' The error passes to the caller with its original number and description, and rcol
            ' has not been assigned at this point.
            Err.Raise(Err.Number, Err.Source, Err.Description)

        End If
    End Function

    ''' <summary>
    ''' Follows the same pattern as the pension fund copy, for clsEmployeeSAPs. NULL keys,
    ''' BasicAdjustment and LatestWeekNo become -1, the earnings and LEL become 0, and every date
    ''' becomes 1 January 1800. For example, a two-row recordset whose second row has a NULL
    ''' dtmActualDate returns True with two items, and the second item has an ActualDate of 1
    ''' January 1800.
    ''' </summary>
    Private Function CopyRstToCollForEmployeeSAP(ByRef rst As ADODB.Recordset, ByRef rcol As clsEmployeeSAPs) As Boolean
        'Purpose : Copies Recordset ROWS into Employee SAP Collection
        'Inputs  : Employee SAP Recordset
        'Outputs : Populates Employee SAP Collection
        'Returns : TRUE if rows were copied, else FALSE
        On Error GoTo PROC_ERR

        ' As above, the items are collected locally and handed to rcol only once every row has
        ' been copied.
        Dim col As New clsEmployeeSAPs
        Dim objEmployeeSAP As New clsEmployeeSAP

        With rst
            ' An empty recordset skips the loop and returns False, yet rcol is still set to a new
            ' empty clsEmployeeSAPs below.
            If .BOF = False Then
                ' loop through recordset
                .MoveFirst()
                ' Each pass adds one item and fills it before MoveNext, so the number of items
                ' equals the number of rows.
                Do Until .EOF
                    'Add a new empty Employee SAP with Default properties to Collection
                    objEmployeeSAP = col.Add("")
                    'Populate the empty Employee SAP
                    If IsDBNull(.Fields("lngPKEmployeeSAP").Value) Then
                        objEmployeeSAP.PKEmployeeSAP = -1
                    Else
                        objEmployeeSAP.PKEmployeeSAP = CLng(.Fields("lngPKEmployeeSAP").Value)
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        objEmployeeSAP.FKEmployee = -1
                    Else
                        objEmployeeSAP.FKEmployee = CLng(.Fields("lngFKEmployee").Value)
                    End If

                    If IsDBNull(.Fields("dtmMatchNotified").Value) Then
                        ' Every dtm column in this method uses the same 1 January 1800 default, so
                        ' MatchNotified, ExpectedDate, ActualDate, NotifiedLeaveStart, SAPStop and
                        ' NotifiedLeaveEnd can all be tested against that one value.
                        objEmployeeSAP.MatchNotified = #1/1/1800#
                    Else
                        objEmployeeSAP.MatchNotified = CDate(.Fields("dtmMatchNotified").Value)
                    End If

                    If IsDBNull(.Fields("dtmExpectedDate").Value) Then
                        objEmployeeSAP.ExpectedDate = #1/1/1800#
                    Else
                        objEmployeeSAP.ExpectedDate = CDate(.Fields("dtmExpectedDate").Value)
                    End If

                    If IsDBNull(.Fields("dtmActualDate").Value) Then
                        objEmployeeSAP.ActualDate = #1/1/1800#
                    Else
                        objEmployeeSAP.ActualDate = CDate(.Fields("dtmActualDate").Value)
                    End If

                    If IsDBNull(.Fields("dtmNotifiedLeaveStart").Value) Then
                        objEmployeeSAP.NotifiedLeaveStart = #1/1/1800#
                    Else
                        objEmployeeSAP.NotifiedLeaveStart = CDate(.Fields("dtmNotifiedLeaveStart").Value)
                    End If

                    If IsDBNull(.Fields("dtmSAPStop").Value) Then
                        objEmployeeSAP.SAPStop = #1/1/1800#
                    Else
                        objEmployeeSAP.SAPStop = CDate(.Fields("dtmSAPStop").Value)
                    End If

                    If IsDBNull(.Fields("lngBasicAdjustment").Value) Then
                        ' Unlike the dbl earnings fields, this Long defaults to -1 on NULL, so a
                        ' value of -1 here may come from either a stored -1 or a NULL.
                        objEmployeeSAP.BasicAdjustment = -1
                    Else
                        objEmployeeSAP.BasicAdjustment = CLng(.Fields("lngBasicAdjustment").Value)
                    End If

                    If IsDBNull(.Fields("dblAverageWeeklyEarnings").Value) Then
                        ' Earnings and LEL default to 0, so a NULL reads as no earnings rather
                        ' than as a marker value.
                        objEmployeeSAP.AverageWeeklyEarnings = 0
                    Else
                        objEmployeeSAP.AverageWeeklyEarnings = CDbl(.Fields("dblAverageWeeklyEarnings").Value)
                    End If

                    If IsDBNull(.Fields("dblLEL").Value) Then
                        objEmployeeSAP.LEL = 0
                    Else
                        objEmployeeSAP.LEL = CDbl(.Fields("dblLEL").Value)
                    End If

                    If IsDBNull(.Fields("lngLatestWeekNo").Value) Then
                        objEmployeeSAP.LatestWeekNo = -1
                    Else
                        objEmployeeSAP.LatestWeekNo = CLng(.Fields("lngLatestWeekNo").Value)
                    End If

                    If IsDBNull(.Fields("dtmNotifiedLeaveEnd").Value) Then
                        objEmployeeSAP.NotifiedLeaveEnd = #1/1/1800#
                    Else
                        objEmployeeSAP.NotifiedLeaveEnd = CDate(.Fields("dtmNotifiedLeaveEnd").Value)
                    End If

                    ' MoveNext comes after every field is read, because moving earlier would copy
                    ' the next row's values into this item.
                    .MoveNext()
                Loop

                objEmployeeSAP = Nothing

                ' As with the pension funds, True only reports that rows were present, not that
                ' every column was found.
                CopyRstToCollForEmployeeSAP = True

            Else
                CopyRstToCollForEmployeeSAP = False
            End If

        End With

        ' The caller's rcol now refers to the collection built here, and anything it held before
        ' is dropped.
        rcol = col
        objEmployeeSAP = Nothing
        col = Nothing
        Exit Function

PROC_ERR:
        ' Error 3265 resumes with the next statement so the copy continues, while any other error
        ' is re-raised below.
        If (Err.Number = 3265) Then
            Resume Next
        Else
            If (UCase(Err.Source) = UCase(My.Application.Info.Title)) Then
                ' The source is renamed only when it equals the application title, ignoring case,
                ' so errors that already name an inner source keep it.
                Err.Source = "clsQTACBL.CopyRstToCollForEmployeeSAP"
            End If

            ' Re-raising hands the caller the original number and description, and stops before
            ' rcol has been assigned.
            Err.Raise(Err.Number, Err.Source, Err.Description)

        End If
    End Function


End Class
