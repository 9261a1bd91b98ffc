Imports QTAC1617DAEOY
Imports ADODB
Imports ADODB.CursorTypeEnum
Imports ADODB.LockTypeEnum
Imports ADODB.CommandTypeEnum
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Returns the value as text with exactly vlngDecimalPlaces decimal places. Extra digits are
    ''' dropped, never rounded.
    ''' </summary>
    Private Function TruncateDecimalPlaces(ByVal vstrToTruncate As String, ByVal vlngDecimalPlaces As Integer) As String
        'DESCRIPTION: truncates a number to have no more than the specified number of decimal places
        'ARGUMENTS: vstrToTruncate - string value to truncate
        '           vlngDecimalPlaces - Maximum number of decimal places allowed
        'RETURNS: Truncated string
        On Error GoTo PROC_ERR
        Dim lngLoop As Integer
        Dim lngDecimalPointPos As Integer
        Dim lngChar As Integer
        Dim bytOutputStage As Byte
        Dim strFormat As String
        Dim strTemp As String

        'Truncate value before formatting to ensure rounding doesn't
        'result in too many decimal places for field
        lngDecimalPointPos = InStr(1, vstrToTruncate, ".")

        'Form up format string to force number of decimal places
        strFormat = "#############0"
        ' Builds the format as "#############0" plus "." and one "0" per place. Example: 3 places
        ' gives "#############0.000". With 0 or fewer places no point is added, so the result is a
        ' whole number.
        For lngLoop = 1 To vlngDecimalPlaces
            If lngLoop = 1 Then
                strFormat = strFormat & "."
            End If
            strFormat = strFormat & "0"
        Next lngLoop

        ' Only "." is looked for. A value without one is handed to Format whole. Example: "7" with
        ' 2 places becomes "7.00".
        If lngDecimalPointPos > 0 Then
            ' Cutting the string before formatting makes this a truncation, not a rounding.
            ' Example: "12.3456" with 2 places: the "." is at position 3, so Left keeps 3 + 2 = 5
            ' characters, "12.34". Format would otherwise round to "12.35".
            strTemp = Left(vstrToTruncate, lngDecimalPointPos + vlngDecimalPlaces)
        Else
            strTemp = vstrToTruncate
        End If

        ' Format pads short fractions with zeros, so "1.5" with 2 places returns "1.50". With 0
        ' places, Left keeps the trailing ".", as in "12.", and CDbl still reads it as 12. A
        ' string CDbl cannot read, including an empty one, raises an error that goes to PROC_ERR.
        strTemp = Strings.Format(CDbl(strTemp), strFormat)
        TruncateDecimalPlaces = strTemp
        Exit Function
