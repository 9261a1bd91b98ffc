' Imports a comma-separated tax code change export and applies it to payroll employees and their
' previous-employment records. Each record has up to 19 fields. ImportTaxCodeChanges reads the
' file line by line and checks the header rows. It then splits each record into fields, matches
' the PAYE reference to one or more companies and the IRPR or NI number to an employee, and writes
' either a new tax code (P9 rows) or a tax code plus previous pay and tax (P6 and P6B rows). Rows
' that fail matching or validation are written as anomaly records instead of updates, and a report
' is opened at the end if any row was rejected. Flags and messages are reset after each row, while
' objCompany carries over so consecutive rows for the same employer are matched against it first.
Option Strict Off
Option Explicit On

Imports BRASAVEL
Imports TelreNia1718
Imports VELRERIX

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

#Region "Constants"


#End Region

#Region "Member Variables"

#End Region

#Region "Constructors"

#End Region

#Region "Methods"
#Region "Windows Forms code"

#End Region

#Region "Private Functions"
    ''' <summary>
    ''' vstrFilePath is the export file to read, and lngEmployees only sizes the progress bar. Any
    ''' runtime error closes the reader and the progress form and is raised again to the caller.
    ''' </summary>
    Private Function ImportTaxCodeChanges(ByVal vstrFilePath As String, ByVal lngEmployees As Long) As Boolean

        Dim strBuf As String
        Dim blnAnomaly As Boolean
        Dim blnEmployeeDataError As Boolean
        ' Set to True once field 4's PAYE reference has been matched to a company; only then does
        ' field 9 look for the employee.
        Dim blnWrongEmployer As Boolean
        Dim objEmployees As clsEmployees
        Dim objEmployeesForCompanys As clsEmployeesForCompanys
        Dim objEmployee As VELRERIX.clsEmployee
        Dim strCompanyName As String
        ' Comma-terminated list of company primary keys that share the row's PAYE reference, e.g.
        ' "12,15,". Field 9 takes keys off the front until it is empty.
        Dim strCompanyReportName As String
        Dim firstLine As Boolean
        Dim strTaxRegime As String
        Dim strAnomalyTaxCode As String
        Dim strAnomalyEmployer As String
        Dim strAnomalyEmployee As String
        Dim strEmployer As String
        Dim strEmployee As String
        Dim sr As System.IO.StreamReader
        Dim strClientNumber As String
        Dim blnCheckRemittance As Boolean
        Dim blnFoundLeaver As Boolean
        Dim colCompanies As clsCompanys
        Dim objCompanys As clsCompanys
        Dim lngStaffFKCompany As Long
        Dim lngIndex As Long
        Dim lngCount As Long
        ' Previous pay and tax read from P6/P6B rows; 0 means absent, and only values above 0 are
        ' written.
        Dim singGP As Double
        Dim singTax As Double
        Dim strAnomalyEOY As String
        Dim objLUPayrollStatuss As clsLUPayrollStatuss
        Dim strOldCode As String
        Dim strNewTaxBasis As String
        Dim blnTaxBasis As Boolean
        Dim dtPeriodNo As Date
        Dim dtOldEffectiveDate As Date
        ' Incremented once per successful database write, so a single P6/P6B row can add up to two
        ' (a previous-employment write plus the employee update).
        Dim lngP9Updated As Long
        ' Counts rows rejected for an anomaly or data error; any value above zero opens the report
        ' at the end.
        Dim lngP9Updates As Long
        Dim objCompany As VELRERIX.clsCompany
        Dim objEmployeeCompany As VELRERIX.clsCompany
        Dim objReportValues As clsReportValues
        Dim strProvider As String = ""
        ' Created once and reused for every previous-employment insert, so a field the code does
        ' not set before an insert keeps the value from the previous one.
        Dim objPreviousEmploymentInsert As VELRERIX.clsPreviousEmployment
        ' Holds the new tax code built from fields 12 and 13. For P6/P6B rows it is later extended
        ' with a basis-change note for the audit text.
        Dim strNewPeriodNo As String
        Dim strOldData As String = ""
        Dim TaxYear As String
        Dim strFormType As String
        Dim strRemittanceReference As String
        Dim strEmployeeNI As String
        Dim strFixedLine As String
        Dim lngTaxDistrictFK As Long
        Dim objTaxDistrict As VELRERIX.clsTaxDistrict
        Dim objTaxDistricts As clsTaxDistricts
        Dim objPreviousEmployments As clsPreviousEmployments
        Dim objTaxDistrictUpdate As clsTaxDistricts
        Dim dtDateLeft As Date
        Dim strTaxDistrictRef As String
        Dim strIRPRNumber As String
        Dim strRef As String
        Dim Pos As Integer
        Dim i As Integer
        Dim objProgress As frmProgress
        ' Set when a record ended early and the following line is already in strBuf; the next pass
        ' then uses strBuf as is instead of reading again.
        Dim blnReadAhead As Boolean

        strCompanyName = ""
        strTaxDistrictRef = ""
        strEmployee = ""
        strEmployeeNI = ""
        strIRPRNumber = ""
        strFormType = ""
        strNewPeriodNo = ""
        strRemittanceReference = ""

        objEmployeesForCompanys = New clsEmployeesForCompanys
        objEmployee = New VELRERIX.clsEmployee
        objCompanys = New clsCompanys
        objCompany = New VELRERIX.clsCompany
        objEmployeeCompany = New VELRERIX.clsCompany
        strAnomalyEOY = ""
        strEmployer = ""
        strClientNumber = ""
        blnTaxBasis = False

        strAnomalyEmployer = ""
        strAnomalyTaxCode = ""
        strAnomalyEmployee = ""

        objTaxDistricts = New clsTaxDistricts
        objPreviousEmploymentInsert = New VELRERIX.clsPreviousEmployment
        objPreviousEmployments = New clsPreviousEmployments
        objTaxDistrictUpdate = New clsTaxDistricts

        strRef = ""
        strFixedLine = ""
        strCompanyReportName = ""
        TaxYear = ""

        On Error GoTo ErrorHandler

        'load up companies...
        sr = System.IO.File.OpenText(vstrFilePath)

        firstLine = True

        colCompanies = New clsCompanys
        ' All companies are loaded up front. When a row matches the company kept from the previous
        ' row, other companies with the same reference can then be found without a further query.
        gobjVELRERIX.TorteTecSelectEntities("Company", clsQTACBL.TorteTecFieldSelectionEnum.gAllFields, colCompanies, Nothing, clsQTACBL.TorteTecSortOrderEnum.gAscending)

        objProgress = New frmProgress
        With objProgress.prgProgress
            .Minimum = 0
            .Maximum = lngEmployees
            .Value = 0
            .Visible = True
        End With
        objProgress.lblInfo.Text = "Tax Code update"
        objProgress.Show()

        ' Finds the key of the "(None)" tax district, which is stored on previous-employment
        ' records written by this import. The first entry is checked by Description and the rest
        ' by TaxDistrict; if nothing matches, the key stays 0.
        If gobjVELRERIX.TorteTecSelectEntities("taxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.gFieldsSpecified, objTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.gAscending) Then
            If objTaxDistricts(1).Description = "(None)" Then
                lngTaxDistrictFK = objTaxDistricts(1).PKTaxDistrict
            Else
                For Each objTaxDistrict In objTaxDistricts.CollectionObj
                    If objTaxDistrict.TaxDistrict = "(None)" Then
                        lngTaxDistrictFK = objTaxDistrict.PKTaxDistrict
                    End If
                Next objTaxDistrict
            End If
        End If
        ' Runs until the file is exhausted, but allows one more pass while a read-ahead line is
        ' still waiting in strBuf.
        Do Until sr.EndOfStream And Not blnReadAhead
            If blnReadAhead Then
                blnReadAhead = False
            Else
                strBuf = sr.ReadLine
            End If

            'loop through the file 
            If firstLine Then
                ' On the first pass the line just read is discarded, and the second line must be
                ' the header. It needs "Tax code" or "Effective date", plus "TAX REGIME" in any
                ' case, or the import stops with a message. The line after the header becomes the
                ' first record.
                firstLine = False
                strBuf = sr.ReadLine
                If Not sr.EndOfStream Then
                    If strBuf.IndexOf("Tax code") = -1 And strBuf.IndexOf("Effective date") = -1 Then
                        Call modGeneric.DisplayValidationMessage("Invalid file format")
                        Exit Do
                    Else
                        If UCase(strBuf).IndexOf(UCase("TAX REGIME")) = -1 Then
                            Call modGeneric.DisplayValidationMessage("Invalid file format." & vbCrLf & vbCrLf & "Ensure your export files have been created using version 2.4.2 or later of the PAYE Desktop viewer.")
                            Exit Do
                        Else
                            strBuf = sr.ReadLine
                        End If
                    End If
                Else
                    strBuf = sr.ReadLine
                End If
            End If

            ' Stripping the commas detects rows made only of separators; these are treated like
            ' blank lines.
            strFixedLine = strBuf.Replace(",", "")

            ' A blank or comma-only line separates sections. The next line must be a repeated
            ' header, and the line after it is taken as the record. Reaching the end of the file
            ' here ends the import.
            If strBuf.Length = 0 Then
                strBuf = sr.ReadLine
                If strBuf Is Nothing Then Exit Do
                If strBuf.IndexOf("Tax code") = -1 And strBuf.IndexOf("Effective date") = -1 Then
                    Call modGeneric.DisplayValidationMessage("Invalid file format")
                    Exit Do
                Else
                    strBuf = sr.ReadLine
                End If

            Else
                If strFixedLine.Length = 0 Then
                    strBuf = sr.ReadLine
                    If strBuf Is Nothing Then Exit Do
                    If strBuf.IndexOf("Tax code") = -1 And strBuf.IndexOf("Effective date") = -1 Then
                        Call modGeneric.DisplayValidationMessage("Invalid file format")
                        Exit Do
                    Else
                        strBuf = sr.ReadLine
                    End If
                End If
            End If

            ' Handles a blank line directly after such a header by expecting yet another header
            ' line.
            If strBuf.Length = 0 Then
                strBuf = sr.ReadLine
                If strBuf.IndexOf("Tax code") = -1 And strBuf.IndexOf("Effective date") = -1 Then
                    Call modGeneric.DisplayValidationMessage("Invalid file format")
                    Exit Do
                Else
                    strBuf = sr.ReadLine
                End If
            End If


            ' Per-record state is reset here. objCompany is left alone so the next row can be
            ' checked against the employer already matched.
            strAnomalyEmployer = ""
            strAnomalyTaxCode = ""
            strAnomalyEmployee = ""
            objEmployee = Nothing
            strNewPeriodNo = ""
            singGP = 0
            singTax = 0
            strIRPRNumber = ""
            strEmployeeNI = ""
            strClientNumber = ""

            ' Reads up to 19 fields, taken from strBuf with modGeneric.GetNextStr. The separator
            ' depends on how the remaining text starts. If the buffer is empty when a field is
            ' due, a continuation line is read, except at field 17, where the record ends.
            For i = 1 To 19
                If strBuf.Length > 0 Then
                    ' A remaining comma plus quote means the quoted value wraps onto the next
                    ' line. That line is read, its first quoted field is used, and the progress
                    ' maximum is raised by 10.
                    If strBuf = ",""" Then
                        strBuf = sr.ReadLine
                        strProvider = modGeneric.GetNextStr(strBuf, """,""")
                        objProgress.prgProgress.Maximum = lngEmployees + 10
                    Else
                        ' A lone quote ends the record early. The following line is kept for the
                        ' next loop pass, which then skips its own ReadLine.
                        If strBuf = """" Then
                            strBuf = sr.ReadLine
                            blnReadAhead = Not strBuf Is Nothing
                            Exit For
                        Else
                            ' Empty fields between plain commas are split on a single comma.
                            If strBuf.Substring(0, 2) = ",," Then
                                strProvider = modGeneric.GetNextStr(strBuf, ",")
                            Else
                                If strBuf.StartsWith(",''") Then
                                    strProvider = modGeneric.GetNextStr(strBuf, ",")
                                Else
                                    ' Quoted fields: two calls are made, and only the result of
                                    ' the second is kept.
                                    strProvider = modGeneric.GetNextStr(strBuf, """,""")
                                    strProvider = modGeneric.GetNextStr(strBuf, """,""")
                                End If
                            End If

                        End If
                    End If
                Else
                    ' When the buffer is empty at field 17, fields 17 to 19 are not read for this
                    ' row. At any other field the next line is read, and the third value taken
                    ' from it is used.
                    If i = 17 Then
                        Exit For
                    Else

                        strBuf = sr.ReadLine
                        strProvider = modGeneric.GetNextStr(strBuf, """,""")
                        strProvider = modGeneric.GetNextStr(strBuf, """,""")
                        strProvider = modGeneric.GetNextStr(strBuf, """,""")

                    End If
                End If

                ' Field positions: 2 tax regime, 3 company name, 4 PAYE reference, 5 employer, 6
                ' employee, 8 NI number, 9 IRPR number, 10 date left, 11 form type, 12 and 13
                ' joined into the new tax code. Fields 14 to 18 depend on the form type, and 1, 7
                ' and 19 are ignored.
                Select Case i
                    Case 1
                    Case 2
                        strTaxRegime = strProvider
                    Case 3
                        blnWrongEmployer = False
                        strCompanyName = ""
                        strCompanyName = strProvider
                        objProgress.lblInfo.Text = "Tax Code update " & strFormType & " " & strCompanyName
                    Case 4
                        strTaxDistrictRef = strProvider
                        objProgress.lblInfo.Text = objProgress.lblInfo.Text & " " & strTaxDistrictRef
                        strCompanyReportName = ""
                        ' The reference must start with three digits: "123/AB456" passes, "AB/123"
                        ' does not. A failure records a message, but matching still continues.
                        If strTaxDistrictRef.Length < 3 OrElse Not IsNumeric(strTaxDistrictRef.Substring(0, 3)) Then
                            blnAnomaly = True
                            strAnomalyTaxCode = "PAYE reference is in invalid format."
                        End If
                        blnWrongEmployer = False
                        If strProvider.Length = 0 Then
                            blnWrongEmployer = False
                            blnAnomaly = True
                            strAnomalyEmployee = "PAYE reference is blank."
                        Else

                            ' The company matched on the previous row is tried first. The file
                            ' reference is compared with the company's tax district and tax
                            ' reference joined by "/", with only the tax reference upper-cased:
                            ' district "123" and reference "ab456" match "123/AB456".
                            If Not objCompany Is Nothing Then
                                If Not objCompany.TaxRef Is Nothing And objCompany.Closed = False Then
                                    strRef = ""
                                    If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", objCompany.FKTaxDistrict, objTaxDistrictUpdate) Then
                                        strRef = objTaxDistrictUpdate(1).TaxDistrict
                                    End If
                                    If strTaxDistrictRef.ToUpper = strRef & "/" & objCompany.TaxRef.ToUpper Then
                                        blnWrongEmployer = True
                                        strCompanyName = objCompany.CompanyName
                                        objProgress.lblInfo.Text = "Tax Code update " & strFormType & " " & strCompanyName
                                        strCompanyReportName = strCompanyReportName & objCompany.PKCompany & ","
                                        objEmployeeCompany = New VELRERIX.clsCompany
                                        ' Every other loaded company with the same reference is
                                        ' added to the key list unless already in it. A comma is
                                        ' prefixed before the check, so key 2 is not mistaken for
                                        ' part of "12,".
                                        If colCompanies.Count > 1 Then
                                            For Each objEmployeeCompany In colCompanies.CollectionObj
                                                strRef = ""
                                                If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", objEmployeeCompany.FKTaxDistrict, objTaxDistrictUpdate) Then
                                                    strRef = objTaxDistrictUpdate(1).TaxDistrict
                                                End If
                                                If strTaxDistrictRef.ToUpper = strRef & "/" & objEmployeeCompany.TaxRef.ToUpper And ("," & strCompanyReportName).Contains("," & objEmployeeCompany.PKCompany & ",") = False Then
                                                    strCompanyReportName = strCompanyReportName & objEmployeeCompany.PKCompany & ","
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            End If
                            ' With no match on the previous company, companies are searched by the
                            ' text after "/". A reference without "/" gives IndexOf -1, so the
                            ' whole value is used. Each candidate whose full district/reference
                            ' matches is added to the key list, and the last match becomes
                            ' objCompany.
                            If blnWrongEmployer = False Then

                                Pos = strProvider.IndexOf("/")
                                strRef = strProvider.Substring(Pos + 1)

                                If gobjVELRERIX.TorteTecSelectCompanyByTaxRef(strRef, colCompanies) Then
                                End If

                                For Each objCand As VELRERIX.clsCompany In colCompanies.CollectionObj
                                    strRef = ""
                                    If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", objCand.FKTaxDistrict, objTaxDistrictUpdate) Then
                                        strRef = objTaxDistrictUpdate(1).TaxDistrict
                                    End If
                                    If strTaxDistrictRef.ToUpper = strRef & "/" & objCand.TaxRef.ToUpper Then
                                        blnWrongEmployer = True
                                        objCompany = objCand
                                        strCompanyName = objCand.CompanyName
                                        objProgress.lblInfo.Text = "Tax Code update " & strFormType & " " & strCompanyName
                                        strCompanyReportName = strCompanyReportName & objCand.PKCompany & ","
                                    End If
                                Next

                            End If

                            ' Clearing objCompany stops the next row from being checked against an
                            ' employer this row could not confirm.
                            If Not blnWrongEmployer Then
                                objCompany = Nothing
                                blnAnomaly = True
                                strAnomalyTaxCode = "Tax District reference " & strTaxDistrictRef & " can not be found."
                            End If
                        End If

                    Case 5
                        strEmployer = strProvider
                    Case 6
                        strEmployee = strProvider
                    Case 7
                    Case 8
                        strEmployeeNI = strProvider
                    Case 9
                        If IsNumeric(strProvider) Then
                            strIRPRNumber = strProvider
                        Else
                            strIRPRNumber = strProvider
                        End If
                        ' Looks for the employee in each listed company in turn, skipping closed
                        ' ones. The IRPR number is tried first, and the NI number only when no
                        ' IRPR number matches; empty values never match, and the first hit ends
                        ' the search. A match whose payroll status is "Leaver" is still selected
                        ' but marks the row as a data error.
                        blnCheckRemittance = False
                        blnFoundLeaver = False
                        If blnWrongEmployer Then
                            objEmployees = New clsEmployees
                            Do While strCompanyReportName.Length <> 0
                                lngStaffFKCompany = GetNextStr(strCompanyReportName, ",")
                                If gobjVELRERIX.TorteTecSelectEntity("Company", lngStaffFKCompany, objCompanys) Then
                                    strClientNumber = objCompanys(1).ClientNumber
                                End If
                                If objCompanys(1).Closed = False Then
                                    If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", lngStaffFKCompany, objEmployees, "") Then
                                        For lngIndex = 1 To objEmployees.Count
                                            blnCheckRemittance = False
                                            If strIRPRNumber = objEmployees(lngIndex).IRPRNumber And strIRPRNumber <> "" Then
                                                objEmployee = objEmployees(lngIndex)
                                                blnCheckRemittance = True
                                                objLUPayrollStatuss = New clsLUPayrollStatuss
                                                If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", objEmployee.FKLUPayrollStatus, objLUPayrollStatuss) Then
                                                    If objLUPayrollStatuss(1).PayrollStatus = "Leaver" Then
                                                        blnEmployeeDataError = True
                                                        strAnomalyEOY = "Employee is a leaver."
                                                    End If
                                                End If
                                                Exit For
                                            End If
                                        Next
                                        If Not blnCheckRemittance Then
                                            For lngIndex = 1 To objEmployees.Count
                                                blnCheckRemittance = False
                                                If strEmployeeNI = objEmployees(lngIndex).NINumber And strEmployeeNI <> "" Then
                                                    objEmployee = objEmployees(lngIndex)
                                                    blnCheckRemittance = True
                                                    objLUPayrollStatuss = New clsLUPayrollStatuss
                                                    If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", objEmployee.FKLUPayrollStatus, objLUPayrollStatuss) Then
                                                        If objLUPayrollStatuss(1).PayrollStatus = "Leaver" Then
                                                            blnEmployeeDataError = True
                                                            strAnomalyEOY = "Employee is a leaver."
                                                        End If
                                                    End If
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                        If blnCheckRemittance = True Then
                                            Exit Do
                                        End If
                                    End If
                                End If
                            Loop
                            ' No listed company held the employee, so the row is flagged and will
                            ' not be applied.
                            If blnCheckRemittance = False Then
                                blnEmployeeDataError = True
                                strAnomalyEOY = "IRPRNumber and NI Number not found."
                            End If
                        End If
                    Case 10
                        ' 01/01/1800 is kept when the field is empty or not a date.
                        dtDateLeft = CDate("01/01/1800")
                        If strProvider.Length > 0 Then
                            If IsDate(strProvider) Then
                                dtDateLeft = strProvider
                            End If
                        End If
                    Case 11
                        strFormType = strProvider
                        ' Any form type other than P6, P6B or P9 (case-insensitive) flags the row.
                        If strFormType.ToUpper <> "P6" And strFormType.ToUpper <> "P6B" And strFormType.ToUpper <> "P9" Then
                            blnEmployeeDataError = True
                            strAnomalyEOY = "Form type in invalid format."
                        End If
                    Case 12
                        TaxYear = Trim(strProvider)
                    Case 13
                        ' The new tax code is field 12 trimmed followed by field 13, e.g. " X "
                        ' and "123" give "X123".
                        strNewPeriodNo = TaxYear & strProvider
                    Case 14
                        ' P9 rows carry the effective date in field 14. P6/P6B rows carry a marker
                        ' here, kept in strOldData for the basis choice.
                        If strFormType.ToUpper = "P9" Then
                            dtPeriodNo = CDate("01/01/1800")
                            If IsDate(strProvider) Then
                                dtPeriodNo = strProvider
                            End If
                        Else
                            strOldData = strProvider
                        End If
                    Case 15
                        ' P9 rows carry a remittance reference here. P6/P6B rows carry previous
                        ' pay, which stays 0 unless the field is numeric.
                        If strFormType.ToUpper = "P9" Then
                            strRemittanceReference = strProvider
                        Else
                            singGP = 0
                            If IsNumeric(strProvider) Then
                                If strProvider.Length > 0 Then
                                    singGP = strProvider
                                End If
                            End If
                        End If
                    Case 16
                        ' Previous tax is read only for P6/P6B rows and stays 0 unless numeric.
                        If strFormType.ToUpper = "P6" Or strFormType.ToUpper = "P6B" Then
                            singTax = 0
                            If IsNumeric(strProvider) And strProvider.Length > 0 Then
                                singTax = strProvider
                            End If
                        End If
                    Case 17
                        ' P6/P6B rows take the effective date from field 17, with 01/01/1800 when
                        ' it is not a date.
                        If strFormType.ToUpper = "P6" Or strFormType.ToUpper = "P6B" Then
                            dtPeriodNo = CDate("01/01/1800")
                            If IsDate(strProvider) Then
                                dtPeriodNo = strProvider
                            End If
                        End If
                    Case 18
                        ' An empty field 18 on a P6/P6B row sets a message but no error flag, so
                        ' the message is reported only if the row is flagged for another reason.
                        If strFormType.ToUpper = "P6" Or strFormType.ToUpper = "P6B" Then
                            If strProvider.Length > 0 Then
                                strRemittanceReference = strProvider
                            Else
                                strAnomalyEOY = "Actioned in invalid format."
                            End If
                        End If
                    Case 19
                End Select
                ' Data errors are written as soon as they arise. The message is then cleared so a
                ' later field of the same row does not write it again.
                If blnEmployeeDataError Then
                    If strAnomalyEOY.Length <> 0 Then
                        InsertReportPayAnomalyRecord(strEmployer, strIRPRNumber, "PDV:" & strEmployeeNI & " " & strAnomalyEOY, strCompanyName, strClientNumber, strClientNumber & " " & strCompanyName & " " & strTaxDistrictRef)
                        strAnomalyEOY = ""
                    End If
                End If
            Next
            ' Rows with a company or reference problem: any pending employee message is written
            ' first. Then only one of the tax-code, employer or employee messages is written, in
            ' that order of priority, and the row counts as invalid.
            If blnAnomaly Then

                If Not objCompany Is Nothing Then
                    strClientNumber = objCompany.ClientNumber
                End If
                If strAnomalyEOY.Length > 0 Then

                    InsertReportPayAnomalyRecord(strEmployer, strIRPRNumber, "PDV:" & strEmployeeNI & " " & strAnomalyEOY, strCompanyName, strClientNumber, strClientNumber & " " & strCompanyName & " " & strTaxDistrictRef)

                End If

                If strAnomalyTaxCode.Length > 0 Then
                    InsertReportPayAnomalyRecord(strEmployer, strIRPRNumber, "PDV:" & strEmployeeNI & " " & strAnomalyTaxCode, strClientNumber & " " & strCompanyName, strClientNumber, strClientNumber & " " & strCompanyName & " " & strAnomalyTaxCode)
                Else
                    If strAnomalyEmployer.Length > 0 Then

                        InsertReportPayAnomalyRecord(strEmployer, strIRPRNumber, "PDV:" & strEmployeeNI & " " & strAnomalyEmployer, strCompanyName, strClientNumber, strClientNumber & " " & strCompanyName & " " & strTaxDistrictRef)

                    Else
                        If strAnomalyEmployee.Length > 0 Then

                            InsertReportPayAnomalyRecord(strEmployer, strIRPRNumber, "PDV:" & strEmployeeNI & " " & strAnomalyEmployee, strCompanyName, strClientNumber, strClientNumber & " " & strCompanyName & " " & strTaxDistrictRef)

                        End If


                    End If
                End If
                lngP9Updates = lngP9Updates + 1
            Else
                ' Employee-level errors were already written during field parsing, so here the row
                ' is only counted.
                If blnEmployeeDataError Then
                    lngP9Updates = lngP9Updates + 1
                Else


                    If strFormType.ToUpper = "P9" Then
                        'If What we have in the import is not the same as in the database then process
                        If strNewPeriodNo.Length > 0 Then
                            ' P9: the new code is stored as pending with the cumulative basis and
                            ' the field 14 effective date, and the current code is kept for the
                            ' audit. Nothing is written when the code is empty.
                            strOldCode = objEmployee.CurTaxCode
                            objEmployee.NewTaxCode = strNewPeriodNo
                            objEmployee.NewTaxCodeTaxBasis = True
                            dtOldEffectiveDate = objEmployee.NewTaxCodeEffectiveDate
                            objEmployee.NewTaxCodeEffectiveDate = dtPeriodNo
                            If gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee) Then
                                lngP9Updated = lngP9Updated + 1
                                InsertAuditRecord(objEmployee.FKCompany, objEmployee.PKEmployee, "PDV:New Tax Code added", strOldCode, strNewPeriodNo & " " & dtPeriodNo, gobjGlobalData.CurrentUser.UserName, False)
                            End If


                        End If
                    Else
                        If strFormType.ToUpper = "P6" Or strFormType.ToUpper = "P6B" Then

                            ' P6/P6B: the code is replaced only when the row gave one, but the
                            ' effective date is always set from field 17.
                            strOldCode = ""
                            If strNewPeriodNo.Length > 0 Then
                                strOldCode = objEmployee.CurTaxCode
                                objEmployee.NewTaxCode = strNewPeriodNo
                            End If
                            dtOldEffectiveDate = objEmployee.NewTaxCodeEffectiveDate
                            objEmployee.NewTaxCodeEffectiveDate = dtPeriodNo
                            ' Marker "X" selects the non-cumulative basis and anything else
                            ' selects cumulative. The audit text notes the change only when the
                            ' employee's stored basis actually flips.
                            If strOldData = "X" Then
                                If objEmployee.NewTaxCodeTaxBasis Then
                                    strNewPeriodNo = strNewPeriodNo & " Tax Basis Changed to W1M1"
                                End If
                                objEmployee.NewTaxCodeTaxBasis = False
                            Else
                                If Not objEmployee.NewTaxCodeTaxBasis Then
                                    strNewPeriodNo = strNewPeriodNo & " Tax Basis Changed to Cumulative"
                                End If
                                objEmployee.NewTaxCodeTaxBasis = True
                            End If
                            ' Previous pay and tax are recorded only when at least one is above 0.
                            ' If the lookup fails or finds no rows, a new row is inserted below;
                            ' otherwise the first existing row is updated.
                            If singGP > 0 Or singTax > 0 Then

                                If Not gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", objEmployee.PKEmployee, objPreviousEmployments, "") Then
                                    blnTaxBasis = True
                                Else
                                    If objPreviousEmployments.Count = 0 Then
                                        blnTaxBasis = True

                                    Else
                                        ' The old and new values are collected as text for the
                                        ' audit entry, and each amount is copied to the employee
                                        ' as well as the previous-employment row.
                                        strOldCode = ""
                                        strNewTaxBasis = ""
                                        If singGP > 0 Then
                                            strOldCode = "P45GP " & objPreviousEmployments(1).P45GP
                                            objPreviousEmployments(1).P45GP = singGP
                                            strNewTaxBasis = "P45GP " & objPreviousEmployments(1).P45GP
                                            objEmployee.P45GP = singGP
                                        End If
                                        If singTax > 0 Then
                                            strOldCode = strOldCode & " P45Tax " & objPreviousEmployments(1).P45Tax
                                            objPreviousEmployments(1).P45Tax = singTax
                                            strNewTaxBasis = strNewTaxBasis & " P45Tax " & objPreviousEmployments(1).P45Tax
                                            objEmployee.P45Tax = singTax
                                        End If
                                        ' With both amounts present, the first row is reset to
                                        ' describe this entry: no leave date, the "(None)" tax
                                        ' district, and the employee's new code and basis.
                                        If singGP > 0 And singTax > 0 Then
                                            objEmployee.P6Details = True
                                            objPreviousEmployments(1).DateLeft = CDate("01/01/1800")
                                            objPreviousEmployments(1).EOYP45Part3Error = ""
                                            objPreviousEmployments(1).FKTaxDistrict = lngTaxDistrictFK
                                            objPreviousEmployments(1).LastPayPeriod = 0
                                            objPreviousEmployments(1).NoPayUntilApril = False
                                            objPreviousEmployments(1).P11Tax = singTax
                                            objPreviousEmployments(1).P453CorrelationID = ""
                                            objPreviousEmployments(1).P453Status = ""
                                            objPreviousEmployments(1).CumulativeTaxBasis = objEmployee.NewTaxCodeTaxBasis
                                            objPreviousEmployments(1).StudentLoan = False
                                            objPreviousEmployments(1).TaxCode = objEmployee.NewTaxCode
                                            objPreviousEmployments(1).TaxRef = ""

                                        End If
                                        If gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", objPreviousEmployments(1)) Then
                                            lngP9Updated = lngP9Updated + 1
                                            InsertAuditRecord(objEmployee.FKCompany, objEmployee.PKEmployee, "Previous Employment value added", strOldCode, strNewTaxBasis, gobjGlobalData.CurrentUser.UserName, False)
                                        End If
                                    End If
                                End If
                            End If


                            ' Inserts a previous-employment row holding the amounts and the
                            ' employee's new code and basis. The flag is then cleared so the next
                            ' row starts without it.
                            If blnTaxBasis Then
                                strOldCode = ""
                                strNewTaxBasis = ""


                                objPreviousEmploymentInsert.P45GP = singGP
                                If singGP > 0 Then
                                    strNewTaxBasis = strNewTaxBasis & " P45GP " & singGP
                                    objEmployee.P45GP = singGP
                                End If
                                objPreviousEmploymentInsert.P45Tax = singTax
                                If singTax > 0 Then
                                    strNewTaxBasis = strNewTaxBasis & " P45Tax " & singTax
                                    objEmployee.P45Tax = singTax
                                End If

                                objEmployee.P6Details = True
                                objPreviousEmploymentInsert.CumulativeTaxBasis = objEmployee.NewTaxCodeTaxBasis
                                objPreviousEmploymentInsert.P45GP = singGP
                                objPreviousEmploymentInsert.TaxCode = objEmployee.NewTaxCode
                                objPreviousEmploymentInsert.P11Tax = singTax
                                objPreviousEmploymentInsert.FKEmployee = objEmployee.PKEmployee
                                objPreviousEmploymentInsert.FKTaxDistrict = lngTaxDistrictFK

                                If gobjVELRERIX.TorteTecInsertEntity("PreviousEmployment", objPreviousEmploymentInsert, -1) Then
                                    lngP9Updated = lngP9Updated + 1
                                    InsertAuditRecord(objEmployee.FKCompany, objEmployee.PKEmployee, "PDV:Previous Employment value added", "", strNewTaxBasis, gobjGlobalData.CurrentUser.UserName, False)
                                End If
                                blnTaxBasis = False
                            End If

                            ' The employee is written last, so the P45 values and P6Details set
                            ' above are saved together with the new code. The audit pairs
                            ' strOldCode and the old effective date with the new code and date.
                            If gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee) Then
                                lngP9Updated = lngP9Updated + 1
                                InsertAuditRecord(objEmployee.FKCompany, objEmployee.PKEmployee, "PDV:New Tax Code added", strOldCode & " " & dtOldEffectiveDate, strNewPeriodNo & " " & dtPeriodNo, gobjGlobalData.CurrentUser.UserName, False)
                            End If
                        End If
                    End If
                End If

            End If


            ' Row flags are cleared for the next record. The progress value is capped at Maximum
            ' because a ProgressBar rejects a higher value, and DoEvents keeps the form responsive
            ' during a long import.
            blnEmployeeDataError = False
            blnAnomaly = False
            lngCount = lngCount + 1
            If Not lngCount > objProgress.prgProgress.Maximum Then
                objProgress.prgProgress.Value = lngCount
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop


        sr.Close()
        sr.Dispose()
        sr = Nothing


        ' Reports both counters: successful writes and rejected rows.
        Call modGeneric.DisplayInformationMessage(lngP9Updated & " Employees Updated. " & lngP9Updates & " Employees with invalid data.")

        ' The report opens only after the summary message, and only when at least one row was
        ' rejected.
        If lngP9Updates > 0 Then
            objReportValues = New clsReportValues
            objReportValues.EmployeeUpdate = True
            objReportValues.PDV = True
            objReportValues.ReportId = 50
            InitReport(objReportValues, Nothing)
            objReportValues = Nothing
        End If
        Call objProgress.Dispose()
        objProgress = Nothing
        Exit Function

ErrorHandler:
        ' The cleanup after the loop is skipped on an error, so the reader and progress form are
        ' released here before the error is raised again.
        If Not sr Is Nothing Then
            sr.Close()
        End If
        If Not objProgress Is Nothing Then
            objProgress.Dispose()
        End If
        With Err()
            ' Errors raised with source NORSAVEL are relabelled with this method's name before
            ' being raised again to the caller.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.ImportTaxCodeChanges"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region
#End Region
End Class
