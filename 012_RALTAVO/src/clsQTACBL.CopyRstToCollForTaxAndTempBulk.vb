' Copies the rows of an ADO recordset into typed collection objects, with one private function for
' each record kind: submissions, tax credits, tax districts, temporary batch inputs, and two
' temporary bulk tables. Each function walks the recordset from its first row to EOF, gets a new
' item from its collection for each row, and fills that item field by field. Database nulls become
' fixed defaults: -1 for long fields, 1/1/1800 for dates, an empty string for text, 0 for doubles
' and False for flags. All six return True when rows were present and False for an empty
' recordset, and all six hand the built collection back through rcol. They share one error handler
' shape that resumes on ADO error 3265 and re-raises everything else with a method-specific
' source.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY
Imports ADODB

Partial Public Class clsQTACBL


    ''' <summary>
    ''' Builds a new clsSubmissions from rst and assigns it to rcol only after the loop finishes. If
    ''' an error other than 3265 occurs, the handler re-raises before that assignment, so rcol is
    ''' not set. On both True and False results rcol receives the new collection, so an empty
    ''' recordset gives the caller an empty collection rather than Nothing.
    ''' </summary>
    Private Function CopyRstToCollForSubmission(ByRef rst As ADODB.Recordset, ByRef rcol As clsSubmissions) As Boolean


        ' Sends runtime errors to the handler at the end, which either resumes or re-raises.
        On Error GoTo ErrorHandler

        Dim col As clsSubmissions
        Dim udt As clsSubmission

        col = New clsSubmissions
        udt = New clsSubmission

        With rst
            ' An empty recordset has BOF and EOF both true, so this test decides between the True
            ' and False results. When rows exist, MoveFirst rewinds the cursor, so rows the caller
            ' has already moved past are still copied.
            If Not .BOF Then
                .MoveFirst()

                Do While Not .EOF
                    ' The object returned by col.Add is the one filled below, so each recordset
                    ' row becomes one item in col, in recordset order. The same empty argument is
                    ' passed for every row.
                    udt = col.Add("")

                    ' A null key becomes -1, so callers test for -1 instead of handling DBNull.
                    ' For example, a row whose lngPKSubmission is null yields PKSubmission = -1,
                    ' and its other fields are still copied.
                    If IsDBNull(.Fields("lngPKSubmission").Value) Then
                        udt.PKSubmission = -1
                    Else
                        udt.PKSubmission = .Fields("lngPKSubmission").Value
                    End If

                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        udt.FKCompany = -1
                    Else
                        udt.FKCompany = .Fields("lngFKCompany").Value
                    End If

                    ' A null date becomes 1/1/1800, a fixed value callers can compare against
                    ' instead of DBNull.
                    If IsDBNull(.Fields("dtmFBIScheduleDateTime").Value) Then
                        udt.FBIScheduleDateTime = #1/1/1800#
                    Else
                        udt.FBIScheduleDateTime = .Fields("dtmFBIScheduleDateTime").Value
                    End If

                    If IsDBNull(.Fields("strEOYFileName").Value) Then
                        udt.EOYFileName = ""
                    Else
                        udt.EOYFileName = .Fields("strEOYFileName").Value
                    End If

                    ' The loop reaches EOF only through MoveNext. Afterwards rst is left
                    ' positioned at EOF, and the caller sees that because it holds the same
                    ' recordset object.
                    .MoveNext()
                Loop

                udt = Nothing
                CopyRstToCollForSubmission = True
            Else
                CopyRstToCollForSubmission = False
            End If

        End With

        ' col = Nothing below only drops the local reference; the caller's rcol still refers to
        ' the filled collection.
        rcol = col
        udt = Nothing
        col = Nothing

        Exit Function
