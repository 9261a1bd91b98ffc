' Reads a comma-separated student loan export and matches each row to an employee, first by PAYE
' reference and then by IRPRNumber or NINumber. For matched employees it applies start (SL1) or
' stop (SL2) dates; rows that are unmatched or malformed become anomaly records, and a report of
' them is offered at the end. ImportSLChanges reads the file one row at a time, filling per-row
' strings and flags inside a fixed fifteen-step field loop, then decides after that loop whether
' to update, record or skip. objCompanyL carries over from row to row, while the other row fields
' are reset at the start of each row. The menu handlers open reports by id through InitReport or
' RunReportDLL and display any error to the user rather than raising it.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports System.IO.File
Imports GalneRen
Imports NORMEVEX
Imports System.ComponentModel

Partial Friend Class frmMDI
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' vstrFilePath names the export to read, and vblnSL2 lets a header without a PLAN TYPE column
    ''' pass. lngEmployees sets the progress bar maximum, so it must be at least the number of data
    ''' rows, because setting a progress value above the maximum raises an error. Any runtime error
    ''' closes the file and the progress form, then raises the error again to the caller.
    ''' </summary>
    Private Function ImportSLChanges(ByVal vstrFilePath As String, ByVal lngEmployees As Long, ByVal vblnSL2 As Boolean) As Boolean

        Dim objSourceStream As System.IO.StreamReader
        Dim strString As String
        Dim blnValidFile As Boolean
        Dim blnUpdate As Boolean
        Dim blnAnomaly As Boolean
        Dim blnLeaver As Boolean
        Dim blnDataValid As Boolean
        Dim blnResult As Boolean
        Dim colCompanys As clsCompanys
        Dim colEmployees As clsEmployees
        Dim colEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys
        Dim objEmployee As VELRERIX.clsEmployee
        Dim objCompanyL As clsCompany
        Dim strCompanyIds As String
        Dim strName As String
        Dim strNino As String
        Dim strpayrollnumber As String
        Dim strPayeref As String
        Dim strSupplementaryDescription As String
        Dim strDescription As String
        Dim objTaxDistricts As clsTaxDistricts
        Dim strTaxDistrictRef As String
        Dim strFormType As String
        Dim strFullPayee As String
        Dim objAllCompanys As clsCompanys
        Dim strCompanyName As String
        Dim strRefChanged As String
        Dim lngPKCompany As Long
        Dim strClientNumber As String
        Dim strOldValue As String
        Dim strNewValue As String
        Dim dtmNewDate As Date
        Dim dtmOldDate As Date
        Dim dblNewValue As Double
        Dim dblOldValue As Double
        Dim blnUpdatedLeft As Boolean
        Dim objLUPayrollStatuss As VELRERIX.clsLUPayrollStatuss
        Dim objFrmProgress As frmProgress
        Dim strDepartment As String
        Dim strDivision As String
        Dim strLocation As String
        Dim lngCount As Long
        Dim lng2Counter As Long
        ' Counts rows routed to the anomaly report; a non-zero value at the end opens that report.
        Dim lngLastPayChangesCount As Long
        Dim objReportValues As clsReportValues
        Dim i As Integer
        Dim intStringPosition As Integer
        Dim enmPlanType As GalneRen.Payroll.Enums.StudentLoanPlanType
        ' Counts employees actually updated, for the closing message.
        Dim lngSLChanges As Long
        Dim strError As String
        Dim strLine As String
        Dim strEmployeeName As String
        Dim dtmLimitDate As Date

        strString = ""
        strCompanyName = ""
        strPayeref = ""
        strDivision = ""
        strNino = ""
        strFullPayee = ""
        strFormType = ""
        strName = ""
        strLocation = ""
        strNewValue = ""
        colEmployeesForCompanys = New VELRERIX.clsEmployeesForCompanys
        objEmployee = New VELRERIX.clsEmployee
        ' objCompanyL starts as an empty company and later holds the last company matched by a
        ' PAYE reference; it is not reset between rows, and a row whose reference is not found
        ' sets it to Nothing.
        objCompanyL = New clsCompany
        strSupplementaryDescription = ""
        strOldValue = ""
        strDepartment = ""
        strClientNumber = ""
        strpayrollnumber = ""
        strError = ""
        strDescription = ""
        objTaxDistricts = New VELRERIX.clsTaxDistricts
        strTaxDistrictRef = ""
        strRefChanged = ""
        objAllCompanys = New clsCompanys
        strCompanyIds = ""

        On Error GoTo ErrorHandler

        objSourceStream = System.IO.File.OpenText(vstrFilePath)

        blnValidFile = True
        colCompanys = New clsCompanys
        ' colCompanys is filled once here and then refilled by the tax-reference lookup for each
        ' row's PAYE reference.
        blnResult = gobjVELRERIX.TorteTecSelectEntities("Company", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.StartLetter, colCompanys)

        objFrmProgress = New frmProgress

        ' The bar advances by one for every data row, whatever its outcome.
        With objFrmProgress.prgProgress
            .Minimum = 0
            .Maximum = lngEmployees
            .Value = 0
            .Visible = True
        End With

        objFrmProgress.lblInfo.Text = "Student Loan update"

        objFrmProgress.Show()

        ' Each pass handles one data row; the header checks run only on the first pass, guarded by
        ' blnValidFile.
        Do While (objSourceStream.EndOfStream = False)

            ' On the first pass this line is thrown away and the next read is expected to be the
            ' column header.
            strLine = objSourceStream.ReadLine

            If blnValidFile Then
                blnValidFile = False

                strLine = objSourceStream.ReadLine

                ' If the stream ends right after the second line, the extra read returns Nothing
                ' and the loop stops without checking a header.
                If objSourceStream.EndOfStream = False Then

                    If strLine.IndexOf("Start/Stop date") = -1 Then

                        DisplayValidationMessage("Invalid file format")
                        Exit Do

                    End If

                    ' UCase on both sides makes the PLAN TYPE test case-insensitive; the column is
                    ' required unless vblnSL2 is set.
                    If UCase(strLine).IndexOf(UCase("PLAN TYPE")) = -1 And vblnSL2 = False Then

                        DisplayValidationMessage("Invalid file format." & vbNewLine & vbNewLine &
                                                  "Ensure your export files have been created using version 2.4.2 or later of the PAYE Desktop viewer.")

                        Exit Do

                    End If

                    ' Moves past the header to the first data row.
                    strLine = objSourceStream.ReadLine
                Else

                    strLine = objSourceStream.ReadLine

                    If strLine Is Nothing Then Exit Do

                End If

            End If

            ' A line holding only commas leaves strRefChanged empty and is handled like a blank
            ' line; both end a section, after which a new Start/Stop date header must come before
            ' more rows.
            strRefChanged = strLine.Replace(",", "")

            If strLine.Length = 0 Then

                ' A blank last line ends the import without a message.
                If objSourceStream.EndOfStream Then Exit Do
                strLine = objSourceStream.ReadLine

                If strLine.IndexOf("Start/Stop date") = -1 Then

                    DisplayValidationMessage("Invalid file format")
                    Exit Do

                End If

                strLine = objSourceStream.ReadLine

            Else

                If strRefChanged.Length = 0 Then

                    If objSourceStream.EndOfStream Then Exit Do
                    strLine = objSourceStream.ReadLine

                    If strLine.IndexOf("Start/Stop date") = -1 Then
                        DisplayValidationMessage("Invalid file format")
                        Exit Do
                    End If

                    strLine = objSourceStream.ReadLine

                End If

            End If

            ' If the row after a section header is itself blank, one more header is expected, so a
            ' section with no rows is passed over.
            If strLine.Length = 0 Then

                strLine = objSourceStream.ReadLine

                If strLine.IndexOf("Start/Stop date") = -1 Then
                    DisplayValidationMessage("Invalid file format")
                    Exit Do
                End If

                strLine = objSourceStream.ReadLine

            End If

            ' Per-row values are cleared here; strPayeref, strDepartment, strDivision,
            ' strCompanyName and dtmNewDate are not cleared, but they are overwritten when their
            ' own fields are read on the row.
            strpayrollnumber = ""
            strFormType = ""
            strError = ""
            strDescription = ""
            objEmployee = Nothing
            strName = ""
            dblNewValue = 0
            dblOldValue = 0
            strFullPayee = ""
            strNino = ""
            strClientNumber = ""
            ' Plan type 1 stays in place when field 12 holds no recognised plan number.
            enmPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1

            ' Fields are taken by position, one per pass, so i is the column number used by the
            ' Select Case below.
            For i = 1 To 15

                ' How the next field is cut depends on how the remaining text starts: ,, or ,''
                ' uses a plain comma delimiter, and anything else applies the quoted "," delimiter
                ' twice. A remainder of just a comma and a quote, or an empty remainder, makes the
                ' record continue on the next physical line, so one record may span several lines.
                If strLine.Length > 0 Then

                    If strLine = ",""" Then

                        strLine = objSourceStream.ReadLine

                        strString = GetNextStr(strLine, """,""")

                    Else

                        If strLine.StartsWith(",,") Then

                            strString = GetNextStr(strLine, ",")

                        ElseIf strLine.StartsWith(",''") Then

                            strString = GetNextStr(strLine, ",")

                        Else

                            strString = GetNextStr(strLine, """,""")
                            strString = GetNextStr(strLine, """,""")

                        End If

                    End If

                Else

                    strLine = objSourceStream.ReadLine

                    strString = GetNextStr(strLine, """,""")
                    strString = GetNextStr(strLine, """,""")
                    strString = GetNextStr(strLine, """,""")

                End If

                Select Case i

                    Case 1

                        dtmLimitDate = CDate("01/01/1800")

                        If strString.Length > 0 Then
                            If IsDate(strString) Then
                                dtmLimitDate = CDate(strString)
                            End If
                        End If

                    Case 2

                        strEmployeeName = strString

                    Case 3

                    Case 4

                        strPayeref = strString

                        objFrmProgress.lblInfo.Text = "Student Loan update" & " " & strPayeref

                        strCompanyIds = ""

                        ' The first three characters must be numeric: 123/AB456 passes, while
                        ' AB1/234 or a two-character value is recorded as an error. The company
                        ' search below still runs for that row.
                        If strPayeref.Length > 0 AndAlso (strPayeref.Length < 3 OrElse IsNumeric(strPayeref.Substring(0, 3)) = False) Then
                            'Invalid format set failed flag

                            blnDataValid = True
                            strError = "PAYE reference is in invalid format."

                        End If

                        blnUpdate = False

                        If strString.Length = 0 Then

                            blnUpdate = False
                            blnDataValid = True
                            strDescription = "PAYE reference is blank."

                        Else

                            ' A hit on the company kept from an earlier row sets the company name
                            ' and progress text; those remain even though its id and flag are
                            ' cleared next, until a later match overwrites them.
                            If objCompanyL Is Nothing = False Then

                                If objCompanyL.TaxRef Is Nothing = False And objCompanyL.Closed = False Then

                                    strTaxDistrictRef = ""

                                    If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", objCompanyL.FKTaxDistrict, objTaxDistricts) Then
                                        strTaxDistrictRef = objTaxDistricts(1).TaxDistrict
                                    End If

                                    If strPayeref.ToUpper = strTaxDistrictRef & "/" & objCompanyL.TaxRef.ToUpper Then
                                        blnUpdate = True
                                        strCompanyIds = strCompanyIds & objCompanyL.PKCompany & ","
                                        strCompanyName = objCompanyL.CompanyName
                                        objFrmProgress.lblInfo.Text = "Tax Code update" & " " & strFormType & " " & strCompanyName
                                    End If

                                End If

                            End If

                            ' Several companies can share one PAYE scheme, so all of them are
                            ' always searched, the cached company included.
                            strCompanyIds = ""
                            blnUpdate = False
                            If blnUpdate = False Then

                                ' The text after the first slash is the tax reference looked up,
                                ' so 123/AB456 gives AB456; without a slash IndexOf returns -1 and
                                ' the whole string is used.
                                intStringPosition = strString.IndexOf("/")

                                strTaxDistrictRef = strString.Substring(intStringPosition + 1)

                                If modDeclarations.gobjVELRERIX.TorteTecSelectCompanyByTaxRef(strTaxDistrictRef, colCompanys) Then


                                End If

                                ' Each candidate is confirmed against the full district/reference
                                ' string in upper case. Every match appends its id, building for
                                ' example 12,15, and objCompanyL ends up as the last match.
                                For Each objCand As clsCompany In colCompanys.CollectionObj

                                    strTaxDistrictRef = ""

                                    If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", objCand.FKTaxDistrict, objTaxDistricts) Then
                                        strTaxDistrictRef = objTaxDistricts(1).TaxDistrict
                                    End If

                                    If strPayeref.ToUpper = strTaxDistrictRef & "/" & objCand.TaxRef.ToUpper Then
                                        blnUpdate = True
                                        objCompanyL = objCand
                                        strCompanyName = objCand.CompanyName
                                        objFrmProgress.lblInfo.Text = "Tax Code update" & " " & strFormType & " " & strCompanyName
                                        strCompanyIds = strCompanyIds & objCand.PKCompany & ","
                                    End If

                                Next

                            End If

                            ' Clearing objCompanyL means the next row does not test this company
                            ' first.
                            If blnUpdate = False Then

                                objCompanyL = Nothing
                                blnDataValid = True
                                strError = "Tax District reference " & strPayeref & " can not be found."

                            End If

                        End If

                    Case 5

                        strNino = strString

                    Case 6

                        strDepartment = strString

                    Case 7

                        strDivision = strString

                    Case 8

                    Case 9

                        If IsNumeric(strString) Then

                            strFullPayee = strString

                        Else

                            strFullPayee = strString

                        End If

                        blnUpdatedLeft = False
                        blnAnomaly = False

                        ' blnUpdate here is the result of the field 4 search, so the employee
                        ' lookup runs only when at least one company id was collected.
                        If blnUpdate Then

                            colEmployees = New VELRERIX.clsEmployees
                            ' Ids are used from the front, so 12,15, yields 12 and then 15, until
                            ' the list is empty or an employee is found.
                            Do Until strCompanyIds.Length = 0

                                strClientNumber = ""

                                lngPKCompany = CLng(modGeneric.GetNextStr(strCompanyIds, ","))

                                    ' strClientNumber comes from the company row, and closed
                                    ' companies are skipped without reading their employees.
                                    If gobjVELRERIX.TorteTecSelectEntity("Company", lngPKCompany, objAllCompanys) Then

                                        strClientNumber = objAllCompanys(1).ClientNumber

                                    End If

                                    If objAllCompanys(1).Closed = False Then

                                        If gobjVELRERIX.TorteTecSelectEntityByFK("Employee",
                                                                                 "Company",
                                                                                 lngPKCompany, colEmployees) Then

                                            ' IRPRNumber is tried first across the company's
                                            ' employees; an empty value from the file never
                                            ' matches.
                                            For lngCount = 1 To colEmployees.Count

                                                blnUpdatedLeft = False

                                                If strFullPayee = colEmployees(lngCount).IRPRNumber And strFullPayee <> "" Then

                                                    objEmployee = colEmployees(lngCount)

                                                    blnUpdatedLeft = True

                                                    objLUPayrollStatuss = New VELRERIX.clsLUPayrollStatuss

                                                    If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", objEmployee.FKLUPayrollStatus, objLUPayrollStatuss) Then

                                                        ' A matched employee whose payroll status is Leaver
                                                        ' is flagged for the anomaly report instead of being
                                                        ' updated.
                                                        If objLUPayrollStatuss(1).PayrollStatus = "Leaver" Then

                                                            blnLeaver = True
                                                            strSupplementaryDescription = "Employee is a leaver."

                                                        End If

                                                    End If

                                                    Exit For

                                                End If

                                            Next

                                            ' The NINumber search runs only when no payroll number
                                            ' matched, and it makes the same leaver check.
                                            If blnUpdatedLeft = False Then

                                                For lngCount = 1 To colEmployees.Count

                                                    blnUpdatedLeft = False

                                                    If strNino = colEmployees(lngCount).NINumber And strNino <> "" Then

                                                        objEmployee = colEmployees(lngCount)

                                                        blnUpdatedLeft = True

                                                        objLUPayrollStatuss = New VELRERIX.clsLUPayrollStatuss

                                                        If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", objEmployee.FKLUPayrollStatus, objLUPayrollStatuss) Then

                                                                If objLUPayrollStatuss(1).PayrollStatus = "Leaver" Then

                                                                    blnLeaver = True
                                                                    strSupplementaryDescription = "Employee is a leaver."

                                                                End If

                                                        End If

                                                        Exit For

                                                    End If

                                                Next

                                            End If

                                            ' The first company with a matching employee ends the
                                            ' search; any remaining ids are not read.
                                            If blnUpdatedLeft Then

                                                Exit Do

                                            End If

                                        End If

                                    End If

                            Loop

                            ' No employee found in any open company flags the row through
                            ' blnLeaver, so it is reported and counted but not updated.
                            If blnUpdatedLeft = False Then

                                blnLeaver = True
                                strSupplementaryDescription = "IRPRNumber and NI Number not found."

                            End If

                        End If

                    Case 10

                        ' A blank or non-date value gives the "no date" value, so the row is not
                        ' applied.
                        If IsDate(strString) Then
                            dtmNewDate = CDate(strString)
                        Else
                            dtmNewDate = CDate("01/01/1800")
                        End If

                    Case 11

                        blnUpdate = False

                        strCompanyName = ""

                        ' The company name from the file replaces the matched company's name and
                        ' is the one used by anomaly records written after this field.
                        strCompanyName = strString

                        objFrmProgress.lblInfo.Text = objFrmProgress.lblInfo.Text & " " & strCompanyName

                    Case 12

                        ' Plan numbers are accepted with or without a leading zero. SL1 or SL2 in
                        ' this position is taken as the form type, so a row whose twelfth field
                        ' carries the form type is still handled. Any other value, a blank one
                        ' included, flags the row as invalid.
                        If strString = "02" Or strString = "2" Then

                            enmPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType2

                        ElseIf strString = "01" Or strString = "1" Then

                            enmPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1

                        Else

                            If strString.ToUpper = "SL1" Then

                                strFormType = strString

                                objFrmProgress.lblInfo.Text = objFrmProgress.lblInfo.Text & " " & strFormType

                            ElseIf strString.ToUpper = "SL2" Then

                                strFormType = strString

                                objFrmProgress.lblInfo.Text = objFrmProgress.lblInfo.Text & " " & strFormType

                            Else

                                blnLeaver = True
                                strSupplementaryDescription = "Form type in invalid format."

                            End If

                        End If

                    Case 13

                        ' Field 13 sets the form type when it holds SL1 or SL2; other values leave
                        ' whatever field 12 set.
                        If strString.ToUpper = "SL1" Then

                            strFormType = strString

                            objFrmProgress.lblInfo.Text = objFrmProgress.lblInfo.Text & " " & strFormType

                        ElseIf strString.ToUpper = "SL2" Then

                            strFormType = strString

                            objFrmProgress.lblInfo.Text = objFrmProgress.lblInfo.Text & " " & strFormType

                        End If

                    Case 14

                    Case 15

                End Select

                ' Anomalies found while reading fields are written at once and their description
                ' is cleared, so each reason is written once. blnLeaver stays set for the rest of
                ' the row, so a reason found later is also written. Under Option Strict Off a
                ' non-zero Length counts as True.
                If blnLeaver Then

                    If strSupplementaryDescription.Length Then

                        blnResult = InsertReportPayAnomalyRecord(strDepartment, strFullPayee, "PDV:" & strCompanyName & " " & strPayeref & " " & strNino & " " & strSupplementaryDescription, strCompanyName, strClientNumber, strClientNumber & " " & strCompanyName & " " & strPayeref)

                        strSupplementaryDescription = ""

                    End If

                End If

            Next

            ' blnDataValid set means the PAYE reference was blank, malformed or not found; the row
            ' is written to the anomaly report and counted, and no employee is changed.
            If blnDataValid Then

                If objCompanyL Is Nothing = False Then
                    strClientNumber = objCompanyL.ClientNumber
                End If

                ' strError is written if present, followed by the first non-empty value among
                ' strOldValue, strSupplementaryDescription, strpayrollnumber and strDescription.
                If strError.Length > 0 Then
                    blnResult = InsertReportPayAnomalyRecord(strDepartment, strFullPayee, "PDV:" & strNino & " " & strError, strCompanyName, strClientNumber, strClientNumber & " " & strCompanyName & " " & strError)
                End If

                If strOldValue.Length > 0 Then

                    blnResult = InsertReportPayAnomalyRecord(strDepartment, strFullPayee, "PDV:" & strNino & " " & strOldValue, strCompanyName, strClientNumber, strClientNumber & " " & strCompanyName & " " & strPayeref)

                Else

                    If strSupplementaryDescription.Length > 0 Then

                        blnResult = InsertReportPayAnomalyRecord(strDepartment, strFullPayee, "PDV:" & strNino & " " & strSupplementaryDescription, strCompanyName, strClientNumber, strClientNumber & " " & strCompanyName & " " & strPayeref)

                    Else

                        If strpayrollnumber.Length > 0 Then

                            blnResult = InsertReportPayAnomalyRecord(strDepartment, strFullPayee, "PDV:" & strNino & " " & strpayrollnumber, strCompanyName, strClientNumber, strCompanyName & " " & strClientNumber & " " & strPayeref)

                        Else

                            If strDescription.Length > 0 Then

                                blnResult = InsertReportPayAnomalyRecord(strDepartment, strFullPayee, "PDV:" & strNino & " " & strDescription, strCompanyName, strClientNumber, strClientNumber & " " & strCompanyName & " " & strPayeref)

                            End If

                        End If

                    End If

                End If


                lngLastPayChangesCount = lngLastPayChangesCount + 1

            Else

                ' Leaver, unmatched and bad form type rows were already written during the field
                ' loop, so here they are only counted.
                If blnLeaver = True Then

                    lngLastPayChangesCount = lngLastPayChangesCount + 1

                Else

                    ' "SL1" and "SL2" lead to an update in any case, as the checks above accept.
                    If strFormType.ToUpper = "SL1" Then

                        ' Only a row matched in field 9 reaches this branch, because the unmatched
                        ' cases set blnLeaver or blnDataValid. A date field that was blank or not
                        ' a date skips the row without any record.
                        If dtmNewDate <> CDate("01/01/1800") Then

                            objEmployee.StudentLoan = True
                            dtmOldDate = objEmployee.StudentLoanStartDate

                            ' An existing start date is kept. For example, an employee who already
                            ' has a start date keeps it and only gets the flag and plan type set,
                            ' and the audit shows that same date as both old and new.
                            If objEmployee.StudentLoanStartDate = CDate("01/01/1800") Then
                                objEmployee.StudentLoanStartDate = dtmNewDate
                            End If

                            objEmployee.enmStudentLoanPlanType = enmPlanType

                            ' The counter and the audit record follow only a successful update.
                            If gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee) Then

                                lngSLChanges = lngSLChanges + 1

                                blnResult = InsertAuditRecord(objEmployee.FKCompany, objEmployee.PKEmployee,
                                                       "PDV:" & "Student Loan start date added from PDV",
                                                       dtmOldDate,
                                                       objEmployee.StudentLoanStartDate,
                                                       gobjGlobalData.CurrentUser.UserName, False)

                            End If
                        End If

                    Else

                        ' A form type other than SL1 or SL2 passes through with no update and no
                        ' record.
                        If strFormType.ToUpper = "SL2" Then

                            If dtmNewDate <> CDate("01/01/1800") Then
                                ' A stop date needs a student loan already on the employee.
                                ' Otherwise an anomaly record is written, but it does not add to
                                ' the count that decides whether the report opens.
                                If objEmployee.StudentLoan = True Then
                                    dtmOldDate = objEmployee.SLoanStopDate
                                    objEmployee.SLoanStopDate = dtmNewDate

                                    If gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee) Then
                                        lngSLChanges = lngSLChanges + 1

                                        blnResult = InsertAuditRecord(objEmployee.FKCompany, objEmployee.PKEmployee,
                                                               "PDV:" & "Student Loan stop date added",
                                                               dtmOldDate,
                                                               dtmNewDate,
                                                               gobjGlobalData.CurrentUser.UserName, False)

                                    End If
                                Else

                                    blnResult = InsertReportPayAnomalyRecord(strDepartment, strFullPayee, "PDV:" & strNino & " No Student Loan is set up.", strCompanyName, strClientNumber, strClientNumber & " " & strCompanyName & " " & strPayeref)

                                End If
                            End If

                        End If

                    End If

                End If

            End If

            ' These two flags carry across fields within a row, so they must be cleared before the
            ' next row.
            blnLeaver = False
            blnDataValid = False

            lng2Counter = lng2Counter + 1
            objFrmProgress.prgProgress.Value = lng2Counter

            ' Lets the progress form repaint and respond while the import runs on the UI thread.
            Application.DoEvents()

        Loop

        objSourceStream.Close()
        objSourceStream.Dispose()
        objSourceStream = Nothing



        DisplayInformationMessage(lngSLChanges & " Employees Updated. " & lngLastPayChangesCount & " Employees with invalid data.")

        ' The anomaly report opens only when at least one row was counted as invalid; the report
        ' id and flags set here are passed to InitReport.
        If lngLastPayChangesCount > 0 Then

            objReportValues = New clsReportValues
            objReportValues.EmployeeUpdate = True
            objReportValues.PDV = True
            objReportValues.ReportId = 50
            modReports.InitReport(objReportValues)

            objReportValues = Nothing

        End If


        objFrmProgress.Dispose()
        objFrmProgress = Nothing

        Exit Function

