Partial Public Class clsQTACBL

    ''' <summary>
    ''' Copies every row of rst into a new clsLocations and hands it back through rcol. Returns True
    ''' when the recordset had rows and False when it was empty. In both cases rcol is replaced, so
    ''' an empty recordset gives the caller an empty collection rather than Nothing or its old
    ''' contents. Errors are raised to the caller, never reported through the return value.
    ''' </summary>
    Private Function CopyRstToCollForLocation(ByRef rst As ADODB.Recordset, ByRef rcol As clsLocations) As Boolean

        ' Any error jumps to PROC_ERR. Error 3265 is resumed there; all other errors are raised
        ' again to the caller.
        On Error GoTo PROC_ERR

        Dim mcolTemp As clsLocations
        Dim mobjData As clsLocation

        'Instantiate the passed collection
        mcolTemp = New clsLocations

        'Instantiate a new instance of the class for the collection
        mobjData = New clsLocation

        ' Rows go into mcolTemp, and rcol is assigned only after the loop. If a non-3265 error is
        ' raised mid-loop, the caller's collection is never touched, so it never sees a partial
        ' copy.
        With rst

            'Start at the top of the recordset
            If Not .BOF Then
                ' Rewinds to the first row, so a recordset the caller has already moved through is
                ' still copied in full.
                .MoveFirst()

                'Continue until the EOF property is True
                Do While Not .EOF

                    'Add a new instance of the object class clsData
                    'to the temp collection
                    mobjData = mcolTemp.Add("")

                    'Copy details from the recordset into instance of the
                    'class clsData inside the loop. Add this instance to the collection
                    'Deal with the database nulls using the appropriate
                    If IsDBNull(.Fields("lngPKLocation").Value) Then
                        ' -1 stands for a null key, which keeps it distinct from a stored 0. Code
                        ' reading PKLocation or FKCompany must treat -1 as "no value".
                        mobjData.PKLocation = -1
                    Else
                        ' The field value is converted implicitly to the property's type. A value
                        ' that cannot be converted raises an error, which PROC_ERR re-raises.
                        mobjData.PKLocation = .Fields("lngPKLocation").Value
                    End If

                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        mobjData.FKCompany = -1
                    Else
                        mobjData.FKCompany = .Fields("lngFKCompany").Value
                    End If

                    If IsDBNull(.Fields("blnModifiable").Value) Then
                        ' A null flag reads as not modifiable.
                        mobjData.Modifiable = False
                    Else
                        mobjData.Modifiable = .Fields("blnModifiable").Value
                    End If

                    If IsDBNull(.Fields("strLocationName").Value) Then
                        mobjData.LocationName = ""
                    Else
                        mobjData.LocationName = .Fields("strLocationName").Value
                    End If

                    If IsDBNull(.Fields("strShortCode").Value) Then
                        mobjData.ShortCode = ""
                    Else
                        mobjData.ShortCode = .Fields("strShortCode").Value
                    End If

                    If IsDBNull(.Fields("strLocationGLCode").Value) Then
                        mobjData.LocationGLCode = ""
                    Else
                        mobjData.LocationGLCode = .Fields("strLocationGLCode").Value
                    End If

                    ' Without this step the loop never reaches EOF and keeps adding items for the
                    ' same row.
                    .MoveNext()

                Loop

                mobjData = Nothing

                ' True means at least one row was read, not that every column was present; see the
                ' 3265 handling below.
                CopyRstToCollForLocation = True

            Else

                'Return false if there is no data in the recordset
                CopyRstToCollForLocation = False

            End If

        End With

        'Copy the temp collection to the one passed as an arg
        rcol = mcolTemp

        'Tidy up
        mobjData = Nothing
        mcolTemp = Nothing

        Exit Function


