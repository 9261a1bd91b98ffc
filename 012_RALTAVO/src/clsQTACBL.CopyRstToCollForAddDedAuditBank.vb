' Copies the rows of an ADO recordset into typed collections, with one private function each for
' addition/deduction definitions, audit entries and bank accounts. Each function rewinds the
' recordset, walks it to EOF, asks a fresh collection's Add for a new item per row and fills that
' item's properties from the matching fields. Database nulls become fixed defaults: -1 for keys
' and ids, empty string for text, False for flags, 0.0 for numbers and #1/1/1800# for dates. The
' filled collection goes back through the ByRef rcol argument, and the Boolean result tells
' whether the recordset held any rows. All three share one error scheme: error 3265, which ADO
' raises when a named field is not in the recordset, is skipped with Resume Next, and any other
' error is re-raised to the caller.
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Returns True when at least one row was copied and False for an empty recordset; in both
    ''' cases rcol is replaced by a new collection. rst is passed ByRef and is left positioned at
    ''' EOF after a successful walk, so a caller that reuses it must move the cursor back itself.
    ''' </summary>
    Private Function CopyRstToCollForAdditionDeduction(ByRef rst As ADODB.Recordset, ByRef rcol As clsAdditionDeductions) As Boolean
        'This will create a collection of clsAdditionDeduction from the passed rst

        On Error GoTo ErrorHandler

        ' Rows are gathered in this local collection and handed to rcol only after the loop, so if
        ' an error is re-raised the caller's rcol keeps whatever it held before the call.
        Dim clsTemp As New clsAdditionDeductions
        Dim clsItem As New clsAdditionDeduction

        With rst
            ' Only BOF is tested, so a cursor parked before the first row counts as empty even if
            ' rows follow; an empty recordset has BOF set and takes the False branch.
            If Not .BOF Then

                ' Rewinding first means rows before the cursor's current position are copied too,
                ' not just those after it.
                .MoveFirst()

                ' The loop ends only when MoveNext at the bottom pushes the cursor past the last
                ' row; removing that call would spin forever on the first row.
                Do While Not .EOF

                    ' Add returns the item it has just stored, so the properties set below change
                    ' the object already held in clsTemp rather than a copy that must be added
                    ' later.
                    clsItem = clsTemp.Add("")

                    'populate
                    If IsDBNull(.Fields("lngPKAdditionDeduction").Value) Then
                        ' A null key becomes -1, so callers test for -1, not Nothing, to spot a
                        ' missing primary or foreign key; the same rule applies to every lng field
                        ' below.
                        clsItem.PKAdditionDeduction = -1
                    Else
                        ' CLng converts to a 64-bit Long, so any integer key value the field can
                        ' hold fits without overflow.
                        clsItem.PKAdditionDeduction = CLng(.Fields("lngPKAdditionDeduction").Value)
                    End If

                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        clsItem.FKCompany = -1
                    Else
                        clsItem.FKCompany = CLng(.Fields("lngFKCompany").Value)
                    End If

                    If IsDBNull(.Fields("lngFKGeneralLedger").Value) Then
                        clsItem.FKGeneralLedger = -1
                    Else
                        clsItem.FKGeneralLedger = CLng(.Fields("lngFKGeneralLedger").Value)
                    End If

                    If IsDBNull(.Fields("strDescription").Value) Then
                        ' Null text becomes an empty string, so a null description and a blank one
                        ' look the same to callers.
                        clsItem.Description = ""
                    Else
                        clsItem.Description = CStr(.Fields("strDescription").Value)
                    End If

                    If IsDBNull(.Fields("strShortDesc").Value) Then
                        clsItem.ShortDesc = ""
                    Else
                        clsItem.ShortDesc = CStr(.Fields("strShortDesc").Value)
                    End If

                    If IsDBNull(.Fields("blnAddition").Value) Then
                        ' Null flags read as False; non-null values go through CBool, where any
                        ' non-zero number gives True and zero gives False.
                        clsItem.Addition = False
                    Else
                        clsItem.Addition = CBool(.Fields("blnAddition").Value)
                    End If

                    If IsDBNull(.Fields("blnTax").Value) Then
                        clsItem.Tax = False
                    Else
                        clsItem.Tax = CBool(.Fields("blnTax").Value)
                    End If

                    If IsDBNull(.Fields("blnNIC").Value) Then
                        clsItem.NIC = False
                    Else
                        clsItem.NIC = CBool(.Fields("blnNIC").Value)
                    End If

                    If IsDBNull(.Fields("blnPension").Value) Then
                        clsItem.Pension = False
                    Else
                        clsItem.Pension = CBool(.Fields("blnPension").Value)
                    End If

                    If IsDBNull(.Fields("blnHoliday").Value) Then
                        clsItem.Holiday = False
                    Else
                        clsItem.Holiday = CBool(.Fields("blnHoliday").Value)
                    End If

                    If IsDBNull(.Fields("blnGrossUp").Value) Then
                        clsItem.GrossUp = False
                    Else
                        clsItem.GrossUp = CBool(.Fields("blnGrossUp").Value)
                    End If

                    If IsDBNull(.Fields("dblMultiplier").Value) Then
                        ' A null multiplier becomes 0.0, which callers cannot tell apart from a
                        ' stored zero.
                        clsItem.Multiplier = 0.0
                    Else
                        clsItem.Multiplier = CDbl(.Fields("dblMultiplier").Value)
                    End If

                    If IsDBNull(.Fields("dblOptionalRate").Value) Then
                        clsItem.OptionalRate = 0.0
                    Else
                        clsItem.OptionalRate = CDbl(.Fields("dblOptionalRate").Value)
                    End If

                    If IsDBNull(.Fields("blnReducingBalance").Value) Then
                        clsItem.ReducingBalance = False
                    Else
                        clsItem.ReducingBalance = CBool(.Fields("blnReducingBalance").Value)
                    End If

                    If IsDBNull(.Fields("blnCarryForwardDeficit").Value) Then
                        clsItem.CarryForwardDeficit = False
                    Else
                        clsItem.CarryForwardDeficit = CBool(.Fields("blnCarryForwardDeficit").Value)
                    End If

                    If IsDBNull(.Fields("blnModifiable").Value) Then
                        clsItem.Modifiable = False
                    Else
                        clsItem.Modifiable = CBool(.Fields("blnModifiable").Value)
                    End If

                    If IsDBNull(.Fields("blnDisplay").Value) Then
                        clsItem.Display = False
                    Else
                        clsItem.Display = CBool(.Fields("blnDisplay").Value)
                    End If

                    If IsDBNull(.Fields("lngPayslipPriority").Value) Then
                        ' A null payslip priority is also -1, so -1 must not be used as a real
                        ' priority value.
                        clsItem.PayslipPriority = -1
                    Else
                        clsItem.PayslipPriority = CLng(.Fields("lngPayslipPriority").Value)
                    End If

                    If IsDBNull(.Fields("dtmLockedDate").Value) Then
                        ' Null dates are set to #1/1/1800#; code that needs to know whether a date
                        ' was stored compares against this exact value.
                        clsItem.LockedDate = #1/1/1800#
                    Else
                        clsItem.LockedDate = CDate(.Fields("dtmLockedDate").Value)
                    End If

                    If IsDBNull(.Fields("strLockedBy").Value) Then
                        clsItem.LockedBy = ""
                    Else
                        clsItem.LockedBy = CStr(.Fields("strLockedBy").Value)
                    End If

                    If IsDBNull(.Fields("dtmCreationDate").Value) Then
                        clsItem.CreationDate = #1/1/1800#
                    Else
                        clsItem.CreationDate = CDate(.Fields("dtmCreationDate").Value)
                    End If

                    If IsDBNull(.Fields("dtmModificationDate").Value) Then
                        clsItem.ModificationDate = #1/1/1800#
                    Else
                        clsItem.ModificationDate = CDate(.Fields("dtmModificationDate").Value)
                    End If
                    If IsDBNull(.Fields("blnBACSDeduction").Value) Then
                        clsItem.BACSDeduction = False
                    Else
                        clsItem.BACSDeduction = CBool(.Fields("blnBACSDeduction").Value)
                    End If
                    If IsDBNull(.Fields("blnHolidayCredits").Value) Then
                        clsItem.HolidayCredits = False
                    Else
                        clsItem.HolidayCredits = CBool(.Fields("blnHolidayCredits").Value)
                    End If
                    If IsDBNull(.Fields("blnHolidayPay").Value) Then
                        clsItem.HolidayPay = False
                    Else
                        clsItem.HolidayPay = CBool(.Fields("blnHolidayPay").Value)
                    End If
                    If IsDBNull(.Fields("lngFKCustomer").Value) Then
                        clsItem.FKCustomer = -1
                    Else
                        clsItem.FKCustomer = CLng(.Fields("lngFKCustomer").Value)
                    End If
                    If IsDBNull(.Fields("lngFKBillingRate").Value) Then
                        clsItem.FKBillingRate = -1
                    Else
                        clsItem.FKBillingRate = CLng(.Fields("lngFKBillingRate").Value)
                    End If
                    If IsDBNull(.Fields("blnCISDedn").Value) Then
                        clsItem.CISDedn = False
                    Else
                        clsItem.CISDedn = CBool(.Fields("blnCISDedn").Value)
                    End If

                    If IsDBNull(.Fields("lngFKDepartment").Value) Then
                        clsItem.FKDepartment = -1
                    Else
                        clsItem.FKDepartment = CLng(.Fields("lngFKDepartment").Value)
                    End If

                    If IsDBNull(.Fields("blnUmbrellaExp").Value) Then
                        clsItem.UmbrellaExp = False
                    Else
                        clsItem.UmbrellaExp = CBool(.Fields("blnUmbrellaExp").Value)
                    End If

                    If IsDBNull(.Fields("blnVar").Value) Then
                        clsItem.Var = False
                    Else
                        clsItem.Var = CBool(.Fields("blnVar").Value)
                    End If

                    'additional for fully funded schemes
                    If IsDBNull(.Fields("blnAttachableEarnings").Value) Then
                        clsItem.AttachableEarnings = False
                    Else
                        clsItem.AttachableEarnings = CBool(.Fields("blnAttachableEarnings").Value)
                    End If
                    If IsDBNull(.Fields("blnQualifyingEarnings").Value) Then
                        clsItem.QualifyingEarnings = False
                    Else
                        clsItem.QualifyingEarnings = CBool(.Fields("blnQualifyingEarnings").Value)
                    End If

                    If IsDBNull(.Fields("blnSalaryExchange").Value) Then
                        clsItem.SalaryExchange = False
                    Else
                        clsItem.SalaryExchange = CBool(.Fields("blnSalaryExchange").Value)
                    End If

                    If IsDBNull(.Fields("lngWPKAdditionDeduction").Value) Then
                        clsItem.WPKAdditionDeduction = -1
                    Else
                        clsItem.WPKAdditionDeduction = CLng(.Fields("lngWPKAdditionDeduction").Value)
                    End If

                    If IsDBNull(.Fields("lngenmPortalRowStatus").Value) Then
                        ' A null portal row status gets the same -1 as the keys, a value that
                        ' callers must treat as no status.
                        clsItem.enmPortalRowStatus = -1
                    Else
                        clsItem.enmPortalRowStatus = CLng(.Fields("lngenmPortalRowStatus").Value)
                    End If

                    ' Advancing here is what moves the loop toward EOF; each pass copies exactly
                    ' one row.
                    .MoveNext()

                Loop

                clsItem = Nothing
                ' True is set only after every row has been copied; clsItem is cleared first so
                ' the local holds no reference to the last item.
                CopyRstToCollForAdditionDeduction = True

            Else
                ' An empty recordset still returns an empty collection through rcol, so callers
                ' can use the result without a Nothing check.
                CopyRstToCollForAdditionDeduction = False
            End If

        End With

        'return the arguement
        rcol = clsTemp
        ' Clearing these locals does not affect rcol, which already holds its own reference to the
        ' filled collection.
        clsItem = Nothing
        clsTemp = Nothing
        Exit Function

ErrorHandler:
        ' For 3265 execution resumes at the statement after the one that failed, so a field absent
        ' from the query leaves that property unset while the rest of the row is still copied. For
        ' any other error, a source equal to the application title, compared without case, is
        ' replaced with this function's name, and the error is re-raised; rcol is not assigned on
        ' that path.
        If Err.Number = 3265 Then

            'errata 1.3.0
            'an error will always be raised when a query returns no records
            'this is handled in the calling function and dealt with appropriately
            'which means we can safely ignore it here
            Resume Next

        ElseIf UCase(Err.Source) = UCase(My.Application.Info.Title) Then

            'otherwise raise the error up in the call stack
            'if this is the first function outside this dll to be called
            'then set our standard error message here
            Err.Source = "clsQTACBL.CopyRstToCollForAdditionDeduction"

        End If

        'raise the error up in the call stack
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Copies audit rows into a new clsAudits returned through rcol, following the same rewind,
    ''' walk and null-default steps as the addition/deduction copy, with True meaning at least one
    ''' row was found.
    ''' </summary>
    Private Function CopyRstToCollForAudit(ByRef rst As ADODB.Recordset, ByRef rcol As clsAudits) As Boolean
        'This will create a collection of clsAudit from the passed rst

        On Error GoTo ErrorHandler

        Dim clsTemp As New clsAudits
        Dim clsItem As New clsAudit

        With rst
            If Not .BOF Then

                .MoveFirst()

                Do While Not .EOF

                    ' Each row gets its own item from Add, already stored in clsTemp before its
                    ' properties are filled.
                    clsItem = clsTemp.Add("")

                    'populate
                    If IsDBNull(.Fields("lngPKAudit").Value) Then
                        clsItem.PKAudit = -1
                    Else
                        ' CInt converts to a 32-bit Integer, so a key outside that range raises an
                        ' overflow that reaches the handler and is re-raised rather than skipped;
                        ' fractional values are rounded.
                        clsItem.PKAudit = CInt(.Fields("lngPKAudit").Value)
                    End If

                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        clsItem.FKCompany = -1
                    Else
                        clsItem.FKCompany = CInt(.Fields("lngFKCompany").Value)
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        clsItem.FKEmployee = -1
                    Else
                        clsItem.FKEmployee = CInt(.Fields("lngFKEmployee").Value)
                    End If

                    If IsDBNull(.Fields("dtmDateChanged").Value) Then
                        ' Null change dates use the #1/1/1800# default shared by all date fields
                        ' here.
                        clsItem.DateChanged = #1/1/1800#
                    Else
                        clsItem.DateChanged = CDate(.Fields("dtmDateChanged").Value)
                    End If

                    If IsDBNull(.Fields("dtmTimeChanged").Value) Then
                        ' The time is held in a separate field and gets the same default, so a
                        ' null time shows up as a date in 1800, not as midnight on the change
                        ' date.
                        clsItem.TimeChanged = #1/1/1800#
                    Else
                        clsItem.TimeChanged = CDate(.Fields("dtmTimeChanged").Value)
                    End If

                    If IsDBNull(.Fields("strChangeDescription").Value) Then
                        ' Change description and old and new values all turn null into an empty
                        ' string, so a change to or from null appears as a change to or from
                        ' blank.
                        clsItem.ChangeDescription = ""
                    Else
                        clsItem.ChangeDescription = CStr(.Fields("strChangeDescription").Value)
                    End If

                    If IsDBNull(.Fields("strOldValue").Value) Then
                        clsItem.OldValue = ""
                    Else
                        clsItem.OldValue = CStr(.Fields("strOldValue").Value)
                    End If

                    If IsDBNull(.Fields("strNewValue").Value) Then
                        clsItem.NewValue = ""
                    Else
                        clsItem.NewValue = CStr(.Fields("strNewValue").Value)
                    End If

                    If IsDBNull(.Fields("blnProcessing").Value) Then
                        clsItem.Processing = False
                    Else
                        ' A non-null Processing value is converted with CBool, so any non-zero
                        ' value gives True.
                        clsItem.Processing = CBool(.Fields("blnProcessing").Value)
                    End If

                    ' Without this move the loop would never reach EOF.
                    .MoveNext()

                Loop

                clsItem = Nothing
                ' True only once the whole recordset has been walked; an empty one goes to the
                ' False branch but still returns an empty collection.
                CopyRstToCollForAudit = True
            Else
                CopyRstToCollForAudit = False
            End If

        End With

        'return the arguement
        rcol = clsTemp
        clsItem = Nothing
        clsTemp = Nothing
        Exit Function

