' Reads the latest tax periods and pay data from the TorteTec connection and deletes every row of
' a named table. Each function builds an ADODB command on mcnnTorteTec with the TimeDelay timeout
' and hands it to mobjQtacDA, whose success flag becomes the Boolean result. Values come back to
' the caller through ByRef arguments. Any run-time error goes to a shared handler pattern that
' renames the error source to the failing method and raises the error again, so errors reach the
' caller as exceptions rather than as a False result.
Option Strict Off
Option Explicit On

Imports RALTAVO.clsDrillDownBL
Imports QTAC1617DAEOY.clsQTACDA

Partial Public Class clsQTACBL

  '---------------------------------------------------------------------------------------------------------------------------------------------------------------
  'methods that don't access the normal Drill-down DB

  Public Function TorteTecSelectLatestClosedTaxPeriodForAllPayFreqs(ByVal vlngFKCompany As Integer, _
          ByRef rlngLatestClosedWeeklyTaxPeriod As Integer, ByRef rlngLatestClosed2WeeklyTaxPeriod As Integer, _
          ByRef rlngLatestClosed4WeeklyTaxPeriod As Integer, ByRef rlngLatestClosedMonthlyTaxPeriod As Integer) As Boolean

    'error handler
    On Error GoTo BL_ERR

    Dim lcmdTemp As ADODB.Command
    Dim lrstTemp As ADODB.Recordset

    ' The recordset is opened as a keyset, read-only cursor, with its cursor location taken from
    ' CursorLocationProperty; the data layer fills this same object.
    lrstTemp = New ADODB.Recordset
    lrstTemp.CursorLocation = CursorLocationProperty
    lrstTemp.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
    lrstTemp.LockType = ADODB.LockTypeEnum.adLockReadOnly

    lcmdTemp = New ADODB.Command
    lcmdTemp.CommandTimeout = TimeDelay
    With lcmdTemp
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectLatestClosedTaxPeriodForAllPayFreqsSP"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      ' The company key is the only input parameter passed to the stored procedure.
      .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKCompany))
    End With

    ' The data layer's success flag becomes this function's result, and decides below whether any
    ' rows are read.
    TorteTecSelectLatestClosedTaxPeriodForAllPayFreqs = mobjQtacDA.QtacGetRecordset(lcmdTemp, lrstTemp, 1)

    'initialise defaults
    rlngLatestClosedWeeklyTaxPeriod = 0
    ' All four outputs are zeroed, together with the weekly one above, before the result is
    ' checked, so a failed query or a pay frequency with no row leaves 0 for that frequency.
    rlngLatestClosed2WeeklyTaxPeriod = 0
    rlngLatestClosed4WeeklyTaxPeriod = 0
    rlngLatestClosedMonthlyTaxPeriod = 0

    'populate values as needed
    If TorteTecSelectLatestClosedTaxPeriodForAllPayFreqs = True Then

      While lrstTemp.EOF = False

        ' Matching ignores case through UCase, so "Weekly" and "WEEKLY" both land in the weekly
        ' output; any other frequency text is skipped, and if two rows share a frequency the later
        ' row overwrites the earlier one.
        Select Case UCase(lrstTemp.Fields("FirstOfstrPayFrequency").Value)

        Case "WEEKLY"
          rlngLatestClosedWeeklyTaxPeriod = lrstTemp.Fields("MaxOflngLastTaxWM").Value

        Case "2-WEEKLY"
          rlngLatestClosed2WeeklyTaxPeriod = lrstTemp.Fields("MaxOflngLastTaxWM").Value

        Case "4-WEEKLY"
          rlngLatestClosed4WeeklyTaxPeriod = lrstTemp.Fields("MaxOflngLastTaxWM").Value

        Case "MONTHLY"
          rlngLatestClosedMonthlyTaxPeriod = lrstTemp.Fields("MaxOflngLastTaxWM").Value

        End Select

        lrstTemp.MoveNext()
      End While

    End If

    lcmdTemp = Nothing
    lrstTemp = Nothing

    Exit Function

