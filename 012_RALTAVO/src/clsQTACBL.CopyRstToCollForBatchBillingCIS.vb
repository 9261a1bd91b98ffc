' These routines copy every row of an ADODB recordset into a new typed collection, one item per
' row, and return the collection through the ByRef parameter. Each routine fills the item returned
' by the collection's Add method field by field, replacing database nulls with fixed defaults. It
' returns True when the recordset had a first row and False otherwise, and the caller receives a
' collection in both cases. All three share one error scheme: error 3265 is skipped and the copy
' continues, while any other error is raised again to the caller under the routine's own name.
Option Strict Off
Option Explicit On

Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Copies batch number rows into a clsBatchNumbers collection. Three rows give three items and
    ''' True, and an empty recordset gives an empty collection and False.
    ''' </summary>
    Private Function CopyRstToCollForBatchNumber(ByRef rst As ADODB.Recordset, ByRef rcol As clsBatchNumbers) As Boolean

        ' Errors jump to LocalError, which either resumes at the next statement or raises the
        ' error again, so the caller never gets a half-handled failure silently.
        On Error GoTo LocalError

        Dim lcol As clsBatchNumbers
        Dim litem As clsBatchNumber

        ' The collection is built in a local and only handed to rcol after the loop, so rcol is
        ' replaced with a new collection and never has rows appended to it.
        lcol = New clsBatchNumbers

        'dummy placeholder to avoid warnings
        litem = New clsBatchNumber

        With rst

            ' An empty recordset reports BOF, so this test decides both whether the loop runs and
            ' whether the function returns True.
            If Not .BOF Then
                ' Rewinds first, so every row is copied even if the cursor was moved before this
                ' call.
                .MoveFirst()
                Do While Not .EOF

                    ' Each pass fills the item that Add returns, one item per row.
                    litem = lcol.Add("")

                    'this recordset has the following fields:
                    'lngPKBatchNumber
                    'lngBatchNumber
                    'strDefaultPath

                    If IsDBNull(.Fields("lngPKBatchNumber").Value) Then
                        ' A null key becomes -1, so callers can tell a missing key apart from any
                        ' real key value.
                        litem.PKBatchNumber = -1
                    Else
                        litem.PKBatchNumber = .Fields("lngPKBatchNumber").Value
                    End If

                    If IsDBNull(.Fields("lngBatchNumber").Value) Then
                        litem.BatchNumber = -1
                    Else
                        litem.BatchNumber = .Fields("lngBatchNumber").Value
                    End If

                    ' A null path becomes an empty string, so string operations on DefaultPath
                    ' never meet DBNull.
                    If IsDBNull(.Fields("strDefaultPath").Value) Then
                        litem.DefaultPath = ""
                    Else
                        litem.DefaultPath = .Fields("strDefaultPath").Value
                    End If

                    ' Without this step EOF would never turn True and the loop would not end.
                    .MoveNext()

                Loop

                litem = Nothing

                CopyRstToCollForBatchNumber = True

            Else
                ' Even on False, execution falls through to the assignment below, so rcol receives
                ' the new empty collection rather than keeping its old contents.
                CopyRstToCollForBatchNumber = False
            End If

        End With

        'assign the temp collection to the collection passed byref
        rcol = lcol

        'clean up
        litem = Nothing
        ' Only the local reference is cleared here, and rcol still holds the collection.
        lcol = Nothing

        Exit Function

LocalError:

        With Err
            ' 3265 is raised when a named field is missing from Fields, and Resume Next carries on
            ' with the following statement instead of abandoning the whole copy.
            If .Number = 3265 Then 'item not found in a collection
                Resume Next
            Else
                ' When the error came from this application itself, the Source is replaced with
                ' the routine's name so the raised error points here, and other sources are kept
                ' as they are.
                If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                    .Source = "clsQTACBL.CopyRstToCollForBatchNumber"
                End If
                ' Raises the error again with the same number and description, passing it to the
                ' caller's handler.
                .Raise(.Number, .Source, .Description)
            End If
        End With

    End Function

    ''' <summary>
    ''' Copies billing rate rows into a clsBillingRates collection, following the same pattern and
    ''' return rule as the batch number copy.
    ''' </summary>
    Private Function CopyRstToCollForBillingRate(ByRef rst As ADODB.Recordset, ByRef rcol As clsBillingRates) As Boolean

        On Error GoTo LocalError

        Dim lcol As clsBillingRates
        Dim litem As clsBillingRate


        lcol = New clsBillingRates

        'dummy placeholder to avoid warnings
        litem = New clsBillingRate

        With rst

            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF

                    litem = lcol.Add("")

                    'this recordset has the following fields:
                    'lngPKBillingRate
                    'lngFKCustomer
                    'dblRatePerHour
                    'strRateCode

                    If IsDBNull(.Fields("lngPKBillingRate").Value) Then
                        litem.PKBillingRate = -1
                    Else
                        litem.PKBillingRate = .Fields("lngPKBillingRate").Value
                    End If

                    If IsDBNull(.Fields("lngFKCustomer").Value) Then
                        ' A null customer link becomes -1, the same sentinel used for keys.
                        litem.FKCustomer = -1
                    Else
                        litem.FKCustomer = .Fields("lngFKCustomer").Value
                    End If

                    If IsDBNull(.Fields("dblRatePerHour").Value) Then
                        ' A null rate becomes zero, so a rate of 0.00 cannot be told apart from a
                        ' missing one.
                        litem.RatePerHour = 0.00
                    Else
                        litem.RatePerHour = .Fields("dblRatePerHour").Value
                    End If

                    If IsDBNull(.Fields("strRateCode").Value) Then
                        litem.RateCode = ""
                    Else
                        litem.RateCode = .Fields("strRateCode").Value
                    End If

                    .MoveNext()

                Loop

                litem = Nothing

                CopyRstToCollForBillingRate = True

            Else
                CopyRstToCollForBillingRate = False
            End If

        End With

        'assign the temp collection to the collection passed byref
        rcol = lcol

        'clean up
        litem = Nothing
        lcol = Nothing

        Exit Function

