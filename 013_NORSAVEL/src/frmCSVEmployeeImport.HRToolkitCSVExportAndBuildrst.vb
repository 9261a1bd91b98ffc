' Exports the current company's employees to a comma-separated text file and builds the read-only
' ADO recordsets for several related exports. HRToolkitCSVExport makes sure the shared connection
' mcnnTorteTec exists, gets the employee rows from BuildrstEmployee, turns each row into one
' 19-column line and passes the whole text to PrintVPRecord in a single write. Each Build function
' follows the same steps: it sets the company key on the shared gObjReportValues, fetches a stored
' query's SQL through GetSQL, appends filter clauses with BuildWhereSQL, and opens the recordset
' through gobjVELRERIX. Only BuildrstEmployee creates gObjReportValues when it is missing, so the
' other builders depend on it already existing. Every routine re-raises its errors to the caller
' and names itself as the source when the source was the generic program name.
Option Strict Off
Option Explicit On

Imports ADODB
Imports NORSAVEL.clsFileNameContainer
Imports NORSAVEL.modEnums
Imports Microsoft.Office.Interop

Partial Friend Class frmCSVEmployeeImport
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns whatever PrintVPRecord reports for writing the file at vstrFilePath. The rows come
    ''' from the current company's key in gobjGlobalData.
    ''' </summary>
    Private Function HRToolkitCSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean

        Dim llngCompanyCount As Integer
        ' All output lines accumulate here in memory before the one write, so an empty result set
        ' writes empty text.
        Dim lstrOutputString As String = ""
        Dim lrstEmployee As ADODB.Recordset
        Dim lblnOK As Boolean
        Dim lcnn As ADODB.Connection
        Dim lstrExportText As String


        Dim lstrAddress1 As String
        Dim lstrAddress2 As String
        Dim lstrAddress3 As String
        Dim lstrAddress4 As String

        Dim lstrDOB As String
        Dim lstrDOJ As String
        Dim lstrGender As String
        Dim lvntTitle As Object
        Dim lstrTitle As String = ""
        Dim lstrMaritalStatus As String

        lrstEmployee = New ADODB.Recordset
        lcnn = New ADODB.Connection

        Dim lstrForenames As String = ""
        Dim lstrForename1 As String = ""
        Dim lstrForename2 As String = ""

        Dim lstrPostCode As String
        Dim lstrNINumber As String = ""
        lstrMaritalStatus = ""

        Dim lstrStaffNumber As String
        Dim lstrSurname As String
        Dim lstrEMail As String

        On Error GoTo err_cmdPreviewReport_Click

        lblnOK = True

        Cursor.Current = Cursors.WaitCursor

        ' The connection is fetched only once and then reused; the builders pass mcnnTorteTec to
        ' GetSQL, so it must be set before BuildrstEmployee runs.
        If mcnnTorteTec Is Nothing Then
            If gobjVELRERIX.TorteTecReturnConnection(mcnnTorteTec) Then

            End If

        End If

        ' BuildrstEmployee receives the recordset ByRef and replaces it with its own new instance,
        ' so the object created above is discarded.
        BuildrstEmployee(lrstEmployee, gobjGlobalData.CurrentCompany.PKCompany)

        prgEmployeeImport.Visible = True
        prgEmployeeImport.Minimum = 0
        ' The bar's maximum is the row count, and its value is advanced once per row further down,
        ' so it reaches the maximum on the last employee.
        prgEmployeeImport.Maximum = lrstEmployee.RecordCount
        prgEmployeeImport.Value = 0

        If lrstEmployee.RecordCount > 0 Then
            Do While Not lrstEmployee.EOF
                '------------------------------------------------------------------------------------------------------------------------------------
                '*** Remove commas from Surname, Forenames etc
                lstrStaffNumber = Replace(lrstEmployee.Fields("strStaffNo").Value, ",", "")
                lstrSurname = Replace(lrstEmployee.Fields("strSurname").Value, ",", "")
                'split forenames into separate columns
                lstrForenames = Replace(lrstEmployee.Fields("strForenames").Value, ",", "")
                ' lstrForename1 and lstrForename2 are assigned only through this call. Its Boolean
                ' result is overwritten by PrintVPRecord later, so only the write outcome reaches
                ' the caller.
                lblnOK = modGeneric.GetForenames(lstrForenames, lstrForename1, lstrForename2)

                lstrEMail = Replace(lrstEmployee.Fields("strEMailAddress").Value, ",", "")
                lstrPostCode = Replace(lrstEmployee.Fields("strPostCode").Value, ",", "")
                lstrNINumber = Replace(lrstEmployee.Fields("strNINumber").Value, ",", "")


                ' Commas are stripped because fields are joined with bare commas and no quoting.
                ' Otherwise "Flat 2, High St" would spill into the next column; stripping turns it
                ' into "Flat 2 High St". The InStr test only skips Replace when there is nothing
                ' to remove, so both branches give the same text.
                If InStr(lrstEmployee.Fields("strAddress1").Value, ",") > 0 Then
                    lstrAddress1 = Replace(lrstEmployee.Fields("strAddress1").Value, ",", "")
                Else
                    lstrAddress1 = lrstEmployee.Fields("strAddress1").Value
                End If

                If InStr(lrstEmployee.Fields("strAddress2").Value, ",") > 0 Then
                    lstrAddress2 = Replace(lrstEmployee.Fields("strAddress2").Value, ",", "")
                Else
                    lstrAddress2 = lrstEmployee.Fields("strAddress2").Value
                End If

                If InStr(lrstEmployee.Fields("strAddress3").Value, ",") > 0 Then
                    lstrAddress3 = Replace(lrstEmployee.Fields("strAddress3").Value, ",", "")
                Else
                    lstrAddress3 = lrstEmployee.Fields("strAddress3").Value
                End If

                If InStr(lrstEmployee.Fields("strAddress4").Value, ",") > 0 Then
                    lstrAddress4 = Replace(lrstEmployee.Fields("strAddress4").Value, ",", "")
                Else
                    lstrAddress4 = lrstEmployee.Fields("strAddress4").Value
                End If
                '---- end of commas removal

                If lrstEmployee.Fields("dtmDOB").Value = DateNotDefined() Then
                    ' DateNotDefined() marks a date that was never entered, and such dates become
                    ' an empty column. Real dates are turned into text by implicit conversion,
                    ' which Option Strict Off allows.
                    lstrDOB = ""
                Else
                    lstrDOB = lrstEmployee.Fields("dtmDOB").Value
                End If

                If lrstEmployee.Fields("dtmJoinDate").Value = DateNotDefined() Then
                    lstrDOJ = ""
                Else
                    lstrDOJ = lrstEmployee.Fields("dtmJoinDate").Value
                End If

                ' Only 0 maps to "M"; any other stored value, including unexpected ones, is
                ' written as "F".
                If lrstEmployee.Fields("lngGender").Value = 0 Then
                    lstrGender = "M"
                Else
                    lstrGender = "F"
                End If

                lvntTitle = lrstEmployee.Fields("strTitle").Value


                ' Titles are exported as numeric codes, and any title outside these eight leaves
                ' the column empty. For example, "Dr" becomes "9", while "Prof" becomes "".
                Select Case lvntTitle
                    Case "Mr"
                        lstrTitle = "3"
                    Case "Mrs"
                        lstrTitle = "4"
                    Case "Ms"
                        lstrTitle = "5"
                    Case "Sir"
                        lstrTitle = "6"
                    Case "Madam"
                        lstrTitle = "7"
                    Case "Rev"
                        lstrTitle = "8"
                    Case "Dr"
                        lstrTitle = "9"
                    Case "Miss"
                        lstrTitle = "10"
                    Case Else
                        lstrTitle = ""
                End Select

                ' Values 0 to 3 pass through as their own number, and anything else collapses to
                ' "4". For example, 2 is written as "2", while 7 or -1 is written as "4".
                If lrstEmployee.Fields("lngMaritalStatus").Value >= 0 And lrstEmployee.Fields("lngMaritalStatus").Value < 4 Then
                    lstrMaritalStatus = lrstEmployee.Fields("lngMaritalStatus").Value
                Else
                    lstrMaritalStatus = "4"
                End If


                ' Each line has 19 columns: an empty first column, forename 1, forename 2,
                ' surname, e-mail, join date, birth date, four address lines, postcode, two empty
                ' columns, staff number, NI number, gender, title and marital status. A trace
                ' gives ",John,Paul,Smith,..." and ends in a newline.
                lstrOutputString = lstrOutputString & "," & lstrForename1 & "," & lstrForename2 & "," & lstrSurname & "," & lstrEMail & "," & lstrDOJ & "," & lstrDOB & "," & lstrAddress1 & "," & lstrAddress2 & "," & lstrAddress3 & "," & lstrAddress4 & "," & lstrPostCode & ",,," & lstrStaffNumber & "," & lstrNINumber & "," & lstrGender & "," & lstrTitle & "," & lstrMaritalStatus & vbNewLine
                If RightString(lstrOutputString, 1) = "," Then
                    lstrOutputString = LeftString(lstrOutputString, Len(lstrOutputString) - 1)
                End If
                ' The cursor moves before the count increases, and the count drives both the
                ' progress bar and the final message.
                lrstEmployee.MoveNext()
                llngCompanyCount = llngCompanyCount + 1

                prgEmployeeImport.Value = llngCompanyCount

            Loop
        End If

        ' The recordset is closed before the write, so the write does not need it.
        lrstEmployee.Close()

        lstrExportText = lstrOutputString

        ' The whole export is handed over in one call, so nothing reaches the file if an error
        ' interrupts the loop.
        lblnOK = PrintVPRecord(lstrExportText, vstrFilePath)

        ' The count is the number of rows written, and it is 0 when the company has no employees.
        ' DoEvents lets the label repaint before the bar is hidden.
        lblInfo.Text = llngCompanyCount & " Employees Created." & vbNewLine
        Application.DoEvents()

        prgEmployeeImport.Visible = False
        Cursor.Current = Cursors.Default
        HRToolkitCSVExport = lblnOK
        Exit Function

