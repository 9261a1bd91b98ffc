' Runs read queries for employee pay counts and pension rows, and maps beneficiary objects to and
' from ADO data. Each query method builds an ADODB.Command on the shared connection mcnnTorteTec
' with timeout TimeDelay, then hands it to mobjQtacDA.QtacGetRecordset. That call's True/False is
' returned, and the rows go back through a ByRef recordset or become a row count.
' AppendBeneficiaryQueryParams turns a beneficiary's fields into stored-procedure parameters.
' CopyRstToCollForBeneficiary reads the same columns by name back into a clsBeneficiarys
' collection. Every method relabels an error's Source with its own name before re-raising, so
' callers see exceptions rather than False for runtime errors.
Option Strict Off
Option Explicit On

Imports ADODB
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL


    Public Function TorteTecSelectEmployeesNotPaid(ByVal vlngFromPeriod As Integer, ByVal vlngToPeriod As Integer, ByVal vstrCompanyList As String, ByRef rrstEmployeesNotPaid As ADODB.Recordset) As Boolean

        ' **************************************************************
        ' Purpose:      Gets Employees assigned to a Company and not paid
        '
        ' Parameters:   vlngFromPeriod - first period
        '               vlngToPeriod - last period
        '               vstrCompanyList - comma separated company keys
        '               rrstEmployeesNotPaid - return value
        '
        ' Returns:      True if successful
        ' **************************************************************

        On Error GoTo ErrLabel

        ' The company keys are rebuilt before they are concatenated into SQL. Blank items are
        ' dropped, and each remaining item goes through CLng, which tolerates surrounding spaces,
        ' so " 12, ,7 " becomes "12,7". A non-numeric item such as "A" raises a conversion error
        ' that goes to ErrLabel, and the text is never placed in the query.
        Dim strCompanyList As String = ""
        Dim strCompanyPK As String
        For Each strCompanyPK In Split(vstrCompanyList, ",")
            If Trim(strCompanyPK) <> "" Then
                If strCompanyList <> "" Then strCompanyList = strCompanyList & ","
                strCompanyList = strCompanyList & CStr(CLng(strCompanyPK))
            End If
        Next

        Dim rcmdChild As ADODB.Command = New ADODB.Command()
        rcmdChild.CommandTimeout = TimeDelay
        With rcmdChild
            .ActiveConnection = mcnnTorteTec

            ' The query is text rather than a stored procedure because the variable-length company
            ' list goes into IN(...); the Integer periods also appear only as digits. The left
            ' joins plus the lngPayWM IS NULL test keep only the rows where an employee with
            ' blnQPayMode = 1 has an EOY total month in range but no matched tblPay row. COUNT is
            ' not DISTINCT, so one employee can add more than one to a company's count, for
            ' example once for each unpaid month in the range.
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            '20170220 Query changed to indicate tblCompany and Pay records RPT-1252 

            .CommandText = " SELECT  COUNT(tblEmployee.lngPKEmployee) AS lngEmployeeNotPaidCount, tblEOYTotal.lngFKCompany, tblCompany.strCompanyName " & _
                "FROM         tblCompany INNER JOIN " & _
                "tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany INNER JOIN " & _
                " tblEOYTotal ON tblCompany.lngPKCompany = tblEOYTotal.lngFKCompany LEFT OUTER JOIN " & _
                "dbo.qryReportQuarterlyWeekToMonth() AS qryReportQuarterlyWeekToMonth_1 ON " & _
                " tblEOYTotal.lngMonthNumber = qryReportQuarterlyWeekToMonth_1.lngEoyTotalsMonth LEFT OUTER JOIN " & _
                " tblPay ON qryReportQuarterlyWeekToMonth_1.lngPKPay = tblPay.lngPKPay AND tblEmployee.lngPKEmployee = tblPay.lngFKEmployee " & _
                "WHERE    tblEmployee.blnQPayMode = 1 AND    tblPay.lngPayWM IS NULL AND tblEOYTotal.lngMonthNumber between " & vlngFromPeriod & " and " & vlngToPeriod & " and  tblEOYTotal.lngFKCompany" & _
                " in( " & strCompanyList & " ) " & _
                " GROUP BY tblEOYTotal.lngFKCompany, tblCompany.strCompanyName"
        End With

        Dim rrstChild As ADODB.Recordset = New ADODB.Recordset
        rrstChild.LockType = ADODB.LockTypeEnum.adLockReadOnly

        ' Rows go straight into the caller's ByRef recordset. Because GROUP BY forms groups only
        ' from surviving rows, a company with nothing unpaid has no row at all rather than a row
        ' with zero.
        TorteTecSelectEmployeesNotPaid = mobjQtacDA.QtacGetRecordset(rcmdChild, rrstEmployeesNotPaid, 1)

        rcmdChild = Nothing

        Exit Function

