' Copies rows of ADODB recordsets into typed collections, with one private function per record
' kind. Each function walks rst from its first row, adds one item per row to a fresh collection
' and fills the item's properties from named fields. Database nulls are replaced with fixed
' defaults: -1 for whole numbers, 0.0 for doubles, 1 January 1800 for dates, an empty string for
' text and False for flags. The finished collection replaces the caller's rcol by reference, and
' Option Strict Off lets each Field.Value convert implicitly to its property's type. A
' missing-field error is skipped; any other error is raised again, tagged with the function's
' name.
Option Strict Off
Option Explicit On

Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Copies each pay tax credit row into a new clsPayTaxCredits and hands it back through rcol.
    ''' The caller's collection is replaced, not appended to, even when rst is empty; in that case
    ''' rcol receives an empty collection and the function returns False. If any other error stops
    ''' the copy, rcol keeps whatever it held before, because the assignment near the end is never
    ''' reached.
    ''' </summary>
    Private Function CopyRstToCollForPayTaxCredit(ByRef rst As ADODB.Recordset, ByRef rcol As clsPayTaxCredits) As Boolean
        On Error GoTo ErrHandler

        Dim rcolNew As New clsPayTaxCredits
        ' Only a placeholder: the first Add overwrites it, and on an empty recordset it is never
        ' used.
        Dim robjNew As New clsPayTaxCredit

        With rst
            ' BOF is True for an empty recordset, so the loop is skipped and the result is False.
            ' MoveFirst then rewinds, so every row is copied wherever the caller left the cursor.
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    ' The item is added before its fields are set, so the properties are written
                    ' onto the object that Add returns.
                    robjNew = rcolNew.Add("")
                    ' Key and foreign-key nulls become -1, so -1 on these properties means the
                    ' database held no value rather than a real identifier.
                    If IsDBNull(.Fields("lngPKPayTaxCredit").Value) Then
                        robjNew.PKPayTaxCredit = -1
                    Else
                        robjNew.PKPayTaxCredit = .Fields("lngPKPayTaxCredit").Value
                    End If
                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        robjNew.FKPay = -1
                    Else
                        robjNew.FKPay = .Fields("lngFKPay").Value
                    End If
                    If IsDBNull(.Fields("lngFKTaxCredit").Value) Then
                        robjNew.FKTaxCredit = -1
                    Else
                        robjNew.FKTaxCredit = .Fields("lngFKTaxCredit").Value
                    End If
                    ' Days paid also uses -1 for null, which keeps it apart from a genuine zero.
                    ' Example: a row with lngDaysPaid null and dblDailyRate 12.5 gives DaysPaid -1
                    ' and DailyRate 12.5.
                    If IsDBNull(.Fields("lngDaysPaid").Value) Then
                        robjNew.DaysPaid = -1
                    Else
                        robjNew.DaysPaid = .Fields("lngDaysPaid").Value
                    End If
                    ' Doubles default to 0.0, so unlike the integer fields, a null here cannot be
                    ' told apart from a stored zero once copied.
                    If IsDBNull(.Fields("dblDailyRate").Value) Then
                        robjNew.DailyRate = 0.0#
                    Else
                        robjNew.DailyRate = .Fields("dblDailyRate").Value
                    End If
                    If IsDBNull(.Fields("dblCFValueToDate").Value) Then
                        robjNew.CFValueToDate = 0.0#
                    Else
                        robjNew.CFValueToDate = .Fields("dblCFValueToDate").Value
                    End If

                    ' Without MoveNext the loop would never reach EOF and would keep adding items
                    ' for the same row.
                    .MoveNext()
                Loop

                robjNew = Nothing
                CopyRstToCollForPayTaxCredit = True
            Else
                CopyRstToCollForPayTaxCredit = False
            End If
        End With

        ' Reached on both the empty and non-empty paths, so every normal exit hands the caller a
        ' new collection object.
        rcol = rcolNew

        robjNew = Nothing
        rcolNew = Nothing
        Exit Function

ErrHandler:
        With Err
            ' 3265 is ADO's item-not-found error, raised when a named field is absent from
            ' rst.Fields. Resume Next continues after the failing statement, so a missing column
            ' does not abort the copy.
            If Err.Number = 3265 Then
                '------------------------------------------------------------
                'managed to youse a reserved keyword
                'make the field name more meaningfull
                '------------------------------------------------------------
                Resume Next
            End If
            ' Only errors whose Source equals the application title, compared case-insensitively,
            ' get this function's name. Errors from ADO or other components keep their own Source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPayTaxCredit"
            End If
            ' Re-raising passes the same number and description to the caller, so a failure
            ' surfaces as an error rather than as a False return.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    ''' <summary>
    ''' Builds a new clsPeriodMonths from rst using the same pattern. Null month start, end and pay
    ''' dates become 1 January 1800, so code that reads these items should treat that date as no
    ''' value rather than compare it with real period dates.
    ''' </summary>
    Private Function CopyRstToCollForPeriodMonth(ByRef rst As ADODB.Recordset, ByRef rcol As clsPeriodMonths) As Boolean
        On Error GoTo ErrHandler

        Dim rcolNew As New clsPeriodMonths
        Dim robjNew As New clsPeriodMonth

        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    robjNew = rcolNew.Add("")
                    If IsDBNull(.Fields("lngPKPeriodMonth").Value) Then
                        robjNew.PKPeriodMonth = -1
                    Else
                        robjNew.PKPeriodMonth = .Fields("lngPKPeriodMonth").Value
                    End If
                    ' Null tax-year links and month numbers become -1. For example, a row with
                    ' lngMonthNumber null and dtmPayDate set gives MonthNumber -1 and PayDate
                    ' equal to the stored date.
                    If IsDBNull(.Fields("lngFKLUTaxYear").Value) Then
                        robjNew.FKLUTaxYear = -1
                    Else
                        robjNew.FKLUTaxYear = .Fields("lngFKLUTaxYear").Value
                    End If
                    If IsDBNull(.Fields("lngMonthNumber").Value) Then
                        robjNew.MonthNumber = -1
                    Else
                        robjNew.MonthNumber = .Fields("lngMonthNumber").Value
                    End If
                    If IsDBNull(.Fields("dtmMonthStartDate").Value) Then
                        robjNew.MonthStartDate = #1/1/1800#
                    Else
                        robjNew.MonthStartDate = .Fields("dtmMonthStartDate").Value
                    End If
                    If IsDBNull(.Fields("dtmMonthEndDate").Value) Then
                        robjNew.MonthEndDate = #1/1/1800#
                    Else
                        robjNew.MonthEndDate = .Fields("dtmMonthEndDate").Value
                    End If
                    If IsDBNull(.Fields("dtmPayDate").Value) Then
                        robjNew.PayDate = #1/1/1800#
                    Else
                        robjNew.PayDate = .Fields("dtmPayDate").Value
                    End If

                    .MoveNext()
                Loop

                robjNew = Nothing
                CopyRstToCollForPeriodMonth = True
            Else
                CopyRstToCollForPeriodMonth = False
            End If
        End With

        ' The caller's collection is swapped for the new one only here, after the loop has
        ' finished without a raised error.
        rcol = rcolNew

        robjNew = Nothing
        rcolNew = Nothing
        Exit Function

