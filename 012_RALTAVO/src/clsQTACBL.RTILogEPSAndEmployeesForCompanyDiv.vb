' Data-access routines for clsQTACBL that run stored procedures over the shared connection
' mcnnTorteTec and turn the results into collections or single values. Each query method follows
' the same path: it builds a read-only keyset recordset and a stored-procedure command with
' TimeDelay as its timeout, fetches rows through mobjTalmevikDA.TalmevikGetRecordset, then either
' copies the rows into a collection or reads one column of the first row. CopyRstToCollForRTILog
' maps RTI log rows, replacing database nulls with fixed defaults. Errors are re-raised to the
' caller, with the source renamed to the method when it was the application itself. Option Strict
' Off lets field values, which come back as Object, be assigned to typed properties without casts.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.IO

Partial Public Class clsQTACBL

  '================================================================================
  Private Function CopyRstToCollForRTILog(ByRef rst As ADODB.Recordset, ByRef rcol As clsRTILogs) As Boolean

    '           This function copies data from the supplied rst (recordset) into the supplied rcol(collection)
    '           Entry:      rs contains the recordset
    '           Exit:       rcol contains the data, bulk added to its internal collection.  This is more efficient
    '                       than adding each item individually.  Note therefore that the passed collection is emptied
    '                       before the bulk collection process.

    'PURPOSE: To convert data from the current record in a recordset object into a class

    'ASSUMES: The recordset contains all the class data in the correct order as expected by the class

    Dim rcolRTILogs As clsRTILogs
    ' The rows are built into a fresh local collection that only replaces rcol at PROC_EXIT, so
    ' whatever the caller passed in is discarded rather than appended to.
    Dim robjRTILog As clsRTILog

    On Error GoTo PROC_ERR

    rcolRTILogs = New clsRTILogs
    robjRTILog = New clsRTILog

    With rst

      ' An empty recordset is at BOF, so it skips the loop and returns False, but still reaches
      ' PROC_EXIT and hands back an empty collection in rcol.
      If Not .BOF Then

        ' MoveFirst rewinds the cursor so every row is copied, even if the caller left the
        ' recordset positioned part way through.
        .MoveFirst()

        Do While Not .EOF()

          ' Each row begins with a call to Add, and all the assignments below write to the object
          ' it returns.
          robjRTILog = rcolRTILogs.Add("")

          ' Every column is null-checked before assignment because the target properties are
          ' typed. Key and period columns fall back to -1, strings to "", dates to 1 Jan 1800,
          ' amounts to 0 and the flag to False. For example, a row with a null lngFKDivision gives
          ' FKDivision = -1.
          If IsDBNull(.Fields("lngPKRTILog").Value) Then
            robjRTILog.PKRTILog = -1
          Else
            robjRTILog.PKRTILog = .Fields("lngPKRTILog").Value
          End If

          If IsDBNull(.Fields("lngFKCompany").Value) Then
            robjRTILog.FKCompany = -1
          Else
            robjRTILog.FKCompany = .Fields("lngFKCompany").Value
          End If


          If IsDBNull(.Fields("lngFKDivision").Value) Then
            robjRTILog.FKDivision = -1
          Else
            robjRTILog.FKDivision = .Fields("lngFKDivision").Value
          End If

          If IsDBNull(.Fields("lngFKDepartment").Value) Then
            robjRTILog.FKDepartment = -1
          Else
            robjRTILog.FKDepartment = .Fields("lngFKDepartment").Value
          End If

          If IsDBNull(.Fields("lngFKLocation").Value) Then
            robjRTILog.FKLocation = -1
          Else
            robjRTILog.FKLocation = .Fields("lngFKLocation").Value
          End If

          If IsDBNull(.Fields("lngFKEmployee").Value) Then
            robjRTILog.FKEmployee = -1
          Else
            robjRTILog.FKEmployee = .Fields("lngFKEmployee").Value
          End If

          If IsDBNull(.Fields("strRTIMessageType").Value) Then
            robjRTILog.RTIMessageType = ""
          Else
            robjRTILog.RTIMessageType = .Fields("strRTIMessageType").Value
          End If

          If IsDBNull(.Fields("dtmDateCreated").Value) Then
            ' A null date becomes 1 Jan 1800 rather than Nothing. Code reading DateCreated and the
            ' other dates must compare against that value to spot a missing date.
            robjRTILog.DateCreated = #1/1/1800#
          Else
            robjRTILog.DateCreated = .Fields("dtmDateCreated").Value
          End If

          If IsDBNull(.Fields("dtmDateSubmitted").Value) Then
            robjRTILog.DateSubmitted = #1/1/1800#
          Else
            robjRTILog.DateSubmitted = .Fields("dtmDateSubmitted").Value
          End If

          If IsDBNull(.Fields("dtmDateResponseReceived").Value) Then
            robjRTILog.DateResponseReceived = #1/1/1800#
          Else
            robjRTILog.DateResponseReceived = .Fields("dtmDateResponseReceived").Value
          End If

          ' A null start or end period becomes -1, so -1 must be treated as "no period" rather
          ' than as a real period number.
          If IsDBNull(.Fields("lngStartPeriod").Value) Then
            robjRTILog.StartPeriod = -1
          Else
            robjRTILog.StartPeriod = .Fields("lngStartPeriod").Value
          End If

          If IsDBNull(.Fields("lngEndPeriod").Value) Then
            robjRTILog.EndPeriod = -1
          Else
            robjRTILog.EndPeriod = .Fields("lngEndPeriod").Value
          End If

          If IsDBNull(.Fields("strStatus").Value) Then
            robjRTILog.Status = ""
          Else
            robjRTILog.Status = .Fields("strStatus").Value
          End If

          If IsDBNull(.Fields("strErrorMessage").Value) Then
            robjRTILog.ErrorMessage = ""
          Else
            robjRTILog.ErrorMessage = .Fields("strErrorMessage").Value
          End If

          If IsDBNull(.Fields("strRTICorrelationID").Value) Then
            robjRTILog.RTICorrelationID = ""
          Else
            robjRTILog.RTICorrelationID = .Fields("strRTICorrelationID").Value
          End If

          If IsDBNull(.Fields("lngFKLUPayFrequency").Value) Then
            robjRTILog.FKLUPayFrequency = -1
          Else
            robjRTILog.FKLUPayFrequency = .Fields("lngFKLUPayFrequency").Value
          End If

          If IsDBNull(.Fields("strPKsOfCompaniesWithSameTaxRef").Value) Then
            robjRTILog.PKsOfCompaniesWithSameTaxRef = ""
          Else
            robjRTILog.PKsOfCompaniesWithSameTaxRef = .Fields("strPKsOfCompaniesWithSameTaxRef").Value
          End If

          ' The FPS and EPS amounts default to 0 when null. Once copied, a missing figure cannot
          ' be told apart from a genuine zero.
          If IsDBNull(.Fields("dblFPSYTDTax").Value) Then
            robjRTILog.FPSYTDTax = 0
          Else
            robjRTILog.FPSYTDTax = .Fields("dblFPSYTDTax").Value
          End If

          If IsDBNull(.Fields("dblFPSYTDStudentLoan").Value) Then
            robjRTILog.FPSYTDStudentLoan = 0
          Else
            robjRTILog.FPSYTDStudentLoan = .Fields("dblFPSYTDStudentLoan").Value
          End If

          If IsDBNull(.Fields("dblFPSYTDErNI").Value) Then
            robjRTILog.FPSYTDErNI = 0
          Else
            robjRTILog.FPSYTDErNI = .Fields("dblFPSYTDErNI").Value
          End If

          If IsDBNull(.Fields("dblFPSYTDEeNI").Value) Then
            robjRTILog.FPSYTDEeNI = 0
          Else
            robjRTILog.FPSYTDEeNI = .Fields("dblFPSYTDEeNI").Value
          End If

          If IsDBNull(.Fields("dblFPSYTDLiability").Value) Then
            robjRTILog.FPSYTDLiability = 0
          Else
            robjRTILog.FPSYTDLiability = .Fields("dblFPSYTDLiability").Value
          End If

          If IsDBNull(.Fields("dblFPSTPTax").Value) Then
            robjRTILog.FPSTPTax = 0
          Else
            robjRTILog.FPSTPTax = .Fields("dblFPSTPTax").Value
          End If

          If IsDBNull(.Fields("dblFPSTPStudentLoan").Value) Then
            robjRTILog.FPSTPStudentLoan = 0
          Else
            robjRTILog.FPSTPStudentLoan = .Fields("dblFPSTPStudentLoan").Value
          End If

          If IsDBNull(.Fields("dblFPSTPErNI").Value) Then
            robjRTILog.FPSTPErNI = 0
          Else
            robjRTILog.FPSTPErNI = .Fields("dblFPSTPErNI").Value
          End If

          If IsDBNull(.Fields("dblFPSTPEeNI").Value) Then
            robjRTILog.FPSTPEeNI = 0
          Else
            robjRTILog.FPSTPEeNI = .Fields("dblFPSTPEeNI").Value
          End If

          If IsDBNull(.Fields("dblFPSTPLiability").Value) Then
            robjRTILog.FPSTPLiability = 0
          Else
            robjRTILog.FPSTPLiability = .Fields("dblFPSTPLiability").Value
          End If

          If IsDBNull(.Fields("dblEPSCISDedn").Value) Then
            robjRTILog.EPSCISDedn = 0
          Else
            robjRTILog.EPSCISDedn = .Fields("dblEPSCISDedn").Value
          End If

          If IsDBNull(.Fields("dblEPSNICHol").Value) Then
            robjRTILog.EPSNICHol = 0
          Else
            robjRTILog.EPSNICHol = .Fields("dblEPSNICHol").Value
          End If

          If IsDBNull(.Fields("dblEPSTotalRecovery").Value) Then
            robjRTILog.EPSTotalRecovery = 0
          Else
            robjRTILog.EPSTotalRecovery = .Fields("dblEPSTotalRecovery").Value
          End If

          If IsDBNull(.Fields("dblEPSTotalCompensation").Value) Then
            robjRTILog.EPSTotalCompensation = 0
          Else
            robjRTILog.EPSTotalCompensation = .Fields("dblEPSTotalCompensation").Value
          End If

          If IsDBNull(.Fields("dtmInactivityFromDate").Value) Then
            robjRTILog.InactivityFromDate = #1/1/1800#
          Else
            robjRTILog.InactivityFromDate = .Fields("dtmInactivityFromDate").Value
          End If

          If IsDBNull(.Fields("dtmInactivityToDate").Value) Then
            robjRTILog.InactivityToDate = #1/1/1800#
          Else
            robjRTILog.InactivityToDate = .Fields("dtmInactivityToDate").Value
          End If

          ' A null declarations flag reads as False, the same as an explicit "not submitted".
          If IsDBNull(.Fields("blnDeclarationsSubmitted").Value) Then
            robjRTILog.DeclarationsSubmitted = False
          Else
            robjRTILog.DeclarationsSubmitted = .Fields("blnDeclarationsSubmitted").Value
          End If

          ' MoveNext must stay the last step of the loop body. Without it, EOF is never reached
          ' and the loop never ends.
          .MoveNext()

        Loop

        robjRTILog = Nothing

        ' True only means at least one row existed. It does not mean every column was found,
        ' because error 3265 is skipped below.
        CopyRstToCollForRTILog = True

      Else

        CopyRstToCollForRTILog = False

      End If

    End With


