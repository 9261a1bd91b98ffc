Imports ADODB
Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

#Region "TorteTec Select Statements"

    '************************************************************************************************
    'Name:      TorteTecSelectCompanyforSearch
    'Inputs:    pointer to a collection, operator code, field type enumerator,
    '               search comparison enumerator and and string
    'Returns:   TRUE if successful
    'Purpose:   takes a string and returns a collection of company objects whose relevent fields
    '            match according to the operator value entered
    '************************************************************************************************
    Public Function TorteTecSelectCompanyforSearch(ByRef rcolCompanys As clsCompanys, _
                                                ByVal vlngPKUser As Integer, _
                                                Optional ByVal vlngSearchField As TorteTecSearchField = TorteTecSearchField.qgSearchFieldNone, _
                                                Optional ByVal vlngSearchComparison As TorteTecSearchComparison = TorteTecSearchComparison.qgSearchComparisonNone, _
                                                Optional ByVal vstrSearchValue As String = "") As Boolean

        'CREATED: 8/28/97
        '******************************************************
        'DESCRIPTION: Select Comparny fro Security Rights

        '******************************************************
        'Declare Variables
        Dim cmdCompany As ADODB.Command         'command object
        Dim intStringLenth As Integer
        Dim blnReturn As Boolean
        Dim rstCompany As ADODB.Recordset       'record set object
        Dim strWhere As String                  'components of the SQL string
        Dim strField As String
        Dim strOrderBy As String
        Dim strCompanySearchField As String     'search field returned from Security
        Dim intSearchField As Integer
        Dim SearchString As String
        Dim strSafeSearchValue As String
        '******************************************************
        'Initialise Variables
        SearchString = ""

        'Set up error handling

        On Error GoTo PROC_ERR

        cmdCompany = New ADODB.Command
        cmdCompany.CommandTimeout = TimeDelay

        With cmdCompany
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
        End With

        'Open Recordsets & get data

        strField = "strCompanyName"
        strOrderBy = " ORDER BY strCompanyName ASC"

        'quotes in the search value are doubled so that it stays inside the SQL string literal
        strSafeSearchValue = Replace(vstrSearchValue, "'", "''")

        'define the WHERE clause, depending on the passed parameters.
        'if no the user has nominated an operator code on which to search

        Select Case vlngSearchComparison
            'case if the user wants the comapny field to equal the given string
            Case TorteTecSearchComparison.qgSearchComparisonEquals
                SearchString = strField & " = " & "'" & strSafeSearchValue & "'"
                'case if the user wants the company field to beginwith the given string
            Case TorteTecSearchComparison.qgSearchComparisonStartsWith
                SearchString = strField & " LIKE " & "'" & strSafeSearchValue & "%'"
                'case if the user wants the company field to include the given string
            Case TorteTecSearchComparison.qgSearchComparisonContains
                SearchString = strField & " LIKE " & "'" & "%" & strSafeSearchValue & "%'"
                'case if the user wants the company field to end with the given string
            Case TorteTecSearchComparison.qgSearchComparisonEndsWith
                intStringLenth = Len(Trim(vstrSearchValue))
                SearchString = "RIGHT(" & strField & "," & intStringLenth & ")=" & "'" & Replace(Trim(vstrSearchValue), "'", "''") & "'"
            Case Else
                'case if the user wants all records for the given filed

        End Select

        'get all the record set for the company collection.  Only get the ones that are not closed

        strWhere = "SELECT * FROM tblCompany INNER JOIN tblUserCompany " & _
         "ON tblCompany.lngPKCompany = tblUserCompany.lngFKCompany " & _
         "WHERE tblUserCompany.lngFKUser=" & vlngPKUser

        strWhere = strWhere & " and tblCompany.blnClosed = 0 "
        If SearchString <> "" Then
            strWhere = strWhere & " and " & SearchString
        End If

        strWhere = strWhere & strOrderBy
        cmdCompany.CommandText = strWhere

        rstCompany = New ADODB.Recordset

        blnReturn = mobjTalmevikDA.TalmevikGetRecordset(cmdCompany, rstCompany, 1)

        'copy the recordset into the collection
        If blnReturn Then
            blnReturn = CopyRstToCollForCompany(rstCompany, rcolCompanys)
        End If

        'dispose of recordset and command objects
        cmdCompany = Nothing
        rstCompany = Nothing

        Return blnReturn