BL_ERR:
    'error handler
    With Err
      ' Only an error whose source is the application itself is renamed to this method; a source
      ' set by a deeper component is kept so its origin stays visible.
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.TorteTecSelectLatestClosedTaxPeriodForAllPayFreqs"
      End If
      ' Raising again means the function ends by throwing rather than returning False.
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Same flow as the closed-period version above, but calls a different stored procedure and fills
  ''' its own four outputs, each defaulting to 0.
  ''' </summary>
  Public Function TorteTecSelectLatestTaxPeriodForAllPayFreqs(ByVal vlngFKCompany As Integer, _
          ByRef rlngLatestWeeklyTaxPeriod As Integer, ByRef rlngLatest2WeeklyTaxPeriod As Integer, _
          ByRef rlngLatest4WeeklyTaxPeriod As Integer, ByRef rlngLatestMonthlyTaxPeriod As Integer) As Boolean

    'error handler
    On Error GoTo BL_ERR

    Dim lcmdTemp As ADODB.Command
    Dim lrstTemp As ADODB.Recordset

    lrstTemp = New ADODB.Recordset
    lrstTemp.CursorLocation = CursorLocationProperty
    lrstTemp.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
    lrstTemp.LockType = ADODB.LockTypeEnum.adLockReadOnly

    lcmdTemp = New ADODB.Command
    lcmdTemp.CommandTimeout = TimeDelay
    With lcmdTemp
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectLatestTaxPeriodForAllPayFreqsSP"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKCompany))
    End With

    TorteTecSelectLatestTaxPeriodForAllPayFreqs = mobjQtacDA.QtacGetRecordset(lcmdTemp, lrstTemp, 1)

    'initialise defaults
    rlngLatestWeeklyTaxPeriod = 0
    rlngLatest2WeeklyTaxPeriod = 0
    rlngLatest4WeeklyTaxPeriod = 0
    rlngLatestMonthlyTaxPeriod = 0

    'populate values as needed
    If TorteTecSelectLatestTaxPeriodForAllPayFreqs = True Then

      ' Each row updates one output, keyed by its pay frequency text, with the same
      ' case-insensitive matching and last-row-wins rule.
      Do While lrstTemp.EOF = False

        Select Case UCase(lrstTemp.Fields("FirstOfstrPayFrequency").Value)

        Case "WEEKLY"
          rlngLatestWeeklyTaxPeriod = lrstTemp.Fields("MaxOflngLastTaxWM").Value

        Case "2-WEEKLY"
          rlngLatest2WeeklyTaxPeriod = lrstTemp.Fields("MaxOflngLastTaxWM").Value

        Case "4-WEEKLY"
          rlngLatest4WeeklyTaxPeriod = lrstTemp.Fields("MaxOflngLastTaxWM").Value

        Case "MONTHLY"
          rlngLatestMonthlyTaxPeriod = lrstTemp.Fields("MaxOflngLastTaxWM").Value

        End Select

        lrstTemp.MoveNext()
      Loop

    End If

    lcmdTemp = Nothing
    lrstTemp = Nothing

    Exit Function