ErrorHandler:

        With Err
            ' 3265 is ADO's error for a name not found in the Fields collection. Resuming lets the
            ' copy carry on at the statement after the failing one, so a recordset that lacks one
            ' of the named columns does not stop the copy.
            If .Number = 3265 Then Resume Next
            ' When an error's Source is this application's title (compared case-insensitively), it
            ' is replaced with this method's name. Errors raised by ADO or other components keep
            ' their own Source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForSubmission"
            End If
            ' Re-raises with the original number and description, so the caller's handler sees the
            ' same error.
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Performs the same row-to-item copy as CopyRstToCollForSubmission, for tax credit rows. Three
    ''' long fields default to -1, three dates default to 1/1/1800, and three doubles default to 0
    ''' when null.
    ''' </summary>
    Private Function CopyRstToCollForTaxCredit(ByRef rst As ADODB.Recordset, ByRef rcol As clsTaxCredits) As Boolean


        On Error GoTo ErrorHandler

        Dim col As clsTaxCredits
        Dim udt As clsTaxCredit

        col = New clsTaxCredits
        udt = New clsTaxCredit

        With rst
            If Not .BOF Then
                .MoveFirst()

                Do While Not .EOF
                    udt = col.Add("")

                    If IsDBNull(.Fields("lngPKTaxCredit").Value) Then
                        udt.PKTaxCredit = -1
                    Else
                        udt.PKTaxCredit = .Fields("lngPKTaxCredit").Value
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        udt.FKEmployee = -1
                    Else
                        udt.FKEmployee = .Fields("lngFKEmployee").Value
                    End If

                    ' TaxCreditType follows the long-field rule, so after the copy a null type and
                    ' a stored -1 cannot be told apart.
                    If IsDBNull(.Fields("lngTaxCreditType").Value) Then
                        udt.TaxCreditType = -1
                    Else
                        udt.TaxCreditType = .Fields("lngTaxCreditType").Value
                    End If

                    If IsDBNull(.Fields("dtmStartDate").Value) Then
                        udt.StartDate = #1/1/1800#
                    Else
                        udt.StartDate = .Fields("dtmStartDate").Value
                    End If

                    If IsDBNull(.Fields("dtmStopDate").Value) Then
                        udt.StopDate = #1/1/1800#
                    Else
                        udt.StopDate = .Fields("dtmStopDate").Value
                    End If

                    If IsDBNull(.Fields("dtmEndDate").Value) Then
                        udt.EndDate = #1/1/1800#
                    Else
                        udt.EndDate = .Fields("dtmEndDate").Value
                    End If

                    ' A null money field becomes 0, so a null and a stored zero look the same to
                    ' callers. For example, a row with dblDayRate null and dblAwardValue 250 gives
                    ' DayRate 0 and AwardValue 250.
                    If IsDBNull(.Fields("dblDayRate").Value) Then
                        udt.DayRate = 0
                    Else
                        udt.DayRate = .Fields("dblDayRate").Value
                    End If

                    If IsDBNull(.Fields("dblAwardValue").Value) Then
                        udt.AwardValue = 0
                    Else
                        udt.AwardValue = .Fields("dblAwardValue").Value
                    End If

                    If IsDBNull(.Fields("dblAmountPaidLastTaxYear").Value) Then
                        udt.AmountPaidLastTaxYear = 0
                    Else
                        udt.AmountPaidLastTaxYear = .Fields("dblAmountPaidLastTaxYear").Value
                    End If


                    .MoveNext()
                Loop

                udt = Nothing
                ' The loop ran until EOF, so col now holds one item per row.
                CopyRstToCollForTaxCredit = True
            Else
                CopyRstToCollForTaxCredit = False
            End If

        End With

        rcol = col
        udt = Nothing
        col = Nothing

        Exit Function
ErrorHandler:

        With Err
            ' Uses the same error rule as the other copy functions: a missing field is skipped,
            ' and anything else is re-raised tagged with this method's name.
            If .Number = 3265 Then Resume Next
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForTaxCredit"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Copies tax district rows. Only the key falls back to -1; the two text fields fall back to
    ''' empty strings.
    ''' </summary>
    Private Function CopyRstToCollForTaxDistrict(ByRef rst As ADODB.Recordset, ByRef rcol As clsTaxDistricts) As Boolean


        On Error GoTo ErrorHandler

        Dim col As clsTaxDistricts
        Dim udt As clsTaxDistrict

        col = New clsTaxDistricts
        udt = New clsTaxDistrict

        With rst
            If Not .BOF Then
                .MoveFirst()

                Do While Not .EOF
                    udt = col.Add("")

                    If IsDBNull(.Fields("lngPKTaxDistrict").Value) Then
                        udt.PKTaxDistrict = -1
                    Else
                        udt.PKTaxDistrict = .Fields("lngPKTaxDistrict").Value
                    End If

                    ' A null district code becomes "", so an absent code and an empty code look
                    ' the same after the copy.
                    If IsDBNull(.Fields("strTaxDistrict").Value) Then
                        udt.TaxDistrict = ""
                    Else
                        udt.TaxDistrict = .Fields("strTaxDistrict").Value
                    End If

                    If IsDBNull(.Fields("strDescription").Value) Then
                        udt.Description = ""
                    Else
                        udt.Description = .Fields("strDescription").Value
                    End If


                    .MoveNext()
                Loop

                udt = Nothing
                ' Returns True once every row has an item, including rows whose fields were all
                ' null.
                CopyRstToCollForTaxDistrict = True
            Else
                CopyRstToCollForTaxDistrict = False
            End If

        End With

        rcol = col
        udt = Nothing
        col = Nothing

        Exit Function
ErrorHandler:

        With Err
            ' A missing column resumes rather than failing, as in the other copy functions.
            If .Number = 3265 Then Resume Next
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForTaxDistrict"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Copies temporary batch input rows, the widest of the six mappings at fifteen fields. Keys
    ''' and integer codes default to -1, hours and amount to 0, both flags to False, the four text
    ''' fields to "" and the created date to 1/1/1800.
    ''' </summary>
    Private Function CopyRstToCollForTempBatchInput(ByRef rst As ADODB.Recordset, ByRef rcol As clsTempBatchInputs) As Boolean


        On Error GoTo ErrorHandler

        Dim col As clsTempBatchInputs
        Dim udt As clsTempBatchInput

        col = New clsTempBatchInputs
        udt = New clsTempBatchInput

        With rst
            If Not .BOF Then
                .MoveFirst()

                Do While Not .EOF
                    udt = col.Add("")

                    If IsDBNull(.Fields("lngPKTempBatchInput").Value) Then
                        udt.PKTempBatchInput = -1
                    Else
                        udt.PKTempBatchInput = .Fields("lngPKTempBatchInput").Value
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        udt.FKEmployee = -1
                    Else
                        udt.FKEmployee = .Fields("lngFKEmployee").Value
                    End If

                    If IsDBNull(.Fields("lngFKAdditionDeduction").Value) Then
                        udt.FKAdditionDeduction = -1
                    Else
                        udt.FKAdditionDeduction = .Fields("lngFKAdditionDeduction").Value
                    End If

                    If IsDBNull(.Fields("lngBatchExtraInputType").Value) Then
                        udt.BatchExtraInputType = -1
                    Else
                        udt.BatchExtraInputType = .Fields("lngBatchExtraInputType").Value
                    End If

                    If IsDBNull(.Fields("lngBatchCode").Value) Then
                        udt.BatchCode = -1
                    Else
                        udt.BatchCode = .Fields("lngBatchCode").Value
                    End If

                    ' A null sequence number becomes -1. Items are added to col in the recordset's
                    ' row order, not sorted by SequenceNumber.
                    If IsDBNull(.Fields("lngSequenceNumber").Value) Then
                        udt.SequenceNumber = -1
                    Else
                        udt.SequenceNumber = .Fields("lngSequenceNumber").Value
                    End If

                    ' Hours and Amount default to 0, so a row with dblHours null and dblAmount 40
                    ' yields Hours 0 and Amount 40.
                    If IsDBNull(.Fields("dblHours").Value) Then
                        udt.Hours = 0
                    Else
                        udt.Hours = .Fields("dblHours").Value
                    End If

                    If IsDBNull(.Fields("dblAmount").Value) Then
                        udt.Amount = 0
                    Else
                        udt.Amount = .Fields("dblAmount").Value
                    End If

                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        udt.FKCompany = -1
                    Else
                        udt.FKCompany = .Fields("lngFKCompany").Value
                    End If

                    ' strValue is stored in the item's Value property; a null gives "".
                    If IsDBNull(.Fields("strValue").Value) Then
                        udt.Value = ""
                    Else
                        udt.Value = .Fields("strValue").Value
                    End If

                    If IsDBNull(.Fields("blnFileImport").Value) Then
                        udt.FileImport = False
                    Else
                        udt.FileImport = .Fields("blnFileImport").Value
                    End If

                    If IsDBNull(.Fields("dtmCreatedDate").Value) Then
                        udt.CreatedDate = #1/1/1800#
                    Else
                        udt.CreatedDate = .Fields("dtmCreatedDate").Value
                    End If

                    ' A null blnProcessed reads as False, the same as a row explicitly marked not
                    ' processed.
                    If IsDBNull(.Fields("blnProcessed").Value) Then
                        udt.Processed = False
                    Else
                        udt.Processed = .Fields("blnProcessed").Value
                    End If

                    If IsDBNull(.Fields("strVarName").Value) Then
                        udt.VarName = ""
                    Else
                        udt.VarName = .Fields("strVarName").Value
                    End If

                    If IsDBNull(.Fields("strShortCode").Value) Then
                        udt.ShortCode = ""
                    Else
                        udt.ShortCode = .Fields("strShortCode").Value
                    End If


                    .MoveNext()
                Loop

                udt = Nothing
                ' True only when the recordset had at least one row.
                CopyRstToCollForTempBatchInput = True
            Else
                CopyRstToCollForTempBatchInput = False
            End If

        End With

        rcol = col
        udt = Nothing
        col = Nothing

        Exit Function
