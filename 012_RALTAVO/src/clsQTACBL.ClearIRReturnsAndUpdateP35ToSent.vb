' Builds and runs employee queries, company statutory pay totals and bulk status or value updates
' against the connection in mcnnTorteTec, going through mobjQtacDA for execution. Each method
' creates an ADODB command with the shared TimeDelay timeout and hands it to QtacGetRecordset or
' QtacExecuteCommand. It then returns that call's Boolean, and the update methods also turn a zero
' row count into False. Errors are not returned as False: each handler puts its own method name
' into Err.Source when the source is still the application title, then re-raises. Company filters
' arrive as SQL text from the caller and are pasted straight into the statements.
Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Returns True and fills rcolEmployees with the employees of one company, filtered by mode,
    ''' user, leaver status and up to three organisational levels. The SQL is assembled as text in a
    ''' fixed order: columns, FROM, joins, company and mode, user link, leavers, level 1 to 3, then
    ''' GROUP BY. Each step appends to lstrSQL, so a new filter must go before the GROUP BY step.
    ''' </summary>
    Public Function TorteTecSelectEmployeesForLevel(vlngFKCompany As Integer, vblnQPayMode As Boolean, ByRef rcolEmployees As clsEmployees, Optional vlngPKUser As Integer = 0, Optional vblnIncludeLeavers As Boolean = True, Optional vlngWhereLevel1Field As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone, Optional vlngWhereLevel1Value As Integer = -1, Optional vlngWhereLevel2Field As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone, Optional vlngWhereLevel2Value As Integer = -1, Optional vlngWhereLevel3Field As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone, Optional vlngWhereLevel3Value As Integer = -1, Optional vlngGroupByLevel As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone) As Boolean

        Dim lcmdSelEmployees As ADODB.Command
        Dim lrstEmployees As ADODB.Recordset
        Dim llngQPayMode As Integer
        Dim lblnOK As Boolean
        Dim lstrSQL As String
        Dim lstrLeaversCriteria As String
        Dim lstrWhereCriteria As String
        Dim lstrField As String
        Dim lstrGroupBy As String

        lstrLeaversCriteria = ""
        lstrWhereCriteria = ""
        lstrGroupBy = ""

        ' From here any runtime error jumps to Err_Handler, which re-raises, so callers see an
        ' exception rather than a False result.
        On Error GoTo Err_Handler

        lcmdSelEmployees = New ADODB.Command
        ' TimeDelay is the shared timeout used by every command in this class.
        lcmdSelEmployees.CommandTimeout = Me.TimeDelay
        With lcmdSelEmployees
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdText

            ' The column list is fixed whatever filters are used, so the recordset always has the
            ' same shape.
            lstrSQL = "SELECT " & _
            "lngPKEmployee, " & _
            "lngFKLUTitle, " & _
            "tblEmployee.lngFKLUPayFrequency," & _
            "lngFKLUPayrollStatus, " & _
            "lngFKDivision, " & _
            "lngFKDepartment, " & _
            "lngFKLocation, " & _
            "lngFKCompany, " & _
             " strStaffNo, " & _
            "strSurname, " & _
            "strForenames, " & _
            "strCurTaxCode, " & _
            "strNINumber, " & _
            "lngLastPayWM, " & _
            "lngLastTaxWM, " & _
            "lngLastPayStatus, " & _
            "strTradingName, " & _
            "tblemployee.strPostCode, " & _
            "lngGender, " & _
            "blnQPayMode, " & _
            "tblEmployee.blnLocked, " & _
            "tblEmployee.dtmLockedDate, " & _
            "tblEmployee.strLockedBy, " & _
            "tblLUPayFrequency.strPayFrequency, " & _
            "tblLUPayrollStatus.strPayrollstatus, " & _
            "tblEmployee.blnSubcontractor, " & _
            "tblemployee.lngStartPayWM , " & _
             "dtmLeaveDate, " & _
             "blnSubcontractor, " & _
             "tblEmployee.strAddress1, " & _
             "tblEmployee.strAddress2, " & _
             "tblEmployee.strAddress3, " & _
             "tblEmployee.strAddress4, " & _
             "tblEmployee.strPostcode, " & _
             "strCurTaxCode," & _
             "tblemployee.lngFKLUNICode, " & _
                "dblP45Tax, " & _
                "dtmDOB"

            ' In QPay mode only tblEmployee is read. Otherwise tblUserEmployee is added so that
            ' the rows can be limited to one user's employees, and llngQPayMode becomes the 1 or 0
            ' compared with blnQPayMode below.
            If vblnQPayMode = True Then
                lstrSQL = lstrSQL & " FROM tblEmployee, "
                llngQPayMode = 1
            Else
                lstrSQL = lstrSQL & " FROM tblUserEmployee, tblEmployee, "
                llngQPayMode = 0
            End If

            ' The joins to the lookup and company tables are written as WHERE conditions, so every
            ' later filter has to start with AND. Example: company 3, QPay off gives "... AND
            ' lngFKCompany = 3 AND blnQPayMode = 0".
            lstrSQL = lstrSQL & " tblCompany, " & _
                    "tblLUPayFrequency, " & _
                    "tblLUPayrollStatus " & _
                    "WHERE tblEmployee.lngFKLUPayrollStatus = tblLUPayrollStatus.lngPKLUPayrollStatus " & _
                    "AND tblEmployee.lngFKLUPayFrequency = tblLUPayFrequency.lngPKLUPayFrequency " & _
                    "AND  tblEmployee.lngFKCompany = tblCompany.lngPKCompany " & _
                    "AND  lngFKCompany = " & vlngFKCompany & _
                    " AND  blnQPayMode = " & llngQPayMode

            ' Only outside QPay mode is the user link added. With the default vlngPKUser of 0 the
            ' filter reads "lngFKUser=0".
            If vblnQPayMode = False Then
                lstrSQL = lstrSQL & " AND tblUserEmployee.lngFKUser=" & vlngPKUser & _
                        " AND tblEmployee.lngPKEmployee=tblUserEmployee.lngFKEmployee"
            End If

            ' Add the leavers criteria, if necessary
            If vblnIncludeLeavers = True Then
            Else
                ' Leavers are excluded by lookup text, so only statuses named exactly 'Left' or
                ' 'Deceased' are dropped.
                lstrLeaversCriteria = "(tblLUPayrollStatus.strPayrollstatus <> 'Left' AND tblLUPayrollStatus.strPayrollstatus <> 'Deceased')"
            End If
            If VB.Len(lstrLeaversCriteria) > 0 Then
                lstrSQL = lstrSQL & " AND " & lstrLeaversCriteria
            End If

            ' Add the level criteria
            ' Level 1
            Select Case vlngWhereLevel1Field
                Case qgDisplayLevelsEnum.qgDisplayLevelDivision
                    lstrField = "lngFKDivision"
                Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
                    lstrField = "lngFKDepartment"
                Case qgDisplayLevelsEnum.qgDisplayLevelLocation
                    lstrField = "lngFKLocation"
                Case qgDisplayLevelsEnum.qgDisplayLevelNone
                    ' We just won't add a criteria for this level
            End Select
            ' Each level adds one equality on the column chosen above. Example: level 1 Department
            ' with value 12 appends " AND lngFKDepartment = 12". A level left at None adds
            ' nothing, whatever its value (default -1).
            If Not vlngWhereLevel1Field = qgDisplayLevelsEnum.qgDisplayLevelNone Then
                lstrSQL = lstrSQL & " AND " & lstrField & " = " & CStr(vlngWhereLevel1Value)
            End If

            ' Level 2
            Select Case vlngWhereLevel2Field
                Case qgDisplayLevelsEnum.qgDisplayLevelDivision
                    lstrField = "lngFKDivision"
                Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
                    lstrField = "lngFKDepartment"
                Case qgDisplayLevelsEnum.qgDisplayLevelLocation
                    lstrField = "lngFKLocation"
                Case qgDisplayLevelsEnum.qgDisplayLevelNone
                    ' We just won't add a criteria for this level
            End Select
            If Not vlngWhereLevel2Field = qgDisplayLevelsEnum.qgDisplayLevelNone Then
                lstrSQL = lstrSQL & " AND " & lstrField & " = " & CStr(vlngWhereLevel2Value)
            End If

            ' Level 3
            Select Case vlngWhereLevel3Field
                Case qgDisplayLevelsEnum.qgDisplayLevelDivision
                    lstrField = "lngFKDivision"
                Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
                    lstrField = "lngFKDepartment"
                Case qgDisplayLevelsEnum.qgDisplayLevelLocation
                    lstrField = "lngFKLocation"
                Case qgDisplayLevelsEnum.qgDisplayLevelNone
                    ' We just won't add a criteria for this level
            End Select
            If Not vlngWhereLevel3Field = qgDisplayLevelsEnum.qgDisplayLevelNone Then
                lstrSQL = lstrSQL & " AND " & lstrField & " = " & CStr(vlngWhereLevel3Value)
            End If

            ' Add the Group By criteria
            Select Case vlngGroupByLevel
                Case qgDisplayLevelsEnum.qgDisplayLevelDivision
                    lstrGroupBy = "lngFKDivision"
                Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
                    lstrGroupBy = "lngFKDepartment"
                Case qgDisplayLevelsEnum.qgDisplayLevelLocation
                    lstrGroupBy = "lngFKLocation"
                Case qgDisplayLevelsEnum.qgDisplayLevelNone
                    ' Do nothing - no group by
            End Select

            ' The GROUP BY column comes from the same three-way mapping as the levels. With the
            ' default None, no GROUP BY is added.
            If Not vlngGroupByLevel = qgDisplayLevelsEnum.qgDisplayLevelNone Then
                lstrSQL = lstrSQL & " GROUP BY " & lstrGroupBy
            End If

            ' Compile the command
            .CommandText = lstrSQL

        End With

        ' Get the recordset of item details
        lrstEmployees = New ADODB.Recordset
        ' The Boolean from mobjQtacDA decides whether the collection is filled. If it is False,
        ' rcolEmployees is left as the caller passed it.
        lblnOK = mobjQtacDA.QtacGetRecordset(lcmdSelEmployees, lrstEmployees, 1)

        If lblnOK = True Then

            ' Copy the recordset to the collection
            lblnOK = CopyRstToCollForEmployee(lrstEmployees, rcolEmployees)

        End If

        ' Tidy up
        lcmdSelEmployees = Nothing
        lrstEmployees = Nothing

        ' Returns the copy step's result when the query succeeded, and otherwise the query's own
        ' result.
        TorteTecSelectEmployeesForLevel = lblnOK
        Exit Function