PROC_ERR:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectCompanyforSearch"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    '************************************************************************************************
    'Name:      TorteTecSelectCompanyforClientCodeSearch
    'Inputs:    pointer to a collection, operator code, field type enumerator,
    '               search comparison enumerator and and string
    'Returns:   TRUE if successful
    'Purpose:   takes a string and returns a collection of company objects whose relevent fields
    '            match according to the operator value entered
    '************************************************************************************************
    Public Function TorteTecSelectCompanyforClientCodeSearch(ByRef rcolCompanys As clsCompanys, _
                                                          ByVal vlngPKUser As Integer, _
                                                          Optional ByVal vlngSearchField As TorteTecSearchField = TorteTecSearchField.qgSearchFieldNone, _
                                                          Optional ByVal vlngSearchComparison As TorteTecSearchComparison = TorteTecSearchComparison.qgSearchComparisonNone, _
                                                          Optional ByVal vstrSearchValue As String = "") As Boolean

        'CREATED: 8/5/96

        '************************************************************************************************

        'Declare Variables

        Dim cmdCompany As ADODB.Command         'command object
        Dim intStringLenth As Integer
        Dim blnReturn As Boolean
        Dim rstCompany As ADODB.Recordset      'record set object
        Dim strWhere As String          'components of the SQL string
        Dim strField As String
        Dim strOrderBy As String
        Dim strCompanySearchField As String     'search field returned from Security
        Dim intSearchField As Integer
        Dim SearchString As String
        Dim strFields As String
        Dim strSubSort As String
        Dim strSafeSearchValue As String
        '************************************************************************************************
        'Initialise variables

        SearchString = ""
        strFields = ""
        strSubSort = ""

        'Set up error handling

        On Error GoTo PROC_ERR

        cmdCompany = New ADODB.Command
        cmdCompany.CommandTimeout = TimeDelay

        With cmdCompany
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
        End With

        'Open Recordsets & get data

        strField = "strClientNumber"
        strOrderBy = " ORDER BY strClientNumber ASC"

        'quotes in the search value are doubled so that it stays inside the SQL string literal
        strSafeSearchValue = Replace(vstrSearchValue, "'", "''")

        'define the WHERE clause, depending on the passed parameters.
        'if no the user has nominated an operator code on which to search

        Select Case vlngSearchComparison
            'case if the user wants the comapny field to equal the given string
            Case TorteTecSearchComparison.qgSearchComparisonEquals
                SearchString = strField & " = " & "'" & strSafeSearchValue & "'"
                'case if the user wants the company field to beginwith the given string
            Case TorteTecSearchComparison.qgSearchComparisonStartsWith
                SearchString = strField & " LIKE " & "'" & strSafeSearchValue & "%'"
                'case if the user wants the company field to include the given string
            Case TorteTecSearchComparison.qgSearchComparisonContains
                SearchString = strField & " LIKE " & "'" & "%" & strSafeSearchValue & "%'"
                'case if the user wants the company field to end with the given string
            Case TorteTecSearchComparison.qgSearchComparisonEndsWith
                intStringLenth = Len(Trim(vstrSearchValue))
                SearchString = "RIGHT(" & strField & "," & intStringLenth & ")=" & "'" & Replace(Trim(vstrSearchValue), "'", "''") & "'"
            Case Else
                'case if the user wants all records for the given filed

        End Select

        'get all the record set for the company collection.  Only get the ones that are not closed

        strWhere = "SELECT * FROM tblCompany INNER JOIN tblUserCompany " & _
         "ON tblCompany.lngPKCompany = tblUserCompany.lngFKCompany " & _
         "WHERE tblUserCompany.lngFKUser=" & vlngPKUser

        strWhere = strWhere & " and tblCompany.blnClosed = 0 "
        If SearchString <> "" Then
            strWhere = strWhere & " and " & SearchString
        End If
        strWhere = strWhere & strOrderBy

        cmdCompany.CommandText = strWhere

        rstCompany = New ADODB.Recordset

        blnReturn = mobjTalmevikDA.TalmevikGetRecordset(cmdCompany, rstCompany, 1)

        If blnReturn Then
            blnReturn = CopyRstToCollForCompany(rstCompany, rcolCompanys)
        End If


        'dispose of recordset and command objects
        cmdCompany = Nothing
        rstCompany = Nothing

        Return blnReturn