BL_ERR:
    'error handler
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.TorteTecSelectLatestTaxPeriodForAllPayFreqs"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function


  ''' <summary>
  ''' Loads pay records for one company and copies them into the caller's clsPays collection.
  ''' </summary>
  Public Function TorteTecSelectLatestClosedPayRecords(ByVal vlngFKCompany As Integer, _
                                                        ByRef rcolPays As clsPays) As Boolean


    'error handler
    On Error GoTo BL_ERR

    Dim lcmdTemp As ADODB.Command
    Dim lrstTemp As ADODB.Recordset

    lrstTemp = New ADODB.Recordset
    lrstTemp.CursorLocation = CursorLocationProperty
    lrstTemp.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
    lrstTemp.LockType = ADODB.LockTypeEnum.adLockReadOnly

    lcmdTemp = New ADODB.Command
    lcmdTemp.CommandTimeout = TimeDelay
    With lcmdTemp
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectLatestClosedPayRecords"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKCompany))
    End With

    TorteTecSelectLatestClosedPayRecords = mobjQtacDA.QtacGetRecordset(lcmdTemp, lrstTemp, 1)
    lcmdTemp = Nothing

    If TorteTecSelectLatestClosedPayRecords = True Then
      ' The result now depends on the copy as well: a successful query followed by a failed copy
      ' returns the copy's result.
      TorteTecSelectLatestClosedPayRecords = CopyRstToCollForPay(lrstTemp, rcolPays)
    End If

    lcmdTemp = Nothing
    lrstTemp = Nothing

    Exit Function

BL_ERR:
    'error handler
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.TorteTecSelectLatestClosedPayRecords"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Outputs are not defaulted here, so if the query fails or returns no rows the caller's existing
  ''' date and period stay as they were.
  ''' </summary>
  Public Function TorteTecSelectLatestPayDateForEmployee(ByVal vlngFKEmployee As Integer, ByRef rdatPaydate As Date, ByRef rlngPayPeriod As Integer) As Boolean

    'error handler
    On Error GoTo BL_ERR

    Dim lcmdTemp As ADODB.Command
    Dim lrstTemp As ADODB.Recordset

    lrstTemp = New ADODB.Recordset
    lrstTemp.CursorLocation = CursorLocationProperty
    lrstTemp.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
    lrstTemp.LockType = ADODB.LockTypeEnum.adLockReadOnly

    lcmdTemp = New ADODB.Command
    lcmdTemp.CommandTimeout = TimeDelay
    With lcmdTemp
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectLatestPayDateForEmployee"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKEmployee))
    End With

    TorteTecSelectLatestPayDateForEmployee = mobjQtacDA.QtacGetRecordset(lcmdTemp, lrstTemp, 1)
    lcmdTemp = Nothing

    If TorteTecSelectLatestPayDateForEmployee = True Then
      ' Every row overwrites both outputs, so with several rows the last row's date and period are
      ' what the caller receives.
      While lrstTemp.EOF = False
        rdatPaydate = lrstTemp.Fields("dtmPayDate").Value
        rlngPayPeriod = lrstTemp.Fields("lngPayWM").Value

        lrstTemp.MoveNext()
      End While
    End If

    lcmdTemp = Nothing
    lrstTemp = Nothing

    Exit Function

BL_ERR:
    'error handler
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.TorteTecSelectLatestPayDateForEmployee"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Deletes every row from the table named "tbl" plus the given entity type, and reports the count
  ''' through rlngRecordsAffected.
  ''' </summary>
  Public Function TorteTecPurgeEntities(ByVal vstrEntityType As String, ByRef rlngRecordsAffected As Integer) As Boolean

    'error handler
    On Error GoTo BL_ERR

    Dim lcmdTemp As ADODB.Command

    'only a plain table name may be appended to the statement
    If vstrEntityType = "" OrElse vstrEntityType Like "*[!A-Za-z0-9_]*" Then
      ' Leaving here returns the default False, runs no statement, and leaves rlngRecordsAffected
      ' as the caller passed it; for example "Pay Rates" is rejected because of its space.
      Exit Function
    End If

    lcmdTemp = New ADODB.Command
    lcmdTemp.CommandTimeout = TimeDelay
    With lcmdTemp
      .ActiveConnection = mcnnTorteTec
      .CommandType = ADODB.CommandTypeEnum.adCmdText
      ' An accepted value such as "Pays" yields the statement "DELETE FROM tblPays".
      .CommandText = "DELETE FROM tbl" & vstrEntityType
    End With

    ' The affected-row count is written back through rlngRecordsAffected by the data layer.
    TorteTecPurgeEntities = mobjQtacDA.QtacExecuteCommand(lcmdTemp, rlngRecordsAffected, "")

    lcmdTemp = Nothing

    ' Any positive count forces a True result even if the data layer reported failure; a count of
    ' 0 leaves its result unchanged.
    If rlngRecordsAffected > 0 Then
      TorteTecPurgeEntities = True
    End If

    Exit Function

BL_ERR:
    'error handler
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.TorteTecPurgeEntities"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

End Class