ErrHandler:
        With Err
            ' As above, a missing field is skipped and the copy continues with the next statement.
            If Err.Number = 3265 Then
                '------------------------------------------------------------
                'managed to youse a reserved keyword
                'make the field name more meaningfull
                '------------------------------------------------------------
                Resume Next
            End If
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPeriodMonth"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    ''' <summary>
    ''' Mirrors CopyRstToCollForPeriodMonth for weekly periods, reading the week number and the week
    ''' start and end dates in place of the month fields. The tax-year link and the pay date are
    ''' read the same way, and rcol becomes an empty collection with a False result when rst is at
    ''' BOF.
    ''' </summary>
    Private Function CopyRstToCollForPeriodWeek(ByRef rst As ADODB.Recordset, ByRef rcol As clsPeriodWeeks) As Boolean
        On Error GoTo ErrHandler

        Dim rcolNew As New clsPeriodWeeks
        Dim robjNew As New clsPeriodWeek

        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    robjNew = rcolNew.Add("")
                    If IsDBNull(.Fields("lngPKPeriodWeek").Value) Then
                        robjNew.PKPeriodWeek = -1
                    Else
                        robjNew.PKPeriodWeek = .Fields("lngPKPeriodWeek").Value
                    End If
                    If IsDBNull(.Fields("lngFKLUTaxYear").Value) Then
                        robjNew.FKLUTaxYear = -1
                    Else
                        robjNew.FKLUTaxYear = .Fields("lngFKLUTaxYear").Value
                    End If
                    If IsDBNull(.Fields("lngWeekNumber").Value) Then
                        robjNew.WeekNumber = -1
                    Else
                        robjNew.WeekNumber = .Fields("lngWeekNumber").Value
                    End If
                    ' A null week start date becomes 1 January 1800. A row whose start and end
                    ' dates are both null therefore ends with both set to that same marker date.
                    If IsDBNull(.Fields("dtmWeekStartDate").Value) Then
                        robjNew.WeekStartDate = #1/1/1800#
                    Else
                        robjNew.WeekStartDate = .Fields("dtmWeekStartDate").Value
                    End If
                    If IsDBNull(.Fields("dtmWeekEndDate").Value) Then
                        robjNew.WeekEndDate = #1/1/1800#
                    Else
                        robjNew.WeekEndDate = .Fields("dtmWeekEndDate").Value
                    End If
                    If IsDBNull(.Fields("dtmPayDate").Value) Then
                        robjNew.PayDate = #1/1/1800#
                    Else
                        robjNew.PayDate = .Fields("dtmPayDate").Value
                    End If

                    .MoveNext()
                Loop

                robjNew = Nothing
                CopyRstToCollForPeriodWeek = True
            Else
                CopyRstToCollForPeriodWeek = False
            End If
        End With

        ' The caller's rcol is replaced here on both the empty and non-empty paths.
        rcol = rcolNew

        robjNew = Nothing
        rcolNew = Nothing
        Exit Function

ErrHandler:
        With Err
            ' A missing field (ADO error 3265) is skipped. Any other error is raised again,
            ' carrying this function's name as Source when the Source was the application title.
            If Err.Number = 3265 Then
                '------------------------------------------------------------
                'managed to youse a reserved keyword
                'make the field name more meaningfull
                '------------------------------------------------------------
                Resume Next
            End If
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPeriodWeek"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    ''' <summary>
    ''' Copies personal representative rows into a new clsPersonalReps. The key and link fields
    ''' default to -1. Every other column is text, and a null there becomes an empty string, so an
    ''' item cannot tell a null address line from a blank one.
    ''' </summary>
    Private Function CopyRstToCollForPersonalRep(ByRef rst As ADODB.Recordset, ByRef rcol As clsPersonalReps) As Boolean
        On Error GoTo ErrHandler

        Dim rcolNew As New clsPersonalReps
        Dim robjNew As New clsPersonalRep

        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    robjNew = rcolNew.Add("")

                    If IsDBNull(.Fields("lngPKPersonalRep").Value) Then
                        robjNew.PKPersonalRep = -1
                    Else
                        robjNew.PKPersonalRep = .Fields("lngPKPersonalRep").Value
                    End If
                    ' The title link uses -1 like the keys, so a representative with no title
                    ' recorded carries FKTitlePersonalRep = -1.
                    If IsDBNull(.Fields("lngFKTitlePersonalRep").Value) Then
                        robjNew.FKTitlePersonalRep = -1
                    Else
                        robjNew.FKTitlePersonalRep = .Fields("lngFKTitlePersonalRep").Value
                    End If
                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        robjNew.FKEmployee = -1
                    Else
                        robjNew.FKEmployee = .Fields("lngFKEmployee").Value
                    End If
                    ' The names, the four address lines and the post code all default to empty
                    ' strings, so code that builds an address from them should expect empty lines
                    ' anywhere among the four.
                    If IsDBNull(.Fields("strPersonalRepSurname").Value) Then
                        robjNew.PersonalRepSurname = ""
                    Else
                        robjNew.PersonalRepSurname = .Fields("strPersonalRepSurname").Value
                    End If
                    If IsDBNull(.Fields("strPersonalRepForenames").Value) Then
                        robjNew.PersonalRepForenames = ""
                    Else
                        robjNew.PersonalRepForenames = .Fields("strPersonalRepForenames").Value
                    End If
                    If IsDBNull(.Fields("strPersonalRepAddress1").Value) Then
                        robjNew.PersonalRepAddress1 = ""
                    Else
                        robjNew.PersonalRepAddress1 = .Fields("strPersonalRepAddress1").Value
                    End If
                    If IsDBNull(.Fields("strPersonalRepAddress2").Value) Then
                        robjNew.PersonalRepAddress2 = ""
                    Else
                        robjNew.PersonalRepAddress2 = .Fields("strPersonalRepAddress2").Value
                    End If
                    If IsDBNull(.Fields("strPersonalRepAddress3").Value) Then
                        robjNew.PersonalRepAddress3 = ""
                    Else
                        robjNew.PersonalRepAddress3 = .Fields("strPersonalRepAddress3").Value
                    End If
                    If IsDBNull(.Fields("strPersonalRepAddress4").Value) Then
                        robjNew.PersonalRepAddress4 = ""
                    Else
                        robjNew.PersonalRepAddress4 = .Fields("strPersonalRepAddress4").Value
                    End If
                    If IsDBNull(.Fields("strPersonalRepPostCode").Value) Then
                        robjNew.PersonalRepPostCode = ""
                    Else
                        robjNew.PersonalRepPostCode = .Fields("strPersonalRepPostCode").Value
                    End If

                    ' Every field of the current row must be read before this call moves the
                    ' cursor on.
                    .MoveNext()
                Loop

                robjNew = Nothing
                CopyRstToCollForPersonalRep = True
            Else
                CopyRstToCollForPersonalRep = False
            End If
        End With

        ' The new collection replaces the caller's whether or not any rows were copied.
        rcol = rcolNew

        robjNew = Nothing
        rcolNew = Nothing
        Exit Function