PROC_ERR:
        ' Only errors whose Source is still the application's own title are re-labelled with this
        ' routine's name. Errors raised further down keep the source they already carry. The error
        ' is then raised again, so callers see a failure as an error, not as a False result.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TruncateDecimalPlaces"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Loads the P38A rows returned by qrySelectP38AforXml into rcolP38As. The collection is filled
    ''' only when the fetch succeeds. A fetch failure returns False and leaves the collection alone.
    ''' </summary>
    Public Function TorteTecSelectP38AforXml(ByVal vlngFKCompany As Integer, ByRef rcolP38As As clsP38As) As Boolean
        'DESCRIPTION: Select Records: P38A
        'ARGUMENTS: pass company id
        'RETURNS:  Boolean
        On Error GoTo PROC_ERR
        Dim lngLoop As Long
        Dim rstData As New ADODB.Recordset
        Dim cmdToExecute As ADODB.Command
        Dim parTemp As ADODB.Parameter
        Dim blnOK As Boolean

        ' Read-only keyset cursor: the rows are only read and copied into the collection, never
        ' edited through this recordset.
        With rstData
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        cmdToExecute = New ADODB.Command
        'Set the timeout from timeout property
        cmdToExecute.CommandTimeout = TimeDelay

        With cmdToExecute
            .let_ActiveConnection(mcnnTorteTec)

            .CommandText = "qrySelectP38AforXml"

            .CommandType = adCmdStoredProc

            ' The parameter is appended by position, under the name exactly as written, with the
            ' company ID passed through unchanged.
            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, _
                    adParamInput, 0, vlngFKCompany))

        End With
        'Execute the command to get the set of results we require
        blnOK = mobjQtacDA.QtacGetRecordset(cmdToExecute, rstData, 1)

        If blnOK Then
            ' The copy runs only after a successful fetch. Its result becomes the function's
            ' result, so a failed copy also returns False.
            blnOK = CopyRstToCollForP38A(rstData, rcolP38As)

        End If

        cmdToExecute = Nothing
        rstData = Nothing

        TorteTecSelectP38AforXml = blnOK
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TortetecSelectP38AforXml"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Same shape as TorteTecSelectP38AforXml but runs qrySelectP38ASent. The rows go into the same
    ''' P38A collection type.
    ''' </summary>
    Public Function TorteTecSelectP38ASent(ByVal vlngFKCompany As Integer, ByRef rcolP38As As clsP38As) As Boolean
        'DESCRIPTION: Select Records: P38A
        'ARGUMENTS: pass company id
        'RETURNS:  Boolean
        On Error GoTo PROC_ERR
        Dim lngLoop As Long
        Dim rstData As New ADODB.Recordset
        Dim cmdToExecute As ADODB.Command
        Dim parTemp As ADODB.Parameter
        Dim blnOK As Boolean

        With rstData
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        cmdToExecute = New ADODB.Command
        'Set the timeout from timeout property
        cmdToExecute.CommandTimeout = TimeDelay

        With cmdToExecute
            .let_ActiveConnection(mcnnTorteTec)

            .CommandText = "qrySelectP38ASent"

            .CommandType = adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, _
                    adParamInput, 0, vlngFKCompany))

        End With
        'Execute the command to get the set of results we require
        blnOK = mobjQtacDA.QtacGetRecordset(cmdToExecute, rstData, 1)

        If blnOK Then
            blnOK = CopyRstToCollForP38A(rstData, rcolP38As)

        End If

        cmdToExecute = Nothing
        rstData = Nothing

        TorteTecSelectP38ASent = blnOK
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectP38ASent"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Runs qrySelectP38AforPolling for a company. The rows are copied into a correlation-ID
    ''' collection, not a P38A collection.
    ''' </summary>
    Public Function TorteTecSelectP38AforPolling(ByVal vlngFKCompany As Integer, ByRef rcolP38ACorrelationIDs As clsP38ACorrelationIDs) As Boolean
        'DESCRIPTION: Select Records: P38A cprrelation id against lngFKcompany
        'ARGUMENTS: pass company id
        'RETURNS:  Boolean
        On Error GoTo PROC_ERR
        Dim lngLoop As Long
        Dim rstData As New ADODB.Recordset
        Dim cmdToExecute As ADODB.Command
        Dim parTemp As ADODB.Parameter
        Dim blnOk As Boolean

        With rstData
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        cmdToExecute = New ADODB.Command
        'Set the timeout from timeout property
        cmdToExecute.CommandTimeout = TimeDelay

        With cmdToExecute
            .let_ActiveConnection(mcnnTorteTec)

            .CommandText = "qrySelectP38AforPolling"

            .CommandType = adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, _
                    adParamInput, 0, vlngFKCompany))
        End With
        'Execute the command to get the set of results we require
        blnOk = mobjQtacDA.QtacGetRecordset(cmdToExecute, rstData, 1)

        If blnOk Then
            blnOk = CopyRstToCollForP38ACorrelationID(rstData, rcolP38ACorrelationIDs)


        End If

        cmdToExecute = Nothing
        rstData = Nothing

        TorteTecSelectP38AforPolling = blnOk
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectP38AforPolling"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Returns employees whose WNU status is pending ('P'), optionally for one company.
    ''' </summary>
    Public Function TorteTecSelectWNUforPolling(ByRef rcolEmployees As clsEmployees, ByVal vlngPKCompany As Integer) As Boolean
        'DESCRIPTION: Select records from tblEmployee where WNU status is pending, 'P'
        'ARGUMENTS: rcolEmployees passed by ref, will return the set of selected records to the calling application
        On Error GoTo PROC_ERR
        Dim rstData As New ADODB.Recordset
        Dim strSQL As String
        Dim cmdToExecute As ADODB.Command
        Dim blnOk As Boolean

        With rstData
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        cmdToExecute = New ADODB.Command
        'Set the timeout from timeout property
        cmdToExecute.CommandTimeout = TimeDelay

        strSQL = "SELECT TBLEMPLOYEE.* " & _
                "FROM TBLEMPLOYEE " & _
                "WHERE tblEmployee.strWNUStatus='P' "

        ' -1 means all companies. Any other value adds a company filter, appended to the SQL text
        ' as a number.
        If vlngPKCompany <> -1 Then
            strSQL = strSQL & " and tblEmployee.lngFKCompany = " & vlngPKCompany
        End If

        With cmdToExecute

            .let_ActiveConnection(mcnnTorteTec)

            'what is my sql?
            .CommandText = strSQL

            .CommandType = adCmdText

        End With

        'Execute the command to get the set of results we require
        blnOk = mobjQtacDA.QtacGetRecordset(cmdToExecute, rstData, 1)

        If blnOk Then
            'Add the results to our collection of classes
            blnOk = CopyRstToCollForEmployee(rstData, rcolEmployees)
        End If

        cmdToExecute = Nothing
        rstData = Nothing

        TorteTecSelectWNUforPolling = blnOk
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectWNUforPolling"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Returns employees whose P451 status is pending ('P'), optionally for one company.
    ''' </summary>
    Public Function TorteTecSelectP451forPolling(ByRef rcolEmployees As clsEmployees, ByVal vlngPKCompany As Integer) As Boolean
        'DESCRIPTION: Select records from tblEmployee where P451 status is pending, 'P'
        'ARGUMENTS: rcolEmployees passed by ref, will return the set of selected records to the calling application
        On Error GoTo PROC_ERR
        Dim rstData As New ADODB.Recordset
        Dim strSQL As String
        Dim cmdToExecute As ADODB.Command
        Dim blnOk As Boolean

        With rstData
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        cmdToExecute = New ADODB.Command
        'Set the timeout from timeout property
        cmdToExecute.CommandTimeout = TimeDelay

        strSQL = "SELECT TBLEMPLOYEE.*  FROM TBLEMPLOYEE WHERE tblEmployee.strP451Status='P' "

        ' -1 means all companies. Any other value limits the rows to that company.
        If vlngPKCompany <> -1 Then
            strSQL = strSQL & " and tblEmployee.lngFKCompany = " & vlngPKCompany
        End If

        With cmdToExecute

            .let_ActiveConnection(mcnnTorteTec)

            'what is my sql?
            .CommandText = strSQL

            .CommandType = adCmdText

        End With

        'Execute the command to get the set of results we require
        blnOk = mobjQtacDA.QtacGetRecordset(cmdToExecute, rstData, 1)

        If blnOk Then
            'Add the results to our collection of classes
            blnOk = CopyRstToCollForEmployee(rstData, rcolEmployees)
        End If

        cmdToExecute = Nothing
        rstData = Nothing

        TorteTecSelectP451forPolling = blnOk
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectP451forPolling"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Loads the PayAEO rows for one EmployeeAEO key through qrySelectPayAEOSForEmployeeAEO. This
    ''' method gives no all-records value; the key is always passed to the query.
    ''' </summary>
    Public Function TorteTecSelectPayAEOSForEmployeeAEO(ByVal vlngPKEmployeeAEO As Integer, ByRef rcolPayAEOs As clsPayAEOs) As Boolean
        'DESCRIPTION: Select Records from tblPayAEO where FK EmployeeAEO=vlngPKEmployeeAEO
        'ARGUMENTS: Integer Pk EMployeeAEO
        'RETURNS: True/False
        On Error GoTo PROC_ERR
        Dim lngLoop As Long
        Dim rstData As New ADODB.Recordset
        Dim cmdToExecute As ADODB.Command
        Dim parTemp As ADODB.Parameter
        Dim blnOK As Boolean

        With rstData
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        cmdToExecute = New ADODB.Command
        'Set the timeout from timeout property
        cmdToExecute.CommandTimeout = TimeDelay

        With cmdToExecute
            .let_ActiveConnection(mcnnTorteTec)

            .CommandText = "qrySelectPayAEOSForEmployeeAEO"

            .CommandType = adCmdStoredProc

            .Parameters.Append(.CreateParameter("lngFKEmployeeAEO:", adInteger, _
                    adParamInput, 0, vlngPKEmployeeAEO))

        End With
        'Execute the command to get the set of results we require
        blnOK = mobjQtacDA.QtacGetRecordset(cmdToExecute, rstData, 1)

        If blnOK Then
            blnOK = CopyRstToCollForPayAEO(rstData, rcolPayAEOs)

        End If

        cmdToExecute = Nothing
        rstData = Nothing

        TorteTecSelectPayAEOSForEmployeeAEO = blnOK
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectPayAEOSForEmployeeAEO"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Returns employees whose P46 pension status is pending ('P'), optionally for one company.
    ''' </summary>
    Public Function TorteTecSelectP46PensionforPolling(ByRef rcolEmployees As clsEmployees, ByVal vlngPKCompany As Integer) As Boolean
        'DESCRIPTION: Select records from tblEmployee where P46penstatus IS 'P'
        'ARGUMENTS: rcolEmployee
        On Error GoTo PROC_ERR
        Dim rstData As New ADODB.Recordset
        Dim strSQL As String
        Dim cmdToExecute As ADODB.Command
        Dim parTemp As ADODB.Parameter
        Dim blnOk As Boolean

        With rstData
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        cmdToExecute = New ADODB.Command
        'Set the timeout from timeout property
        cmdToExecute.CommandTimeout = TimeDelay

        strSQL = "SELECT tblEmployee.*, tblEmployee.lngFKCompany FROM tblEmployee WHERE tblEmployee.strP46PenStatus='P' "

        ' -1 means all companies. Any other value limits the rows to that company.
        If vlngPKCompany <> -1 Then
            strSQL = strSQL & " and tblEmployee.lngFKCompany = " & vlngPKCompany
        End If

        With cmdToExecute
            .let_ActiveConnection(mcnnTorteTec)

            'what is my sql?
            .CommandText = strSQL

            'the sql is straight sql not a stored proceedure
            .CommandType = adCmdText

        End With

        'Execute the command to get the set of results we require
        blnOk = mobjQtacDA.QtacGetRecordset(cmdToExecute, rstData, 1)

        If blnOk Then
            'Add the results to our collection of classes
            blnOk = CopyRstToCollForEmployee(rstData, rcolEmployees)
        End If

        cmdToExecute = Nothing
        rstData = Nothing

        TorteTecSelectP46PensionforPolling = blnOk
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectP46PensionforPolling"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    Public Function TorteTecSelectP453forPolling(ByRef rcolPreviousEmployments As clsPreviousEmployments, ByVal vlngPKCompany As Integer) As Boolean
        'DESCRIPTION: Select records from tblPreviousEmployment where P453 status is pending, 'P'
        'ARGUMENTS: rcolPreviousEmployments passed by ref, will return the set of selected records to the calling application
        On Error GoTo PROC_ERR
        Dim rstData As New ADODB.Recordset
        Dim strSQL As String
        Dim cmdToExecute As ADODB.Command
        Dim parTemp As ADODB.Parameter
        Dim blnOk As Boolean

        With rstData
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        cmdToExecute = New ADODB.Command
        'Set the timeout from timeout property
        cmdToExecute.CommandTimeout = TimeDelay

        ' The condition on tblPreviousEmployment.strP453Status in the WHERE clause drops employees
        ' with no matching previous-employment row, because their status is Null. Only employees
        ' that have a pending 'P' record come back. tblEmployee.lngFKCompany is added so each row
        ' carries the employee's company.
        strSQL = "SELECT tblPreviousEmployment.*, tblEmployee.lngFKCompany FROM tblEmployee LEFT JOIN tblPreviousEmployment ON tblEmployee.lngPKEmployee = tblPreviousEmployment.lngFKEmployee WHERE tblPreviousEmployment.strP453Status='P' "

        ' -1 means all companies. The filter is on the employee's company, not on the
        ' previous-employment row.
        If vlngPKCompany <> -1 Then
            strSQL = strSQL & " and tblEmployee.lngFKCompany = " & vlngPKCompany
        End If

        With cmdToExecute

            .let_ActiveConnection(mcnnTorteTec)

            'what is my sql?
            .CommandText = strSQL

            'the sql is straight sql not a stored proceedure
            .CommandType = adCmdText

        End With

        'Execute the command to get the set of results we require
        blnOk = mobjQtacDA.QtacGetRecordset(cmdToExecute, rstData, 1)

        If blnOk Then
            'Add the results to our collection of classes
            blnOk = CopyRstToCollForPreviousEmployment(rstData, rcolPreviousEmployments)
        End If

        cmdToExecute = Nothing
        rstData = Nothing

        TorteTecSelectP453forPolling = blnOk
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectP453forPolling"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    Public Function TorteTecSelectP46ExpatforPolling(ByRef rcolP46ExPatDeclarations As clsP46ExPatDeclarations, ByVal vlngPKCompany As Integer) As Boolean
        'DESCRIPTION: Select Records: P46ExpatDeclaration
        'ARGUMENTS: rcolP46ExPatDeclarations passed by ref, will return the set of selected records to the calling application
        'RETURNS:  Boolean
        On Error GoTo PROC_ERR
        Dim lngLoop As Long
        Dim rstData As New ADODB.Recordset
        Dim cmdToExecute As ADODB.Command
        Dim parTemp As ADODB.Parameter
        Dim blnOK As Boolean
        Dim strSQL As String

        With rstData
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        cmdToExecute = New ADODB.Command
        'Set the timeout from timeout property
        cmdToExecute.CommandTimeout = TimeDelay

        ' As with P453, the WHERE condition on the joined table keeps only employees that have a
        ' declaration with status 'P'. lngFKCompany comes from tblEmployee, not from the
        ' declaration.
        strSQL = "SELECT tblP46ExPatDeclaration.*, tblEmployee.lngFKCompany FROM tblEmployee LEFT JOIN tblP46ExPatDeclaration ON tblEmployee.lngPKEmployee = tblP46ExPatDeclaration.lngFKEmployee WHERE tblP46ExPatDeclaration.strP46ExPatStatus='P' "

        ' -1 means all companies. Any other value limits the rows to that company.
        If vlngPKCompany <> -1 Then
            strSQL = strSQL & " and tblEmployee.lngFKCompany = " & vlngPKCompany
        End If

        With cmdToExecute
            .let_ActiveConnection(mcnnTorteTec)

            .CommandText = strSQL
            .CommandType = adCmdText

        End With
        'Execute the command to get the set of results we require
        blnOK = mobjQtacDA.QtacGetRecordset(cmdToExecute, rstData, 1)

        If blnOK Then
            blnOK = CopyRstToCollForP46ExPatDeclaration(rstData, rcolP46ExPatDeclarations)
        End If

        cmdToExecute = Nothing
        rstData = Nothing

        TorteTecSelectP46ExpatforPolling = blnOK
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectP46ExPatforPolling"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    Public Function TorteTecSelectP46forPolling(ByRef rcolP46Declarations As clsP46Declarations, ByVal vlngPKCompany As Integer) As Boolean
        'DESCRIPTION: Select Records: P46Declaration
        'ARGUMENTS: rcolP46Declarations passed by ref, will return the set of selected records to the calling application
        'RETURNS:  Boolean
        On Error GoTo PROC_ERR
        Dim lngLoop As Long
        Dim rstData As New ADODB.Recordset
        Dim cmdToExecute As ADODB.Command
        Dim parTemp As ADODB.Parameter
        Dim blnOK As Boolean
        Dim strSQL As String


        With rstData
            .CursorLocation = CursorLocationProperty
            .CursorType = adOpenKeyset
            .LockType = adLockReadOnly
        End With

        cmdToExecute = New ADODB.Command
        'Set the timeout from timeout property
        cmdToExecute.CommandTimeout = TimeDelay

        ' Only employees with a P46 declaration in status 'P' are returned. Each row also carries
        ' the employee's lngFKCompany.
        strSQL = "SELECT tblP46Declaration.*, tblEmployee.lngFKCompany FROM tblEmployee LEFT JOIN tblP46Declaration ON tblEmployee.lngPKEmployee = tblP46Declaration.lngFKEmployee WHERE tblP46Declaration.strP46Status='P' "

        ' -1 means all companies. Any other value limits the rows to that company.
        If vlngPKCompany <> -1 Then
            strSQL = strSQL & " and tblEmployee.lngFKCompany = " & vlngPKCompany
        End If

        With cmdToExecute
            .let_ActiveConnection(mcnnTorteTec)

            .CommandText = strSQL
            .CommandType = adCmdText

        End With
        'Execute the command to get the set of results we require
        blnOK = mobjQtacDA.QtacGetRecordset(cmdToExecute, rstData, 1)

        If blnOK Then
            blnOK = CopyRstToCollForP46Declaration(rstData, rcolP46Declarations)
        End If

        cmdToExecute = Nothing
        rstData = Nothing

        TorteTecSelectP46forPolling = blnOK
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectP46forPolling"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Bulk-tags a company's pending end-of-year rows with one correlation ID. It can also carry a
    ''' previous submission's rows over to it. rlngRecordsAffected is passed through to
    ''' QtacExecuteCommand, which reports the row count in it.
    ''' </summary>
    Public Function TorteTecUpdateP38ACorrelationIDBulk(ByVal vlngFKCompany As Integer, ByVal vlngFKP38ACorrelationID As Integer, ByRef rlngRecordsAffected As Integer, ByVal vlngResubP38ACorrelationID As Integer) As Boolean
        'ARGUMENTS: pass company pk and correlationid
        'RETURNS Boolean
        On Error GoTo PROC_ERR
        Dim blnOK As Boolean
        Dim cmdTemp As New ADODB.Command
        Dim parTemp As ADODB.Parameter
        'Set the timeout from timeout property
        cmdTemp.CommandTimeout = TimeDelay
        With cmdTemp
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = adCmdText
            ' AND binds tighter than OR, so this first condition picks only this company's rows
            ' where blnBlank=1 and no EOY correlation ID is set yet. The whole set is re-tagged
            ' with vlngFKP38ACorrelationID.
            .CommandText = "UPDATE qryViewP38ACorrelationIDBulk " & _
                           " SET qryViewP38ACorrelationIDBulk.lngFKP38ACorrelationID = " & _
                            vlngFKP38ACorrelationID & " WHERE qryViewP38ACorrelationIDBulk.lngFKCompany= " & _
                            vlngFKCompany & " AND qryViewP38ACorrelationIDBulk.blnBlank=1 AND qryViewP38ACorrelationIDBulk.strEOYP38ACorreleationID Is Null"
            ' -1 means no resubmission. Any other value adds a second, OR-ed set: rows already
            ' tagged with that earlier correlation ID are moved to the new one. The company test
            ' is repeated inside the brackets because the OR would otherwise reach rows of every
            ' company carrying that ID.
            If Not vlngResubP38ACorrelationID = -1 Then
                .CommandText = .CommandText & " OR (qryViewP38ACorrelationIDBulk.lngFKP38ACorrelationID = " & vlngResubP38ACorrelationID & " AND qryViewP38ACorrelationIDBulk.lngFKCompany= " & vlngFKCompany & ")"
            End If



        End With
        Dim rstTemp As New ADODB.Recordset
        'Execute the command to get the set of results we require
        blnOK = mobjQtacDA.QtacExecuteCommand(cmdTemp, rlngRecordsAffected, "")
        cmdTemp = Nothing
        rstTemp = Nothing
        'set blnok to be false if the recordsaffected is zero
        'as update should be updating fields that arent null
        If rlngRecordsAffected = 0 Then
            blnOK = False
        End If

        TorteTecUpdateP38ACorrelationIDBulk = blnOK
        Exit Function
PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecUpdateP38ACorrelationIDBulk"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

End Class