ErrorHandler:
        ' Same handling as the other copies: 3265 from a missing field is skipped with Resume
        ' Next, and other errors are tagged with this function's name when their source is the
        ' application title, then re-raised.
        If Err.Number = 3265 Then

            'errata 1.3.0
            'an error will always be raised when a query returns no records
            'this is handled in the calling function and dealt with appropriately
            'which means we can safely ignore it here
            Resume Next

        ElseIf UCase(Err.Source) = UCase(My.Application.Info.Title) Then

            'otherwise raise the error up in the call stack
            'if this is the first function outside this dll to be called
            'then set our standard error message here
            Err.Source = "clsQTACBL.CopyRstToCollForAudit"

        End If

        'raise the error up in the call stack
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Copies bank account rows into a new clsBankAccounts returned through rcol, with True when
    ''' the recordset held rows and False with an empty collection when it did not.
    ''' </summary>
    Private Function CopyRstToCollForBankAccount(ByRef rst As ADODB.Recordset, ByRef rcol As clsBankAccounts) As Boolean
        'This will create a collection of clsBankAccount from the passed rst

        On Error GoTo ErrorHandler

        Dim clsTemp As New clsBankAccounts
        Dim clsItem As New clsBankAccount

        With rst
            If Not .BOF Then

                .MoveFirst()

                Do While Not .EOF

                    ' The item returned by Add already lives in clsTemp, so it only needs its
                    ' properties set.
                    clsItem = clsTemp.Add("")

                    'populate
                    If IsDBNull(.Fields("lngPKBankAccount").Value) Then
                        clsItem.PKBankAccount = -1
                    Else
                        ' Keys go through CInt, a 32-bit conversion, so values outside that range
                        ' raise an overflow that is re-raised to the caller.
                        clsItem.PKBankAccount = CInt(.Fields("lngPKBankAccount").Value)
                    End If

                    If IsDBNull(.Fields("lngFKLUBank").Value) Then
                        clsItem.FKLUBank = -1
                    Else
                        clsItem.FKLUBank = CInt(.Fields("lngFKLUBank").Value)
                    End If

                    If IsDBNull(.Fields("strBankAccountNo").Value) Then
                        ' Account number, name, roll number and autopay number all turn null into
                        ' an empty string, so a missing value and a blank one look the same.
                        clsItem.BankAccountNo = ""
                    Else
                        clsItem.BankAccountNo = CStr(.Fields("strBankAccountNo").Value)
                    End If

                    If IsDBNull(.Fields("strBankAccountName").Value) Then
                        clsItem.BankAccountName = ""
                    Else
                        clsItem.BankAccountName = CStr(.Fields("strBankAccountName").Value)
                    End If

                    If IsDBNull(.Fields("strBSocRollNo").Value) Then
                        clsItem.BSocRollNo = ""
                    Else
                        clsItem.BSocRollNo = CStr(.Fields("strBSocRollNo").Value)
                    End If

                    If IsDBNull(.Fields("strBOBSAutopayNo").Value) Then
                        clsItem.BOBSAutopayNo = ""
                    Else
                        clsItem.BOBSAutopayNo = CStr(.Fields("strBOBSAutopayNo").Value)
                    End If

                    If IsDBNull(.Fields("blnBlank").Value) Then
                        clsItem.Blank = False
                    Else
                        ' A null Blank flag reads as False.
                        clsItem.Blank = CBool(.Fields("blnBlank").Value)
                    End If

                    ' Advances the cursor toward EOF; each pass copies one row.
                    .MoveNext()

                Loop

                clsItem = Nothing
                ' True is set after the last row, with the local item reference cleared first.
                CopyRstToCollForBankAccount = True
            Else
                CopyRstToCollForBankAccount = False
            End If

        End With

        'return the arguement
        rcol = clsTemp
        clsItem = Nothing
        clsTemp = Nothing
        Exit Function

ErrorHandler:
        ' As in the other copies, a missing field error 3265 is skipped with Resume Next, and
        ' every other error is re-raised, with its source renamed to this function when it equals
        ' the application title; rcol is left unchanged on that path.
        If Err.Number = 3265 Then

            'errata 1.3.0
            'an error will always be raised when a query returns no records
            'this is handled in the calling function and dealt with appropriately
            'which means we can safely ignore it here
            Resume Next

        ElseIf UCase(Err.Source) = UCase(My.Application.Info.Title) Then

            'otherwise raise the error up in the call stack
            'if this is the first function outside this dll to be called
            'then set our standard error message here
            Err.Source = "clsQTACBL.CopyRstToCollForBankAccount"

        End If

        'raise the error up in the call stack
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Class