PROC_ERR:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectCompanyforClientCodeSearch"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    '************************************************************************************************
    'Name:      TorteTecSelectLastYearWeekCount
    'Inputs:    an integer
    'Returns:   a count
    'Purpose:   returns the number of distinct tax weeks/months in last year's pay that match the pay period
    '************************************************************************************************
    Public Function TorteTecSelectLastYearWeekCount(ByVal vlngPayPeriod As Integer) As Integer

        'CREATED: 8/28/97
        '******************************************************
        'DESCRIPTION: RETURN columns for tblLastYearPay

        '*******************************************************
        '*******************************************************

        'Declare Variables
        Dim cmdLastYearPay As ADODB.Command         'command object
        Dim intLUCount As Integer
        Dim rstLastYearPay As ADODB.Recordset
        Dim strSQL As String
        Dim blnReturn As Boolean

        On Error GoTo PROC_ERR

        cmdLastYearPay = New ADODB.Command
        cmdLastYearPay.CommandTimeout = TimeDelay

        With cmdLastYearPay
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
        End With

        strSQL = "SELECT DISTINCT tblLastYearPay.lngTaxWM FROM tblLastYearPay "
        strSQL = strSQL & " WHERE tblLastYearPay.lngTaxWM = " & vlngPayPeriod
        cmdLastYearPay.CommandText = strSQL

        rstLastYearPay = New ADODB.Recordset

        rstLastYearPay.LockType = LockTypeEnum.adLockReadOnly
        blnReturn = mobjTalmevikDA.TalmevikGetRecordset(cmdLastYearPay, rstLastYearPay, 1)
        cmdLastYearPay = Nothing

        If (rstLastYearPay.EOF And rstLastYearPay.BOF) = False Then
            rstLastYearPay.MoveFirst()

            While rstLastYearPay.EOF = False
                intLUCount = intLUCount + 1
                rstLastYearPay.MoveNext()
            End While
        Else
            intLUCount = 0
        End If


        'dispose of variables, return the count

        rstLastYearPay = Nothing

        Return intLUCount

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectLastYearWeekCount"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    '************************************************************************************************
    'Name:      TorteTecSelectCompanyCount
    'Inputs:    payroll status code
    'Returns:   number of companies  in the company table for the given payroll status
    'Source:    Current Tax year as understood
    '************************************************************************************************

    Public Function TorteTecSelectCompanyCount(ByVal vblnQPayMode As Boolean, ByVal vlngPayWM As Integer, _
                                    ByVal vlngFKLUPayFrequency As Integer, _
                                       ByVal vblnClosed As Boolean, _
                                       ByVal vlngCurrentSection As Integer) As Integer

        'CREATED:  10 /10/96

        '*************************************************************************************************
        'Declare Variables

        Dim cmdCompany As ADODB.Command        'command object
        Dim intCoCount As Integer
        Dim rstCompany As ADODB.Recordset
        Dim strSQL As String
        Dim strClosed As String
        Dim blnReturn As Boolean
        '*************************************************************************************************
        'Set Up Error Handling

        On Error GoTo PROC_ERR

        'Open Recordsets and get data

        cmdCompany = New ADODB.Command
        cmdCompany.CommandTimeout = TimeDelay

        With cmdCompany
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
        End With

        If vblnClosed Then
            strClosed = " <> " & 3
        Else
            strClosed = " = " & 3
        End If

        strSQL = "SELECT DISTINCT tblCompany.lngPKCompany" & _
        " FROM (tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany) " & _
        "INNER JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee " & _
        " WHERE tblEmployee.lngFKLUPayFrequency= " & vlngFKLUPayFrequency & _
        " AND tblPay.lngTaxWM= " & vlngPayWM & _
        " AND (tblEmployee.lngLastPayStatus " & strClosed & _
        " or tblEmployee.lngLastPayStatus = 0 ) " & _
        " AND tblCompany.lngFKSection = " & vlngCurrentSection

        If vblnQPayMode Then
            strSQL = strSQL & " AND tblEmployee.blnQPayMode = 1"
        Else
            strSQL = strSQL & " AND tblEmployee.blnQPayMode = 0"
        End If
        cmdCompany.CommandText = strSQL

        rstCompany = New ADODB.Recordset

        blnReturn = mobjTalmevikDA.TalmevikGetRecordset(cmdCompany, rstCompany, 1)
        cmdCompany = Nothing

        If (rstCompany.EOF And rstCompany.BOF) = False Then
            rstCompany.MoveFirst()
            While rstCompany.EOF = False
                intCoCount = intCoCount + 1
                rstCompany.MoveNext()
            End While
        Else
            intCoCount = 0
        End If

        'dispose of variables
        rstCompany = Nothing

        Return intCoCount


PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectCompanyCount"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Public Function TorteTecSelectCompanyCountByDate(ByVal vblnQPayMode As Boolean, _
                                    ByVal vlngFKLUPayFrequency As Integer, _
                                       ByVal vblnClosed As Boolean, _
                                       ByVal vlngCurrentSection As Integer, _
                                       ByVal vdtmStartDate As Date, _
                                       ByVal vdtmEndDate As Date, _
                                       ByVal vstrPayFrequency As String) As Integer

        'CREATED:  28/02/2005

        '*************************************************************************************************
        'Declare Variables

        Dim cmdCompany As ADODB.Command        'command object
        Dim intCoCount As Integer
        Dim rstCompany As ADODB.Recordset
        Dim strSQL As String
        Dim strClosed As String
        Dim blnReturn As Boolean
        '*************************************************************************************************
        'Set Up Error Handling

        On Error GoTo PROC_ERR

        'Open Recordsets and get data

        cmdCompany = New ADODB.Command
        cmdCompany.CommandTimeout = TimeDelay

        With cmdCompany
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
        End With

        If vblnClosed Then
            strClosed = " <> " & 3
        Else
            strClosed = " = " & 3
        End If

        strSQL = "SELECT DISTINCT tblCompany.lngPKCompany " & _
        " FROM         tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany " & _
        "INNER JOIN tblCompanyMonth ON tblCompany.lngPKCompany = tblCompanyMonth.lngFKCompany " & _
        " WHERE tblEmployee.lngFKLUPayFrequency= " & vlngFKLUPayFrequency & _
        " AND (tblEmployee.lngLastPayStatus " & strClosed & _
        " or tblEmployee.lngLastPayStatus = 0 )" & _
        " AND tblCompany.lngFKSection = " & vlngCurrentSection & _
        " and tblCompanyMonth.dtmPayDate >=  '" & Format(vdtmStartDate, "yyyyMMdd") & _
        "' and tblCompanyMonth.dtmPayDate <=   '" & Format(vdtmEndDate, "yyyyMMdd") & "'"

        If vblnQPayMode Then
            strSQL = strSQL & " AND tblEmployee.blnQPayMode = 1"
        Else
            strSQL = strSQL & " AND tblEmployee.blnQPayMode = 0"
        End If

        If vstrPayFrequency = "Quarterly" Then
            strSQL = strSQL & " AND (tblCompanyMonth.lngMonthNumber = 3 or tblCompanyMonth.lngMonthNumber = 6 or  tblCompanyMonth.lngMonthNumber = 9 or tblCompanyMonth.lngMonthNumber = 12) "
        ElseIf vstrPayFrequency = "Half-Yearly" Then
            strSQL = strSQL & " AND (tblCompanyMonth.lngMonthNumber = 6 or tblCompanyMonth.lngMonthNumber = 12) "
        ElseIf vstrPayFrequency = "Annual" Then
            strSQL = strSQL & " AND tblCompanyMonth.lngMonthNumber = 12 "
        End If

        cmdCompany.CommandText = strSQL

        rstCompany = New ADODB.Recordset

        blnReturn = mobjTalmevikDA.TalmevikGetRecordset(cmdCompany, rstCompany, 1)
        cmdCompany = Nothing

        If (rstCompany.EOF And rstCompany.BOF) = False Then
            rstCompany.MoveFirst()
            While rstCompany.EOF = False
                intCoCount = intCoCount + 1
                rstCompany.MoveNext()
            End While
        Else
            intCoCount = 0
        End If

        'dispose of variables
        rstCompany = Nothing

        Return intCoCount


PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectCompanyCountByDate"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function
#End Region

