Partial Public Class clsImportFromTempCompany

  Public Function DateNotDefined() As Date
    ' Day and month are both 01, so the string gives 1 January 1800 whichever day-month order the
    ' current culture uses.
    DateNotDefined = "01" & DateSeparator & "01" & DateSeparator & "1800"
  End Function

  Public Function FormatString(vstrToFormat As String, vstrStyle As String) As String
    Dim strString As String = ""

    Try
      strString = Format(vstrToFormat, vstrStyle)
    Catch ex As Exception
      ' The error is shown to the user and not rethrown, and the function then returns "". Callers
      ' get no exception.
      MsgBox(Err.Description)
    Finally
      FormatString = strString
    End Try

  End Function

  Public Function GetNextStr(ByRef rstrInput As String, ByVal vstrDelimiter As String) As String
    '------------------------------------------------------------------------------------------
    'Procedure:    GetNextStr
    'Description:  A function to pick apart freetext strings.
    'Takes a string containing delimeters and returns the text up to the delimeter,
    '   leaving the remaining text to the right of delimiter in rstrInput.
    '------------------------------------------------------------------------------------------

    On Error GoTo ErrorHandler

    Dim intCharPosition As Integer
    Dim strGotNext As String

    'find first occurrence of delimiter

    intCharPosition = InStr(rstrInput, Left(vstrDelimiter, 1))

    ' InStr returns 0 when the delimiter is absent, which reads as False. Only the first character
    ' of vstrDelimiter is searched for.
    If intCharPosition Then
      'delimiter found, trim everything up to delimiter
      strGotNext = Left(rstrInput, intCharPosition - 1)
      'trim it off the value string
      rstrInput = Mid(rstrInput, intCharPosition + 1)
    Else
      'no delimiter found!, this is the last service ID
      strGotNext = rstrInput
      ' An empty remainder tells the caller's loop that the last piece has been taken. An empty
      ' input also returns "".
      rstrInput = ""
    End If

    ' For example, "Smith, John,Ltd" with "," returns "Smith" and leaves " John,Ltd". The leading
    ' space is removed by this Trim on the next call.
    GetNextStr = Trim(strGotNext)

TidyUpAndExit:
    Exit Function

ErrorHandler:
    With Err
      ' Only errors raised within this assembly are relabelled with this procedure's name; errors
      ' from other components keep their own source.
      If .Source = My.Application.Info.AssemblyName Then .Source = "clsImportFromTempCompany.GetNextStr"
      ' Re-raised with the original number and description so the caller can still handle it.
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function SelectLUTitleRecords(ByRef rcolLUTitles As clsLUTitles) As Boolean

    On Error GoTo ErrorHandler

    'create collection object if not passed
    If rcolLUTitles Is Nothing Then
      ' The parameter is ByRef, so a collection created here is handed back to the caller.
      rcolLUTitles = New clsLUTitles
    End If

    SelectLUTitleRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTitle", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionAll, rcolLUTitles, False, False)

    Exit Function