PROC_EXIT:

    ' Reached on both the rows and no-rows paths, so rcol is always replaced here. On any other
    ' error, Err.Raise leaves the function before this point and rcol stays as the caller passed
    ' it.
    rcol = rcolRTILogs
    robjRTILog = Nothing
    rcolRTILogs = Nothing
    Exit Function

PROC_ERR:

    ' 3265 is ADO's item-not-found error, raised when a column named above is absent from the
    ' recordset. Resume Next carries on after the failing statement, so a missing column does not
    ' stop the copy.
    If Err.Number = 3265 Then
      ' ignore extra fields so that additional fields can be added in SP for quicker
      ' queries where these extra values are not needed.
      Resume Next
    End If

    ' Only errors whose source is the application title, compared case-insensitively, are
    ' relabelled with the method name. Errors from ADO or other components keep their own source.
    ' Err.Raise then passes the error to the caller.
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.CopyRstToCollForRTILog"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

    Exit Function

  End Function

  '================================================================================
  Public Function TorteTecSelectUserCompanysForUserandCompany(vlngFKUser As Integer, _
                   vlngFKCompany As Integer, _
                   ByRef rcolUserCompanys As clsUserCompanys) As Boolean

    'PURPOSE: Get records from the copy user company table (TALMEVIK_tblUserCompany) for a specific user and company

    'NOTES: 1. Assumes the connection has been opened
    '       2. Assumes the collection passed to it is valid (i.e. created). It doesn't need to be empty
    '          as records are added to whatever is in the collection
    '       3. Always returns a collection, even if it has no members

    '03Jun14 Copied from clsQTACBL 16.0.45.0

    Dim rst As ADODB.Recordset
    ' Unlike CopyRstToCollForRTILog, the copy used here is documented as adding to
    ' rcolUserCompanys, so the caller must create that collection first.
    Dim cmd As ADODB.Command

    'Set up standard error handling
    On Error GoTo PROC_ERR

    'Create empty recordset
    rst = New ADODB.Recordset
    ' Read-only keyset settings are applied before the fetch; every query method in this file uses
    ' the same recordset setup.
    With rst 
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With

    'Create command object
    cmd = New ADODB.Command
    cmd.CommandTimeout = TimeDelay

    ' The command runs on the shared connection mcnnTorteTec, which must already be open. ADO
    ' passes the parameters in the order they are appended, so that order must match the stored
    ' procedure.
    With cmd
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectUserCompanyForUserAndCompany"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKUser:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKUser))
      .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKCompany))
    End With

    ' The Boolean from TalmevikGetRecordset decides whether any copying happens. If the fetch
    ' fails, the function returns False and the collection is left untouched.
    TorteTecSelectUserCompanysForUserandCompany = mobjTalmevikDA.TalmevikGetRecordset(cmd, rst, 1)

    If TorteTecSelectUserCompanysForUserandCompany Then
      ' When the fetch succeeds, the final result is whatever the copy routine returns.
      TorteTecSelectUserCompanysForUserandCompany = CopyRstToCollForUserCompany(rst, rcolUserCompanys)
    End If