ErrorHandler:

        With Err
            ' A missing column resumes; any other error is re-raised with this method's name as
            ' its source.
            If .Number = 3265 Then Resume Next
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForTempBatchInput"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Copies temporary bulk addition/deduction rows, which carry the employee number and name as
    ''' text rather than as a long key. Null text becomes "" and a null amount becomes 0.
    ''' </summary>
    Private Function CopyRstToCollForTempBulkEmpAddDed(ByRef rst As ADODB.Recordset, ByRef rcol As clsTempBulkEmpAddDeds) As Boolean


        On Error GoTo ErrorHandler

        Dim col As clsTempBulkEmpAddDeds
        Dim udt As clsTempBulkEmpAddDed

        col = New clsTempBulkEmpAddDeds
        udt = New clsTempBulkEmpAddDed

        With rst
            If Not .BOF Then
                .MoveFirst()

                Do While Not .EOF
                    udt = col.Add("")

                    If IsDBNull(.Fields("lngPKTempBulkEmpAddDed").Value) Then
                        udt.PKTempBulkEmpAddDed = -1
                    Else
                        udt.PKTempBulkEmpAddDed = .Fields("lngPKTempBulkEmpAddDed").Value
                    End If

                    ' A null employee number becomes "", so callers that match on it see a blank
                    ' number rather than DBNull.
                    If IsDBNull(.Fields("strEmployeeNumber").Value) Then
                        udt.EmployeeNumber = ""
                    Else
                        udt.EmployeeNumber = .Fields("strEmployeeNumber").Value
                    End If

                    If IsDBNull(.Fields("strEmployeeName").Value) Then
                        udt.EmployeeName = ""
                    Else
                        udt.EmployeeName = .Fields("strEmployeeName").Value
                    End If

                    If IsDBNull(.Fields("strDescription").Value) Then
                        udt.Description = ""
                    Else
                        udt.Description = .Fields("strDescription").Value
                    End If

                    ' A null amount becomes 0, so a null and a stored zero amount cannot be told
                    ' apart afterwards.
                    If IsDBNull(.Fields("dblAmount").Value) Then
                        udt.Amount = 0
                    Else
                        udt.Amount = .Fields("dblAmount").Value
                    End If


                    .MoveNext()
                Loop

                udt = Nothing
                CopyRstToCollForTempBulkEmpAddDed = True
            Else
                CopyRstToCollForTempBulkEmpAddDed = False
            End If

        End With

        ' The collection is handed back even when the recordset was empty and the function
        ' returned False.
        rcol = col
        udt = Nothing
        col = Nothing

        Exit Function