ErrorHandler:
    With Err
      ' Errors whose source is "NORSAVEL" are relabelled with this procedure's name before
      ' being re-raised; all other sources pass through unchanged.
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.SelectLUTitleRecords"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function IdentifyLUNICodeRecord(vstrNICode As String, vcolLUNICodes As clsLUNICodes, ByRef rlngPKLUNICode As Integer) As Boolean
    'Returns True if the nicode matches one of the existing NICodes
    'Returns False if the ID is to be added

    Dim lngCount As Integer
    Dim objLUNICode As clsLUNICode
    Dim strText As String

    On Error GoTo ErrorHandler
    ' -1 marks "not found yet" until a match sets the real key.
    rlngPKLUNICode = -1

    strText = Trim(vstrNICode)

    With vcolLUNICodes
      For lngCount = 1 To .Count
        'UPGRADE_WARNING: Couldn't resolve default property of object .Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        objLUNICode = .Item(lngCount)
        ' Only the first character of each stored NICode is compared, case-sensitively, with the
        ' whole trimmed input. So "A" matches a code starting with "A", while "AB" never matches
        ' anything.
        If Left(objLUNICode.NICode, 1) = strText Then
          rlngPKLUNICode = objLUNICode.PKLUNICode
          IdentifyLUNICodeRecord = True
          Exit For
        End If
        objLUNICode = Nothing
      Next lngCount
      ' When nothing matched, the first code's key is returned anyway with a False result. The
      ' caller always receives a usable key and must use the return value to tell a real match
      ' from the default.
      If rlngPKLUNICode = -1 Then
        'UPGRADE_WARNING: Couldn't resolve default property of object vcolLUNICodes.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        rlngPKLUNICode = vcolLUNICodes.Item(1).PKLUNICode
        IdentifyLUNICodeRecord = False
      End If
    End With

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.IdentifyLUNICodeRecord"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function IdentifyLUTitleRecord(vstrTitle As String, vcolLUTitles As clsLUTitles, ByRef rlngPKLUTitle As Integer) As Boolean
    'Returns True if the Title matches one of the existing Titles
    'Returns False if the ID is to be added

    Dim lngCount As Integer
    Dim objLUTitle As clsLUTitle
    Dim strText As String

    On Error GoTo ErrorHandler
    rlngPKLUTitle = -1

    strText = Trim(vstrTitle)

    With vcolLUTitles
      For lngCount = 1 To .Count
        'UPGRADE_WARNING: Couldn't resolve default property of object .Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        objLUTitle = .Item(lngCount)
        ' The comparison ignores case. The input is trimmed but the stored title is not, so a
        ' stored title with surrounding spaces never matches.
        If LCase(objLUTitle.Title) = LCase(strText) Then
          rlngPKLUTitle = objLUTitle.PKLUTitle
          IdentifyLUTitleRecord = True
          Exit For
        End If
        objLUTitle = Nothing
      Next lngCount
      ' Same fallback as for NI codes: an unmatched title gets the first title's key and a False
      ' result.
      If rlngPKLUTitle = -1 Then
        'UPGRADE_WARNING: Couldn't resolve default property of object vcolLUTitles.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        rlngPKLUTitle = vcolLUTitles.Item(1).PKLUTitle
        IdentifyLUTitleRecord = False
      End If
    End With

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.IdentifyLUTitleRecord"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function


  Public Function InsertP46Declaration(vlngFKEmployee As Integer, vobjCompany As clsCompany) As Boolean

    Dim objP46Declaration As New clsP46Declaration

    On Error GoTo ErrorHandler

    With objP46Declaration
      .FKEmployee = vlngFKEmployee
      .Declaration2 = True
    End With

    ' Only RTI-enabled companies with scheme type 2 get a declaration row. Otherwise nothing is
    ' inserted and the function returns False.
    If vobjCompany.RTIEnabled = True And vobjCompany.SchemeType = 2 Then
      'insert P46Declaration record
      InsertP46Declaration = gobjVELRERIX.TorteTecInsertEntity("P46Declaration", objP46Declaration, -1)
    End If
    objP46Declaration = Nothing

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.InsertP46Declaration"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function InsertPayHistory(vdblSalary As Double, vdblPayRate As Double, vdblStdHours As Double, vdatPayDate As Date, vlngPKEmployee As Integer, vstrSalaried As String, vlngCalcType As Integer, vlngPayFreq As Integer) As Boolean
    'Takes the Pay details entered in the table and inserts a new PayHistory record for the new employee at Salary level
    'the employee record is updated with the FK to the new PayHistory record and the PayHistory record is updated with the New Employee PK

    On Error GoTo ErrorHandler

    Dim objPayHistory As New clsPayHistory

    With objPayHistory
      .CalculationType = vlngCalcType
      .FKEmployee = vlngPKEmployee
      .FKPayFrequency = vlngPayFreq
      .StartDate = vdatPayDate

      ' Matching is exact and case-sensitive. Any value other than "YES" or "NO" leaves Salaried
      ' at its default.
      If vstrSalaried = "YES" Then
        .Salaried = True
      ElseIf vstrSalaried = "NO" Then
        .Salaried = False
      End If
      .Salary = vdblSalary
      .StdHours = vdblStdHours
      .PayRate = vdblPayRate

      ' This guards the division. With zero or negative hours, the supplied pay rate is kept.
      ' Otherwise the supplied rate is replaced: for example, salary 20000 over 37.5 hours gives
      ' 533.333..., formatted to 533.33 with no thousands separator.
      If .StdHours > 0 Then
        .PayRate = FormatString(.Salary / .StdHours, "################0.00")
      End If
    End With

    'insert PayHistory record
    If gobjVELRERIX.TorteTecInsertEntity("PayHistory", objPayHistory, -1) Then
      ' Stays False when the insert reports failure.
      InsertPayHistory = True
    End If

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.InsertPayHistory"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function IsNumericNet(ByVal sText As String) As Boolean
    Dim ReturnValue As Double = 32  'use TryParse to see if sText can be passed into ReturnValue
    ' Double.TryParse follows the current culture's separators, and an empty string gives False.
    ' The starting value 32 is always overwritten and has no effect.
    If Double.TryParse(sText, ReturnValue) Then
      Return True
    Else
      Return False
    End If
  End Function

  Public Function ReturnBankAccountforVP(ByVal vstrField As String, ByVal rcolBankAccounts As clsBankAccounts, ByRef rlngReturnFK As Integer, vlngFKLUBank As Integer, ByVal vblnNewEmployee As Boolean) As Boolean
    'Takes the BankAccount numbers passed selects the record from the database and returns the PK to the calling routine

    Dim lngArrayValue As Integer
    Dim objBankAccount As clsBankAccount
    Dim colBankAccounts As clsBankAccounts

    On Error GoTo ErrorHandler

    'ensure vp declared
    ReturnBankAccountforVP = True

    'test if the employee is a new record and take approariate action to find the BankAccount
    If vblnNewEmployee Then
      lngArrayValue = -1
    Else  'search in array to find BankAccount record
      ReturnBankAccountforVP = IdentifyBankAccountRecord(vstrField, rcolBankAccounts, lngArrayValue)
    End If

    ' A new employee always gets a new account when a bank key is known. With vlngFKLUBank of -1
    ' nothing is inserted, and rlngReturnFK becomes -1.
    If lngArrayValue = -1 And vlngFKLUBank <> -1 Then
      'BankAccount entry does not exist, must create one
      objBankAccount = New clsBankAccount
      objBankAccount.BankAccountNo = vstrField
      objBankAccount.FKLUBank = vlngFKLUBank

      'insert new record
      ReturnBankAccountforVP = gobjVELRERIX.TorteTecInsertEntity("BankAccount", objBankAccount, -1)

      'get the latest record id - this will be the one just inserted!!
      'even if not done by the Insert, as occurs when the record already exists.
      colBankAccounts = New clsBankAccounts
      ' This overwrites the insert result. The key returned comes from the latest BankAccount row,
      ' so no other BankAccount insert may happen between these two calls.
      ReturnBankAccountforVP = gobjVELRERIX.TorteTecSelectEntityLatest("BankAccount", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionPK, colBankAccounts)

      'reload the array with new table contents
      rcolBankAccounts.Clear()
      ' The parameter is ByVal, so the caller's collection is cleared and refilled in place,
      ' because assigning a new one would not reach the caller. Reloading lets later rows in the
      ' same import find this account.
      SelectBankAccountRecords(rcolBankAccounts)

      'populate return array
      If ReturnBankAccountforVP Then
        ' Only set when the latest-row select succeeded; otherwise the caller's previous value is
        ' kept.
        rlngReturnFK = colBankAccounts.Item(1).PKBankAccount
      End If
    Else
      'BankAccount record exists, return the PK in the return array
      rlngReturnFK = lngArrayValue
    End If

    CheckFKLUBank(vlngFKLUBank, rlngReturnFK)

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.ReturnFKBankAccountforVP"
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function ReturnBankCodeforVP(ByVal vstrField As String, ByVal rcolLUBanks As clsLUBanks, ByRef rlngReturnFK As Integer, ByRef rblnNoneValue As Boolean) As Boolean
    'Takes the Bank Sort Code passed selects the record from the database and returns the PK to the calling routine

    Dim lngArrayValue As Integer
    Dim objLUBank As clsLUBank
    Dim colLUBanks As clsLUBanks

    On Error GoTo ErrorHandler

    'Is the BankCode found
    ReturnBankCodeforVP = IdentifyLuBankRecord(vstrField, rcolLUBanks, lngArrayValue, rblnNoneValue)

    ' A sort code of "000000" always creates a new bank record, even when IdentifyLuBankRecord
    ' found one.
    If vstrField = "000000" Then
      lngArrayValue = -1
    End If

    If lngArrayValue = -1 Then
      'Bank entry does not exist, must create one
      objLUBank = New clsLUBank
      objLUBank.BankSortCode = vstrField
      objLUBank.Modifiable = True

      'insert new record
      ReturnBankCodeforVP = gobjVELRERIX.TorteTecInsertEntity("LuBank", objLUBank, -1)

      'get the latest record id - this will be the one just inserted!!
      'even if not done by the Insert, as occurs when the record already exists.
      colLUBanks = New clsLUBanks
      ReturnBankCodeforVP = ReturnBankCodeforVP And gobjVELRERIX.TorteTecSelectEntityLatest("LuBank", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionPK, colLUBanks)

      'reload the array with new table contents
      rcolLUBanks.Clear()
      SelectLUBankRecords(rcolLUBanks)

      'populate return array
      If ReturnBankCodeforVP Then
        ' Only set when the latest-row select succeeded; otherwise the caller's previous value is
        ' kept.
        rlngReturnFK = colLUBanks.Item(1).PKLUBank
      End If
    Else
      'Bank record exists, return the PK in the return array
      rlngReturnFK = lngArrayValue
    End If

    ' Forced True when the bank already existed; a failed insert or select leaves the result False.
    If lngArrayValue <> -1 Then ReturnBankCodeforVP = True

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.ReturnBankCodeforVP"
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function ReturnBankAccount(ByVal vstrField As String, ByVal rcolBankAccounts As clsBankAccounts, ByRef rlngReturnFK As Integer, ByVal vlngFKLUBank As Integer, ByVal vblnNewEmployee As Boolean) As Boolean
    'Takes the BankAccount numbers passed selects the record from the database and returns the PK to the calling routine

    Dim lngArrayValue As Integer

    On Error GoTo ErrorHandler

    'ensure vp declared
    ReturnBankAccount = True

    'test if the employee is a new record and take approariate action to find the BankAccount
    If vblnNewEmployee Then
      lngArrayValue = -1
      ' Accounts are never created here. For a new employee the result is False and rlngReturnFK
      ' is left unchanged, as it is when no match is found.
      ReturnBankAccount = False
    Else  'search in array to find BankAccount record
      ReturnBankAccount = IdentifyBankAccountRecord(vstrField, rcolBankAccounts, lngArrayValue)
    End If

    'as we cannot add BankAccounts we will only update if we find one
    If Not lngArrayValue = -1 Then
      'BankAccount record exists, return the PK in the return array
      rlngReturnFK = lngArrayValue
    End If
    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.ReturnFKBankAccountforVP"
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function ReturnFKDepartmentforVP(vstrField As String, ByRef rcolDepartments As clsDepartments, vlngCompanyId As Integer, ByRef rlngReturnFK As Integer) As Boolean
    'Takes the Department Name passed selects the record from the database and returns the PK to the calling routine

    Dim lngArrayValue As Integer
    Dim objDepartment As clsDepartment
    Dim colDepartments As clsDepartments

    On Error GoTo ErrorHandler

    'Is the DepartmentName found
    ReturnFKDepartmentforVP = IdentifyDepartmentRecord(vstrField, rcolDepartments, lngArrayValue, vlngCompanyId)

    If lngArrayValue = -1 Then
      'Department entry does not exist, must create one
      objDepartment = New clsDepartment
      objDepartment.DepartmentName = vstrField
      objDepartment.FKCompany = vlngCompanyId
      objDepartment.Modifiable = True

      'insert new record
      ReturnFKDepartmentforVP = gobjVELRERIX.TorteTecInsertEntity("department", objDepartment, -1)

      'get the latest record id - this will be the one just inserted!!
      'even if not done by the Insert, as occurs when the record already exists.
      colDepartments = New clsDepartments
      ReturnFKDepartmentforVP = gobjVELRERIX.TorteTecSelectEntityLatest("department", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionPK, colDepartments)

      'reload the array with new table contents
      rcolDepartments = New clsDepartments
      ' The parameter is ByRef, so this fresh collection replaces the caller's, and later rows see
      ' the newly inserted department.
      SelectDepartmentRecords(rcolDepartments)

      'populate return array
      If ReturnFKDepartmentforVP Then
        'UPGRADE_WARNING: Couldn't resolve default property of object colDepartments.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        rlngReturnFK = colDepartments.Item(1).PKDepartment
      End If
    Else
      'Department record exists, return the PK in the return array
      rlngReturnFK = lngArrayValue
    End If

    ' Always True, whether or not the insert and select succeeded.
    ReturnFKDepartmentforVP = True

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.ReturnFKDepartmentforVP"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function ReturnFKDivisionforVP(vstrField As String, ByRef rcolDivisions As clsDivisions, vlngCompanyId As Integer, ByRef rlngReturnFK As Integer) As Boolean
    'Takes the Division Name passed selects the record from the database and returns the PK to the calling routine

    Dim lngArrayValue As Integer
    Dim objDivision As clsDivision
    Dim colDivisions As clsDivisions

    On Error GoTo ErrorHandler

    'Is the DivisionName found
    ReturnFKDivisionforVP = IdentifyDivisionRecord(vstrField, rcolDivisions, lngArrayValue, vlngCompanyId)

    If lngArrayValue = -1 Then
      'Division entry does not exist, must create one
      objDivision = New clsDivision
      objDivision.DivisionName = vstrField
      objDivision.FKCompany = vlngCompanyId
      objDivision.Modifiable = True

      'insert new record
      ReturnFKDivisionforVP = gobjVELRERIX.TorteTecInsertEntity("Division", objDivision, -1)

      'get the latest record id - this will be the one just inserted!!
      'even if not done by the Insert, as occurs when the record already exists.
      colDivisions = New clsDivisions
      ReturnFKDivisionforVP = gobjVELRERIX.TorteTecSelectEntityLatest("Division", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionPK, colDivisions)

      'reload the array with new table contents
      rcolDivisions = New clsDivisions
      ' The parameter is ByRef, so the reloaded collection reaches the caller and later rows see
      ' the new division.
      SelectDivisionRecords(rcolDivisions)

      'populate return array
      If ReturnFKDivisionforVP Then
        'UPGRADE_WARNING: Couldn't resolve default property of object colDivisions.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        rlngReturnFK = colDivisions.Item(1).PKDivision
      End If
    Else
      'Division record exists, return the PK in the return array
      rlngReturnFK = lngArrayValue
    End If

    ReturnFKDivisionforVP = True

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.ReturnFKDivisionforVP"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function SelectDivisionRecords(ByRef rcolDivisions As clsDivisions) As Boolean

    On Error GoTo ErrorHandler

    'create collection object if not passed
    If rcolDivisions Is Nothing Then
      rcolDivisions = New clsDivisions
    End If

    ' No filter is passed, so every Division row is loaded in ascending order, not only those of
    ' one company.
    SelectDivisionRecords = gobjVELRERIX.TorteTecSelectEntities("Division", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionAll, rcolDivisions, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.SelectDivisionRecords"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function ReturnFKLocationforVP(vstrField As String, ByRef rcolLocations As clsLocations, vlngCompanyId As Integer, ByRef rlngReturnFK As Integer) As Boolean
    'Takes the Location Name passed selects the record from the database and returns the PK to the calling routine

    Dim lngArrayValue As Integer
    Dim objLocation As clsLocation
    Dim colLocations As clsLocations

    On Error GoTo ErrorHandler

    'Is the LocationName found
    ReturnFKLocationforVP = IdentifyLocationRecord(vstrField, rcolLocations, lngArrayValue, vlngCompanyId)

    If lngArrayValue = -1 Then
      'Location entry does not exist, must create one
      objLocation = New clsLocation
      objLocation.LocationName = vstrField
      objLocation.FKCompany = vlngCompanyId
      objLocation.Modifiable = True

      'insert new record
      ReturnFKLocationforVP = gobjVELRERIX.TorteTecInsertEntity("Location", objLocation, -1)

      'get the latest record id - this will be the one just inserted!!
      'even if not done by the Insert, as occurs when the record already exists.
      colLocations = New clsLocations
      ReturnFKLocationforVP = gobjVELRERIX.TorteTecSelectEntityLatest("Location", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionPK, colLocations)

      'reload the array with new table contents
      rcolLocations = New clsLocations
      ' The parameter is ByRef, so the reloaded collection reaches the caller and later rows see
      ' the new location.
      SelectLocationRecords(rcolLocations)

      'populate return array
      If ReturnFKLocationforVP Then
        'UPGRADE_WARNING: Couldn't resolve default property of object colLocations.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        rlngReturnFK = colLocations.Item(1).PKLocation
      End If
    Else
      'Location record exists, return the PK in the return array
      rlngReturnFK = lngArrayValue
    End If

    ReturnFKLocationforVP = True

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.ReturnFKLocationforVP"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function SelectLUPaymentMethodRecords(ByRef rcolLUPaymentMethods As clsLUPaymentMethods) As Boolean

    On Error GoTo ErrorHandler

    'create collection object if not passed
    If rcolLUPaymentMethods Is Nothing Then
      rcolLUPaymentMethods = New clsLUPaymentMethods
    End If

    SelectLUPaymentMethodRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPaymentMethod", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionAll, rcolLUPaymentMethods, False, False)

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.SelectLUPaymentMethodRecords"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function SelectLUPayrollStatusRecords(ByRef rcolLUPayrollStatuss As clsLUPayrollStatuss) As Boolean

    On Error GoTo ErrorHandler

    'create collection object if not passed
    If rcolLUPayrollStatuss Is Nothing Then
      rcolLUPayrollStatuss = New clsLUPayrollStatuss
    End If

    SelectLUPayrollStatusRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayrollStatus", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionAll, rcolLUPayrollStatuss, False, False)

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.SelectLUPayrollStatusRecords"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function SelectBankAccountforCompanyRecords(ByRef rcolBankAccounts As clsBankAccounts, vlngPKCompany As Integer) As Boolean

    Dim blnSuccess As Boolean

    On Error GoTo ErrorHandler

    'create collection object if not passed
    If rcolBankAccounts Is Nothing Then
      rcolBankAccounts = New clsBankAccounts
    End If

    ' Loads only the employee bank accounts of the given company into the caller's collection.
    blnSuccess = gobjVELRERIX.TorteTecSelectEmployeeBankAccountsForCompany(vlngPKCompany, rcolBankAccounts)
    'UPGRADE_NOTE: Object rcolBankAccounts may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    SelectBankAccountforCompanyRecords = blnSuccess

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.SelecBankAccountforCompanyRecords"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function SelectDepartmentRecordsByCompany(ByRef rcolDepartments As clsDepartments, vlngPKCompany As Integer) As Boolean
    Dim blnSuccess As Boolean

    On Error GoTo ErrorHandler

    'create collection object if not passed
    If rcolDepartments Is Nothing Then
      rcolDepartments = New clsDepartments
    End If

    ' Loads only the departments of the given company into the caller's collection.
    blnSuccess = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, rcolDepartments)
    'UPGRADE_NOTE: Object rcolDepartments may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    SelectDepartmentRecordsByCompany = blnSuccess

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.SelectDepartmentRecordsByCompany"
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  Public Function SelectLUNICodeRecords(ByRef rcolLUNICodes As clsLUNICodes) As Boolean

    On Error GoTo ErrorHandler

    'create collection object if not passed
    If rcolLUNICodes Is Nothing Then
      rcolLUNICodes = New clsLUNICodes
    End If

    SelectLUNICodeRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUNICode", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionAll, rcolLUNICodes, False, False)

    Exit Function

ErrorHandler:
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "clsImportFromTempCompany.SelectLUNICodeRecords"
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function


End Class
