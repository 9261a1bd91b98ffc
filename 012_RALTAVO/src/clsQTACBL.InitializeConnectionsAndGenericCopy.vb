' Converts ADO recordsets returned by stored procedures into the program's entity collections,
' escapes single quotes for SQL text, and manages the class's data access object and its shared
' connections. The generic copier matches each column to an entity property through late binding,
' which needs Option Strict Off; the two employee copiers map fixed column names by hand.
' TorteTecSelectReportDeptDivLocByReportCompany shows the usual query path: build a read-only
' recordset and a stored procedure command on mcnnTorteTec, fetch through mobjTalmevikDA, then
' copy the rows into the caller's collection. Each function re-raises its errors, tagged with this
' class and method when the source is the application itself; the generic copier is the one
' exception, because it passes over error 438.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Data.SqlClient
Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

  'local copy of connection

  'type of database

  'data access object

  Private Function CopyGenericRstToColl(ByRef rrstRecords As Recordset, ByVal vlngFields As TorteTecFieldSelectionEnum, ByRef rcolEntities As Object) As Boolean

    '------------------------------------------------------------------------------
    ' Purpose : copy contents of recordset to provided individual entity collection
    ' Called from various public methods
    '------------------------------------------------------------------------------
    On Error GoTo PROC_ERR

    Dim objTemp As Object
    Dim strFieldName As String
    Dim strFieldNameStart As String
    Dim strFieldNameEditedEnd As String
    Dim strFieldType As String
    Dim objTempEntities As Object
    Dim lngFieldCount As Integer
    Dim lngFieldID As Long

    Const strPROCEDURE As String = "CopyGenericRstToColl"

    ' rcolEntities is only used through late-bound calls, so any collection whose Add returns a
    ' settable entity can be passed. Items are added to the caller's own collection object, after
    ' whatever it already holds.
    objTempEntities = rcolEntities
    With rrstRecords
      ' A recordset is empty only when BOF and EOF are both True. In that case no rows are copied,
      ' the result is False and the collection is left as it was.
      If Not (.BOF And .EOF) Then
        .MoveFirst()
        Do While Not .EOF
          ' One new entity is added per row before its columns are read, so a row whose columns
          ' all fail to copy still leaves an entity with default values.
          objTemp = objTempEntities.Add
          For lngFieldCount = 0 To .Fields.Count - 1
            lngFieldID = lngFieldID + 1
            strFieldName = rrstRecords.Fields(lngFieldCount).Name
            ' The column name carries both the type and the property name. For example,
            ' "lngPKEmployee" gives type "lng", start "lngPK" and property "PKEmployee", and
            ' "strSurname" sets the property Surname.
            strFieldNameStart = Left(strFieldName, 5)
            strFieldType = Left(strFieldName, 3)
            strFieldNameEditedEnd = Mid(strFieldName, 4)
            'NB lngStartPayWM and lngStartNICWM are simply left blank on copy if basic fields
            If (vlngFields = TorteTecFieldSelectionEnum.qgFieldsAll) Or ((vlngFields = TorteTecFieldSelectionEnum.qgFieldsKey) And ((strFieldNameStart = "lngPK") Or (strFieldNameStart = "lngFK"))) Then
              ' A Null value becomes "" for str, 0.0 for dbl, -1 for lng, False for bln and
              ' 1/1/1800 for dtm. Columns with any other three-letter prefix are skipped without
              ' error.
              Select Case LCase(strFieldType)
                Case "str"
                  CallByName(objTemp, strFieldNameEditedEnd, CallType.Set, IIf(IsDBNull(rrstRecords.Fields(lngFieldCount).Value), "", rrstRecords.Fields(lngFieldCount).Value))
                Case "dbl"
                  CallByName(objTemp, strFieldNameEditedEnd, CallType.Set, IIf(IsDBNull(rrstRecords.Fields(lngFieldCount).Value), 0.0, rrstRecords.Fields(lngFieldCount).Value))
                Case "lng"
                  CallByName(objTemp, strFieldNameEditedEnd, CallType.Set, IIf(IsDBNull(rrstRecords.Fields(lngFieldCount).Value), -1, rrstRecords.Fields(lngFieldCount).Value))
                Case "bln"
                  CallByName(objTemp, strFieldNameEditedEnd, CallType.Set, IIf(IsDBNull(rrstRecords.Fields(lngFieldCount).Value), False, rrstRecords.Fields(lngFieldCount).Value))
                Case "dtm"
                  CallByName(objTemp, strFieldNameEditedEnd, CallType.Set, IIf(IsDBNull(rrstRecords.Fields(lngFieldCount).Value), #1/1/1800#, rrstRecords.Fields(lngFieldCount).Value))
              End Select
            End If

          Next lngFieldCount
          .MoveNext()
        Loop
        objTemp = Nothing
        CopyGenericRstToColl = True
      Else
        CopyGenericRstToColl = False
      End If
    End With
    rcolEntities = objTempEntities
    objTempEntities = Nothing

    ' Note unsatisfactory fix
    ' Will get property in employee but not in recordset
    ' Easier to ignore than to attempt something more involved
    Exit Function

PROC_ERR:
    ' Error 438 is raised when an entity has no property matching a column. Resume Next carries on
    ' with the next statement, so the remaining fields and rows are still copied. If this happens
    ' inside the loop, the True set after the loop replaces this False.
    If Err.Number = 438 Then ' "object doesn't support property or method"
      CopyGenericRstToColl = False
      Resume Next
    End If
    Dim objError As ErrObject
    objError = Err
    ' The source is replaced only when the error started in this application. Errors from ADO or
    ' other components keep their own source when raised again.
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL.CopyGenericRstToColl"
    End If
    objError.Raise(objError.Number, objError.Source, objError.Description)
    objError = Nothing

  End Function

  ''' <summary>
  ''' With the default level, each row becomes a full employee. With a department, division or
  ''' location level, each row becomes a grouping entry that carries only that level's key, and
  ''' every other field is set to a placeholder.
  ''' </summary>
  Private Function CopyEmployeesForCompanyRstToColl(ByRef rrstEmployees As Recordset, ByRef rcolEmployees As clsEmployeesForCompanys, Optional vlngLevel As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone) As Boolean

    '------------------------------------------------------------------------------
    ' Purpose : copy contents of EmployeesForCompany recordset to provided EmployeesForCompany collection
    '           with no file version control (handled in stored procedures where required)
    ' Called from various public methods
    '------------------------------------------------------------------------------
    On Error GoTo PROC_ERR

    Const strPROCEDURE As String = "CopyEmployeesForCompanyRstToColl"

    Dim colTempEmployeesForCompany As clsEmployeesForCompanys
    Dim objTempEmployeeForCompany As clsEmployeesForCompany

    ' A fresh collection is built and then handed back through rcolEmployees, so the caller's
    ' previous collection is replaced rather than added to, even when the recordset is empty.
    colTempEmployeesForCompany = New clsEmployeesForCompanys
    objTempEmployeeForCompany = New clsEmployeesForCompany

    With rrstEmployees

      ' Checking BOF alone is enough here, because an empty recordset opens with BOF True. The
      ' function then returns False with an empty collection.
      If Not .BOF Then
        .MoveFirst()
        While Not .EOF
          objTempEmployeeForCompany = colTempEmployeesForCompany.Add("")

          If vlngLevel = qgDisplayLevelsEnum.qgDisplayLevelNone Then

            objTempEmployeeForCompany.PKEmployee = .Fields("lngPKEmployee").Value
            objTempEmployeeForCompany.FKLUTitle = .Fields("lngFKLUTitle").Value
            objTempEmployeeForCompany.FKLUPayrollStatus = .Fields("lngFKLUPayrollStatus").Value
            objTempEmployeeForCompany.FKDepartment = .Fields("lngFKDepartment").Value
            objTempEmployeeForCompany.FKDivision = .Fields("lngFKDivision").Value
            objTempEmployeeForCompany.FKLocation = .Fields("lngFKLocation").Value
            objTempEmployeeForCompany.FKCompany = .Fields("lngFKCompany").Value
            ' Prefixing "" turns a Null text column into an empty string rather than letting the
            ' Null reach the string property.
            objTempEmployeeForCompany.StaffNo = "" & .Fields("strStaffNO").Value
            objTempEmployeeForCompany.Surname = "" & .Fields("strSurname").Value
            objTempEmployeeForCompany.Forenames = "" & .Fields("strForenames").Value
            objTempEmployeeForCompany.Gender = .Fields("lngGender").Value
            objTempEmployeeForCompany.CurTaxCode = "" & .Fields("strCurTaxCode").Value
            objTempEmployeeForCompany.Postcode = "" & .Fields("strPostCode").Value
            objTempEmployeeForCompany.LastPayWM = .Fields("lngLastPayWM").Value
            objTempEmployeeForCompany.LastTaxWM = .Fields("lngLastTaxWM").Value
            objTempEmployeeForCompany.LastPayStatus = .Fields("lngLastPayStatus").Value
            objTempEmployeeForCompany.PayFrequencyDescription = "" & .Fields("strPayFrequency").Value
            objTempEmployeeForCompany.PayRollStatus = "" & .Fields("strPayrollStatus").Value
            ' Null becomes -1 here, the same placeholder the generic copier uses for lng columns.
            objTempEmployeeForCompany.StartPayWM = If(IsDBNull(.Fields("lngStartPayWM").Value), -1, CLng(.Fields("lngStartPayWM").Value))
            objTempEmployeeForCompany.Notes = .Fields("strNotes").Value
            objTempEmployeeForCompany.Subcontractor = .Fields("blnSubcontractor").Value
            objTempEmployeeForCompany.Locked = .Fields("blnLocked").Value
            objTempEmployeeForCompany.FPSSubmitted = .Fields("blnFPSSubmitted").Value
            ' Null is stored as 1/1/1800, the same date the placeholder branch and the generic
            ' copier use.
            If IsDBNull(.Fields("dtmLockedDate").Value) Then
              objTempEmployeeForCompany.LockedDate = #1/1/1800#
            Else
              objTempEmployeeForCompany.LockedDate = .Fields("dtmLockedDate").Value
            End If
            objTempEmployeeForCompany.LockedBy = "" & .Fields("strLockedBy").Value
          Else

            ' For grouping rows, -1, "" and False mark the fields that carry no employee data. For
            ' example, at department level a row with lngFKDepartment 12 yields FKDepartment 12,
            ' FKDivision -1 and FKLocation -1.
            objTempEmployeeForCompany.PKEmployee = -1
            objTempEmployeeForCompany.FKLUTitle = -1
            objTempEmployeeForCompany.FKLUPayrollStatus = -1
            ' A level other than the three listed here sets none of the three hierarchy keys, so
            ' they keep the values from the new entity.
            Select Case (vlngLevel)
              Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
                objTempEmployeeForCompany.FKDepartment = .Fields("lngFKDepartment").Value
                objTempEmployeeForCompany.FKDivision = -1
                objTempEmployeeForCompany.FKLocation = -1
              Case qgDisplayLevelsEnum.qgDisplayLevelDivision
                objTempEmployeeForCompany.FKDepartment = -1
                objTempEmployeeForCompany.FKDivision = .Fields("lngFKDivision").Value
                objTempEmployeeForCompany.FKLocation = -1
              Case qgDisplayLevelsEnum.qgDisplayLevelLocation
                objTempEmployeeForCompany.FKDepartment = -1
                objTempEmployeeForCompany.FKDivision = -1
                objTempEmployeeForCompany.FKLocation = .Fields("lngFKLocation").Value
            End Select
            objTempEmployeeForCompany.StaffNo = ""
            objTempEmployeeForCompany.Surname = ""
            objTempEmployeeForCompany.Forenames = ""
            objTempEmployeeForCompany.Gender = -1
            objTempEmployeeForCompany.CurTaxCode = ""
            objTempEmployeeForCompany.Postcode = ""
            objTempEmployeeForCompany.LastPayWM = -1
            objTempEmployeeForCompany.LastTaxWM = -1
            objTempEmployeeForCompany.LastPayStatus = -1
            objTempEmployeeForCompany.PayFrequencyDescription = ""
            objTempEmployeeForCompany.PayRollStatus = ""
            objTempEmployeeForCompany.Locked = False
            objTempEmployeeForCompany.LockedDate = #1/1/1800#
            objTempEmployeeForCompany.LockedBy = ""
            objTempEmployeeForCompany.FPSSubmitted = False
          End If
          .MoveNext()
        End While
        'free up memory
        objTempEmployeeForCompany = Nothing
        CopyEmployeesForCompanyRstToColl = True
      Else
        CopyEmployeesForCompanyRstToColl = False
      End If
    End With

    rcolEmployees = colTempEmployeesForCompany
    objTempEmployeeForCompany = Nothing
    colTempEmployeesForCompany = Nothing

    Exit Function

PROC_ERR:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL.CopyEmployeesForCompanyRstToColl"
    End If
    objError.Raise(objError.Number, objError.Source, objError.Description)
    objError = Nothing

  End Function

  ''' <summary>
  ''' Fills the same employee collection type as the company copier, but only with the identity and
  ''' name columns of a batch listing. The same return rules apply: False for an empty recordset,
  ''' and the caller always receives the newly built collection.
  ''' </summary>
  Private Function CopyEmployeesForBatchRstToColl(ByRef rrstEmployees As Recordset, ByRef rcolEmployees As clsEmployeesForCompanys) As Boolean

    '------------------------------------------------------------------------------
    ' Purpose : copy contents of EmployeesForBatch recordset to provided EmployeesForBatch collection
    '           with no file version control (handled in stored procedures where required)
    ' Called from various public methods
    '------------------------------------------------------------------------------
    On Error GoTo PROC_ERR

    Const strPROCEDURE As String = "CopyEmployeesForBatchRstToColl"

    Dim colTempEmployeesForBatch As clsEmployeesForCompanys
    Dim objTempEmployeeForBatch As clsEmployeesForCompany

    colTempEmployeesForBatch = New clsEmployeesForCompanys
    objTempEmployeeForBatch = New clsEmployeesForCompany

    With rrstEmployees

      If Not .BOF Then
        .MoveFirst()
        While Not .EOF
          objTempEmployeeForBatch = colTempEmployeesForBatch.Add("")
          objTempEmployeeForBatch.PKEmployee = .Fields("lngPKEmployee").Value
          objTempEmployeeForBatch.StaffNo = "" & .Fields("strStaffNO").Value
          objTempEmployeeForBatch.Surname = "" & .Fields("strSurname").Value
          objTempEmployeeForBatch.Forenames = "" & .Fields("strForenames").Value
          ' TradingName and PartnershipName are read only by this copier, so the batch recordset
          ' must supply those two columns.
          objTempEmployeeForBatch.TradingName = "" & .Fields("strTradingName").Value
          objTempEmployeeForBatch.PartnershipName = "" & .Fields("strPartnershipName").Value
          .MoveNext()
        End While
        'free up memory
        objTempEmployeeForBatch = Nothing
        CopyEmployeesForBatchRstToColl = True
      Else
        CopyEmployeesForBatchRstToColl = False
      End If
    End With

    rcolEmployees = colTempEmployeesForBatch
    objTempEmployeeForBatch = Nothing
    colTempEmployeesForBatch = Nothing

    Exit Function

PROC_ERR:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL.CopyEmployeesForBatchRstToColl"
    End If
    objError.Raise(objError.Number, objError.Source, objError.Description)
    objError = Nothing

  End Function


  ''' <summary>
  ''' For database type 1, each quote is doubled so it can sit inside a quoted SQL literal; for
  ''' example, it's becomes it''s. Type 0 passes the text through unchanged, and any other type
  ''' returns "".
  ''' </summary>
  Private Function MakeDBString(ByVal vstrNonDBString As String) As String

    '------------------------------------------------------------------------------
    ' Purpose : analyses string to be added to, amended in db and replaces each occurrence of ' with ''
    ' Called from various public methods
    '------------------------------------------------------------------------------
    On Error GoTo PROC_ERR

    Dim strDBString As String

    Const strPROCEDURE As String = "MakeDBString"

    strDBString = ""

    Select Case mlngDatabaseType
      Case 0
        strDBString = vstrNonDBString
      Case 1
        strDBString = Replace(vstrNonDBString, "'", "''")
    End Select

    MakeDBString = strDBString

    Exit Function

PROC_ERR:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL.MakeDBString"
    End If
    objError.Raise(objError.Number, objError.Source, objError.Description)
    objError = Nothing

  End Function

  ''' <summary>
  ''' Reverses MakeDBString for database type 1, so it''s comes back as it's. A round trip through
  ''' both functions returns the original text for types 0 and 1.
  ''' </summary>
  Private Function MakeNonDBString(ByVal vstrDBString As String) As String

    '------------------------------------------------------------------------------
    ' Purpose : analyses string to be added to, amended in db and replaces each occurrence of '' with '
    ' Called from various public methods
    '------------------------------------------------------------------------------
    On Error GoTo PROC_ERR

    Dim strNonDBString As String

    Const strPROCEDURE As String = "MakeNonDBString"

    strNonDBString = ""

    ' The same mlngDatabaseType switch as MakeDBString, so both directions agree on whether quotes
    ' are doubled.
    Select Case mlngDatabaseType
      Case 0
        strNonDBString = vstrDBString
      Case 1
        strNonDBString = Replace(vstrDBString, "''", "'")
    End Select

    MakeNonDBString = strNonDBString

    Exit Function

PROC_ERR:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL.MakeNonDBString"
    End If
    objError.Raise(objError.Number, objError.Source, objError.Description)
    objError = Nothing

  End Function

  Private Sub Class_Initialize_Renamed()

    ' One instance of clsQTACDA is stored in both fields, so calls through either field share the
    ' same data access state.
    mobjTalmevikDA = New clsQTACDA
    mobjQtacDA = mobjTalmevikDA

  End Sub

  ''' <summary>
  ''' Creating the data access object here means every public method can use mobjTalmevikDA without
  ''' checking it for Nothing first.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub
  Private Sub Class_Terminate_Renamed()

    ' Close is called only on an open connection, because ADO raises an error when asked to close
    ' one that is not open. A connection handed out by TorteTecReturnConnection is the same
    ' object, so it is closed for that caller too.
    If Not mcnnTorteTec Is Nothing Then

      If mcnnTorteTec.State = ObjectStateEnum.adStateOpen Then
        mcnnTorteTec.Close()
      End If

      mcnnTorteTec = Nothing

    End If

    If Not mobjTalmevikDA Is Nothing Then
      mobjTalmevikDA = Nothing
    End If

  End Sub

  ''' <summary>
  ''' Hands the caller this class's own connection object, so closing it there also closes it for
  ''' this class. Returns False and leaves rCnnTorteTec untouched when no connection is held.
  ''' </summary>
  Public Function TorteTecReturnConnection(ByRef rCnnTorteTec As ADODB.Connection) As Boolean

    '------------------------------------------------------------------------------
    'purpose : returns local connection
    '------------------------------------------------------------------------------

    On Error GoTo PROC_ERR

    Const strPROCEDURE As String = "TorteTecReturnConnection"

    ' No copy is made, so the caller's variable refers to the class's own connection.
    If Not mcnnTorteTec Is Nothing Then
      rCnnTorteTec = mcnnTorteTec
      TorteTecReturnConnection = True
    End If
    Exit Function

PROC_ERR:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL.TorteTecReturnConnection"
    End If
    objError.Raise(objError.Number, objError.Source, objError.Description)
    objError = Nothing

  End Function

  ''' <summary>
  ''' Same rule as TorteTecReturnConnection for the ADO.NET connection: the caller shares the object,
  ''' and gets False and an untouched argument when there is none.
  ''' </summary>
  Public Function ReturnSQLConnection(ByRef rCnnTorteTec As SqlClient.SqlConnection) As Boolean

    '------------------------------------------------------------------------------
    'purpose : returns local connection
    '------------------------------------------------------------------------------

    On Error GoTo PROC_ERR

    Const strPROCEDURE As String = "ReturnSQLConnection"

    ' mcnnSQLQGold is a separate ADO.NET connection, set elsewhere, from the ADO connection
    ' mcnnTorteTec.
    If Not mcnnSQLQGold Is Nothing Then
      rCnnTorteTec = mcnnSQLQGold
      ReturnSQLConnection = True
    End If
    Exit Function

PROC_ERR:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL.ReturnSQLConnection"
    End If
    objError.Raise(objError.Number, objError.Source, objError.Description)
    objError = Nothing

  End Function

  ''' <summary>
  ''' The result is False when the data access layer fails to return the recordset, or when the copy
  ''' step reports failure. rcolReportDeptDivLocs is changed only after a successful fetch.
  ''' </summary>
  Public Function TorteTecSelectReportDeptDivLocByReportCompany(ByVal vlngFKCompany As Integer, ByVal vlngFKReport As Integer, ByRef rcolReportDeptDivLocs As clsReportDeptDivLocs) As Boolean

    '------------------------------------------------------------------------------------------
    ' purpose : returns reportdeptdivlocs for specific company and report (valid from 4.00.05)
    '------------------------------------------------------------------------------------------

    On Error GoTo PROC_ERR

    Const strPROCEDURE As String = "TorteTecSelectReportDeptDivLocByReportCompany"

    Dim rstReportDeptDivLoc As Recordset
    Dim cmdReportDeptDivLoc As Command

    rstReportDeptDivLoc = New ADODB.Recordset
    ' A read-only keyset cursor lets the copy step move to the first row and step through the
    ' results without writing back.
    With rstReportDeptDivLoc
      .CursorLocation = CursorLocationProperty
      .CursorType = CursorTypeEnum.adOpenKeyset
      .LockType = LockTypeEnum.adLockReadOnly
    End With

    cmdReportDeptDivLoc = New Command
    ' TimeDelay sets how long the stored procedure may run before ADO gives up and the error
    ' handler re-raises the timeout.
    cmdReportDeptDivLoc.CommandTimeout = TimeDelay
    With cmdReportDeptDivLoc
      ' The command runs on the class's ADO connection, so that connection must be set and open
      ' before this method is called.
      .let_ActiveConnection(mcnnTorteTec)
      .CommandText = "qrySelectReportDeptDivLocByReportCompany"
      .CommandType = CommandTypeEnum.adCmdStoredProc
      'NB no version controlled or automation required for returning company hierarchy so don't need vlngVersionNo
      'if we add vlngVersionNo, must add later in correct order for stored procedure
      .Parameters.Append(.CreateParameter("lngFKReport:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKReport))
      .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
    End With

    ' The fetch result becomes the function's result first, and the copy result replaces it only
    ' when the fetch succeeds.
    TorteTecSelectReportDeptDivLocByReportCompany = mobjTalmevikDA.TalmevikGetRecordset(cmdReportDeptDivLoc, rstReportDeptDivLoc, 1)
    If TorteTecSelectReportDeptDivLocByReportCompany Then

      'copy recordset of reportdeptdivlocs to collection
      TorteTecSelectReportDeptDivLocByReportCompany = CopyRstToCollForReportDeptDivLoc(rstReportDeptDivLoc, rcolReportDeptDivLocs)

    End If

    cmdReportDeptDivLoc = Nothing
    rstReportDeptDivLoc = Nothing

    Exit Function

' As in the other functions, cmdReportDeptDivLoc and rstReportDeptDivLoc are not released on this
' path, because Raise leaves the function immediately.
PROC_ERR:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL.TorteTecSelectReportDeptDivLocByReportCompany"
    End If
    objError.Raise(objError.Number, objError.Source, objError.Description)
    objError = Nothing

  End Function

  Public Function TorteTecSelectTaxCreditAdvanceForCompany(ByVal vlngFKCompany As Integer, ByRef rcolTaxCreditAdv As clsTaxCreditAdvances) As Boolean

    '------------------------------------------------------------------------------
    ' purpose : returns TorteTec taxcode info for employees with blank or incomplete cumulative tax code information starting
    '           with the latest added to tblEmployeeTaxCode
    '------------------------------------------------------------------------------

    On Error GoTo PROC_ERR

    Const strPROCEDURE As String = "TorteTecSelectTaxCreditAdvanceForCompany"


    Exit Function

PROC_ERR:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL.TorteTecSelectTaxCreditAdvanceForCompany"
    End If
    objError.Raise(objError.Number, objError.Source, objError.Description)
    objError = Nothing

  End Function

End Class