PROC_EXIT:

    'Remove references
    cmd = Nothing
    ' Only references are dropped here; the shared connection is not closed, so later calls can
    ' reuse it.
    rst = Nothing

    Exit Function

PROC_ERR:

    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecSelectUserCompanysForUserandCompany"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function

  End Function


  '================================================================================
  Public Function ConvertDateToXMLDateString(dtmDateToConvert As Date) As String

    'PURPOSE: Convert the passed in date to yyyy-MM-dd format ready for use in the iRIS XML file

    '08Apr14 Copied From HMRC_IRMark_Generator_VB_2012
    '24Apr14 Add error handling 

    Dim strDateString As String = ""

    ' Any exception from the formatting is caught here rather than raised, unlike the database
    ' methods in this file.
    Try
      ' The format is fixed and culture-free, so 25 April 2014 gives "2014-04-25" whatever the
      ' machine's regional settings.
      strDateString = dtmDateToConvert.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
    Catch ex As Exception

      ' On failure the user sees a message box and strDateString is still "", so callers receive
      ' an empty string instead of an exception.
      MsgBox(Err.Description)
    Finally

      ' Set in Finally so the return value is assigned on both the success and the failure path.
      ConvertDateToXMLDateString = strDateString

    End Try

  End Function

  '================================================================================
  Public Function TorteTecCountPayRecordsForCompanyBetweenTwoPayDates(vlngFKCompany As Integer, vdtmPayDateFrom As Date, vdtmPayDateTo As Date) As Integer

    'PURPOSE: Calculates the number of pay records that occur between the two period values

    'ASSUMES: Open connection

    'NOTES: Notes are provided in the stored procedure

    '16Apr14 Ported from GetNumPayRecordsForCompanyBetweenTwoPayPeriods in clsQTACBL

    Dim rst As ADODB.Recordset
    ' Starts at 0, so 0 is returned when the fetch fails or the procedure returns no rows. A zero
    ' count and "no answer" look the same to the caller.
    Dim intNumPayRecords As Integer = 0
    Dim cmd As ADODB.Command

    On Error GoTo PROC_ERR

    rst = New ADODB.Recordset
    With rst
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With

    cmd = New ADODB.Command
    cmd.CommandTimeout = TimeDelay

    With cmd
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectCountPayRecordsForCompanyBetweenPayDates"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKCompany))
      ' Both pay dates are sent as adDate parameters. How the range is bounded, inclusive or not,
      ' is decided by the stored procedure.
      .Parameters.Append(.CreateParameter("vdtmPayDateFrom:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vdtmPayDateFrom))
      .Parameters.Append(.CreateParameter("vdtmPayDateTo:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vdtmPayDateTo))
    End With

    If mobjTalmevikDA.TalmevikGetRecordset(cmd, rst, 1) Then

      With rst
        ' BOF and EOF are both true only for an empty recordset. When rows exist, only intRowCount
        ' from the first row is read.
        If Not (.BOF And .EOF) Then
          intNumPayRecords = .Fields("intRowCount").Value

        End If
      End With

    End If

PROC_EXIT:

    cmd = Nothing
    rst = Nothing
    ' The result is assigned at PROC_EXIT, so the success, failed-fetch and empty paths all return
    ' through here. The error path raises instead and returns no count.
    TorteTecCountPayRecordsForCompanyBetweenTwoPayDates = intNumPayRecords

    Exit Function

PROC_ERR:

    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecCountPayRecordsForCompanyBetweenTwoPayDates"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function

  End Function

  '================================================================================
  Public Function TorteTecSelectRTILastMonthEPSwasSubmitted(vlngFKCompany As Integer) As Integer

    'PURPOSE: Return the latest month that an EPS was submitted to HMRC for a given company

    '17Apr14 Ported from GetRTILastMonthEPSwasSubmitted in clsQTACBL

    Dim cmd As ADODB.Command
    Dim rst As ADODB.Recordset
    ' Defaults to 0, which is returned when no EPS month is found for the company or the fetch
    ' fails.
    Dim intMonthNumberLastSubmitted As Integer = 0

    On Error GoTo PROC_ERR

    rst = New ADODB.Recordset
    With rst
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With

    cmd = New ADODB.Command
    cmd.CommandTimeout = TimeDelay

    With cmd
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectRTILastMonthEPSwasSubmitted"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKCompany))
    End With

    If mobjTalmevikDA.TalmevikGetRecordset(cmd, rst, 1) Then

      With rst
        If Not (.BOF And .EOF) Then
          ' Only the first row's lngMonthNumber is used, so the procedure is expected to return
          ' the latest month first or as a single row.
          intMonthNumberLastSubmitted = .Fields("lngMonthNumber").Value

        End If
      End With

    End If

PROC_EXIT:

    cmd = Nothing
    rst = Nothing
    ' Assigned at PROC_EXIT so every non-error path returns either the month read or the default
    ' 0.
    TorteTecSelectRTILastMonthEPSwasSubmitted = intMonthNumberLastSubmitted

    Exit Function

PROC_ERR:

    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecSelectRTILastMonthEPSwasSubmitted"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function

  End Function

  '================================================================================
  Public Function TorteTecSelectEmployeesForCompanyDiv(vlngFKCompany As Integer, vlngFKDivision As Integer, ByRef rcolEmployees As clsEmployees) As Boolean

    'NOTES: Created in Pop'n'Drop

    '14Aug14 Ported from PopnDrop

    Dim rst As ADODB.Recordset
    Dim intNumPayRecords As Integer = 0
    Dim cmd As ADODB.Command

    On Error GoTo PROC_ERR

    rst = New ADODB.Recordset
    With rst
      .CursorLocation = CursorLocationProperty
      .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
      .LockType = ADODB.LockTypeEnum.adLockReadOnly
    End With

    cmd = New ADODB.Command
    cmd.CommandTimeout = TimeDelay

    ' Company and division are appended in that order to match the procedure's parameters.
    With cmd
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectEmployeesForCompanyDiv"
      .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKCompany))
      .Parameters.Append(.CreateParameter("lngFKDivision:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vlngFKDivision))
    End With

    ' As in the user-company lookup, the result is False if the fetch fails. Otherwise it is
    ' whatever CopyRstToCollForEmployee returns, so the caller must supply a created
    ' rcolEmployees.
    TorteTecSelectEmployeesForCompanyDiv = mobjTalmevikDA.TalmevikGetRecordset(cmd, rst, 1)

    If TorteTecSelectEmployeesForCompanyDiv Then
      TorteTecSelectEmployeesForCompanyDiv = CopyRstToCollForEmployee(rst, rcolEmployees)
    End If

PROC_EXIT:

    cmd = Nothing
    ' Only the local references are dropped; rcolEmployees keeps the copied rows for the caller.
    rst = Nothing

    Exit Function

PROC_ERR:

    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecSelectEmployeesForCompanyDiv"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function

  End Function

End Class
