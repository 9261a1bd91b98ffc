' Reads a comma-separated student loan export file row by row, matches each row's PAYE reference
' to companies and then its IRPR number or NI number to an employee, and applies student loan
' start dates, stop dates and plan type to that employee. Each row is split into twelve columns in
' order, and flags raised while reading them decide after the row whether it is logged as a pay
' anomaly, counted as rejected or applied. Updates go through gobjVELRERIX and each successful one
' is followed by an audit record. A summary message closes the run, and report 50 opens when any
' row was rejected. Any runtime error closes the file and the progress dialog and is raised again
' to the caller.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports BRASAVEL
Imports ADODB
Imports TelreNia1718
Imports VELRERIX
Imports NORMEVEX
Imports GalneRen

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form


#Region "Portal SL Changes"

    ''' <summary>
    ''' vstrFilePath names the export to read. lngEmployees becomes the progress bar's Maximum, so
    ''' it has to be at least the number of data rows: setting a ProgressBar Value above Maximum
    ''' raises an error that ends in ErrHand. Employee updates are issued one row at a time as each
    ''' row is read.
    ''' </summary>
    Private Function ImportPortalSLChanges(ByVal vstrFilePath As String, ByVal lngEmployees As Long) As Boolean

        Dim strLine As String
        Dim strParameterValue As String
        Dim blnFirstLine As Boolean
        Dim j As Integer
        Dim blnReturnValue As Boolean
        Dim lngCurrentLine As Long
        Dim dtaLeaverDate As Date

        Dim strPAYERef As String
        Dim strCompanyFilter As String
        Dim busCompany As VELRERIX.clsCompany
        Dim busEmployees As VELRERIX.clsEmployees
        Dim busEmployee As VELRERIX.clsEmployee
        Dim busEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys
        Dim busCompanys As VELRERIX.clsCompanys
        Dim busAllCompanys As VELRERIX.clsCompanys
        Dim busTaxDistricts As VELRERIX.clsTaxDistricts
        ' Set by the PAYE reference checks in field 4. Once set it stays set for the rest of the
        ' row and sends the row to the anomaly logging after the field loop.
        Dim blnCriticalError As Boolean
        ' Set for any employee-level rejection, not only leavers: a Leaver payroll status, no
        ' employee match, or a form type that is neither SL1 nor SL2.
        Dim blnEmployeeLeaver As Boolean
        Dim busLUPayrollStatuss As VELRERIX.clsLUPayrollStatuss
        ' Comma-terminated list of PKCompany keys whose district/TaxRef matches the row's PAYE
        ' reference, for example "12,15,". It is built in field 4 and used up key by key in field
        ' 8.
        Dim strCompanysSLAdded As String
        Dim strTempStudentLoanPlan As String
        Dim strCompanyName As String
        Dim strTaxCode As String
        Dim strNINumber As String
        Dim blnFound As Boolean
        Dim blnEmployeeFound As Boolean
        Dim blnStartFound As Boolean
        Dim strIRPRNumber As String
        Dim strErrMess As String
        Dim strNewErrMess As String
        Dim strPAYEErrMess As String
        Dim strPaymentPeriod As String
        Dim strValueType As String
        Dim strSourceData As String
        Dim strForename As String
        Dim strSurname As String
        Dim strTaxOfficeRef As String
        Dim strTaxDistrict As String
        Dim strOrganisationalName As String
        ' Rows rejected for critical or employee-level problems. A non-zero total opens report 50
        ' at the end.
        Dim lngPDVEmployeeCount As Long
        ' Rows whose employee update succeeded.
        Dim lngResult As Long
        ' 01/01/1800 serves as the "no date" value for these dates and for the employee's stored
        ' start date.
        Dim dtaSLStartDate As Date
        Dim dtaSLStopDate As Date
        Dim dtaTempSLDate As Date
        Dim sngAllowance1 As Double
        Dim sngAllowance2 As Double
        Dim lngXMLEmployeeKey As Long
        Dim lngCompanyKey As Long
        Dim intPos As Integer
        Dim strQuery As String
        Dim strPayrollStatus As String
        Dim busReportValues As clsReportValues
        Dim frmProgressDialog As frmProgress
        ' Reset to PlanType1 for each row and changed only when field 12 reads 2 or 02.
        Dim intSLPlanType As GalneRen.Payroll.Enums.StudentLoanPlanType

        strParameterValue = ""
        strCompanyName = ""
        strPAYERef = ""
        strForename = ""
        strSurname = ""
        strNINumber = ""
        strIRPRNumber = ""
        strOrganisationalName = ""
        strTempStudentLoanPlan = ""
        strQuery = ""
        strCompanyFilter = ""

        busEmployeesForCompanys = New VELRERIX.clsEmployeesForCompanys
        busEmployee = New VELRERIX.clsEmployee
        busCompany = New VELRERIX.clsCompany
        strNewErrMess = ""
        strPaymentPeriod = ""
        strSourceData = ""
        strTaxCode = ""
        strValueType = ""
        strErrMess = ""
        strPAYEErrMess = ""
        busTaxDistricts = New VELRERIX.clsTaxDistricts
        strTaxDistrict = ""
        strPayrollStatus = ""
        busCompanys = New VELRERIX.clsCompanys
        strCompanysSLAdded = ""

        ' Set before the file is opened, so a missing or unreadable file also goes to ErrHand,
        ' where objStream is checked for Nothing before closing.
        On Error GoTo ErrHand

        Dim objStream As System.IO.StreamReader = System.IO.File.OpenText(vstrFilePath)

        blnFirstLine = True

        busAllCompanys = New VELRERIX.clsCompanys
        ' Loads every Company row into busAllCompanys. That collection is also passed to
        ' TorteTecSelectCompanyByTaxRef for each row, and the field 4 search walks whatever it
        ' holds afterwards.
        blnReturnValue = gobjVELRERIX.TorteTecSelectEntities("Company", clsQTACBL.TorteTecFieldSelectionEnum.AllFields, busAllCompanys, Nothing, clsQTACBL.TorteTecSortOrderEnum.None)

        'reset progress bar, allows user to do other tasks
        frmProgressDialog = New frmProgress

        ' One step per data row; lngCurrentLine is written to Value after each row.
        With frmProgressDialog.prgProgress
            .Minimum = 0
            .Maximum = lngEmployees
            .Value = 0
            .Visible = True
        End With

        'set application message
        frmProgressDialog.lblInfo.Text = "Student Loan update"

        frmProgressDialog.Show()

        ' One pass handles one data row. A row split over two physical lines (the comma-quote case
        ' below) reads both lines.
        Do While Not objStream.EndOfStream

            strLine = objStream.ReadLine

            'Check file contains expected header fom SL file.
            If blnFirstLine And Not strLine.Contains("Plan type") Then
                ' The first line must be the column header. Anything else stops the import, and
                ' the code after the loop still closes the stream and shows a summary of 0
                ' updated.
                DisplayValidationMessage("Invalid file format")
                Exit Do
            Else
                If blnFirstLine Then
                    blnFirstLine = False
                    If strLine.Length = 0 Then
                        strLine = objStream.ReadLine
                        If Not strLine.Contains("Plan type") Then
                            DisplayValidationMessage("Invalid file format.

Ensure your export files have been created using version 2.4.2 or later of the PAYE Desktop viewer.")
                            Exit Do
                        Else
                            strLine = objStream.ReadLine
                        End If
                    End If
                    If strLine.Length = 0 Then
                        strLine = objStream.ReadLine
                        If Not strLine.Contains("Plan type") Then
                            DisplayValidationMessage("Invalid file format")
                            Exit Do
                        Else
                            strLine = objStream.ReadLine
                        End If
                    End If
                    ' Replaces the accepted header with the first data row, so the field loop
                    ' never parses the header.
                    If Not objStream.EndOfStream Then
                        strLine = objStream.ReadLine
                    End If
                End If
            End If

            ' Per-row values are reset here. blnCriticalError and blnEmployeeLeaver are reset at
            ' the bottom of the loop instead, and the other fields are overwritten as each column
            ' is read.
            strValueType = ""
            strErrMess = ""
            strPAYEErrMess = ""
            busEmployee = Nothing
            strTempStudentLoanPlan = ""
            sngAllowance1 = 0
            sngAllowance2 = 0
            strIRPRNumber = ""
            strNINumber = ""
            strTaxCode = ""
            intSLPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1

            ' Fields are taken left to right, one per pass, so j is the column number. The loop
            ' relies on GetNextStr moving through strLine, so that each call yields the next
            ' column.
            For j = 1 To 12

                'ensure not end of line
                If strLine.Length > 0 Then

                    'get first item in line ie. before ","
                    If strLine = ",""" Then
                        ' A line that is exactly a comma and a quote means the row carries on on
                        ' the next physical line. There fields are separated by quote-comma-quote,
                        ' so that separator is used for this field.
                        strLine = objStream.ReadLine
                        strParameterValue = GetNextStr(strLine, """,""")
                    Else
                        ' A field starting with an empty value or with two single quotes is taken
                        ' as it is. Every other field has its double quotes turned into spaces and
                        ' is then trimmed, so "Smith" becomes Smith.
                        If strLine.StartsWith(",,") Then
                            strParameterValue = GetNextStr(strLine, ",")
                        Else
                            If strLine.StartsWith(",''") Then
                                strParameterValue = GetNextStr(strLine, ",")
                            Else
                                strParameterValue = GetNextStr(strLine, ",")
                                strParameterValue = Trim(strParameterValue.Replace("""", " "))
                            End If
                        End If
                    End If

                Else
                    ' On an empty remainder this field is blank.
                    strParameterValue = ""
                End If

                Select Case j

                    ' Column 1 is read and discarded.
                    Case 1


                    Case 2
                        ' Held for this row only; the matching below does not use it.
                        strTaxOfficeRef = strParameterValue

                    Case 3
                        ' blnFound is cleared for each row before field 4 decides it, so a company
                        ' match never carries over from the previous row.
                        blnFound = False
                        strCompanyName = ""
                        strCompanyName = strParameterValue

                        'update progress
                        frmProgressDialog.lblInfo.Text = frmProgressDialog.lblInfo.Text & " " & strCompanyName

                    Case 4
                        'update progress
                        strPAYERef = strParameterValue
                        frmProgressDialog.lblInfo.Text = "Student Loan update " & strPAYERef

                        ' Example: "123/AB456" passes the check below, while "ABC/AB456" raises
                        ' the critical error. A reference shorter than three characters skips the
                        ' check.
                        strCompanysSLAdded = ""
                        'check paye scheme number on file to cross check with company file selected by user in new month window
                        If strPAYERef.Length >= 3 AndAlso Not IsNumeric(strPAYERef.Substring(0, 3)) Then
                            blnCriticalError = True
                            strErrMess = "PAYE reference is in invalid format."
                        End If

                        blnFound = False

                        'Check PAYERef
                        'If we have no PAYERef on file flag as error and skip
                        If strParameterValue.Length = 0 Then
                            ' With no reference there is nothing to match. No company search runs,
                            ' blnFound stays False, and field 8 does no employee lookup.
                            blnFound = False
                            blnCriticalError = True
                            strPAYEErrMess = "PAYE reference is blank."
                        Else

                            'we will cross reference using the account reference (TaxDistrict/taxref)
                            If Not busCompany Is Nothing Then
                                If Not busCompany.TaxRef Is Nothing And Not busCompany.Closed Then
                                    strTaxDistrict = ""
                                    ' The company's district name comes from its TaxDistrict row.
                                    ' If that lookup fails, strTaxDistrict stays blank and only a
                                    ' reference starting with a slash could match.
                                    If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", busCompany.FKTaxDistrict, busTaxDistricts) Then
                                        strTaxDistrict = busTaxDistricts(1).TaxDistrict
                                    End If
                                    ' The matching text is district, slash, TaxRef. District "123"
                                    ' and TaxRef "ab456" give "123/AB456", which equals a file
                                    ' value of "123/ab456" once uppercased. The district part is
                                    ' compared as stored, not uppercased.
                                    If strPAYERef.ToUpper = strTaxDistrict & "/" & busCompany.TaxRef.ToUpper Then
                                        blnFound = True
                                        strCompanysSLAdded = strCompanysSLAdded & busCompany.PKCompany & ","
                                        strCompanyName = busCompany.CompanyName
                                        'update progress
                                        frmProgressDialog.lblInfo.Text = "Tax Code update " & strOrganisationalName & " " & strCompanyName
                                    End If
                                End If
                            End If

                            ' Several companies can share one PAYE scheme, so all of them are
                            ' always searched, the cached company included.
                            strCompanysSLAdded = ""
                            blnFound = False
                            'not first time around loop, get next one from collections
                            If blnFound = False Then
                                'this returned from PDV file is the taxref field for the company table
                                intPos = strParameterValue.IndexOf("/")
                                ' The text after the first slash is passed on, so "123/AB456"
                                ' gives "AB456". With no slash, IndexOf returns -1 and the whole
                                ' reference is passed.
                                strTaxDistrict = strParameterValue.Substring(intPos + 1)
                                If gobjVELRERIX.TorteTecSelectCompanyByTaxRef(strTaxDistrict, busAllCompanys) Then

                                End If
                                ' Every candidate is tested with the same district/TaxRef rule.
                                ' Each match adds its key to strCompanysSLAdded, and the last
                                ' match becomes busCompany, whose ClientNumber is logged if the
                                ' row turns critical.
                                For Each busCand As VELRERIX.clsCompany In busAllCompanys.CollectionObj
                                    strTaxDistrict = ""
                                    If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", busCand.FKTaxDistrict, busTaxDistricts) Then
                                        strTaxDistrict = busTaxDistricts(1).TaxDistrict
                                    End If
                                    If strPAYERef.ToUpper = strTaxDistrict & "/" & busCand.TaxRef.ToUpper Then
                                        blnFound = True
                                        busCompany = busCand
                                        strCompanyName = busCand.CompanyName
                                        'update progress
                                        frmProgressDialog.lblInfo.Text = "Tax Code update " & strOrganisationalName & " " & strCompanyName
                                        strCompanysSLAdded = strCompanysSLAdded & busCand.PKCompany & ","
                                    End If
                                Next

                            End If

                            ' No company matched, so busCompany is cleared. This message replaces
                            ' any earlier strErrMess, including the format message set above.
                            If blnFound = False Then
                                busCompany = Nothing
                                blnCriticalError = True
                                strErrMess = "Tax District reference " & strPAYERef & " can not be found."
                            End If

                        End If

                    Case 5
                        strForename = strParameterValue

                    Case 6
                        strSurname = strParameterValue

                        ' strSourceData ("Surname Forename") is the name written with every
                        ' anomaly record for this row.
                        strSourceData = strSurname & " " & strForename

                    Case 7
                        strNINumber = strParameterValue

                    Case 8
                        'check both if IRPRNumber and NINumber supplied.
                        If IsNumeric(strParameterValue) Then         'IRPRNumber then
                            strIRPRNumber = strParameterValue
                        Else
                            'this coming in from eTax is in the column where IRPRNumbers reside.
                            strIRPRNumber = strParameterValue
                        End If

                        blnEmployeeFound = False
                        blnStartFound = False
                        ' The lookup runs only after a company matched. When none did,
                        ' blnCriticalError is already set, so the row never reaches the update
                        ' code with busEmployee still Nothing.
                        If blnFound Then

                            busEmployees = New VELRERIX.clsEmployees
                            'need to cycle through the companies associated with the tax code just gathered
                            Do While strCompanysSLAdded.Length <> 0
                                strTaxCode = ""
                                ' Each call takes one key off the list; once the list is empty the
                                ' loop ends. With Option Strict Off, the returned text is
                                ' converted to Long implicitly.
                                lngCompanyKey = GetNextStr(strCompanysSLAdded, ",")
                                If gobjVELRERIX.TorteTecSelectEntity("Company", lngCompanyKey, busCompanys) Then
                                    strTaxCode = busCompanys(1).ClientNumber
                                End If

                                ' Closed companies are skipped, so their employees are never
                                ' matched.
                                If busCompanys(1).Closed = False Then
                                    If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", lngCompanyKey, busEmployees, "") Then
                                        ' The IRPR number is tried first across the company's
                                        ' employees. A blank IRPR number never matches, even
                                        ' against an employee whose IRPR number is blank.
                                        For lngXMLEmployeeKey = 1 To busEmployees.Count
                                            blnEmployeeFound = False
                                            'cross reference PDV IRPRNumber with Gold db IRPRNumber
                                            If strIRPRNumber = busEmployees(lngXMLEmployeeKey).IRPRNumber And Not strIRPRNumber = "" Then
                                                busEmployee = busEmployees(lngXMLEmployeeKey)
                                                blnEmployeeFound = True
                                                busLUPayrollStatuss = New VELRERIX.clsLUPayrollStatuss
                                                ' A matched employee whose payroll status is Leaver
                                                ' stays in busEmployee, but the leaver flag blocks
                                                ' any update and gets the row logged.
                                                If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", busEmployee.FKLUPayrollStatus, busLUPayrollStatuss) Then
                                                    'its a leaver. stop processing this employee
                                                    If busLUPayrollStatuss(1).PayrollStatus = "Leaver" Then
                                                        blnEmployeeLeaver = True
                                                        strNewErrMess = "Employee is a leaver."
                                                    End If
                                                End If
                                                Exit For
                                            End If
                                        Next
                                        ' Only when no IRPR match was found is the NI number
                                        ' tried, with the same blank rule and the same leaver
                                        ' check.
                                        If Not blnEmployeeFound Then
                                            For lngXMLEmployeeKey = 1 To busEmployees.Count
                                                blnEmployeeFound = False
                                                'cross reference PDV NINumber with Gold db NINumber
                                                If strNINumber = busEmployees(lngXMLEmployeeKey).NINumber And Not strNINumber = "" Then
                                                    busEmployee = busEmployees(lngXMLEmployeeKey)
                                                    blnEmployeeFound = True
                                                    busLUPayrollStatuss = New VELRERIX.clsLUPayrollStatuss
                                                    If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", busEmployee.FKLUPayrollStatus, busLUPayrollStatuss) Then
                                                        'its a leaver. stop processing this employee
                                                        If busLUPayrollStatuss(1).PayrollStatus = "Leaver" Then
                                                            blnEmployeeLeaver = True
                                                            strNewErrMess = "Employee is a leaver."
                                                        End If
                                                    End If
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                        'if found, exit out of do loop
                                        If blnEmployeeFound Then
                                            ' The first company holding the employee wins, and
                                            ' later keys in strCompanysSLAdded are left unread.
                                            Exit Do
                                        End If
                                    End If
                                End If
                            Loop

                            ' No listed company holds the employee, so the row is rejected through
                            ' the leaver flag with this message.
                            If Not blnEmployeeFound Then
                                blnEmployeeLeaver = True
                                strNewErrMess = "IRPRNumber and NI Number not found."
                            End If
                        End If

                    Case 9
                        ' Defaults to the 01/01/1800 "no date" value and keeps it when the field
                        ' is blank or not a date.
                        dtaLeaverDate = CDate("01/01/1800")
                        If strParameterValue.Length > 0 Then
                            If IsDate(strParameterValue) Then
                                dtaLeaverDate = CDate(strParameterValue)
                            End If
                        End If

                    Case 10
                        strOrganisationalName = strParameterValue

                        'update progress
                        frmProgressDialog.lblInfo.Text = frmProgressDialog.lblInfo.Text & " " & strOrganisationalName

                        ' Column 10 is the form type. SL1 rows set a start date and SL2 rows a
                        ' stop date further down; any other value rejects the row.
                        If Not strOrganisationalName.Contains("SL1") And Not strOrganisationalName.Contains("SL2") Then
                            blnEmployeeLeaver = True
                            strNewErrMess = "Form type in invalid format."
                        End If

                    Case 11
                        ' A blank or non-date value gives the "no date" value, so the row is not
                        ' applied.
                        If IsDate(strParameterValue) Then
                            dtaTempSLDate = CDate(strParameterValue)
                        Else
                            dtaTempSLDate = CDate("01/01/1800")
                        End If

                    Case 12
                        ' Example: a raw field ="02" loses its quotes above to give = 02, then
                        ' loses the equals sign here to give 02, which selects PlanType2. Any
                        ' other value, blank included, selects PlanType1.
                        strParameterValue = Trim(strParameterValue.Replace("=", ""))
                        If strParameterValue = "02" Or strParameterValue = "2" Then
                            intSLPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType2
                        Else
                            intSLPlanType = GalneRen.Payroll.Enums.StudentLoanPlanType.PlanType1
                        End If

                End Select

                ' Checked after every field, so an employee-level message is written as soon as it
                ' arises, with the company, PAYE reference and NI number read so far. The message
                ' is then cleared so it is written only once, while the flag stays set.
                If blnEmployeeLeaver Then
                    If strNewErrMess.Length <> 0 Then
                        blnReturnValue = InsertReportPayAnomalyRecord(strSourceData, strIRPRNumber, "PDV:" & strCompanyName & " " & strPAYERef & " " & strNINumber & " " & strNewErrMess, strCompanyName, strTaxCode, strTaxCode & " " & strCompanyName & " " & strPAYERef)
                        strNewErrMess = ""
                    End If
                End If

            Next

            ' Critical rows are logged and counted but never update an employee.
            If blnCriticalError Then
                ' When the search matched a company, busCompany is that match and supplies the
                ' client number for the log.
                If Not busCompany Is Nothing Then
                    strTaxCode = busCompany.ClientNumber
                End If
                'strTaxCode may confuse clients as not from gold db, by using "PDV:" at start of description they will know comes from BACS view
                If strErrMess.Length > 0 Then
                    ' strErrMess is logged first, then at most one more message, picked in the
                    ' order below. Example: a blank PAYE reference sets only strPAYEErrMess, so
                    ' the last branch logs it.
                    blnReturnValue = InsertReportPayAnomalyRecord(strSourceData, strIRPRNumber, "PDV:" & strNINumber & " " & strErrMess, strCompanyName, strTaxCode, strTaxCode & " " & strCompanyName & " " & strErrMess)
                End If
                If strPaymentPeriod.Length > 0 Then
                    blnReturnValue = InsertReportPayAnomalyRecord(strSourceData, strIRPRNumber, "PDV:" & strNINumber & " " & strPaymentPeriod, strCompanyName, strTaxCode, strTaxCode & " " & strCompanyName & " " & strPAYERef)
                Else
                    If strNewErrMess.Length > 0 Then
                        blnReturnValue = InsertReportPayAnomalyRecord(strSourceData, strIRPRNumber, "PDV:" & strNINumber & " " & strNewErrMess, strCompanyName, strTaxCode, strTaxCode & " " & strCompanyName & " " & strPAYERef)
                    Else
                        If strValueType.Length > 0 Then
                            blnReturnValue = InsertReportPayAnomalyRecord(strSourceData, strIRPRNumber, "PDV:" & strNINumber & " " & strValueType, strCompanyName, strTaxCode, strCompanyName & " " & strTaxCode & " " & strPAYERef)
                        Else
                            'need to catch all errors- otherwise discrepancy in checking LeaverRecords total against total of audits plus pays anoms
                            If strPAYEErrMess.Length > 0 Then
                                blnReturnValue = InsertReportPayAnomalyRecord(strSourceData, strIRPRNumber, "PDV:" & strNINumber & " " & strPAYEErrMess, strCompanyName, strTaxCode, strTaxCode & " " & strCompanyName & " " & strPAYERef)
                            End If
                        End If
                    End If
                End If

                'Count the Student Loan changes not processed because of data issues.
                lngPDVEmployeeCount = lngPDVEmployeeCount + 1
            Else
                ' The row's message was already written inside the field loop, so here it is only
                ' counted.
                If blnEmployeeLeaver Then
                    lngPDVEmployeeCount = lngPDVEmployeeCount + 1
                Else
                    ' SL1 is checked before SL2, so a form type containing both is handled as a
                    ' start.
                    If strOrganisationalName.Contains("SL1") Then
                        ' A row without a usable date in column 11 changes nothing and is counted
                        ' neither as updated nor as invalid.
                        If dtaTempSLDate <> CDate("01/01/1800") Then

                            ' busEmployee is set at this point: a non-critical row had a company
                            ' match, and without an employee match the leaver flag would have been
                            ' raised.
                            busEmployee.StudentLoan = True
                            dtaSLStartDate = busEmployee.StudentLoanStartDate
                            ' An existing start date is kept; only the 01/01/1800 "no date" value
                            ' is replaced. Example: with 01/09/2020 stored and 15/03/2024 in the
                            ' file, 01/09/2020 stays, and the audit shows the same old and new
                            ' date.
                            If busEmployee.StudentLoanStartDate = CDate("01/01/1800") Then
                                busEmployee.StudentLoanStartDate = dtaTempSLDate
                            End If

                            ' The plan type from column 12 is applied on every dated SL1 row, even
                            ' when the start date is kept.
                            busEmployee.enmStudentLoanPlanType = intSLPlanType

                            ' Only a successful update is counted and audited. The audit holds the
                            ' previous and the resulting start date.
                            If gobjVELRERIX.TorteTecUpdateEntity("Employee", busEmployee) Then
                                lngResult = lngResult + 1
                                'file could be rerun over several days. date in audit only and PD is description as could have processed before and file rerun several days later
                                'cannot add from version A from PD as date portal information issued will be of file creation
                                blnReturnValue = InsertAuditRecord(busEmployee.FKCompany, busEmployee.PKEmployee, "PDV:Student Loan start date added from PDV", dtaSLStartDate, busEmployee.StudentLoanStartDate, gobjGlobalData.CurrentUser.UserName, False)
                            End If
                        End If
                    Else
                        If strOrganisationalName.Contains("SL2") Then
                            If dtaTempSLDate <> CDate("01/01/1800") Then
                                ' A stop date is applied only to an employee already on a student
                                ' loan. Otherwise an anomaly is logged, and that row is not added
                                ' to lngPDVEmployeeCount.
                                If busEmployee.StudentLoan Then
                                    dtaSLStopDate = busEmployee.SLoanStopDate
                                    ' The stored stop date is replaced whatever it held, and the
                                    ' audit records the old and new values.
                                    busEmployee.SLoanStopDate = dtaTempSLDate
                                    If gobjVELRERIX.TorteTecUpdateEntity("Employee", busEmployee) Then
                                        lngResult = lngResult + 1
                                        'file could be rerun over several days. date in audit only and PD is description as could have processed before and file rerun several days later
                                        'cannot add from version A from PD as date portal information issued will be of file creation
                                        blnReturnValue = InsertAuditRecord(busEmployee.FKCompany, busEmployee.PKEmployee, "PDV:Student Loan stop date added", dtaSLStopDate, dtaTempSLDate, gobjGlobalData.CurrentUser.UserName, False)
                                    End If
                                Else

                                    'employee is being set as no Student Loan being asked for when do not have one so log exception
                                    blnReturnValue = InsertReportPayAnomalyRecord(strSourceData, strIRPRNumber, "PDV:" & strNINumber & " No Student Loan is set up.", strCompanyName, strTaxCode, strTaxCode & " " & strCompanyName & " " & strPAYERef)
                                End If
                            End If

                        End If

                    End If

                End If

            End If

            'reset error flags
            blnEmployeeLeaver = False
            ' Clearing both flags here keeps one row's rejection from carrying into the next row.
            blnCriticalError = False
            ' Counts rows read, not rows updated, and drives the progress bar.
            lngCurrentLine = lngCurrentLine + 1

            'increment progress bar
            frmProgressDialog.prgProgress.Value = lngCurrentLine

            'allow system to do other tasks
            Application.DoEvents()

        Loop

        'close and remove reference to file stream
        objStream.Close()
        objStream.Dispose()
        objStream = Nothing
        ' The two totals do not cover every row: undated rows and SL2 rows with no loan set up
        ' appear in neither.
        DisplayInformationMessage(lngResult & " Employees Updated. " & lngPDVEmployeeCount & " Employees with invalid data.")
        If lngPDVEmployeeCount > 0 Then
            ' Report 50 is opened with the EmployeeUpdate and PDV switches on, and only when some
            ' rows were rejected.
            busReportValues = New clsReportValues
            busReportValues.EmployeeUpdate = True
            busReportValues.PDV = True
            busReportValues.ReportId = 50
            InitReport(busReportValues, Nothing)
            busReportValues = Nothing
        End If
        ' The dialog is disposed on both the normal and the error path.
        frmProgressDialog.Dispose()
        frmProgressDialog = Nothing
        Exit Function

ErrHand:
        Dim lErrRecord As ErrObject : lErrRecord = Err
        If UCase(lErrRecord.Source) = "NORSAVEL" Then 'the source is a compiled module from a different application , otherwise we get 3 numbers appended to our source name
            lErrRecord.Source = "frmMDI.ImportPortalSLChanges"
        End If
        ' objStream is Nothing when OpenText itself failed, hence the check before closing.
        If Not objStream Is Nothing Then objStream.Close()
        If Not frmProgressDialog Is Nothing Then frmProgressDialog.Dispose()
        ' Raises the error again with its original number and description, so the caller sees the
        ' failure with the source renamed above where that applied.
        lErrRecord.Raise(Err.Number, lErrRecord.Source, Err.Description) 'propagate error 
        lErrRecord = Nothing

    End Function

#End Region

End Class
