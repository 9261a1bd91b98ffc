' Builds read-only ADODB recordsets of one company's data for CSV export, and writes the
' addition/deduction and pension-fund sets out as CSV text. Each builder records the company id on
' the shared gObjReportValues object, fetches the base SQL of a named stored-procedure query over
' mcnnTorteTec with GetSQL, appends run-time selection text from BuildWhereSQL, and opens the
' result through gobjVELRERIX.TorteTecSelectRecordset, returning its success flag. The two export
' methods call a builder, turn each row into one comma-separated line under a fixed header with
' boolean fields written as YES or NO, and hand the text to PrintVPRecord, then append a row count
' to lblInfo. Among these methods only BuildrstEmployee creates gObjReportValues when it is
' Nothing; every other builder assigns to it directly, so the object must already exist. Every
' method re-raises its errors, replacing a source of "NORSAVEL" with its own qualified name.
Partial Friend Class frmCompanyUpdate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns through rrstEmployee a new read-only recordset from qryExportEmployeeCSV, filtered
    ''' by selection "02" and optionally sorted; the Boolean result is exactly what
    ''' TorteTecSelectRecordset reports.
    ''' </summary>
    Public Function BuildrstEmployee(ByRef rrstEmployee As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean
        '   Build the rstEmployee recordset which links to CURRENT Company

        On Error GoTo ErrLabel

        '* LOCAL VARIABLES
        Dim strSQL As String
        Dim fOK As Boolean

        Dim strWhere As String = ""
        Dim strOrderBy As String

        strOrderBy = ""

        fOK = False

        '   Instantiate the global report values object
        If gObjReportValues Is Nothing Then
            ' Created only when missing, so an object already holding other report values is
            ' reused and only its CompanyId is changed below.
            gObjReportValues = New clsReportValues
        End If

        '   Which Company ?
        gObjReportValues.CompanyId = vlngPKCompany

        ' create the sql
        strSQL = GetSQL("qryExportEmployeeCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        '   Initialise any selections made at report run-time
        BuildWhereSQL(strWhere, "02", strSQL)

        '   Sort By Staff Name and Number
        If gobjGlobalData.CurrentCompany.SortByStaffName Then
            ' SortByStaffName is tested first, so it wins when both flags are set; when neither is
            ' set strOrderBy stays empty and rows come back in whatever order the query yields.
            strOrderBy = " ORDER BY strSurname,strForenames"
        ElseIf gobjGlobalData.CurrentCompany.SortByStaffNumber Then
            strOrderBy = " ORDER BY strStaffNo"
        End If

        ' The sort text goes after the selection text because SQL requires ORDER BY to follow
        ' WHERE.
        strSQL = strSQL & strWhere & strOrderBy

        '   create recordset
        rrstEmployee = New ADODB.Recordset
        ' Read-only locking means rows can be read from this recordset but not updated through it;
        ' the same lock type is passed again to the select call.
        rrstEmployee.LockType = ADODB.LockTypeEnum.adLockReadOnly
        ' The caller's recordset variable is replaced by this new object before the select, so any
        ' recordset it held before is no longer referenced through it.
        fOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstEmployee, ADODB.LockTypeEnum.adLockReadOnly)

        Return fOK

ErrLabel:
        ' Reached only through On Error, because Return exits on the success path before this
        ' label.
        Dim objError As ErrObject : objError = Err
        ' UCase makes the test ignore case; sources other than "NORSAVEL" are left unchanged so a
        ' more specific origin set deeper down is kept.
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompanyUpdate.BuildrstEmployee"
        End If
        ' Raise rethrows to the caller with the original number and description, so failures are
        ' never swallowed here.
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' Same steps as BuildrstCompany but against qryExportAdditionDeductionCSV; it writes
    ''' gObjReportValues.CompanyId without checking for Nothing, so BuildrstEmployee or other code
    ''' must have created that object first.
    ''' </summary>
    Public Function BuildrstAdditionDeduction(ByRef rrstAdditionDeduction As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        '* LOCAL VARIABLES
        Dim strSQL As String
        Dim fOK As Boolean

        Dim strWhere As String = ""

        fOK = False

        '   Which Company ?
        gObjReportValues.CompanyId = vlngPKCompany

        ' The company is not written into strSQL by this method; it is only recorded on
        ' gObjReportValues before GetSQL and BuildWhereSQL are called.
        strSQL = GetSQL("qryExportAdditionDeductionCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        '   Initialise any selections made at report run-time
        BuildWhereSQL(strWhere, "02", strSQL)

        '   Filter the SQL
        strSQL = strSQL & strWhere

        '   create recordset
        rrstAdditionDeduction = New ADODB.Recordset
        rrstAdditionDeduction.LockType = ADODB.LockTypeEnum.adLockReadOnly
        ' A False result is handed straight back; AdditionDeductionCSVExport calls this method
        ' without checking it.
        fOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstAdditionDeduction, ADODB.LockTypeEnum.adLockReadOnly)

        Return fOK

ErrLabel:
        Dim objError As ErrObject : objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompanyUpdate.BuildrstAdditionDeduction"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' Builds the company-level recordset from qryExportCompanyCSV with the "02" selection and no
    ''' sort order.
    ''' </summary>
    Public Function BuildrstCompany(ByRef rrstCompany As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean
        '   Build the rstCompany recordset which links to CURRENT Company

        On Error GoTo ErrLabel

        '* LOCAL VARIABLES
        Dim strSQL As String
        Dim fOK As Boolean

        Dim strWhere As String = ""

        fOK = False

        '   Which Company ?
        gObjReportValues.CompanyId = vlngPKCompany

        strSQL = GetSQL("qryExportCompanyCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        '   Initialise any selections made at report run-time
        BuildWhereSQL(strWhere, "02", strSQL)

        '   Filter the SQL
        strSQL = strSQL & strWhere

        '   create recordset
        rrstCompany = New ADODB.Recordset
        rrstCompany.LockType = ADODB.LockTypeEnum.adLockReadOnly
        fOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstCompany, ADODB.LockTypeEnum.adLockReadOnly)

        Return fOK

ErrLabel:
        Dim objError As ErrObject : objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompanyUpdate.BuildrstCompany"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' Builds the per-employee addition and deduction recordset from
    ''' qryExportEmployeeAdditionDeductionCSV, selection "02" only, unsorted.
    ''' </summary>
    Public Function BuildrstEmployeeAdditionDeduction(ByRef rrstEmployeeAdditionDeduction As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        '* LOCAL VARIABLES
        Dim strSQL As String
        Dim fOK As Boolean

        Dim strWhere As String = ""

        fOK = False

        '   Which Company ?
        gObjReportValues.CompanyId = vlngPKCompany

        strSQL = GetSQL("qryExportEmployeeAdditionDeductionCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        '   Initialise any selections made at report run-time
        BuildWhereSQL(strWhere, "02", strSQL)

        '   Filter the SQL
        strSQL = strSQL & strWhere

        '   create recordset
        rrstEmployeeAdditionDeduction = New ADODB.Recordset
        rrstEmployeeAdditionDeduction.LockType = ADODB.LockTypeEnum.adLockReadOnly
        fOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstEmployeeAdditionDeduction, ADODB.LockTypeEnum.adLockReadOnly)

        Return fOK

ErrLabel:
        Dim objError As ErrObject : objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompanyUpdate.BuildrstEmployeeAdditionDeduction"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' Builds the recordset for qryExportEmployeeAEO with the "02" selection; fOK is initialised in
    ''' its declaration instead of by a separate assignment, with the same effect.
    ''' </summary>
    Public Function BuildrstEmployeeAEO(ByRef rrstEmployeeAEO As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        '* LOCAL VARIABLES
        Dim strSQL As String
        Dim fOK As Boolean = False

        Dim strWhere As String = ""

        '   Which Company ?
        gObjReportValues.CompanyId = vlngPKCompany

        strSQL = GetSQL("qryExportEmployeeAEO", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        '   Initialise any selections made at report run-time
        BuildWhereSQL(strWhere, "02", strSQL)

        '   Filter the SQL
        strSQL = strSQL & strWhere

        '   create recordset
        rrstEmployeeAEO = New ADODB.Recordset
        rrstEmployeeAEO.LockType = ADODB.LockTypeEnum.adLockReadOnly
        fOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstEmployeeAEO, ADODB.LockTypeEnum.adLockReadOnly)

        Return fOK

ErrLabel:
        Dim objError As ErrObject : objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompanyUpdate.BuildrstEmployeeAEO"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' Builds the recordset for qryExportEmployeeBFCSV and, unlike the other builders, applies two
    ''' run-time selections.
    ''' </summary>
    Public Function BuildrstEmployeeBF(ByRef rrstEmployeeBF As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        '* LOCAL VARIABLES
        Dim strSQL As String
        Dim fOK As Boolean

        Dim strWhere As String = ""

        fOK = False

        '   Which Company ?
        gObjReportValues.CompanyId = vlngPKCompany

        strSQL = GetSQL("qryExportEmployeeBFCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        '   Initialise any selections made at report run-time
        BuildWhereSQL(strWhere, "02", strSQL)
        ' The same strWhere variable is passed again with selection code "41" after "02", so
        ' whatever both calls leave in it is appended as one piece.
        BuildWhereSQL(strWhere, "41", strSQL)

        '   Filter the SQL
        strSQL = strSQL & strWhere

        '   create recordset
        rrstEmployeeBF = New ADODB.Recordset
        rrstEmployeeBF.LockType = ADODB.LockTypeEnum.adLockReadOnly
        fOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstEmployeeBF, ADODB.LockTypeEnum.adLockReadOnly)

        Return fOK

ErrLabel:
        Dim objError As ErrObject : objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompanyUpdate.BuildrstEmployeeBF"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' Builds the recordset for qryExportEmployeeBFNICSV; the base query's GROUP BY clause has to
    ''' be moved so the selection text can be inserted before it.
    ''' </summary>
    Public Function BuildrstEmployeeBFNI(ByRef rrstEmployeeBFNI As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        '* LOCAL VARIABLES
        Dim strSQL As String
        Dim fOK As Boolean = False

        Dim strWhere As String = ""
        Dim strGroupBy As String

        ' Starts empty, so when no GROUP BY clause is taken out of strSQL the final concatenation
        ' adds nothing after the WHERE text.
        strGroupBy = ""

        '   Which Company ?
        gObjReportValues.CompanyId = vlngPKCompany

        ' SQL requires WHERE before GROUP BY, so the GROUP BY text is lifted out of this SQL into
        ' strGroupBy and then re-appended after strWhere.
        strSQL = GetSQL("qryExportEmployeeBFNICSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        '   Initialise any selections made at report run-time
        BuildWhereSQL(strWhere, "02", strSQL)

        '   Remove the Group By clause, if any
        RemoveSQLClause(strGroupBy, strSQL, "GROUP BY")

        '   Append the Where and Group By clauses to the base SQL
        strSQL = strSQL & strWhere & strGroupBy

        '   create recordset
        rrstEmployeeBFNI = New ADODB.Recordset
        rrstEmployeeBFNI.LockType = ADODB.LockTypeEnum.adLockReadOnly
        fOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstEmployeeBFNI, ADODB.LockTypeEnum.adLockReadOnly)

        ' Returns the select result; the recordset itself reaches the caller through the ByRef
        ' parameter.
        Return fOK

ErrLabel:
        Dim objError As ErrObject : objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompanyUpdate.BuildrstEmployeeBFNI"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' Builds the per-employee pension recordset from qryExportEmployeePensionCSV with the "02"
    ''' selection.
    ''' </summary>
    Public Function BuildrstEmployeePension(ByRef rrstEmployeePension As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        '* LOCAL VARIABLES
        Dim strSQL As String
        Dim fOK As Boolean = False

        Dim strWhere As String = ""

        '   Which Company ?
        gObjReportValues.CompanyId = vlngPKCompany

        strSQL = GetSQL("qryExportEmployeePensionCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        '   Initialise any selections made at report run-time
        BuildWhereSQL(strWhere, "02", strSQL)

        '   Filter the SQL
        strSQL = strSQL & strWhere

        '   create recordset
        rrstEmployeePension = New ADODB.Recordset
        rrstEmployeePension.LockType = ADODB.LockTypeEnum.adLockReadOnly
        fOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstEmployeePension, ADODB.LockTypeEnum.adLockReadOnly)

        Return fOK

ErrLabel:
        Dim objError As ErrObject : objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompanyUpdate.BuildrstEmployeePension"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' Builds the pension-fund recordset from qryExportPensionCSV with the "02" selection;
    ''' PensionCSVExport reads it by column name, so those columns must stay in the query.
    ''' </summary>
    Public Function BuildrstPension(ByRef rrstPension As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        '* LOCAL VARIABLES
        Dim strSQL As String
        Dim fOK As Boolean = False

        Dim strWhere As String = ""

        '   Which Company ?
        gObjReportValues.CompanyId = vlngPKCompany

        strSQL = GetSQL("qryExportPensionCSV", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        '   Initialise any selections made at report run-time
        BuildWhereSQL(strWhere, "02", strSQL)

        '   Filter the SQL
        strSQL = strSQL & strWhere

        '   create recordset
        rrstPension = New ADODB.Recordset
        rrstPension.LockType = ADODB.LockTypeEnum.adLockReadOnly
        fOK = gobjVELRERIX.TorteTecSelectRecordset(strSQL, rrstPension, ADODB.LockTypeEnum.adLockReadOnly)

        Return fOK

ErrLabel:
        Dim objError As ErrObject : objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompanyUpdate.BuildrstPension"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' Writes the current company's additions and deductions as CSV text to vstrFilePath; returns
    ''' True when there are no rows, otherwise whatever PrintVPRecord returns.
    ''' </summary>
    Private Function AdditionDeductionCSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean

        On Error GoTo ErrLabel

        ' Starts True so that a company with no rows, which never reaches PrintVPRecord, still
        ' reports success.
        Dim fOK As Boolean = True
        Dim rstAdditionDeduction As ADODB.Recordset
        Dim strExportString As String
        ' Left at its default of 0; it both counts rows and tells the loop whether a line
        ' separator is needed.
        Dim i As Integer
        Dim strAddition As String
        Dim strBACSDeduction As String
        Dim strCarryForwardDeficit As String
        Dim strHolidayPay As String
        Dim strHolidayCredits As String
        Dim strNoEmpDedAor As String
        Dim strGrossUp As String
        Dim strNIC As String
        Dim strPension As String
        Dim strReducingBalance As String
        Dim strTax As String
        Dim strQualifyingEarnings As String
        ' strString1 collects the data lines and strString2 holds the header; they are joined only
        ' after the loop.
        Dim strString1 As String = ""
        Dim strString2 As String

        '   Initialize the mouse pointer
        Cursor.Current = Cursors.WaitCursor

        rstAdditionDeduction = New ADODB.Recordset
        ' The recordset is built for gobjGlobalData.CurrentCompany.PKCompany.
        Call BuildrstAdditionDeduction(rstAdditionDeduction, gobjGlobalData.CurrentCompany.PKCompany)

        ' Eighteen column names ending in a line break; the row text below must keep the same
        ' count and order or values shift under the wrong headings.
        strString2 = "PKAdditionDeduction," & _
                     "Description," & _
                     "ShortDesc," & _
                     "Addition," & _
                     "Tax," & _
                     "NIC," & _
                     "Pension," & _
                     "Holiday," & _
                     "GrossUp," & _
                     "Multiplier," & _
                     "OptionalRate," & _
                     "ReducingBalance," & _
                     "CarryForwardDeficit," & _
                     "PayslipPriority," & _
                     "BACSDeduction," & _
                     "blnHolidayCredits," & _
                     "blnHolidayPay," & _
                     "QE" & vbCrLf


        ' With no rows the loop is skipped and, by the matching test below, no file is written and
        ' lblInfo is unchanged.
        If rstAdditionDeduction.RecordCount > 0 Then

            Do While Not rstAdditionDeduction.EOF

                ' Each flag field becomes the text YES when its value is True and NO when it is
                ' False.
                If rstAdditionDeduction.Fields("blnAddition").Value = True Then
                    strAddition = "YES"
                Else
                    strAddition = "NO"
                End If

                If rstAdditionDeduction.Fields("blnTax").Value = True Then
                    strTax = "YES"
                Else
                    strTax = "NO"
                End If

                If rstAdditionDeduction.Fields("blnNIC").Value = True Then
                    strNIC = "YES"
                Else
                    strNIC = "NO"
                End If

                If rstAdditionDeduction.Fields("blnPension").Value = True Then
                    strPension = "YES"
                Else
                    strPension = "NO"
                End If

                ' blnHoliday is held in strHolidayCredits, which fills the column headed
                ' "Holiday".
                If rstAdditionDeduction.Fields("blnHoliday").Value = True Then
                    strHolidayCredits = "YES"
                Else
                    strHolidayCredits = "NO"
                End If

                If rstAdditionDeduction.Fields("blnGrossUp").Value = True Then
                    strGrossUp = "YES"
                Else
                    strGrossUp = "NO"
                End If

                If rstAdditionDeduction.Fields("blnReducingBalance").Value = True Then
                    strReducingBalance = "YES"
                Else
                    strReducingBalance = "NO"
                End If

                If rstAdditionDeduction.Fields("blnCarryForwardDeficit").Value = True Then
                    strCarryForwardDeficit = "YES"
                Else
                    strCarryForwardDeficit = "NO"
                End If

                If rstAdditionDeduction.Fields("blnBACSDeduction").Value = True Then
                    strBACSDeduction = "YES"
                Else
                    strBACSDeduction = "NO"
                End If

                ' blnHolidayCredits is held in strHolidayPay, which fills the column headed
                ' "blnHolidayCredits".
                If rstAdditionDeduction.Fields("blnHolidayCredits").Value = True Then
                    strHolidayPay = "YES"
                Else
                    strHolidayPay = "NO"
                End If

                ' blnHolidayPay is held in strNoEmpDedAor, which fills the column headed
                ' "blnHolidayPay".
                If rstAdditionDeduction.Fields("blnHolidayPay").Value = True Then
                    strNoEmpDedAor = "YES"
                Else
                    strNoEmpDedAor = "NO"
                End If

                If rstAdditionDeduction.Fields("blnQualifyingEarnings").Value = True Then
                    strQualifyingEarnings = "YES"
                Else
                    strQualifyingEarnings = "NO"
                End If

                ' A line break goes before every row except the first, so the text has no trailing
                ' break; with 3 rows, 2 breaks are added between them.
                If i <> 0 Then
                    strString1 &= vbCrLf
                End If

                ' Values are placed between commas, in the same order as the header. The
                ' description and short name are quoted when they hold a comma.
                strString1 = strString1 & rstAdditionDeduction.Fields("lngPKAdditionDeduction").Value & "," _
                              & QuoteCSVField(rstAdditionDeduction.Fields("strDescription").Value) & "," _
                              & QuoteCSVField(rstAdditionDeduction.Fields("strShortDesc").Value) & "," _
                              & strAddition & "," _
                              & strTax & "," _
                              & strNIC & "," _
                              & strPension & "," _
                              & strHolidayCredits & "," _
                              & strGrossUp & "," _
                              & rstAdditionDeduction.Fields("dblMultiplier").Value & "," _
                              & rstAdditionDeduction.Fields("dblOptionalRate").Value & "," _
                              & strReducingBalance & "," _
                              & strCarryForwardDeficit & "," _
                              & rstAdditionDeduction.Fields("lngPayslipPriority").Value & "," _
                              & strBACSDeduction & "," _
                              & strHolidayPay & "," _
                              & strNoEmpDedAor & "," _
                              & strQualifyingEarnings


                ' Advancing is what lets the loop reach EOF; without it the same row would be
                ' appended forever.
                rstAdditionDeduction.MoveNext()

                ' After the loop i equals the number of rows written, which is the count reported
                ' below.
                i += 1

            Loop

        End If

        If rstAdditionDeduction.RecordCount > 0 Then
            ' The header already ends in a line break, so the first data row starts on the second
            ' line; 3 rows give 4 lines in all.
            strExportString = strString2 & strString1

            ' The success flag of PrintVPRecord becomes this method's result.
            fOK = PrintVPRecord(strExportString, vstrFilePath)

            ' Appends to the existing label text instead of replacing it, e.g. 3 rows add "3
            ' Addition Deductions Created. " and a line break after earlier messages.
            lblInfo.Text &= i & " Addition Deductions Created. " & vbCrLf

        End If

        '   Initialize the mouse pointer
        Cursor.Current = Cursors.Default

        ' The wait cursor is set back to the default only on this success path.
        Return fOK

ErrLabel:
        ' Same error handling as the builders: a "NORSAVEL" source is renamed to this method and
        ' the error is re-raised.
        Dim objError As ErrObject : objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompanyUpdate.AdditionDeductionCSVExport"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' Writes the current company's pension funds as CSV text to vstrFilePath, following the same
    ''' steps as AdditionDeductionCSVExport with three YES/NO flags.
    ''' </summary>
    Private Function PensionCSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean

        On Error GoTo ErrLabel

        ' Starts True so that an empty fund list, which skips PrintVPRecord, still returns True.
        Dim fOK As Boolean = True
        Dim rstPension As ADODB.Recordset
        Dim strExportString As String
        ' Defaults to 0; counts rows and controls the line separators.
        Dim i As Integer
        Dim strString1 As String
        Dim strString2 As String
        Dim strECONSCONGLBT As String
        Dim strECONSCONHoliday As String
        Dim strIRAPP As String

        '   Initialize the mouse pointer
        Cursor.Current = Cursors.WaitCursor

        rstPension = New ADODB.Recordset
        ' The recordset is built for gobjGlobalData.CurrentCompany.PKCompany.
        Call BuildrstPension(rstPension, gobjGlobalData.CurrentCompany.PKCompany)

        strString1 = ""

        ' Thirteen column names ending in a line break; the row text below supplies thirteen
        ' values in the same order.
        strString2 = "PKPensionFund," & _
                     "strPensionFundName," & _
                     "strSchemeRef," & _
                     "strSCONCOMP," & _
                     "strSCONCOMPSuffix," & _
                     "lngSCONCOMPSchemeType," & _
                     "strSCONCOSR," & _
                     "strSCONCOSRSuffix," & _
                     "lngSCONCOSRSchemeType," & _
                     "blnIRAPP," & _
                     "lngECONSCONSelection," & _
                     "blnGrossLessBasicRateTax," & _
                     "blnHoliday" & vbCrLf


        ' An empty recordset skips the loop, and the matching test below then writes nothing.
        If rstPension.RecordCount > 0 Then

            Do While Not rstPension.EOF

                ' blnIRAPP, blnGrossLessBasicRateTax and blnHoliday each become YES when True and
                ' NO when False.
                If rstPension.Fields("blnIRAPP").Value = True Then
                    strIRAPP = "YES"
                Else
                    strIRAPP = "NO"
                End If

                If rstPension.Fields("blnGrossLessBasicRateTax").Value = True Then
                    strECONSCONGLBT = "YES"
                Else
                    strECONSCONGLBT = "NO"
                End If

                If rstPension.Fields("blnHoliday").Value = True Then
                    strECONSCONHoliday = "YES"
                Else
                    strECONSCONHoliday = "NO"
                End If

                ' A line break precedes every row but the first, so the text ends without one.
                If i <> 0 Then
                    strString1 &= vbCrLf
                End If

                ' Only the three flags are converted; every other field is appended as its plain
                ' string form with commas between.
                strString1 = strString1 & rstPension.Fields("lngPKPensionFund").Value & "," _
                              & rstPension.Fields("strPensionFundName").Value & "," _
                              & rstPension.Fields("strSchemeRef").Value & "," _
                              & rstPension.Fields("strSCONCOMP").Value & "," _
                              & rstPension.Fields("strSCONCOMPSuffix").Value & "," _
                              & rstPension.Fields("lngSCONCOMPSchemeType").Value & "," _
                              & rstPension.Fields("strSCONCOSR").Value & "," _
                              & rstPension.Fields("strSCONCOSRSuffix").Value & "," _
                              & rstPension.Fields("lngSCONCOSRSchemeType").Value & "," _
                              & strIRAPP & "," _
                              & rstPension.Fields("lngECONSCONSelection").Value & "," _
                              & strECONSCONGLBT & "," _
                              & strECONSCONHoliday

                ' Moving on is required for the loop to reach EOF.
                rstPension.MoveNext()

                ' After the loop i equals the number of fund rows written.
                i += 1

            Loop

        End If

        If rstPension.RecordCount > 0 Then
            ' Header first, then the data lines, e.g. 2 funds give 3 lines.
            strExportString = strString2 & strString1

            ' PrintVPRecord's result becomes the return value.
            fOK = PrintVPRecord(strExportString, vstrFilePath)

            ' Adds a line such as "2 Pensions Created. " beneath any earlier messages in lblInfo.
            lblInfo.Text &= i & " Pensions Created. " & vbCrLf

        End If

        '   Initialize the mouse pointer
        Cursor.Current = Cursors.Default

        ' Returns True for an empty fund list, otherwise the result of PrintVPRecord.
        Return fOK

ErrLabel:
        ' A "NORSAVEL" source is renamed to this method before the error is re-raised to the
        ' caller.
        Dim objError As ErrObject : objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmCompanyUpdate.PensionCSVExport"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

End Class