ErrorHandler:

        With Err
            ' A missing column resumes; any other error is re-raised with this method's name as
            ' its source.
            If .Number = 3265 Then Resume Next
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForTempBulkEmpAddDed"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Copies temporary bulk payment rows holding an employee's previous and new rates. Null rates
    ''' become 0, so a row with dblPreviousRate null and dblNewRate 12.5 yields PreviousRate 0 and
    ''' NewRate 12.5.
    ''' </summary>
    Private Function CopyRstToCollForTempBulkPayment(ByRef rst As ADODB.Recordset, ByRef rcol As clsTempBulkPayments) As Boolean


        On Error GoTo ErrorHandler

        Dim col As clsTempBulkPayments
        Dim udt As clsTempBulkPayment

        col = New clsTempBulkPayments
        udt = New clsTempBulkPayment

        With rst
            If Not .BOF Then
                .MoveFirst()

                Do While Not .EOF
                    udt = col.Add("")

                    If IsDBNull(.Fields("lngPKTempBulkPayment").Value) Then
                        udt.PKTempBulkPayment = -1
                    Else
                        udt.PKTempBulkPayment = .Fields("lngPKTempBulkPayment").Value
                    End If

                    ' The employee number and name are copied as text, with "" for null, in the
                    ' same way as the bulk addition/deduction copy.
                    If IsDBNull(.Fields("strEmployeeNumber").Value) Then
                        udt.EmployeeNumber = ""
                    Else
                        udt.EmployeeNumber = .Fields("strEmployeeNumber").Value
                    End If

                    If IsDBNull(.Fields("strEmployeeName").Value) Then
                        udt.EmployeeName = ""
                    Else
                        udt.EmployeeName = .Fields("strEmployeeName").Value
                    End If

                    If IsDBNull(.Fields("dblPreviousRate").Value) Then
                        udt.PreviousRate = 0
                    Else
                        udt.PreviousRate = .Fields("dblPreviousRate").Value
                    End If

                    If IsDBNull(.Fields("dblNewRate").Value) Then
                        udt.NewRate = 0
                    Else
                        udt.NewRate = .Fields("dblNewRate").Value
                    End If


                    .MoveNext()
                Loop

                udt = Nothing
                CopyRstToCollForTempBulkPayment = True
            Else
                CopyRstToCollForTempBulkPayment = False
            End If

        End With

        ' Assigns rcol only on the normal path; a re-raised error leaves the caller's variable as
        ' it was.
        rcol = col
        udt = Nothing
        col = Nothing

        Exit Function
ErrorHandler:

        With Err
            ' A missing column resumes; any other error is re-raised with this method's name as
            ' its source when it came from this application.
            If .Number = 3265 Then Resume Next
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForTempBulkPayment"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function


End Class