LocalError:

        With Err
            ' A missing field is skipped the same way as in the batch number copy.
            If .Number = 3265 Then 'item not found in a collection
                Resume Next
            Else
                If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                    .Source = "clsQTACBL.CopyRstToCollForBillingRate"
                End If
                .Raise(.Number, .Source, .Description)
            End If
        End With

    End Function

    ''' <summary>
    ''' Copies CIS monthly return rows into a clsCISMonthlyReturns collection. Each row carries two
    ''' keys and five flag fields.
    ''' </summary>
    Private Function CopyRstToCollForCISMonthlyReturn(ByRef rst As ADODB.Recordset, ByRef rcol As clsCISMonthlyReturns) As Boolean

        On Error GoTo LocalError

        Dim lcol As clsCISMonthlyReturns
        Dim lmonth As clsCISMonthlyReturn

        lcol = New clsCISMonthlyReturns

        'dummy placeholder to avoid warnings
        lmonth = New clsCISMonthlyReturn

        With rst

            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF

                    lmonth = lcol.Add("")

                    'this recordset has the following fields:
                    '.Fields("lngPKCISMonthlyReturn").value
                    '.Fields("lngFKCompany").value
                    '.Fields("blnNilReturnIndicator").value
                    '.Fields("blnEmploymentStatus").value
                    '.Fields("blnSubcontractorVerification").value
                    '.Fields("blnInformationCorrect").value
                    '.Fields("blnInactivityIndicator").value

                    If IsDBNull(.Fields("lngPKCISMonthlyReturn").Value) Then
                        ' A null key becomes -1, and a null company link below is treated the same
                        ' way.
                        lmonth.PKCISMonthlyReturn = -1
                    Else
                        lmonth.PKCISMonthlyReturn = .Fields("lngPKCISMonthlyReturn").Value
                    End If

                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        lmonth.FKCompany = -1
                    Else
                        lmonth.FKCompany = .Fields("lngFKCompany").Value
                    End If

                    If IsDBNull(.Fields("blnNilReturnIndicator").Value) Then
                        ' Each null flag becomes False, so the flags on every item are plain
                        ' Booleans and never DBNull.
                        lmonth.NilReturnIndicator = False
                    Else
                        lmonth.NilReturnIndicator = .Fields("blnNilReturnIndicator").Value
                    End If

                    If IsDBNull(.Fields("blnEmploymentStatus").Value) Then
                        lmonth.EmploymentStatus = False
                    Else
                        lmonth.EmploymentStatus = .Fields("blnEmploymentStatus").Value
                    End If

                    If IsDBNull(.Fields("blnSubcontractorVerification").Value) Then
                        lmonth.SubcontractorVerification = False
                    Else
                        lmonth.SubcontractorVerification = .Fields("blnSubcontractorVerification").Value
                    End If

                    If IsDBNull(.Fields("blnInformationCorrect").Value) Then
                        lmonth.InformationCorrect = False
                    Else
                        lmonth.InformationCorrect = .Fields("blnInformationCorrect").Value
                    End If

                    If IsDBNull(.Fields("blnInactivityIndicator").Value) Then
                        lmonth.InactivityIndicator = False
                    Else
                        lmonth.InactivityIndicator = .Fields("blnInactivityIndicator").Value
                    End If

                    ' Advances the cursor so the loop reaches EOF after the last row.
                    .MoveNext()

                Loop

                lmonth = Nothing

                CopyRstToCollForCISMonthlyReturn = True

            Else
                ' The caller still receives an empty collection through rcol when False is
                ' returned.
                CopyRstToCollForCISMonthlyReturn = False
            End If

        End With

        'assign the temp collection to the collection passed byref
        rcol = lcol

        'clean up
        lmonth = Nothing
        lcol = Nothing

        Exit Function

LocalError:

        With Err
            If .Number = 3265 Then 'item not found in a collection
                Resume Next
            Else
                If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                    ' The Source is tagged with this routine's name only when it was the
                    ' application title, so errors raised from other components keep their origin.
                    .Source = "clsQTACBL.CopyRstToCollForCISMonthlyReturn"
                End If
                .Raise(.Number, .Source, .Description)
            End If
        End With

    End Function

End Class