' Shared handler pattern: the source is compared case-insensitively with the application title.
' Only then is it renamed to the qualified method name, so a source set deeper down is kept. The
' same number, source and description are then raised again.
Err_Handler:

        With VB.Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEmployeesForLevel"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Sums the brought-forward and current amounts of each statutory payment type for one company
    ''' into the five ByRef outputs. When the stored query returns no rows, the outputs keep the
    ''' values the caller passed in. The return value is only the fetch result, so True does not
    ''' mean any totals were written.
    ''' </summary>
    Public Function TorteTecSelectTotalStatutoryPaidForCompany(vlngPKCompany As Integer, _
                                                        ByRef rdblSMPPaid As Double, _
                                                        ByRef rdblOSPPPAid As Double, _
                                                        ByRef rdblASPPPAid As Double, _
                                                        ByRef rdblSAPPaid As Double, _
                                                        ByRef rdblSSPPaid As Double) As Boolean

        ' Get the total Statutory paid for the companies employees.
        ' Note that companys are not necessarily paid in full for a particular payment.
        Dim lblnOK As Boolean
        Dim lcmdSelectTotalStatutoryPaidForCompany As ADODB.Command
        Dim lrstTotalStatutoryPaidForCompany As ADODB.Recordset

        On Error GoTo Err_Handler

        ' Instantiate the recordset
        lrstTotalStatutoryPaidForCompany = New ADODB.Recordset
        With lrstTotalStatutoryPaidForCompany
            ' The cursor is read-only keyset, using the class-wide CursorLocationProperty, because
            ' the rows are only read forward once.
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With

        lcmdSelectTotalStatutoryPaidForCompany = New ADODB.Command
        lcmdSelectTotalStatutoryPaidForCompany.CommandTimeout = Me.TimeDelay
        With lcmdSelectTotalStatutoryPaidForCompany
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectTotalStatutoryPaidForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            ' The parameter is named "lngPKCompany:", including the colon, and passes the company
            ' key as an input integer.
            .Parameters.Append(lcmdSelectTotalStatutoryPaidForCompany.CreateParameter("lngPKCompany:", _
                                                        DataTypeEnum.adInteger, _
                                                        ParameterDirectionEnum.adParamInput, _
                                                        0, _
                                                        vlngPKCompany))
        End With

        ' The EOF/BOF test below runs even if this returns False, so the recordset must still be
        ' usable after a failed fetch.
        lblnOK = mobjQtacDA.QtacGetRecordset(lcmdSelectTotalStatutoryPaidForCompany, lrstTotalStatutoryPaidForCompany, 1)

        ' EOF and BOF both true means an empty recordset, and then nothing is assigned.
        If Not (lrstTotalStatutoryPaidForCompany.EOF And lrstTotalStatutoryPaidForCompany.BOF) Then

            ' There is only one record here for all the payments.
            lrstTotalStatutoryPaidForCompany.MoveFirst()

            ' Each output is brought-forward plus current for one type. Example: SumOfdblBFSSP
            ' 40.5 and SumOfdblSSP 100 give rdblSSPPaid = 140.5. If the query ever returned
            ' several rows, each pass would overwrite the outputs, so the last row's sums would
            ' win.
            Do While Not lrstTotalStatutoryPaidForCompany.EOF

                ' SSP
                rdblSSPPaid = lrstTotalStatutoryPaidForCompany.Fields("SumOfdblBFSSP").Value + _
                            lrstTotalStatutoryPaidForCompany.Fields("SumOfdblSSP").Value

                ' SAP
                rdblSAPPaid = lrstTotalStatutoryPaidForCompany.Fields("SumOfdblBFSAP").Value + _
                            lrstTotalStatutoryPaidForCompany.Fields("SumOfdblSAP").Value

                ' OSPP
                rdblOSPPPAid = lrstTotalStatutoryPaidForCompany.Fields("SumOfdblBFOSPP").Value + _
                            lrstTotalStatutoryPaidForCompany.Fields("SumOfdblOSPP").Value

                ' ASPP
                rdblASPPPAid = lrstTotalStatutoryPaidForCompany.Fields("SumOfdblBFASPP").Value + _
                            lrstTotalStatutoryPaidForCompany.Fields("SumOfdblASPP").Value

                ' SMP
                rdblSMPPaid = lrstTotalStatutoryPaidForCompany.Fields("SumOfdblBFSMP").Value + _
                            lrstTotalStatutoryPaidForCompany.Fields("SumOfdblSMP").Value

                ' MoveNext ends the loop once EOF is reached.
                lrstTotalStatutoryPaidForCompany.MoveNext()

            Loop

        End If

        ' Tidy up
        lcmdSelectTotalStatutoryPaidForCompany = Nothing
        lrstTotalStatutoryPaidForCompany = Nothing

        ' Returns the fetch result only.
        TorteTecSelectTotalStatutoryPaidForCompany = lblnOK
        Exit Function