ErrHandler:
        With Err
            ' The missing-field rule matches the other functions, so a renamed or absent column
            ' leaves the copy running rather than failing.
            If Err.Number = 3265 Then
                '------------------------------------------------------------
                'managed to youse a reserved keyword
                'make the field name more meaningfull
                '------------------------------------------------------------
                Resume Next
            End If
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPersonalRep"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    ''' <summary>
    ''' Copies previous employment rows into a new clsPreviousEmployments, covering the key links,
    ''' the leaving date, the tax code and reference, the P45 and P453 values, and several flags.
    ''' Flags default to False, text to an empty string, doubles to 0.0, the leaving date to 1
    ''' January 1800 and LastPayPeriod to -1.
    ''' </summary>
    Private Function CopyRstToCollForPreviousEmployment(ByRef rst As ADODB.Recordset, ByRef rcol As clsPreviousEmployments) As Boolean
        On Error GoTo ErrHandler

        Dim rcolNew As New clsPreviousEmployments
        Dim robjNew As New clsPreviousEmployment

        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    robjNew = rcolNew.Add("")

                    If IsDBNull(.Fields("lngPKPreviousEmployment").Value) Then
                        robjNew.PKPreviousEmployment = -1
                    Else
                        robjNew.PKPreviousEmployment = .Fields("lngPKPreviousEmployment").Value
                    End If
                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        robjNew.FKEmployee = -1
                    Else
                        robjNew.FKEmployee = .Fields("lngFKEmployee").Value
                    End If
                    If IsDBNull(.Fields("lngFKTaxDistrict").Value) Then
                        robjNew.FKTaxDistrict = -1
                    Else
                        robjNew.FKTaxDistrict = .Fields("lngFKTaxDistrict").Value
                    End If
                    ' A null leaving date becomes 1 January 1800, which sorts before any real
                    ' leaving date.
                    If IsDBNull(.Fields("dtmDateLeft").Value) Then
                        robjNew.DateLeft = #1/1/1800#
                    Else
                        robjNew.DateLeft = .Fields("dtmDateLeft").Value
                    End If
                    If IsDBNull(.Fields("strTaxCode").Value) Then
                        robjNew.TaxCode = ""
                    Else
                        robjNew.TaxCode = .Fields("strTaxCode").Value
                    End If
                    ' Null Boolean columns become False, so after copying, a null flag and an
                    ' explicit False look the same.
                    If IsDBNull(.Fields("blnCumulativeTaxBasis").Value) Then
                        robjNew.CumulativeTaxBasis = False
                    Else
                        robjNew.CumulativeTaxBasis = .Fields("blnCumulativeTaxBasis").Value
                    End If
                    If IsDBNull(.Fields("blnStudentLoan").Value) Then
                        robjNew.StudentLoan = False
                    Else
                        robjNew.StudentLoan = .Fields("blnStudentLoan").Value
                    End If
                    If IsDBNull(.Fields("strP453CorrelationID").Value) Then
                        robjNew.P453CorrelationID = ""
                    Else
                        robjNew.P453CorrelationID = .Fields("strP453CorrelationID").Value
                    End If
                    If IsDBNull(.Fields("strP453Status").Value) Then
                        robjNew.P453Status = ""
                    Else
                        robjNew.P453Status = .Fields("strP453Status").Value
                    End If
                    If IsDBNull(.Fields("blnPrinted").Value) Then
                        robjNew.Printed = False
                    Else
                        robjNew.Printed = .Fields("blnPrinted").Value
                    End If
                    If IsDBNull(.Fields("strTaxRef").Value) Then
                        robjNew.TaxRef = ""
                    Else
                        robjNew.TaxRef = .Fields("strTaxRef").Value
                    End If
                    If IsDBNull(.Fields("strEOYP45Part3Error").Value) Then
                        robjNew.EOYP45Part3Error = ""
                    Else
                        robjNew.EOYP45Part3Error = .Fields("strEOYP45Part3Error").Value
                    End If
                    ' LastPayPeriod uses -1 for null, unlike the doubles around it, so a period of
                    ' zero stays distinct from no value.
                    If IsDBNull(.Fields("lngLastPayPeriod").Value) Then
                        robjNew.LastPayPeriod = -1
                    Else
                        robjNew.LastPayPeriod = .Fields("lngLastPayPeriod").Value
                    End If
                    If IsDBNull(.Fields("blnWeekly").Value) Then
                        robjNew.Weekly = False
                    Else
                        robjNew.Weekly = .Fields("blnWeekly").Value
                    End If
                    ' P11Tax, P45Tax and P45GP all default to 0.0. Example: a row with dblP45Tax
                    ' null and dblP45GP 15000 gives P45Tax 0 and P45GP 15000.
                    If IsDBNull(.Fields("dblP11Tax").Value) Then
                        robjNew.P11Tax = 0.0#
                    Else
                        robjNew.P11Tax = .Fields("dblP11Tax").Value
                    End If
                    If IsDBNull(.Fields("blnNoPayUntilApril").Value) Then
                        robjNew.NoPayUntilApril = False
                    Else
                        robjNew.NoPayUntilApril = .Fields("blnNoPayUntilApril").Value
                    End If
                    If IsDBNull(.Fields("dblP45Tax").Value) Then
                        robjNew.P45Tax = 0.0#
                    Else
                        robjNew.P45Tax = .Fields("dblP45Tax").Value
                    End If
                    If IsDBNull(.Fields("dblP45GP").Value) Then
                        robjNew.P45GP = 0.0#
                    Else
                        robjNew.P45GP = .Fields("dblP45GP").Value
                    End If

                    .MoveNext()
                Loop

                robjNew = Nothing
                CopyRstToCollForPreviousEmployment = True
            Else
                CopyRstToCollForPreviousEmployment = False
            End If
        End With

        ' Replaces the caller's rcol only when the loop has run to EOF, or was skipped, without a
        ' raised error.
        rcol = rcolNew

        robjNew = Nothing
        rcolNew = Nothing
        Exit Function

ErrHandler:
        With Err
            ' A missing field is skipped here as well, so a recordset lacking one of these many
            ' columns still copies the rest.
            If Err.Number = 3265 Then
                '------------------------------------------------------------
                'managed to youse a reserved keyword
                'make the field name more meaningfull
                '------------------------------------------------------------
                Resume Next
            End If
            ' Naming the function in Source tells the caller which of the five copy routines
            ' failed.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPreviousEmployment"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

End Class
