' Builds ADO stored-procedure calls against the TorteTec connection. One public function fetches
' an employee's tax credits and copies the rows into a collection. The private Append helpers each
' add one entity's fields as input parameters to a command their caller has already created,
' appending after any parameters it already holds. Each helper replaces string properties that are
' Nothing with "" on the entity before binding them. Every function shares one error pattern: it
' tags the error source with the class and method name when the source is still the application
' title, then re-raises, so callers see an error rather than a False result.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

    '   TaxCreditDeficit
    Public Function TorteTecSelectTaxCreditsForEmployee(ByVal vlngFKEmployee As Integer, _
                        ByRef rcolTaxCredits As clsTaxCredits _
                        ) As Boolean
        ' Any runtime error jumps to ErrLabel, which re-raises it, so a database failure reaches
        ' the caller as an error; False comes back only when one of the two calls below returns
        ' False.
        On Error GoTo ErrLabel

        'To select from tables under TorteTec Database 
        '(Type 2 - Select Statements For TorteTec Entity)

        Dim rcmdTorteTec As ADODB.Command
        Dim rrstTorteTec As ADODB.Recordset
        Dim blnSuccess As Boolean

        ' Create recordset object and set properties.
        rrstTorteTec = New ADODB.Recordset
        ' A keyset cursor with read-only locking lets the rows be scrolled and re-read but not
        ' written back through this recordset; the cursor location comes from the class member
        ' CursorLocationProperty.
        With rrstTorteTec
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
        ' Create command object and set properties.
        rcmdTorteTec = New ADODB.Command
        ' The command runs the stored procedure on mcnnTorteTec, with TimeDelay as its timeout.
        With rcmdTorteTec
            .CommandTimeout = TimeDelay
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectTaxCreditsForEmployee" 'Stored Procedure Name
            ' adCmdStoredProc makes ADO treat CommandText as a procedure name rather than SQL
            ' text.
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            ' The employee key is the only input; adInteger is fixed-length, so the size of 0 is
            ' ignored. ADO binds stored-procedure parameters by position by default, so the name
            ' string is a label and the procedure's first parameter receives the value.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
        End With

        ' Execute stored procedure expected to return a recordset.
        blnSuccess = mobjTalmevikDA.TalmevikGetRecordset(rcmdTorteTec, rrstTorteTec, 1)
        ' The copy runs only after a successful fetch; otherwise blnSuccess stays False and this
        ' function does not touch rcolTaxCredits.
        If blnSuccess Then
            ' Populate collection object with records from recordset.
            blnSuccess = CopyRstToCollForTaxCredit(rrstTorteTec, rcolTaxCredits)
        End If

        ' Destroy objects.
        rcmdTorteTec = Nothing
        rrstTorteTec = Nothing

        ' The result is True only when both the fetch and the copy report success.
        TorteTecSelectTaxCreditsForEmployee = blnSuccess
        Exit Function