' Releases the file and the progress form and relabels an error whose source is NORSAVEL with this
' method's name. It then raises the error again, so the caller decides how to show it.
ErrorHandler:

        If Not objSourceStream Is Nothing Then objSourceStream.Close()
        If Not objFrmProgress Is Nothing Then objFrmProgress.Dispose()

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmMDI.ImportSLChanges"

            End If

            .Raise(Err.Number, .Source, .Description)

        End With

    End Function

    ''' <summary>
    ''' Runs the report through ElectronicP60, which already handles its own errors; this handler
    ''' adds the same relabel-and-display step.
    ''' </summary>
    Private Sub ElectronicP60ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElectronicP60ToolStripMenuItem.Click

        On Error GoTo ErrorHandler

        ElectronicP60(False)

        Exit Sub

ErrorHandler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmMDI.ElectronicP60"

            End If

            DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' The selected node in the main form's company tree sets the report scope. Names starting with
    ''' Level add department, division and location filters, and names starting with Emp add the
    ''' current employee. The current company is set in every case.
    ''' </summary>
    Private Sub P60HandsealToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles P60HandsealToolStripMenuItem.Click

        Dim treeviewMain As TreeView
        Dim strsearchstring As String
        Dim objReportValues As clsReportValues

        treeviewMain = New TreeView

        On Error GoTo ErrorHandler

        ' If frmMain is not open or no node is selected, this chain raises an error, which the
        ' handler below then displays.
        treeviewMain = Application.OpenForms("frmMain").Controls("fraTreeView").Controls("tvwCompany")



        strsearchstring = treeviewMain.SelectedNode.Name
        objReportValues = New clsReportValues


        ' The length is checked before the five-character test; the Emp test takes three
        ' characters, so a shorter name raises and is shown by the handler.
        If strsearchstring.Length > 4 Then
            If strsearchstring.Substring(0, 5) = "Level" Then
                PopDeptDivLocForRptVal(objReportValues)
            End If
        End If

        If strsearchstring.Substring(0, 3) = "Emp" Then
            objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        Else
            objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        End If
        objReportValues.ReportId = 161

        InitReport(objReportValues)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmMDI.mnuReportsYearendP60HandSeal_Click"

            End If

            DisplayErrorMessage(Err)

        End With


    End Sub

    ''' <summary>
    ''' Runs the same report as the other P60 entry without a handler of its own, relying on
    ''' ElectronicP60 to display errors.
    ''' </summary>
    Private Sub ElectronicP60ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ElectronicP60ToolStripMenuItem1.Click

        ElectronicP60(False)

    End Sub

    ''' <summary>
    ''' vblnGlobalReport is passed straight to RunReportDLL, and both menu entries pass False. The
    ''' DataSet starts empty and is handed over together with the report id.
    ''' </summary>
    Private Sub ElectronicP60(ByVal vblnGlobalReport As Boolean)

        Dim dtstReportData As DataSet

        dtstReportData = New DataSet

        On Error GoTo ErrorHandler

        RunReportDLL(172, dtstReportData, vblnGlobalReport)

        Exit Sub

ErrorHandler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmMDI.ElectronicP60"

            End If

            DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Delegates to InstallSQLServerReportViewer and displays any error after relabelling it with
    ''' this handler's name.
    ''' </summary>
    Private Sub mnuAdminInstallSQLServerReportViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo ErrorHandler

        InstallSQLServerReportViewer()

        Exit Sub

ErrorHandler:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmMDI.mnuAdminInstallSQLServerReportViewer_Click"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' Unlike the P60 and e-filing entries, this one passes True as the global flag to
    ''' RunReportDLL.
    ''' </summary>
    Private Sub P45PlainPaperToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles P45PlainPaperToolStripMenuItem1.Click
        Dim dtstReportData As DataSet

        dtstReportData = New DataSet

        On Error GoTo ErrorHandler

        RunReportDLL(163, dtstReportData, True)

        Exit Sub

ErrorHandler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmMDI.mnuReportsEmployeeP45_Click"

            End If

            DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Uses the same RunReportDLL pattern, with the global flag set to False.
    ''' </summary>
    Private Sub EmployeeEfilingDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmployeeEfilingDetailsToolStripMenuItem.Click
        Dim dtstReportData As DataSet

        dtstReportData = New DataSet

        On Error GoTo ErrorHandler

        RunReportDLL(174, dtstReportData, False)

        Exit Sub

ErrorHandler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmMDI.EmployerCopyOfEOYDetailsFiledOnlineToolStripMenuItem_Click"

            End If

            DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Only the report id is set, so no company or employee is passed to InitReport.
    ''' </summary>
    Private Sub PDVChangesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PDVChangesToolStripMenuItem1.Click


        On Error GoTo ErrorHandler

        Dim objReportValue As New clsReportValues

        With objReportValue
            .ReportId = 173
        End With

        InitReport(objReportValue)

        objReportValue = Nothing

        Exit Sub

ErrorHandler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmMDI.PDVChanges"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub

    Private Sub P35SummaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles P35SummaryToolStripMenuItem.Click
        Dim objReportValues As clsReportValues


        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues

        objReportValues = New clsReportValues
        ' The report is scoped by the current company and marked as global before InitReport runs.
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        objReportValues.ReportId = 78
        objReportValues.GlobalReport = True

        InitReport(objReportValues)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmMDI.mnuReportsYearendP35Summary_Click"

            End If

            DisplayErrorMessage(Err)

        End With


    End Sub
End Class