#Region "TorteTec Update Statements"

    '************************************************************************************************************************
    'Name:      TorteTecUpatePrintedReportsFlags
    'Inputs:    Where string to determine which rows needs updating
    '           Flag to determine True/False
    '           Checkbox field on Pay table
    'Returns:   True/False
    'Purpose:   Allows the checkbox fields to be updated
    '************************************************************************************************************************
    Public Function TorteTecUpatePrintedReportsFlags(ByVal vstrSQLWhere As String, _
                                                  ByVal vblnFlag As Boolean, _
                                                  ByVal vstrFieldToUpdate As String, _
                                                  ByRef rlngRecordsAffected As Integer) As Boolean
        'CREATED: 7/7/97
        '************************************************************************************************************************
        'Declare variables

        Dim strSQLUpdate As String
        Dim strSQLSet As String
        Dim cmdUpdateFlags As ADODB.Command             'command object
        Dim intCoCount As Integer
        Dim rstCompanyMonth As ADODB.Recordset
        Dim blnReturn As Boolean
        '************************************************************************************************************************
        strSQLUpdate = ""

        On Error GoTo PROC_ERR

        'Open Recordsets & get data
        '==========================

        cmdUpdateFlags = New ADODB.Command
        cmdUpdateFlags.CommandTimeout = TimeDelay

        With cmdUpdateFlags
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
        End With

        If vblnFlag Then
            strSQLSet = "= 1"
        Else
            strSQLSet = "= 0"
        End If


        If vstrFieldToUpdate = "tblPay.blnPayslipPrinted" Then
            strSQLUpdate = "UPDATE qryViewPayslipPrinted SET qryViewPayslipPrinted.blnPayslipPrinted" & strSQLSet
            vstrSQLWhere = Replace(vstrSQLWhere, "tblCompany", "qryViewPayslipPrinted")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblEmployee", "qryViewPayslipPrinted")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblPay", "qryViewPayslipPrinted")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblpay", "qryViewPayslipPrinted")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblLUPayFrequency", "qryViewPayslipPrinted")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblLUPayrollStatus", "qryViewPayslipPrinted")
        ElseIf vstrFieldToUpdate = "tblPay.blnP45Printed" Then
            strSQLUpdate = "UPDATE qryViewP45Printed SET qryViewP45Printed.blnP45Printed " & strSQLSet
            vstrSQLWhere = Replace(vstrSQLWhere, "tblCompany", "qryViewP45Printed")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblEmployee", "qryViewP45Printed")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblPay", "qryViewP45Printed")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblLUPayFrequency", "qryViewP45Printed")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblLUPayrollStatus", "qryViewP45Printed")
        ElseIf vstrFieldToUpdate = "tblEmployee.blnP14P60Printed" Then
            strSQLUpdate = "UPDATE qryViewP14P60Printed SET qryViewP14P60Printed.blnP14P60Printed " & strSQLSet
            vstrSQLWhere = Replace(vstrSQLWhere, "tblCompany", "qryViewP14P60Printed")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblEmployee", "qryViewP14P60Printed")
            vstrSQLWhere = Replace(vstrSQLWhere, UCase("tblPay"), "qryViewP14P60Printed")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblLUPayFrequency", "qryViewP14P60Printed")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblLUPayrollStatus", "qryViewP14P60Printed")
            vstrSQLWhere = Replace(vstrSQLWhere, "tblPay", "qryViewP14P60Printed")
        End If

        'build the SQL string

        strSQLUpdate = strSQLUpdate & " " & vstrSQLWhere
        cmdUpdateFlags.CommandText = strSQLUpdate

        rstCompanyMonth = New ADODB.Recordset

        blnReturn = mobjTalmevikDA.TalmevikExecuteCommand(cmdUpdateFlags, rlngRecordsAffected, "")

        'Tidy Up & Set Success
        cmdUpdateFlags = Nothing

        rstCompanyMonth = Nothing

        If rlngRecordsAffected = 0 Then
            blnReturn = False
        End If

        Return blnReturn

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpatePrintedReportsFlags"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

#End Region
#Region "TorteTec Duplicate Select statements"

    '******************************************************************************************
    'Name:      TorteTecSelectDuplicateNICountForCompany
    'Inputs:    company primary key
    'Returns:   count of duplicate NI records
    'Purpose:   Calls a stored procedure to find if any Duplicate records exist in the Employee table for the current
    '           Tax Year
    '******************************************************************************************
    Public Function TorteTecSelectDuplicateNICountForCompany(ByVal vlngFKCompany As Integer) As Integer


        'Declare Variables
        Dim cmdCompany As ADODB.Command        'command object
        Dim rstDetails As ADODB.Recordset
        Dim intRecCount As Integer
        Dim blnReturn As Boolean

        'Set up error handling
        On Error GoTo PROC_ERR
        'Open Recordsets & get data

        cmdCompany = New ADODB.Command
        cmdCompany.CommandTimeout = TimeDelay

        rstDetails = New ADODB.Recordset

        With rstDetails
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With

        With cmdCompany
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectDuplicateNICountForCompany"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , _
                                                 vlngFKCompany))
        End With

        blnReturn = mobjTalmevikDA.TalmevikGetRecordset(cmdCompany, rstDetails, 1)

        If rstDetails.EOF = False And rstDetails.BOF = False Then

            rstDetails.MoveFirst()

            While Not rstDetails.EOF = True
                intRecCount = intRecCount + 1
                rstDetails.MoveNext()
            End While
        Else
            intRecCount = 0
        End If

        rstDetails = Nothing
        cmdCompany = Nothing

        Return intRecCount

PROC_ERR:


        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectDuplicateNICountForCompany"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

#End Region

End Class