ErrLabel:
        With Err
            ' Only a source equal to the application title, compared case-insensitively through
            ' UCase, is replaced. For example, with title "Payroll", a source of "PAYROLL" becomes
            ' "clsQTACBL.TorteTecSelectTaxCreditsForEmployee", while a source already set by a
            ' deeper method is kept.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectTaxCreditsForEmployee"
            ' The error is raised again with the same number and description, so only its source
            ' may change; Exit Function above keeps the normal path out of this block.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Appends four input parameters for a temporary bulk payment row: number, name, previous rate,
    ''' new rate. Because binding is positional, the target procedure must declare its parameters in
    ''' this order. The function returns True when all four are appended; any failure is raised, not
    ''' returned as False.
    ''' </summary>
    Private Function AppendTempBulkPaymentQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                            ByVal vobjTempBulkPayment As clsTempBulkPayment _
                            ) As Boolean
        On Error GoTo ErrLabel

        '   This method appends parameters to the command object passed

        With rcmdTorteTec
            ' A Nothing string is set to "" on the object's property before binding, so the
            ' parameter carries an empty string instead of no value.
            If vobjTempBulkPayment.EmployeeNumber Is Nothing Then
                vobjTempBulkPayment.EmployeeNumber = ""
            End If
            ' 20 is the declared maximum length of this varchar parameter. The name parameter
            ' below allows 100.
            .Parameters.Append(.CreateParameter("strEmployeeNumber:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 20, vobjTempBulkPayment.EmployeeNumber))

            If vobjTempBulkPayment.EmployeeName Is Nothing Then
                vobjTempBulkPayment.EmployeeName = ""
            End If
            .Parameters.Append(.CreateParameter("strEmployeeName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjTempBulkPayment.EmployeeName))

            ' Doubles are fixed-length, so the size argument is left empty.
            .Parameters.Append(.CreateParameter("dblPreviousRate:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBulkPayment.PreviousRate))
            .Parameters.Append(.CreateParameter("dblNewRate:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBulkPayment.NewRate))

        End With

        AppendTempBulkPaymentQueryParams = True
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendTempBulkPaymentQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Appends number, name, description and amount for a temporary bulk addition or deduction row,
    ''' in that order. Description is declared with a maximum of 50 characters, and the amount goes
    ''' as a double.
    ''' </summary>
    Private Function AppendTempBulkEmpAddDedQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                            ByVal vobjTempBulkEmpAddDed As clsTempBulkEmpAddDed _
                            ) As Boolean
        On Error GoTo ErrLabel

        '   This method appends parameters to the command object passed

        With rcmdTorteTec
            ' The same Nothing-to-empty-string rule applies to each of the three strings here
            ' before binding.
            If vobjTempBulkEmpAddDed.EmployeeNumber Is Nothing Then
                vobjTempBulkEmpAddDed.EmployeeNumber = ""
            End If
            .Parameters.Append(.CreateParameter("strEmployeeNumber:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 20, vobjTempBulkEmpAddDed.EmployeeNumber))

            If vobjTempBulkEmpAddDed.EmployeeName Is Nothing Then
                vobjTempBulkEmpAddDed.EmployeeName = ""
            End If
            .Parameters.Append(.CreateParameter("strEmployeeName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjTempBulkEmpAddDed.EmployeeName))

            If vobjTempBulkEmpAddDed.Description Is Nothing Then
                vobjTempBulkEmpAddDed.Description = ""
            End If
            .Parameters.Append(.CreateParameter("strDescription:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempBulkEmpAddDed.Description))

            ' Amount has no Nothing check because it is bound as a fixed-size double.
            .Parameters.Append(.CreateParameter("dblAmount:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBulkEmpAddDed.Amount))

        End With

        AppendTempBulkEmpAddDedQueryParams = True
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendTempBulkEmpAddDedQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Appends the two employee strings followed by four integer values for a temporary holiday
    ''' maintenance row: previous entitlement, holiday taken, HolidayCF and adjusted entitlement.
    ''' </summary>
    Private Function AppendTempHolMaintQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                            ByVal vobjTempHolMaint As clsTempHolMaint _
                            ) As Boolean
        On Error GoTo ErrLabel

        '   This method appends parameters to the command object passed

        With rcmdTorteTec
            If vobjTempHolMaint.EmployeeNumber Is Nothing Then
                vobjTempHolMaint.EmployeeNumber = ""
            End If
            .Parameters.Append(.CreateParameter("strEmployeeNumber:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 20, vobjTempHolMaint.EmployeeNumber))

            If vobjTempHolMaint.EmployeeName Is Nothing Then
                vobjTempHolMaint.EmployeeName = ""
            End If
            .Parameters.Append(.CreateParameter("strEmployeeName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjTempHolMaint.EmployeeName))

            ' All four holiday figures go as adInteger, so the procedure receives them as whole
            ' numbers in the order shown.
            .Parameters.Append(.CreateParameter("lngPreviousEntitlement:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempHolMaint.PreviousEntitlement))
            .Parameters.Append(.CreateParameter("lngHolidayTaken:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempHolMaint.HolidayTaken))
            .Parameters.Append(.CreateParameter("lngHolidayCF:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempHolMaint.HolidayCF))
            .Parameters.Append(.CreateParameter("lngAdjustedEntitlement:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempHolMaint.AdjustedEntitlement))

        End With

        AppendTempHolMaintQueryParams = True
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendTempHolMaintQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    ''' <summary>
    ''' Appends a single varchar parameter for an issuing body lookup row, up to 50 characters,
    ''' after the usual Nothing-to-empty-string replacement.
    ''' </summary>
    Private Function AppendLUAEOIssuingBodyQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                            ByVal vobjLUAEOIssuingBody As clsLUAEOIssuingBody _
                            ) As Boolean
        On Error GoTo ErrLabel

        '   This method appends parameters to the command object passed

        With rcmdTorteTec
            If vobjLUAEOIssuingBody.AEOIssuingBody Is Nothing Then
                vobjLUAEOIssuingBody.AEOIssuingBody = ""
            End If
            .Parameters.Append(.CreateParameter("strAEOIssuingBody:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjLUAEOIssuingBody.AEOIssuingBody))

        End With

        AppendLUAEOIssuingBodyQueryParams = True
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendLUAEOIssuingBodyQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Appends pay frequency, with a maximum of 12 characters, then three doubles (lower earnings,
    ''' upper earnings, deduction amount) and three integers (deduction percentage, remainder
    ''' percentage, AEOType), in that positional order.
    ''' </summary>
    Private Function AppendLUAEODeductionQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                            ByVal vobjLUAEODeduction As clsLUAEODeduction _
                            ) As Boolean
        On Error GoTo ErrLabel

        '   This method appends parameters to the command object passed

        With rcmdTorteTec
            If vobjLUAEODeduction.PayFrequency Is Nothing Then
                vobjLUAEODeduction.PayFrequency = ""
            End If
            .Parameters.Append(.CreateParameter("strPayFrequency:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 12, vobjLUAEODeduction.PayFrequency))

            .Parameters.Append(.CreateParameter("dblLowerEarnings:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUAEODeduction.LowerEarnings))
            .Parameters.Append(.CreateParameter("dblUpperEarnings:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUAEODeduction.UpperEarnings))
            .Parameters.Append(.CreateParameter("dblDeductionAmount:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUAEODeduction.DeductionAmount))
            ' The two percentages are bound as adInteger rather than as doubles like the earnings
            ' bounds above.
            .Parameters.Append(.CreateParameter("lngDeductionPercentage:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUAEODeduction.DeductionPercentage))
            .Parameters.Append(.CreateParameter("lngRemainderPercentage:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUAEODeduction.RemainderPercentage))
            .Parameters.Append(.CreateParameter("lngAEOType:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUAEODeduction.AEOType))

        End With

        AppendLUAEODeductionQueryParams = True
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendLUAEODeductionQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Appends two integer keys, the company and then the company it is linked to. With positional
    ''' binding, swapping the two appends would hand each value to the other procedure parameter.
    ''' </summary>
    Private Function AppendCompanyLinkQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                            ByVal vobjCompanyLink As clsCompanyLink _
                            ) As Boolean
        On Error GoTo ErrLabel

        '   This method appends parameters to the command object passed

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjCompanyLink.FKCompany))
            .Parameters.Append(.CreateParameter("lngFKCompanyLinkedTo:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjCompanyLink.FKCompanyLinkedTo))

        End With

        AppendCompanyLinkQueryParams = True
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendCompanyLinkQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Appends the company key followed by its integer CompanyIndex; neither value can be Nothing,
    ''' so no replacement is needed.
    ''' </summary>
    Private Function AppendCompanyIndexQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                            ByVal vobjCompanyIndex As clsCompanyIndex _
                            ) As Boolean
        On Error GoTo ErrLabel

        '   This method appends parameters to the command object passed

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjCompanyIndex.FKCompany))
            .Parameters.Append(.CreateParameter("lngCompanyIndex:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjCompanyIndex.CompanyIndex))

        End With

        AppendCompanyIndexQueryParams = True
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendCompanyIndexQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Unlike most helpers here, the integers come first: sort order and issuing-body key, then the
    ''' description, then the flag. The procedure's parameter order must match this sequence.
    ''' </summary>
    Private Function AppendLUAEOQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                            ByVal vobjLUAEO As clsLUAEO _
                            ) As Boolean
        On Error GoTo ErrLabel

        '   This method appends parameters to the command object passed

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngSortOrder:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUAEO.SortOrder))
            .Parameters.Append(.CreateParameter("lngFKLUAEOIssuingBody:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUAEO.FKLUAEOIssuingBody))
            If vobjLUAEO.Description Is Nothing Then
                vobjLUAEO.Description = ""
            End If
            ' The description allows up to 65 characters, longer than the 50 used for descriptions
            ' elsewhere in this class.
            .Parameters.Append(.CreateParameter("strDescription:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 65, vobjLUAEO.Description))
            ' CFDeficit is sent as adBoolean, a true/false value.
            .Parameters.Append(.CreateParameter("blnCFDeficit:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUAEO.CFDeficit))

        End With

        AppendLUAEOQueryParams = True
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendLUAEOQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    ''' <summary>
    ''' Appends the company key, then four strings: employee number (20), employee name (100), old
    ''' tax code and new tax code, each code up to 8 characters. Every string is replaced with ""
    ''' first if it is Nothing.
    ''' </summary>
    Private Function AppendTempTaxCodeUpliftQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                           ByVal vobjTempTaxCodeUplift As clsTempTaxCodeUplift _
                           ) As Boolean
        On Error GoTo ErrLabel

        '   This method appends parameters to the command object passed

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempTaxCodeUplift.FKCompany))

            If vobjTempTaxCodeUplift.EmployeeNumber Is Nothing Then
                vobjTempTaxCodeUplift.EmployeeNumber = ""
            End If
            .Parameters.Append(.CreateParameter("strEmployeeNumber:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 20, vobjTempTaxCodeUplift.EmployeeNumber))

            If vobjTempTaxCodeUplift.EmployeeName Is Nothing Then
                vobjTempTaxCodeUplift.EmployeeName = ""
            End If
            .Parameters.Append(.CreateParameter("strEmployeeName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjTempTaxCodeUplift.EmployeeName))

            If vobjTempTaxCodeUplift.OldTaxCode Is Nothing Then
                vobjTempTaxCodeUplift.OldTaxCode = ""
            End If
            ' Both tax-code parameters are declared with a maximum of 8 characters.
            .Parameters.Append(.CreateParameter("strOldTaxCode :", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 8, vobjTempTaxCodeUplift.OldTaxCode))

            If vobjTempTaxCodeUplift.NewTaxCode Is Nothing Then
                vobjTempTaxCodeUplift.NewTaxCode = ""
            End If
            .Parameters.Append(.CreateParameter("strNewTaxCode :", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 8, vobjTempTaxCodeUplift.NewTaxCode))


        End With

        AppendTempTaxCodeUpliftQueryParams = True
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendTempTaxCodeUpliftQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


End Class