PROC_ERR:
        With Err
            ' ADO error 3265 (item not found) comes from a column name missing from rst.Fields.
            ' Resume Next carries on after the statement that failed, so one missing column does
            ' not stop the load. The remaining columns and rows are still copied and the function
            ' can still return True.
            If Err.Number = 3265 Then
                Resume Next
            End If
            ' An error whose Source is this application's title, compared without case, is
            ' relabelled with this method's name so the caller can tell where it came from. Errors
            ' from ADO or other components keep their own Source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForLocation"
            End If
            ' Re-raises with the original number and description. Because the raise happens before
            ' rcol is assigned, rcol keeps whatever the caller passed in.
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function


    End Function

    ''' <summary>
    ''' Same pattern as CopyRstToCollForLocation, for clsLUAEOs: True when rows were copied, False
    ''' with an empty collection when none, and any error other than 3265 is re-raised.
    ''' </summary>
    Private Function CopyRstToCollForLUAEO(ByRef rst As ADODB.Recordset, ByRef rcol As clsLUAEOs) As Boolean

        On Error GoTo PROC_ERR

        Dim mcolTemp As clsLUAEOs
        Dim mobjData As clsLUAEO

        'Instantiate the passed collection
        mcolTemp = New clsLUAEOs

        'Instantiate a new instance of the class for the collection
        mobjData = New clsLUAEO

        With rst

            'Start at the top of the recordset
            If Not .BOF Then
                .MoveFirst()

                'Continue until the EOF property is True
                Do While Not .EOF

                    'Add a new instance of the object class clsData
                    'to the temp collection
                    mobjData = mcolTemp.Add("")

                    'Copy details from the recordset into instance of the
                    'class clsData inside the loop. Add this instance to the collection
                    'Deal with the database nulls using the appropriate
                    If IsDBNull(.Fields("lngPKLUAEO").Value) Then
                        ' -1 marks a null key, sort order or issuing body reference. Sorting on
                        ' SortOrder puts such rows before every stored non-negative value.
                        mobjData.PKLUAEO = -1
                    Else
                        mobjData.PKLUAEO = .Fields("lngPKLUAEO").Value
                    End If

                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        mobjData.SortOrder = -1
                    Else
                        mobjData.SortOrder = .Fields("lngSortOrder").Value
                    End If

                    If IsDBNull(.Fields("lngFKLUAEOIssuingBody").Value) Then
                        mobjData.FKLUAEOIssuingBody = -1
                    Else
                        mobjData.FKLUAEOIssuingBody = .Fields("lngFKLUAEOIssuingBody").Value
                    End If

                    If IsDBNull(.Fields("strDescription").Value) Then
                        mobjData.Description = ""
                    Else
                        mobjData.Description = .Fields("strDescription").Value
                    End If

                    If IsDBNull(.Fields("blnCFDeficit").Value) Then
                        ' A null CFDeficit reads as False.
                        mobjData.CFDeficit = False
                    Else
                        mobjData.CFDeficit = .Fields("blnCFDeficit").Value
                    End If

                    .MoveNext()

                Loop

                mobjData = Nothing

                CopyRstToCollForLUAEO = True

            Else

                'Return false if there is no data in the recordset
                CopyRstToCollForLUAEO = False

            End If

        End With

        'Copy the temp collection to the one passed as an arg
        rcol = mcolTemp

        'Tidy up
        mobjData = Nothing
        mcolTemp = Nothing

        Exit Function