Err_Handler:

        With VB.Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectTotalStatutoryPaidForCompany"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Runs caller-supplied SQL text as-is and reports the rows it changed through
    ''' rlngRecordsAffected. Nothing here restricts the statement to a password update, so the
    ''' caller owns its whole content.
    ''' </summary>
    Public Function TorteTecUpdateCompanyPassword(vstrSQL As String, _
                         ByRef rlngRecordsAffected As Integer) As Boolean

        ' Updates the companies password
        ' rlngRecordsAffected returns the number of records affected
        Dim lblnOK As Boolean
        Dim lcmdUpdCompany As ADODB.Command
        Dim lrstNonQuery As ADODB.Recordset

        On Error GoTo Err_Handler

        ' Instantiate the command
        lcmdUpdCompany = New ADODB.Command
        lcmdUpdCompany.CommandTimeout = Me.TimeDelay
        With lcmdUpdCompany
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            .CommandText = vstrSQL
        End With

        ' Instantitate the dummy recordset
        lrstNonQuery = New ADODB.Recordset

        ' QtacExecuteCommand fills rlngRecordsAffected through its ByRef argument. The empty
        ' string is passed as its third argument.
        lblnOK = mobjQtacDA.QtacExecuteCommand(lcmdUpdCompany, rlngRecordsAffected, "")

        ' Tidy up
        lcmdUpdCompany = Nothing
        lrstNonQuery = Nothing

        ' A statement that ran but changed no rows is reported as False too, so a False result can
        ' mean either nothing matched or a failed execution.
        If rlngRecordsAffected = 0 Then
            lblnOK = False
        End If

        TorteTecUpdateCompanyPassword = lblnOK
        Exit Function

Err_Handler:

        With VB.Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateCompanyPassword"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Moves every employee whose strP451Status is 'P' to 'S' within the given companies. Rows
    ''' already at 'S' do not match, so a repeat call affects 0 rows and returns False.
    ''' </summary>
    Public Function TorteTecUpdateP451ToSent(vstrSQLCompanies As String, _
                                        ByRef rlngRecordsAffected As Integer) As Boolean

        ' Updates the status of P451 for employees of the companies.
        ' rlngRecordsAffected returns the number of records affected
        Dim lblnOK As Boolean
        Dim lcmdUpdCompany As ADODB.Command
        Dim lrstNonQuery As ADODB.Recordset

        On Error GoTo Err_Handler

        ' Instantiate the command
        lcmdUpdCompany = New ADODB.Command
        lcmdUpdCompany.CommandTimeout = Me.TimeDelay
        With lcmdUpdCompany
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            ' vstrSQLCompanies is appended right after "in " with no brackets added, so the caller
            ' must pass a bracketed list such as "(3, 5)".
            .CommandText = "UPDATE tblEmployee SET tblEmployee.strP451Status = 'S'" & _
            " Where tblEmployee.strP451Status  = 'P'" & _
            " And tblEmployee.lngFKCompany in " & _
            vstrSQLCompanies
        End With

        ' Instantitate the dummy recordset
        lrstNonQuery = New ADODB.Recordset

        lblnOK = mobjQtacDA.QtacExecuteCommand(lcmdUpdCompany, rlngRecordsAffected, "")

        ' Tidy up
        lcmdUpdCompany = Nothing
        lrstNonQuery = Nothing

        ' Zero rows changed, for example no pending employees, gives False.
        If rlngRecordsAffected = 0 Then
            lblnOK = False
        End If

        TorteTecUpdateP451ToSent = lblnOK
        Exit Function

Err_Handler:

        With VB.Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateP451ToSent"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Zeroes dblCalculatedIRReturns in tblEOYTotal for the listed companies whose
    ''' tblCompany.lngEmploymentAllowance is 4. It is paired with TorteTecClearEmploymentAllowance,
    ''' which uses the same filter on another column.
    ''' </summary>
    Public Function TorteTecClearCalculatedIRReturns(vstrSQLCompanies As String, _
                                        ByRef rlngRecordsAffected As Integer) As Boolean

        ' rlngRecordsAffected returns the number of records affected
        Dim lblnOK As Boolean
        Dim lcmdUpdEOYTotal As ADODB.Command
        Dim lrstNonQuery As ADODB.Recordset

        On Error GoTo Err_Handler

        ' Instantiate the command
        lcmdUpdEOYTotal = New ADODB.Command
        lcmdUpdEOYTotal.CommandTimeout = Me.TimeDelay
        With lcmdUpdEOYTotal
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            ' Unlike the status updates, this statement wraps vstrSQLCompanies in brackets itself,
            ' so the caller passes a bare list such as "3, 5". Because the WHERE tests tblCompany
            ' columns, only tblEOYTotal rows of matching companies are set to 0.
            .CommandText = "UPDATE tblEOYTotal SET dblCalculatedIRReturns = 0 FROM tblEOYTotal RIGHT OUTER JOIN  " & _
            " tblCompany ON tblEOYTotal.lngFKCompany = tblCompany.lngPKCompany " & _
            " where tblCompany.lngEmploymentAllowance =4" & _
            " And tblCompany.lngPKCompany in (" & vstrSQLCompanies & ")"
        End With

        ' Instantitate the dummy recordset
        lrstNonQuery = New ADODB.Recordset
        lblnOK = mobjQtacDA.QtacExecuteCommand(lcmdUpdEOYTotal, rlngRecordsAffected, "")
        ' Tidy up
        lcmdUpdEOYTotal = Nothing
        lrstNonQuery = Nothing
        ' No matching EOY total rows, for example no listed company has lngEmploymentAllowance 4,
        ' gives False even though no error occurred.
        If rlngRecordsAffected = 0 Then
            lblnOK = False
        End If
        TorteTecClearCalculatedIRReturns = lblnOK
        Exit Function