ErrLabel:
        Dim errThis As ErrObject

        errThis = Err

        ' An error whose Source equals the application title, ignoring case, is relabelled with
        ' this method's name. Errors already labelled elsewhere keep their Source. Raise then
        ' passes the error to the caller, so a runtime error never turns into a False return.
        If UCase(errThis.Source) = UCase(My.Application.Info.Title) Then
            errThis.Source = "clsQTACBL.TorteTecSelectEmployeesNotPaid"
        End If
        errThis.Raise(Err.Number, errThis.Source, Err.Description)

        errThis = Nothing

        Exit Function
    End Function

    ''' <summary>
    ''' Runs qrySelectMaxPayPKByEmployee for one employee key and returns its rows in
    ''' rrstEmployeesMaxPayPK. The Boolean result is exactly what QtacGetRecordset reports.
    ''' </summary>
    Public Function TorteTecSelectMaxPayPKByEmployee(ByVal vlngEmployeePK As Integer, ByRef rrstEmployeesMaxPayPK As ADODB.Recordset) As Boolean

        On Error GoTo ErrLabel

        Dim rrstChild As New ADODB.Recordset

        With rrstChild
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        Dim rcmdChild As ADODB.Command = New ADODB.Command
        rcmdChild.CommandTimeout = TimeDelay
        With rcmdChild
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectMaxPayPKByEmployee"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            ' The parameter name, trailing colon included, is used as it stands. ADO passes
            ' stored-procedure parameters by position unless the command's NamedParameters is set,
            ' so this single input is matched by being first.
            .Parameters.Append(.CreateParameter("LNGPKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngEmployeePK))
        End With

        TorteTecSelectMaxPayPKByEmployee = mobjQtacDA.QtacGetRecordset(rcmdChild, rrstEmployeesMaxPayPK, 1)

        rcmdChild = Nothing

        Exit Function

ErrLabel:
        Dim errThis As ErrObject

        errThis = Err

        If UCase(errThis.Source) = UCase(My.Application.Info.Title) Then
            errThis.Source = "clsQTACBL.TorteTecSelectMaxPayPKByEmployee"
        End If
        errThis.Raise(Err.Number, errThis.Source, Err.Description)

        errThis = Nothing

        Exit Function
    End Function

    ''' <summary>
    ''' Returns how many rows qrySelectSalaryExchangePayPensionCount yields for the pension fund,
    ''' taken from RecordCount rather than from a field value. If QtacGetRecordset reports failure,
    ''' the Long result is never assigned and stays 0.
    ''' </summary>
    Public Function TorteTecSelectSalaryExchangePayPensionCount(ByVal vlngFKPensionFund As Long) As Long

        On Error GoTo ErrLabel

        Dim rrstChild As New ADODB.Recordset

        With rrstChild
            .CursorLocation = CursorLocationProperty
            ' The keyset cursor type matters here. With a forward-only cursor ADO reports
            ' RecordCount as -1, and that figure would become this method's result.
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        Dim rcmdChild As ADODB.Command = New ADODB.Command
        rcmdChild.CommandTimeout = TimeDelay
        With rcmdChild
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectSalaryExchangePayPensionCount"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKPensionFund:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKPensionFund))
        End With
        If mobjQtacDA.QtacGetRecordset(rcmdChild, rrstChild, 1) Then

            ' RecordCount is read from rrstChild itself, so the count reflects the recordset
            ' object passed to QtacGetRecordset above.
            TorteTecSelectSalaryExchangePayPensionCount = rrstChild.RecordCount

        End If

        rcmdChild = Nothing

        Exit Function

ErrLabel:
        Dim errThis As ErrObject

        errThis = Err

        If UCase(errThis.Source) = UCase(My.Application.Info.Title) Then
            errThis.Source = "clsQTACBL.TorteTecSelectSalaryExchangePayPensionCount"
        End If
        errThis.Raise(Err.Number, errThis.Source, Err.Description)

        errThis = Nothing

        Exit Function

    End Function


    ''' <summary>
    ''' Runs qrySelectEmployeesPaidCount for one company over a period range and returns its rows
    ''' through rrstEmployeesPaidCount. Any count lives in those rows and is not computed here.
    ''' </summary>
    Public Function TorteTecSelectEmployeesPaidCount(ByVal vlngFromPeriod As Integer, ByVal vlngToPeriod As Integer, ByVal vlngCompanyPK As Integer, ByRef rrstEmployeesPaidCount As ADODB.Recordset) As Boolean


        On Error GoTo ErrLabel

        Dim rrstChild As New ADODB.Recordset

        With rrstChild
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        Dim rcmdChild As ADODB.Command = New ADODB.Command
        rcmdChild.CommandTimeout = TimeDelay
        With rcmdChild
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectEmployeesPaidCount"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            ' The three inputs are appended as from period, to period, company key, and the
            ' procedure receives them by position. Swapping the first two would pass a reversed
            ' range, for example 12 to 1 instead of 1 to 12.
            .Parameters.Append(.CreateParameter("LNGFROMPERIOD:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFromPeriod))
            .Parameters.Append(.CreateParameter("LNGTOPERIOD:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngToPeriod))
            .Parameters.Append(.CreateParameter("LNGCOMPANYPK:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngCompanyPK))
        End With

        TorteTecSelectEmployeesPaidCount = mobjQtacDA.QtacGetRecordset(rcmdChild, rrstEmployeesPaidCount, 1)

        rcmdChild = Nothing

        Exit Function

ErrLabel:
        Dim errThis As ErrObject

        errThis = Err

        If UCase(errThis.Source) = UCase(My.Application.Info.Title) Then
            errThis.Source = "clsQTACBL.TorteTecSelectEmployeesPaidCount"
        End If
        errThis.Raise(Err.Number, errThis.Source, Err.Description)

        errThis = Nothing

        Exit Function
    End Function


    Private Function AppendBeneficiaryQueryParams(ByRef rcmdTorteTec As Command, ByVal vobjBeneficiary As clsBeneficiary) As Boolean

        '******************************************************************
        ' Appends the fields of vobjBeneficiary as parameters to rcmdTorteTec
        '******************************************************************

        On Error GoTo ErrLabel

        ' The beneficiary's properties are appended in a fixed order, 21 in all, and PKBeneficiary
        ' is not among them. The receiving procedure must take them in this order, while
        ' CopyRstToCollForBeneficiary reads the matching columns back by name.
        With rcmdTorteTec

            ' Integer and Boolean parameters pass 0 as the size, since ADO ignores size for
            ' fixed-length types.
            .Parameters.Append(.CreateParameter("lngFKBankAccount:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjBeneficiary.FKBankAccount))
            .Parameters.Append(.CreateParameter("blnPensions:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjBeneficiary.Pensions))
            ' A Nothing string is replaced by an empty string on vobjBeneficiary itself before its
            ' varchar parameter is built, so each text parameter carries a String value. The same
            ' step repeats for every text field below.
            If vobjBeneficiary.Beneficiary Is Nothing Then
                vobjBeneficiary.Beneficiary = ""
            End If
            ' The size argument is the declared length of each varchar parameter: 100 here, 50 for
            ' each address line, 9 for the postcode, 20 for the phone number, 255 for email, 4 for
            ' four of the NOW codes, 3 for the scheme indicator and 12 for the NEST reference.
            .Parameters.Append(.CreateParameter("strBeneficiary:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjBeneficiary.Beneficiary))
            If vobjBeneficiary.Address1 Is Nothing Then
                vobjBeneficiary.Address1 = ""
            End If
            .Parameters.Append(.CreateParameter("strAddress1:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjBeneficiary.Address1))
            If vobjBeneficiary.Address2 Is Nothing Then
                vobjBeneficiary.Address2 = ""
            End If
            .Parameters.Append(.CreateParameter("strAddress2:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjBeneficiary.Address2))
            If vobjBeneficiary.Address3 Is Nothing Then
                vobjBeneficiary.Address3 = ""
            End If
            .Parameters.Append(.CreateParameter("strAddress3:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjBeneficiary.Address3))
            If vobjBeneficiary.Address4 Is Nothing Then
                vobjBeneficiary.Address4 = ""
            End If
            .Parameters.Append(.CreateParameter("strAddress4:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjBeneficiary.Address4))
            If vobjBeneficiary.Postcode Is Nothing Then
                vobjBeneficiary.Postcode = ""
            End If
            .Parameters.Append(.CreateParameter("strPostcode:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 9, vobjBeneficiary.Postcode))
            If vobjBeneficiary.PhoneNumber Is Nothing Then
                vobjBeneficiary.PhoneNumber = ""
            End If
            .Parameters.Append(.CreateParameter("strPhoneNumber:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 20, vobjBeneficiary.PhoneNumber))
            If vobjBeneficiary.Email Is Nothing Then
                vobjBeneficiary.Email = ""
            End If
            .Parameters.Append(.CreateParameter("strEmail:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjBeneficiary.Email))
            .Parameters.Append(.CreateParameter("blnDefaultRecord:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjBeneficiary.DefaultRecord))
            If vobjBeneficiary.NOWScheme Is Nothing Then
                vobjBeneficiary.NOWScheme = ""
            End If
            ' The four NOW code parameters that follow share size 4 and keep this order: scheme,
            ' scheme category, pay point code, employer identifier.
            .Parameters.Append(.CreateParameter("strNOWScheme:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 4, vobjBeneficiary.NOWScheme))
            If vobjBeneficiary.NOWSchemeCategory Is Nothing Then
                vobjBeneficiary.NOWSchemeCategory = ""
            End If
            .Parameters.Append(.CreateParameter("strNOWSchemeCategory:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 4, vobjBeneficiary.NOWSchemeCategory))
            If vobjBeneficiary.NOWPayPointCode Is Nothing Then
                vobjBeneficiary.NOWPayPointCode = ""
            End If
            .Parameters.Append(.CreateParameter("strNOWPayPointCode:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 4, vobjBeneficiary.NOWPayPointCode))
            If vobjBeneficiary.NOWEmployerIdentifier Is Nothing Then
                vobjBeneficiary.NOWEmployerIdentifier = ""
            End If
            .Parameters.Append(.CreateParameter("strNOWEmployerIdentifier:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 4, vobjBeneficiary.NOWEmployerIdentifier))
            If vobjBeneficiary.NOWSchemeIndicator Is Nothing Then
                vobjBeneficiary.NOWSchemeIndicator = ""
            End If
            .Parameters.Append(.CreateParameter("strNOWSchemeIndicator:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 3, vobjBeneficiary.NOWSchemeIndicator))
            If vobjBeneficiary.NESTEmployerRef Is Nothing Then
                vobjBeneficiary.NESTEmployerRef = ""
            End If
            .Parameters.Append(.CreateParameter("strNESTEmployerRef:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 12, vobjBeneficiary.NESTEmployerRef))
            .Parameters.Append(.CreateParameter("lngFKBeneficiaryType:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjBeneficiary.FKBeneficiaryType))
            .Parameters.Append(.CreateParameter("lngWPKBeneficiary:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjBeneficiary.WPKBeneficiary))
            .Parameters.Append(.CreateParameter("lngenmPortalRowStatus:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjBeneficiary.enmPortalRowStatus))
            .Parameters.Append(.CreateParameter("blnLocked:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjBeneficiary.Locked))

        End With

        ' True is reached only after every Append has succeeded. Any failure goes to ErrLabel and
        ' is re-raised, so this function never returns False to its caller.
        AppendBeneficiaryQueryParams = True

        Exit Function

ErrLabel:
        Dim errThis As ErrObject

        errThis = Err

        ' Unlike the other handlers here, Source is compared case-sensitively with the assembly
        ' name rather than with the application title before it is relabelled.
        If errThis.Source = My.Application.Info.AssemblyName Then
            errThis.Source = "clsQTACBL.AppendBeneficiaryQueryParams"
        End If
        errThis.Raise(Err.Number, errThis.Source, Err.Description)

        errThis = Nothing

        Exit Function


    End Function
    Private Function CopyRstToCollForBeneficiary(ByRef rst As ADODB.Recordset, ByRef rcol As clsBeneficiarys) As Boolean

        '******************************************************************
        ' Appends records from rst to rcol
        '******************************************************************

        On Error GoTo ErrLabel

        ' A fresh collection is built and assigned to rcol at the exit. This replaces whatever
        ' rcol referred to, so items it held before are not kept, even when rst has no rows.
        Dim rcolBeneficiarys As clsBeneficiarys = New clsBeneficiarys()
        Dim robjBeneficiary As clsBeneficiary = New clsBeneficiary()

        With rst
            ' An empty recordset has BOF true, so the function returns False and rcol still
            ' receives the empty collection. Otherwise MoveFirst rewinds a recordset the caller
            ' may already have moved through, so every row is copied.
            If Not .BOF Then
                ' then add the recordset to the collection
                .MoveFirst()
                Do While Not .EOF
                    ' Each row is written into the object returned by Add, called with an empty
                    ' string as its argument. The New clsBeneficiary assigned above is replaced on
                    ' the first row.
                    robjBeneficiary = rcolBeneficiarys.Add("")
                    ' NULL columns get fixed defaults: -1 for the integer keys (PK, bank account,
                    ' beneficiary type, WPK, portal row status), False for flags and an empty
                    ' string for text. No property is left holding DBNull, and a -1 key can be
                    ' told apart from a real one.
                    If IsDBNull(.Fields("lngPKBeneficiary").Value) Then
                        robjBeneficiary.PKBeneficiary = -1
                    Else
                        robjBeneficiary.PKBeneficiary = .Fields("lngPKBeneficiary").Value
                    End If

                    If IsDBNull(.Fields("lngFKBankAccount").Value) Then
                        robjBeneficiary.FKBankAccount = -1
                    Else
                        robjBeneficiary.FKBankAccount = .Fields("lngFKBankAccount").Value
                    End If
                    If IsDBNull(.Fields("blnPensions").Value) Then
                        robjBeneficiary.Pensions = False
                    Else
                        robjBeneficiary.Pensions = .Fields("blnPensions").Value
                    End If
                    If IsDBNull(.Fields("strBeneficiary").Value) Then
                        robjBeneficiary.Beneficiary = ""
                    Else
                        robjBeneficiary.Beneficiary = .Fields("strBeneficiary").Value
                    End If
                    If IsDBNull(.Fields("strAddress1").Value) Then
                        robjBeneficiary.Address1 = ""
                    Else
                        robjBeneficiary.Address1 = .Fields("strAddress1").Value
                    End If
                    If IsDBNull(.Fields("strAddress2").Value) Then
                        robjBeneficiary.Address2 = ""
                    Else
                        robjBeneficiary.Address2 = .Fields("strAddress2").Value
                    End If
                    If IsDBNull(.Fields("strAddress3").Value) Then
                        robjBeneficiary.Address3 = ""
                    Else
                        robjBeneficiary.Address3 = .Fields("strAddress3").Value
                    End If
                    If IsDBNull(.Fields("strAddress4").Value) Then
                        robjBeneficiary.Address4 = ""
                    Else
                        robjBeneficiary.Address4 = .Fields("strAddress4").Value
                    End If
                    If IsDBNull(.Fields("strPostcode").Value) Then
                        robjBeneficiary.Postcode = ""
                    Else
                        robjBeneficiary.Postcode = .Fields("strPostcode").Value
                    End If
                    If IsDBNull(.Fields("strPhoneNumber").Value) Then
                        robjBeneficiary.PhoneNumber = ""
                    Else
                        robjBeneficiary.PhoneNumber = .Fields("strPhoneNumber").Value
                    End If
                    If IsDBNull(.Fields("strEmail").Value) Then
                        robjBeneficiary.Email = ""
                    Else
                        robjBeneficiary.Email = .Fields("strEmail").Value
                    End If
                    If IsDBNull(.Fields("blnDefaultRecord").Value) Then
                        robjBeneficiary.DefaultRecord = False
                    Else
                        robjBeneficiary.DefaultRecord = .Fields("blnDefaultRecord").Value
                    End If
                    If IsDBNull(.Fields("strNOWScheme").Value) Then
                        robjBeneficiary.NOWScheme = ""
                    Else
                        robjBeneficiary.NOWScheme = .Fields("strNOWScheme").Value
                    End If
                    If IsDBNull(.Fields("strNOWSchemeCategory").Value) Then
                        robjBeneficiary.NOWSchemeCategory = ""
                    Else
                        robjBeneficiary.NOWSchemeCategory = .Fields("strNOWSchemeCategory").Value
                    End If
                    If IsDBNull(.Fields("strNOWPayPointCode").Value) Then
                        robjBeneficiary.NOWPayPointCode = ""
                    Else
                        robjBeneficiary.NOWPayPointCode = .Fields("strNOWPayPointCode").Value
                    End If
                    If IsDBNull(.Fields("strNOWEmployerIdentifier").Value) Then
                        robjBeneficiary.NOWEmployerIdentifier = ""
                    Else
                        robjBeneficiary.NOWEmployerIdentifier = .Fields("strNOWEmployerIdentifier").Value
                    End If
                    If IsDBNull(.Fields("strNOWSchemeIndicator").Value) Then
                        robjBeneficiary.NOWSchemeIndicator = ""
                    Else
                        robjBeneficiary.NOWSchemeIndicator = .Fields("strNOWSchemeIndicator").Value
                    End If
                    If IsDBNull(.Fields("strNESTEmployerRef").Value) Then
                        robjBeneficiary.NESTEmployerRef = ""
                    Else
                        robjBeneficiary.NESTEmployerRef = .Fields("strNESTEmployerRef").Value
                    End If
                    If IsDBNull(.Fields("lngFKBeneficiaryType").Value) Then
                        robjBeneficiary.FKBeneficiaryType = -1
                    Else
                        robjBeneficiary.FKBeneficiaryType = .Fields("lngFKBeneficiaryType").Value
                    End If
                    If IsDBNull(.Fields("lngWPKBeneficiary").Value) Then
                        robjBeneficiary.WPKBeneficiary = -1
                    Else
                        robjBeneficiary.WPKBeneficiary = .Fields("lngWPKBeneficiary").Value
                    End If
                    If IsDBNull(.Fields("lngenmPortalRowStatus").Value) Then
                        robjBeneficiary.enmPortalRowStatus = -1
                    Else
                        robjBeneficiary.enmPortalRowStatus = .Fields("lngenmPortalRowStatus").Value
                    End If
                    If IsDBNull(.Fields("blnLocked").Value) Then
                        robjBeneficiary.Locked = False
                    Else
                        robjBeneficiary.Locked = .Fields("blnLocked").Value
                    End If

                    ' MoveNext is the only step that advances the loop, and the recordset is left
                    ' at EOF when the copy ends.
                    .MoveNext()

                Loop
                robjBeneficiary = Nothing
                CopyRstToCollForBeneficiary = True
            Else
                CopyRstToCollForBeneficiary = False
            End If
        End With

' Both branches above fall through to here. This publishes the collection to rcol and drops the
' local references.
CopyRstToCollForBeneficiaryExit:

        rcol = rcolBeneficiarys
        robjBeneficiary = Nothing
        rcolBeneficiarys = Nothing

        Exit Function

ErrLabel:
        Dim errThis As ErrObject

        errThis = Err

        ' ADO raises adErrItemNotFound when Fields is asked for a column the recordset lacks.
        ' Resume Next continues after the failing statement, so a result set missing some of these
        ' columns still yields items, with those properties not taken from the row.
        If Err.Number = ADODB.ErrorTypeEnum.adErrItemNotFound Then
            ' this can happen, so carry on quietly.
            Resume Next
        End If

        ' Any other error is relabelled and re-raised as in the other methods. On that path rcol
        ' is not assigned, so the caller's collection reference is left unchanged.
        If UCase(errThis.Source) = UCase(My.Application.Info.Title) Then
            errThis.Source = "clsQTACBL.CopyRstToCollForBeneficiary"
        End If
        errThis.Raise(Err.Number, errThis.Source, Err.Description)

        errThis = Nothing

    End Function

End Class