PROC_ERR:
        With Err
            ' A missing column is skipped, not reported; see CopyRstToCollForLocation.
            If Err.Number = 3265 Then
                Resume Next
            End If
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForLUAEO"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function


    End Function

    ''' <summary>
    ''' Same pattern for clsLUAEODeductions, one item per deduction band row. The band fields are
    ''' copied as stored; no check is made that LowerEarnings is below UpperEarnings or that bands
    ''' do not overlap.
    ''' </summary>
    Private Function CopyRstToCollForLUAEODeduction(ByRef rst As ADODB.Recordset, ByRef rcol As clsLUAEODeductions) As Boolean

        On Error GoTo PROC_ERR

        Dim mcolTemp As clsLUAEODeductions
        Dim mobjData As clsLUAEODeduction

        'Instantiate the passed collection
        mcolTemp = New clsLUAEODeductions

        'Instantiate a new instance of the class for the collection
        mobjData = New clsLUAEODeduction

        With rst

            'Start at the top of the recordset
            If Not .BOF Then
                .MoveFirst()

                'Continue until the EOF property is True
                Do While Not .EOF

                    'Add a new instance of the object class clsData
                    'to the temp collection
                    mobjData = mcolTemp.Add("")

                    'Copy details from the recordset into instance of the
                    'class clsData inside the loop. Add this instance to the collection
                    'Deal with the database nulls using the appropriate
                    If IsDBNull(.Fields("lngPKLUAEODeduction").Value) Then
                        mobjData.PKLUAEODeduction = -1
                    Else
                        mobjData.PKLUAEODeduction = .Fields("lngPKLUAEODeduction").Value
                    End If

                    If IsDBNull(.Fields("strPayFrequency").Value) Then
                        mobjData.PayFrequency = ""
                    Else
                        mobjData.PayFrequency = .Fields("strPayFrequency").Value
                    End If

                    If IsDBNull(.Fields("dblLowerEarnings").Value) Then
                        ' Null earnings limits and amounts become 0, so a null band edge cannot be
                        ' told apart from a stored 0. A null UpperEarnings therefore reads as an
                        ' upper limit of 0, not as "no limit".
                        mobjData.LowerEarnings = 0
                    Else
                        mobjData.LowerEarnings = .Fields("dblLowerEarnings").Value
                    End If

                    If IsDBNull(.Fields("dblUpperEarnings").Value) Then
                        mobjData.UpperEarnings = 0
                    Else
                        mobjData.UpperEarnings = .Fields("dblUpperEarnings").Value
                    End If

                    If IsDBNull(.Fields("dblDeductionAmount").Value) Then
                        mobjData.DeductionAmount = 0
                    Else
                        mobjData.DeductionAmount = .Fields("dblDeductionAmount").Value
                    End If

                    If IsDBNull(.Fields("lngDeductionPercentage").Value) Then
                        ' -1 marks a null percentage. Unlike the amounts above, this cannot pass
                        ' for a real value, so check for it before using DeductionPercentage or
                        ' RemainderPercentage in a calculation.
                        mobjData.DeductionPercentage = -1
                    Else
                        mobjData.DeductionPercentage = .Fields("lngDeductionPercentage").Value
                    End If

                    If IsDBNull(.Fields("lngRemainderPercentage").Value) Then
                        mobjData.RemainderPercentage = -1
                    Else
                        mobjData.RemainderPercentage = .Fields("lngRemainderPercentage").Value
                    End If

                    If IsDBNull(.Fields("lngAEOType").Value) Then
                        ' -1 marks a null AEOType.
                        mobjData.AEOType = -1
                    Else
                        mobjData.AEOType = .Fields("lngAEOType").Value
                    End If

                    .MoveNext()

                Loop

                mobjData = Nothing

                CopyRstToCollForLUAEODeduction = True

            Else

                'Return false if there is no data in the recordset
                CopyRstToCollForLUAEODeduction = False

            End If

        End With

        'Copy the temp collection to the one passed as an arg
        rcol = mcolTemp

        'Tidy up
        mobjData = Nothing
        mcolTemp = Nothing

        Exit Function


PROC_ERR:
        With Err
            ' A missing column is skipped, not reported; see CopyRstToCollForLocation.
            If Err.Number = 3265 Then
                Resume Next
            End If
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForLUAEODeduction"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function


    End Function

    ''' <summary>
    ''' Same pattern for clsLUAEOIssuingBodys: two columns per row, with -1 for a null key and an
    ''' empty string for a null name.
    ''' </summary>
    Private Function CopyRstToCollForLUAEOIssuingBody(ByRef rst As ADODB.Recordset, ByRef rcol As clsLUAEOIssuingBodys) As Boolean

        On Error GoTo PROC_ERR

        Dim mcolTemp As clsLUAEOIssuingBodys
        Dim mobjData As clsLUAEOIssuingBody

        'Instantiate the passed collection
        mcolTemp = New clsLUAEOIssuingBodys

        'Instantiate a new instance of the class for the collection
        mobjData = New clsLUAEOIssuingBody

        With rst

            'Start at the top of the recordset
            If Not .BOF Then
                .MoveFirst()

                'Continue until the EOF property is True
                Do While Not .EOF

                    'Add a new instance of the object class clsData
                    'to the temp collection
                    mobjData = mcolTemp.Add("")

                    'Copy details from the recordset into instance of the
                    'class clsData inside the loop. Add this instance to the collection
                    'Deal with the database nulls using the appropriate
                    If IsDBNull(.Fields("lngPKLUAEOIssuingBody").Value) Then
                        mobjData.PKLUAEOIssuingBody = -1
                    Else
                        mobjData.PKLUAEOIssuingBody = .Fields("lngPKLUAEOIssuingBody").Value
                    End If

                    If IsDBNull(.Fields("strAEOIssuingBody").Value) Then
                        mobjData.AEOIssuingBody = ""
                    Else
                        mobjData.AEOIssuingBody = .Fields("strAEOIssuingBody").Value
                    End If

                    .MoveNext()

                Loop

                mobjData = Nothing

                CopyRstToCollForLUAEOIssuingBody = True

            Else

                'Return false if there is no data in the recordset
                CopyRstToCollForLUAEOIssuingBody = False

            End If

        End With

        'Copy the temp collection to the one passed as an arg
        rcol = mcolTemp

        'Tidy up
        mobjData = Nothing
        mcolTemp = Nothing

        Exit Function


PROC_ERR:
        With Err
            ' A missing column is skipped, not reported; see CopyRstToCollForLocation.
            If Err.Number = 3265 Then
                Resume Next
            End If
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForLUAEOIssuingBody"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function


    End Function

    ''' <summary>
    ''' Same pattern for clsLUBACSFileFormats: -1 for a null key or sort order, False for a null
    ''' Modifiable flag, and an empty string for a null format name.
    ''' </summary>
    Private Function CopyRstToCollForLUBACSFileFormat(ByRef rst As ADODB.Recordset, ByRef rcol As clsLUBACSFileFormats) As Boolean

        On Error GoTo PROC_ERR

        Dim mcolTemp As clsLUBACSFileFormats
        Dim mobjData As clsLUBACSFileFormat

        'Instantiate the passed collection
        mcolTemp = New clsLUBACSFileFormats

        'Instantiate a new instance of the class for the collection
        mobjData = New clsLUBACSFileFormat

        With rst

            'Start at the top of the recordset
            If Not .BOF Then
                .MoveFirst()

                'Continue until the EOF property is True
                Do While Not .EOF

                    'Add a new instance of the object class clsData
                    'to the temp collection
                    mobjData = mcolTemp.Add("")

                    'Copy details from the recordset into instance of the
                    'class clsData inside the loop. Add this instance to the collection
                    'Deal with the database nulls using the appropriate
                    If IsDBNull(.Fields("lngPKLUBACSFileFormat").Value) Then
                        mobjData.PKLUBACSFileFormat = -1
                    Else
                        mobjData.PKLUBACSFileFormat = .Fields("lngPKLUBACSFileFormat").Value
                    End If

                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        mobjData.SortOrder = -1
                    Else
                        mobjData.SortOrder = .Fields("lngSortOrder").Value
                    End If

                    If IsDBNull(.Fields("blnModifiable").Value) Then
                        mobjData.Modifiable = False
                    Else
                        mobjData.Modifiable = .Fields("blnModifiable").Value
                    End If

                    If IsDBNull(.Fields("strBACSFileFormat").Value) Then
                        mobjData.BACSFileFormat = ""
                    Else
                        mobjData.BACSFileFormat = .Fields("strBACSFileFormat").Value
                    End If

                    .MoveNext()

                Loop

                mobjData = Nothing

                CopyRstToCollForLUBACSFileFormat = True

            Else

                'Return false if there is no data in the recordset
                CopyRstToCollForLUBACSFileFormat = False

            End If

        End With

        'Copy the temp collection to the one passed as an arg
        rcol = mcolTemp

        'Tidy up
        mobjData = Nothing
        mcolTemp = Nothing

        Exit Function


PROC_ERR:
        With Err
            ' A missing column is skipped, not reported; see CopyRstToCollForLocation.
            If Err.Number = 3265 Then
                Resume Next
            End If
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForLUBACSFileFormat"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function


    End Function

    ''' <summary>
    ''' Same pattern for clsLUBanks: -1 for a null key or sort order, False for a null flag, and an
    ''' empty string for a null name, sort code or branch.
    ''' </summary>
    Private Function CopyRstToCollForLUBank(ByRef rst As ADODB.Recordset, ByRef rcol As clsLUBanks) As Boolean

        On Error GoTo PROC_ERR

        Dim mcolTemp As clsLUBanks
        Dim mobjData As clsLUBank

        'Instantiate the passed collection
        mcolTemp = New clsLUBanks

        'Instantiate a new instance of the class for the collection
        mobjData = New clsLUBank

        With rst

            'Start at the top of the recordset
            If Not .BOF Then
                .MoveFirst()

                'Continue until the EOF property is True
                Do While Not .EOF

                    'Add a new instance of the object class clsData
                    'to the temp collection
                    mobjData = mcolTemp.Add("")

                    'Copy details from the recordset into instance of the
                    'class clsData inside the loop. Add this instance to the collection
                    'Deal with the database nulls using the appropriate
                    If IsDBNull(.Fields("lngPKLUBank").Value) Then
                        mobjData.PKLUBank = -1
                    Else
                        mobjData.PKLUBank = .Fields("lngPKLUBank").Value
                    End If

                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        mobjData.SortOrder = -1
                    Else
                        mobjData.SortOrder = .Fields("lngSortOrder").Value
                    End If

                    If IsDBNull(.Fields("blnModifiable").Value) Then
                        mobjData.Modifiable = False
                    Else
                        mobjData.Modifiable = .Fields("blnModifiable").Value
                    End If

                    If IsDBNull(.Fields("strBankName").Value) Then
                        mobjData.BankName = ""
                    Else
                        mobjData.BankName = .Fields("strBankName").Value
                    End If

                    If IsDBNull(.Fields("strBankSortCode").Value) Then
                        ' The sort code is kept as a string exactly as stored; no format check is
                        ' made here.
                        mobjData.BankSortCode = ""
                    Else
                        mobjData.BankSortCode = .Fields("strBankSortCode").Value
                    End If

                    If IsDBNull(.Fields("strBankBranch").Value) Then
                        mobjData.BankBranch = ""
                    Else
                        mobjData.BankBranch = .Fields("strBankBranch").Value
                    End If

                    .MoveNext()

                Loop

                mobjData = Nothing

                CopyRstToCollForLUBank = True

            Else

                'Return false if there is no data in the recordset
                CopyRstToCollForLUBank = False

            End If

        End With

        'Copy the temp collection to the one passed as an arg
        rcol = mcolTemp

        'Tidy up
        mobjData = Nothing
        mcolTemp = Nothing

        Exit Function


PROC_ERR:
        With Err
            ' A missing column is skipped, not reported; see CopyRstToCollForLocation.
            If Err.Number = 3265 Then
                Resume Next
            End If
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForLUBank"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function


    End Function

    ''' <summary>
    ''' Same pattern for clsLUNICodes: -1 for a null key or sort order, False for a null flag, and
    ''' an empty string for a null code.
    ''' </summary>
    Private Function CopyRstToCollForLUNICode(ByRef rst As ADODB.Recordset, ByRef rcol As clsLUNICodes) As Boolean

        On Error GoTo PROC_ERR

        Dim mcolTemp As clsLUNICodes
        Dim mobjData As clsLUNICode

        'Instantiate the passed collection
        mcolTemp = New clsLUNICodes

        'Instantiate a new instance of the class for the collection
        mobjData = New clsLUNICode

        With rst

            'Start at the top of the recordset
            If Not .BOF Then
                .MoveFirst()

                'Continue until the EOF property is True
                Do While Not .EOF

                    'Add a new instance of the object class clsData
                    'to the temp collection
                    mobjData = mcolTemp.Add("")

                    'Copy details from the recordset into instance of the
                    'class clsData inside the loop. Add this instance to the collection
                    'Deal with the database nulls using the appropriate
                    If IsDBNull(.Fields("lngPKLUNICode").Value) Then
                        mobjData.PKLUNICode = -1
                    Else
                        mobjData.PKLUNICode = .Fields("lngPKLUNICode").Value
                    End If

                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        mobjData.SortOrder = -1
                    Else
                        mobjData.SortOrder = .Fields("lngSortOrder").Value
                    End If

                    If IsDBNull(.Fields("blnModifiable").Value) Then
                        mobjData.Modifiable = False
                    Else
                        mobjData.Modifiable = .Fields("blnModifiable").Value
                    End If

                    If IsDBNull(.Fields("strNICode").Value) Then
                        mobjData.NICode = ""
                    Else
                        mobjData.NICode = .Fields("strNICode").Value
                    End If

                    .MoveNext()

                Loop

                mobjData = Nothing

                CopyRstToCollForLUNICode = True

            Else

                'Return false if there is no data in the recordset
                CopyRstToCollForLUNICode = False

            End If

        End With

        'Copy the temp collection to the one passed as an arg
        rcol = mcolTemp

        'Tidy up
        mobjData = Nothing
        mcolTemp = Nothing

        Exit Function


PROC_ERR:
        With Err
            ' A missing column is skipped, not reported; see CopyRstToCollForLocation.
            If Err.Number = 3265 Then
                Resume Next
            End If
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForLUNICode"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function


    End Function

End Class