Err_Handler:

        With VB.Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecClearCalculatedIRReturns"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Zeroes dblEmploymentAllowance in tblEOYTotal for the listed companies whose
    ''' lngEmploymentAllowance is 4. It uses the same join and filter as
    ''' TorteTecClearCalculatedIRReturns.
    ''' </summary>
    Public Function TorteTecClearEmploymentAllowance(vstrSQLCompanies As String, _
                                        ByRef rlngRecordsAffected As Integer) As Boolean

        ' rlngRecordsAffected returns the number of records affected
        Dim lblnOK As Boolean
        Dim lcmdUpdEOYTotal As ADODB.Command
        Dim lrstNonQuery As ADODB.Recordset

        On Error GoTo Err_Handler

        ' Instantiate the command
        lcmdUpdEOYTotal = New ADODB.Command
        lcmdUpdEOYTotal.CommandTimeout = Me.TimeDelay
        With lcmdUpdEOYTotal
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            ' Brackets are added here as well, so vstrSQLCompanies must be a bare comma list.
            ' Passing "(3, 5)" would produce doubled brackets.
            .CommandText = "UPDATE tblEOYTotal SET dblEmploymentAllowance = 0 FROM tblEOYTotal RIGHT OUTER JOIN  " & _
            " tblCompany ON tblEOYTotal.lngFKCompany = tblCompany.lngPKCompany " & _
            " where tblCompany.lngEmploymentAllowance =4" & _
            " And tblCompany.lngPKCompany in (" & vstrSQLCompanies & ")"
        End With

        ' Instantitate the dummy recordset
        lrstNonQuery = New ADODB.Recordset
        lblnOK = mobjQtacDA.QtacExecuteCommand(lcmdUpdEOYTotal, rlngRecordsAffected, "")
        ' Tidy up
        lcmdUpdEOYTotal = Nothing
        lrstNonQuery = Nothing
        If rlngRecordsAffected = 0 Then
            lblnOK = False
        End If
        TorteTecClearEmploymentAllowance = lblnOK
        Exit Function

Err_Handler:

        With VB.Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecClearEmploymentAllowance"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function


    ''' <summary>
    ''' Moves tblCompany.strEOYStatus from 'P' to 'S' for the listed companies. Companies already at
    ''' 'S' are left alone and do not count toward the result.
    ''' </summary>
    Public Function TorteTecUpdateFullCompToSent(vstrSQLCompanies As String, _
                                        ByRef rlngRecordsAffected As Integer) As Boolean

        ' Updates the status of Full Comp for companies
        ' rlngRecordsAffected returns the number of records affected
        Dim lblnOK As Boolean
        Dim lcmdUpdCompany As ADODB.Command
        Dim lrstNonQuery As ADODB.Recordset

        On Error GoTo Err_Handler

        ' Instantiate the command
        lcmdUpdCompany = New ADODB.Command
        lcmdUpdCompany.CommandTimeout = Me.TimeDelay
        With lcmdUpdCompany
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            ' As in the P451 update, "in " is followed directly by vstrSQLCompanies, which must
            ' already carry its brackets, for example "(3, 5)".
            .CommandText = "UPDATE tblCompany SET tblCompany.strEOYStatus = 'S'" & _
            " Where tblCompany.strEOYStatus  = 'P'" & _
            " And tblCompany.lngPKCompany in " & _
            vstrSQLCompanies
        End With

        ' Instantitate the dummy recordset
        lrstNonQuery = New ADODB.Recordset

        lblnOK = mobjQtacDA.QtacExecuteCommand(lcmdUpdCompany, rlngRecordsAffected, "")

        ' Tidy up
        lcmdUpdCompany = Nothing
        lrstNonQuery = Nothing

        If rlngRecordsAffected = 0 Then
            lblnOK = False
        End If

        TorteTecUpdateFullCompToSent = lblnOK
        Exit Function

Err_Handler:

        With VB.Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateFullCompToSent"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Changes strEOYP35PartStatus for the listed companies, matching only rows currently at 'S'.
    ''' Companies at any other value are untouched.
    ''' </summary>
    Public Function TorteTecUpdateP35ToSent(vstrSQLCompanies As String, _
                                        ByRef rlngRecordsAffected As Integer) As Boolean

        ' Updates the status of P35 companies.
        ' rlngRecordsAffected returns the number of records affected
        Dim lblnOK As Boolean
        Dim lcmdUpdCompany As ADODB.Command
        Dim lrstNonQuery As ADODB.Recordset

        On Error GoTo Err_Handler

        ' Instantiate the command
        lcmdUpdCompany = New ADODB.Command
        lcmdUpdCompany.CommandTimeout = Me.TimeDelay
        With lcmdUpdCompany
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            ' The statement sets 'P' where the value is 'S'. A second call on the same companies
            ' therefore finds no 'S' rows and returns False. vstrSQLCompanies must be bracketed,
            ' as "IN " is followed by it directly.
            .CommandText = "UPDATE tblCompany SET tblCompany.strEOYP35PartStatus = 'P' " & _
            "WHERE  tblCompany.strEOYP35PartStatus='S' " & _
            "AND tblCompany.lngPKCompany IN " & _
            vstrSQLCompanies
        End With

        ' Instantitate the dummy recordset
        lrstNonQuery = New ADODB.Recordset

        lblnOK = mobjQtacDA.QtacExecuteCommand(lcmdUpdCompany, rlngRecordsAffected, "")

        ' Tidy up
        lcmdUpdCompany = Nothing
        lrstNonQuery = Nothing

        If rlngRecordsAffected = 0 Then
            lblnOK = False
        End If

        TorteTecUpdateP35ToSent = lblnOK
        Exit Function

Err_Handler:

        With VB.Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateP35ToSent"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern as the P35 update, applied to strEOYP14PartStatus: rows at 'S' in the listed
    ''' companies become 'P'.
    ''' </summary>
    Public Function TorteTecUpdateP14ToSent(vstrSQLCompanies As String, _
                                        ByRef rlngRecordsAffected As Integer) As Boolean

        ' Updates the status of P14 companies.
        ' rlngRecordsAffected returns the number of records affected
        Dim lblnOK As Boolean
        Dim lcmdUpdCompany As ADODB.Command
        Dim lrstNonQuery As ADODB.Recordset

        On Error GoTo Err_Handler

        ' Instantiate the command
        lcmdUpdCompany = New ADODB.Command
        lcmdUpdCompany.CommandTimeout = Me.TimeDelay
        With lcmdUpdCompany
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            ' vstrSQLCompanies must include its own brackets, for example "(3, 5)".
            .CommandText = "UPDATE tblCompany SET tblCompany.strEOYP14PartStatus = 'P' " & _
            "WHERE  tblCompany.strEOYP14PartStatus='S' " & _
            "AND tblCompany.lngPKCompany IN " & _
            vstrSQLCompanies
        End With

        ' Instantitate the dummy recordset
        lrstNonQuery = New ADODB.Recordset

        lblnOK = mobjQtacDA.QtacExecuteCommand(lcmdUpdCompany, rlngRecordsAffected, "")

        ' Tidy up
        lcmdUpdCompany = Nothing
        lrstNonQuery = Nothing

        If rlngRecordsAffected = 0 Then
            lblnOK = False
        End If

        TorteTecUpdateP14ToSent = lblnOK
        Exit Function

Err_Handler:

        With VB.Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateP14ToSent"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Writes the three-part P45 flag as 1 or 0 to every row of tblDefaultCompany, then to every
    ''' row of tblCompany. Neither statement has a WHERE clause, so the flag is applied to all
    ''' companies at once.
    ''' </summary>
    Public Function TorteTecUpdateThreePartP45(vblnThreePartP45 As Boolean, _
                                        ByRef rlngRecordsAffected As Integer) As Boolean

        ' Updates the status of Three part P45 for companies and defaultCompany
        ' rlngRecordsAffected returns the number of records affected
        Dim lblnOK As Boolean
        Dim lcmdUpdCompany As ADODB.Command
        Dim lrstNonQuery As ADODB.Recordset
        Dim lblnThree As String

        On Error GoTo Err_Handler

        ' Instantiate the command
        ' firstly update the blnThreePartP45Stat Of tblDefaultCompany TO 1 or 0 
        lcmdUpdCompany = New ADODB.Command
        lcmdUpdCompany.CommandTimeout = Me.TimeDelay
        With lcmdUpdCompany
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            ' The Boolean is turned into the literal 1 or 0 that is pasted into the SQL text.
            If vblnThreePartP45 = True Then
                lblnThree = "1"
            Else
                lblnThree = "0"
            End If
            .CommandText = "UPDATE tblDefaultCompany SET tblDefaultCompany.blnThreePartP45Stat = " & lblnThree
        End With

        ' Instantitate the dummy recordset
        lrstNonQuery = New ADODB.Recordset

        ' The result and row count of this first update are overwritten by the second one below.
        ' Only a raised error here stops the tblCompany update from running.
        lblnOK = mobjQtacDA.QtacExecuteCommand(lcmdUpdCompany, rlngRecordsAffected, "")

        ' Tidy up
        lcmdUpdCompany = Nothing
        lrstNonQuery = Nothing

        ' Instantiate the command
        lcmdUpdCompany = New ADODB.Command
        lcmdUpdCompany.CommandTimeout = Me.TimeDelay
        With lcmdUpdCompany
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            If vblnThreePartP45 = True Then
                lblnThree = "1"
            Else
                lblnThree = "0"
            End If
            ' The flag is worked out again with the same rule, so both tables get the same value.
            .CommandText = "UPDATE tblCompany SET tblCompany.blnThreePartP45Stat = " & lblnThree
        End With

        ' Instantitate the dummy recordset
        lrstNonQuery = New ADODB.Recordset

        ' This second call sets both lblnOK and rlngRecordsAffected, so the caller sees only the
        ' tblCompany outcome.
        lblnOK = mobjQtacDA.QtacExecuteCommand(lcmdUpdCompany, rlngRecordsAffected, "")

        ' Tidy up
        lcmdUpdCompany = Nothing
        lrstNonQuery = Nothing

        ' False is returned when tblCompany has no rows, whatever happened to tblDefaultCompany.
        If rlngRecordsAffected = 0 Then
            lblnOK = False
        End If

        TorteTecUpdateThreePartP45 = lblnOK
        Exit Function

Err_Handler:

        With VB.Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateThreePartP45"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