err_cmdPreviewReport_Click:

        ' The recordset is closed here only if it was opened, because the error may come before
        ' BuildrstEmployee opens it.
        If lrstEmployee.State = ObjectStateEnum.adStateOpen Then lrstEmployee.Close()

        ' Errors are re-raised to the caller rather than handled, and the source is renamed to
        ' this method only when it is the generic "NORSAVEL" name, compared case-insensitively.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.HRToolkitCSVExport"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Fills rrstEmployee with the company's employees, filtered and sorted, and returns the result
    ''' of TorteTecSelectRecordset. It needs mcnnTorteTec to be set already, because GetSQL is
    ''' passed that connection.
    ''' </summary>
    Function BuildrstEmployee(ByRef rrstEmployee As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        'builds rrstEmployee

        Dim lstrSQL As String
        Dim lblnOK As Boolean
        Dim lstrWhereSQL As String = ""
        Dim lstrOrderBy As String = ""

        On Error GoTo err_BuildrstEmployee

        lblnOK = False

        ' This is the only builder that creates the shared gObjReportValues. The other builders
        ' assign CompanyId on it directly, so they depend on it existing beforehand.
        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues
        End If

        gObjReportValues.CompanyId = vlngPKCompany
        ' CompanyId is set before GetSQL is called, so the company key is in place on the shared
        ' object before the SQL is built.
        lstrSQL = GetSQL("qryExportEmployeeCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        ' Each call appends the clause selected by its code to lstrWhereSQL. Calling it twice
        ' accumulates both filters before they are joined to the base SQL.
        BuildWhereSQL(lstrWhereSQL, "02", lstrSQL)
        BuildWhereSQL(lstrWhereSQL, "35", lstrSQL)
        ' Name sorting wins if both flags are set. If neither flag is set, no ORDER BY is added
        ' and the database decides the row order.
        If gobjGlobalData.CurrentCompany.SortByStaffName = True Then
            lstrOrderBy = " ORDER BY strSurname,strForenames"
        ElseIf gobjGlobalData.CurrentCompany.SortByStaffNumber = True Then
            lstrOrderBy = " ORDER BY strStaffNo"
        End If

        lstrSQL = lstrSQL & lstrWhereSQL & lstrOrderBy

        ' The caller's variable is replaced with a fresh read-only recordset because it is passed
        ' ByRef. The lock type is set here and passed to the select as well.
        rrstEmployee = New ADODB.Recordset
        rrstEmployee.LockType = LockTypeEnum.adLockReadOnly

        ' A failed select returns False through this value. An exception goes instead to the
        ' handler below and is re-raised.
        lblnOK = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, rrstEmployee, LockTypeEnum.adLockReadOnly)

        BuildrstEmployee = lblnOK

        Exit Function

err_BuildrstEmployee:

        ' Errors propagate to the caller, and a generic "NORSAVEL" source is replaced so the
        ' message names this builder.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.BuildrstEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Uses the same steps as BuildrstEmployee with a single filter and no sort. It does not create
    ''' gObjReportValues, so if that object is Nothing the assignment fails and the error is
    ''' re-raised to the caller.
    ''' </summary>
    Function BuildrstAdditionDeduction(ByRef rrstAdditionDeduction As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        'builds rrstAdditionDeduction

        Dim lstrSQL As String
        Dim lblnOK As Boolean = False
        Dim lstrWhereSQL As String = ""

        On Error GoTo err_BuildrstAdditionDeduction

        gObjReportValues.CompanyId = vlngPKCompany

        lstrSQL = GetSQL("qryExportAdditionDeductionCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        BuildWhereSQL(lstrWhereSQL, "02", lstrSQL)
        lstrSQL = lstrSQL & lstrWhereSQL

        rrstAdditionDeduction = New ADODB.Recordset
        rrstAdditionDeduction.LockType = LockTypeEnum.adLockReadOnly

        lblnOK = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, rrstAdditionDeduction, LockTypeEnum.adLockReadOnly)

        BuildrstAdditionDeduction = lblnOK

        Exit Function

err_BuildrstAdditionDeduction:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.BuildrstAdditionDeduction"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Builds the company recordset with one filter and no sort. Like the other builders, it
    ''' requires gObjReportValues to exist already.
    ''' </summary>
    Function BuildrstCompany(ByRef rrstCompany As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        'builds rrstCompany

        Dim lstrSQL As String
        Dim lblnOK As Boolean = False
        Dim lstrWhereSQL As String = ""

        On Error GoTo err_BuildrstCompany

        gObjReportValues.CompanyId = vlngPKCompany

        lstrSQL = GetSQL("qryExportCompanyCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        BuildWhereSQL(lstrWhereSQL, "02", lstrSQL)
        lstrSQL = lstrSQL & lstrWhereSQL

        rrstCompany = New ADODB.Recordset
        rrstCompany.LockType = LockTypeEnum.adLockReadOnly

        lblnOK = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, rrstCompany, LockTypeEnum.adLockReadOnly)

        BuildrstCompany = lblnOK

        Exit Function

err_BuildrstCompany:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.BuildrstCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Builds the per-employee addition and deduction recordset with one filter and no sort. It
    ''' depends on the shared report values and the connection being in place.
    ''' </summary>
    Function BuildrstEmployeeAdditionDeduction(ByRef rrstEmployeeAdditionDeduction As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        'builds rrstEmployeeAdditionDeduction

        Dim lstrSQL As String
        Dim lblnOK As Boolean = False
        Dim lstrWhereSQL As String = ""

        On Error GoTo err_BuildrstEmployeeAdditionDeduction

        gObjReportValues.CompanyId = vlngPKCompany

        lstrSQL = GetSQL("qryExportEmployeeAdditionDeductionCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        BuildWhereSQL(lstrWhereSQL, "02", lstrSQL)
        lstrSQL = lstrSQL & lstrWhereSQL

        rrstEmployeeAdditionDeduction = New ADODB.Recordset
        rrstEmployeeAdditionDeduction.LockType = LockTypeEnum.adLockReadOnly

        lblnOK = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, rrstEmployeeAdditionDeduction, LockTypeEnum.adLockReadOnly)

        BuildrstEmployeeAdditionDeduction = lblnOK

        Exit Function

err_BuildrstEmployeeAdditionDeduction:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.BuildrstEmployeeAdditionDeduction"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Builds the employee AEO recordset with the single common filter. The rows come back in
    ''' whatever order the query returns them.
    ''' </summary>
    Function BuildrstEmployeeAEO(ByRef rrstEmployeeAEO As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        'builds rrstEmployeeAEO

        Dim lstrSQL As String
        Dim lblnOK As Boolean = False
        Dim lstrWhereSQL As String = ""

        On Error GoTo err_BuildrstEmployeeAEO

        gObjReportValues.CompanyId = vlngPKCompany

        lstrSQL = GetSQL("qryExportEmployeeAEO", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        BuildWhereSQL(lstrWhereSQL, "02", lstrSQL)
        lstrSQL = lstrSQL & lstrWhereSQL

        rrstEmployeeAEO = New ADODB.Recordset
        rrstEmployeeAEO.LockType = LockTypeEnum.adLockReadOnly

        lblnOK = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, rrstEmployeeAEO, LockTypeEnum.adLockReadOnly)

        BuildrstEmployeeAEO = lblnOK

        Exit Function

err_BuildrstEmployeeAEO:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.BuildrstEmployeeAEO"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Combines two filter codes, and both accumulate in lstrWhereSQL before being appended to the
    ''' base SQL.
    ''' </summary>
    Function BuildrstEmployeeBF(ByRef rrstEmployeeBF As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        'builds rrstEmployeeBF

        Dim lstrSQL As String
        Dim lblnOK As Boolean = False
        Dim lstrWhereSQL As String = ""

        On Error GoTo err_BuildrstEmployeeBF


        gObjReportValues.CompanyId = vlngPKCompany

        lstrSQL = GetSQL("qryExportEmployeeBFCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        BuildWhereSQL(lstrWhereSQL, "02", lstrSQL)
        BuildWhereSQL(lstrWhereSQL, "41", lstrSQL)
        lstrSQL = lstrSQL & lstrWhereSQL

        rrstEmployeeBF = New ADODB.Recordset
        rrstEmployeeBF.LockType = LockTypeEnum.adLockReadOnly

        lblnOK = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, rrstEmployeeBF, LockTypeEnum.adLockReadOnly)

        BuildrstEmployeeBF = lblnOK

        Exit Function

err_BuildrstEmployeeBF:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.BuildrstEmployeeBF"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' This query groups its rows, so the filters have to be placed ahead of its GROUP BY clause
    ''' rather than simply appended.
    ''' </summary>
    Function BuildrstEmployeeBFNI(ByRef rrstEmployeeBFNI As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        'builds rrstEmployeeBFNI

        Dim lstrSQL As String = ""
        Dim lblnOK As Boolean = False
        Dim lstrWhereSQL As String = ""
        Dim lstrTotalsWhereSQL As String = ""
        Dim lstrGroupBy As String = ""

        On Error GoTo err_BuildrstEmployeeBFNI

        gObjReportValues.CompanyId = vlngPKCompany

        lstrSQL = GetSQL("qryExportEmployeeBFNICSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        BuildWhereSQL(lstrTotalsWhereSQL, "02", lstrSQL)
        BuildWhereSQL(lstrTotalsWhereSQL, "41", lstrSQL)
        ' The GROUP BY clause is moved out of lstrSQL into lstrGroupBy and added back after the
        ' filters, because SQL requires WHERE to come before GROUP BY.
        RemoveSQLClause(lstrGroupBy, lstrSQL, "GROUP BY")
        lstrSQL = lstrSQL & lstrTotalsWhereSQL & lstrGroupBy

        rrstEmployeeBFNI = New ADODB.Recordset
        rrstEmployeeBFNI.LockType = LockTypeEnum.adLockReadOnly

        lblnOK = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, rrstEmployeeBFNI, LockTypeEnum.adLockReadOnly)

        BuildrstEmployeeBFNI = lblnOK

        Exit Function

err_BuildrstEmployeeBFNI:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.BuildrstEmployeeBFNI"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Builds the per-employee pension recordset with one filter. It adds no sort order, so rows
    ''' come back as the query returns them.
    ''' </summary>
    Function BuildrstEmployeePension(ByRef rrstEmployeePension As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        'builds rrstEmployeePension

        Dim lstrSQL As String = ""
        Dim lblnOK As Boolean = False
        Dim lstrWhereSQL As String = ""
        Dim lstrOrderBy As String = ""

        On Error GoTo err_BuildrstEmployeePension

        gObjReportValues.CompanyId = vlngPKCompany
        lstrSQL = GetSQL("qryExportEmployeePensionCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        BuildWhereSQL(lstrWhereSQL, "02", lstrSQL)
        lstrSQL = lstrSQL & lstrWhereSQL

        rrstEmployeePension = New ADODB.Recordset
        rrstEmployeePension.LockType = LockTypeEnum.adLockReadOnly

        lblnOK = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, rrstEmployeePension, LockTypeEnum.adLockReadOnly)

        BuildrstEmployeePension = lblnOK

        Exit Function

err_BuildrstEmployeePension:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.BuildrstEmployeePension"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Builds the pension recordset using the same steps and precondition as the other
    ''' single-filter builders.
    ''' </summary>
    Function BuildrstPension(ByRef rrstPension As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        'builds rrstPension

        Dim lstrSQL As String
        Dim lblnOK As Boolean = False
        Dim lstrWhereSQL As String = ""

        On Error GoTo err_BuildrstPension

        gObjReportValues.CompanyId = vlngPKCompany

        lstrSQL = GetSQL("qryExportPensionCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        BuildWhereSQL(lstrWhereSQL, "02", lstrSQL)
        lstrSQL = lstrSQL & lstrWhereSQL

        rrstPension = New ADODB.Recordset
        rrstPension.LockType = LockTypeEnum.adLockReadOnly

        lblnOK = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, rrstPension, LockTypeEnum.adLockReadOnly)

        BuildrstPension = lblnOK

        Exit Function

err_BuildrstPension:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.BuildrstPension"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Class
