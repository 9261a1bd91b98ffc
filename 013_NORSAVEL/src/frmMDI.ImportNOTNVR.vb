' Imports a comma-separated NOT/NVR notice file and applies its rows to employee records. Each row
' is matched to one or more companies by the PAYE reference in field 3, then to an employee by
' payroll number or NI number in field 8. A NOT row writes the new NI number from field 9, and an
' NVR row sets the NVR status to "A". Rows that fail matching or validation go to the pay anomaly
' report instead, and a PDV error report runs if any row was invalid. A progress form shows each
' row, and a summary message follows the loop.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports TelreNia1718
Imports DORVAVO
Imports NORMEVEX
Imports BRASAVEL
Imports GalneRen1718

Partial Friend Class frmMDI
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' vstrFilePath is the CSV to read, and lngEmployees becomes the progress bar maximum. Runtime
  ''' errors are re-raised to the caller rather than reported through the Boolean result.
  ''' </summary>
  Private Function ImportNOTNVR(ByVal vstrFilePath As String, ByVal lngEmployees As Long) As Boolean
    Dim blnRecordsOK As Boolean
    ' Set when a leaver or an invalid form type is found. Its message is written to the report at
    ' once, and at the end of the row it only counts the row as invalid.
    Dim blnHasErrors As Boolean
    ' Despite its name, True means the row failed reference or employee matching. It sends the row
    ' to the anomaly branch after the field loop and is cleared at the end of every row.
    Dim blnRecordOK As Boolean
    Dim blnRefFound As Boolean
    Dim blnResult As Boolean
    Dim lngRecCount As Long
    Dim blnLeaverOnFile As Boolean
    Dim blnLeaverOnFile1 As Boolean
    Dim blnLeaverOnFile2 As Boolean
    Dim colCompanys As clsCompanys
    Dim colCompanys2 As clsCompanys
    Dim colEmployees As clsEmployees
    Dim colEmpForCos As clsEmployeesForCompanys
    Dim colLUPayrollStatuss As clsLUPayrollStatuss
    Dim colDistricts As clsTaxDistricts
    Dim intFieldCount As Integer
    Dim lngCounter As Long
    ' lngCounter2 counts employees updated and lngCounter3 counts invalid rows. Both start at zero
    ' and feed the summary and the decision to print the report.
    Dim lngCounter2 As Long
    Dim lngCounter3 As Long
    Dim lngCompanyID As Long
    Dim objCo As VELRERIX.clsCompany
    Dim objEmp As VELRERIX.clsEmployee
    Dim frmP As frmProgress
    Dim objReportValues As clsReportValues
    Dim strPayErrorsRef As String
    Dim strPayErrorsString As String
    Dim strPayErrorsDetails As String
    Dim strPayErrorsCoName As String
    Dim strStudentLoanRef As String
    Dim strFld As String
    Dim strFld1 As String
    Dim strSurname As String
    Dim strFirstNames As String
    Dim strNINumber As String
    Dim strValidationErrors As String
    Dim strPayrollNo As String
    Dim strChangedNINumber As String
    Dim strNOTNVR As String
    ' Comma-terminated list of matched company keys, for example "12,15,". Case 8 consumes it when
    ' it searches for the employee.
    Dim strCompCriStr As String
    Dim strEmployer As String
    Dim strCoClientNumber As String
    Dim strNINumber1 As String
    ' Despite its name, this holds whichever field value was parsed last, not only the submission
    ' ID.
    Dim strSubmissionId As String = ""
    Dim strTaxDistrict As String
    Dim strAuditDetail As String
    Dim strErrors As String
    Dim objReader As IO.StreamReader = Nothing

    ' initialise variables
    strEmployer = ""
    strStudentLoanRef = ""
    strFirstNames = ""
    strNINumber = ""
    strPayrollNo = ""
    strNOTNVR = ""
    strChangedNINumber = ""
    strErrors = ""

    colEmpForCos = New clsEmployeesForCompanys
    objEmp = New VELRERIX.clsEmployee
    objCo = New VELRERIX.clsCompany
    strPayErrorsDetails = ""
    strPayErrorsCoName = ""
    strSurname = ""
    strCoClientNumber = ""
    strPayErrorsString = ""
    strValidationErrors = ""
    strPayErrorsRef = ""
    colDistricts = New clsTaxDistricts
    strTaxDistrict = ""
    strFld1 = ""

    colCompanys = New clsCompanys

    strCompCriStr = ""
    strNINumber1 = ""
    strAuditDetail = ""

    On Error GoTo NotNVRcommand_ClickError
    objReader = IO.File.OpenText(vstrFilePath)
    With objReader

      blnRecordsOK = True
      colCompanys2 = New clsCompanys
      ' This is the only fill of colCompanys2 before the per-row tax reference select reuses the
      ' same collection.
      blnResult = gobjVELRERIX.TorteTecSelectEntities("Company", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, colCompanys2)


      ' Position of "/" in the PAYE reference, used to split off the tax reference.
      Dim lngTempFiNo As Integer
      'initialise progress bar
      frmP = New frmProgress
      With frmP.prgProgress
        .Minimum = 0
        ' The maximum comes from the caller's count, and Value is set from the number of rows
        ' read.
        .Maximum = lngEmployees
        .Value = 0
        .Visible = True
      End With

      frmP.lblInfo.Text = "NOT/NVR update"
      frmP.Show()

      ' Each pass handles one data row, after any worksheet header lines have been skipped.
      Do Until .EndOfStream

        strFld = .ReadLine

        ' First pass only: the second line must contain "Submission ID" unless the stream ends
        ' there. The flag is then cleared, so this check never runs again.
        If blnRecordsOK Then 'Submission ID

          blnRecordsOK = False
          strFld = .ReadLine

          If Not .EndOfStream Then ' HMRC now puts 2 empty lines in the worksheets
            If strFld.IndexOf("Submission ID") = -1 Then
              DisplayValidationMessage("Invalid file format")
              Exit Do
            End If
            strFld = .ReadLine
          Else
            strFld = .ReadLine
          End If

        End If

        ' HMRC now puts an empty line between worksheets
        strFld1 = strFld.Replace(",", "")

        ' A blank line, or a line of only commas such as ",,,," (strFld1 becomes ""), marks a new
        ' worksheet. The next line must be a "Submission ID" header, and the line after it becomes
        ' the row.
        If strFld.Length = 0 Then
          If .EndOfStream Then Exit Do
          strFld = .ReadLine

          If strFld.IndexOf("Submission ID") = -1 Then
            DisplayValidationMessage("Invalid file format")
            Exit Do
          End If
          strFld = .ReadLine

        Else
          If strFld1.Length = 0 Then
            If .EndOfStream Then Exit Do
            strFld = .ReadLine

            If strFld.IndexOf("Submission ID") = -1 Then
              DisplayValidationMessage("Invalid file format")
              Exit Do
            End If
            strFld = .ReadLine

          End If
        End If

        ' A blank line read during the header handling above triggers one more header check before
        ' the row is parsed.
        If strFld.Length = 0 Then
          strFld = .ReadLine

          If strFld.IndexOf("Submission ID") = -1 Then
            DisplayValidationMessage("Invalid file format")
            Exit Do
          End If

          strFld = .ReadLine
        End If

        'Read the file line by line until end of file
        strPayErrorsString = ""
        strPayErrorsCoName = ""
        strValidationErrors = ""
        strPayErrorsRef = ""
        objEmp = Nothing
        strChangedNINumber = ""
        strPayrollNo = ""
        strNINumber = ""
        strCoClientNumber = ""
        strNINumber1 = ""

        ' read from 2nd field
        For intFieldCount = 1 To 15
          ' if first field is empty this is a continuation of a line
          If strFld.Length > 0 Then
            ' A line that is just `,"` means the quoted value continues on the next line. That
            ' line is read and its first value is taken using the quoted-comma delimiter.
            If strFld = ",""" Then
              strFld = .ReadLine

              strSubmissionId = GetNextStr(strFld, """,""")

            Else
              ' A leading ",," or ",''" means the values are unquoted, so a plain comma is the
              ' delimiter. Otherwise the quoted delimiter is used twice and the second result is
              ' kept.
              If strFld.Substring(0, 2) = ",," Then
                strSubmissionId = GetNextStr(strFld, ",")
              Else
                If strFld.StartsWith(",''") Then
                  strSubmissionId = GetNextStr(strFld, ",")
                Else
                  strSubmissionId = GetNextStr(strFld, """,""")

                  ' get the secon entry on the 1st line
                  strSubmissionId = GetNextStr(strFld, """,""")

                End If
              End If
            End If
          Else
            ' An empty line means the row continues on the next line, which is read with three
            ' quoted-delimiter calls, keeping the third result.
            strFld = .ReadLine

            ' get the secon entry on the 1st line
            strSubmissionId = GetNextStr(strFld, """,""")
            strSubmissionId = GetNextStr(strFld, """,""")
            strSubmissionId = GetNextStr(strFld, """,""")

          End If

          ' Field positions are 2 employer, 3 PAYE reference, 4 surname, 5 first names, 7 NI
          ' number, 8 payroll number, 9 new NI number and 12 form type. The other fields are
          ' ignored.
          Select Case intFieldCount
            Case 1
            Case 2
              blnRefFound = False
              strEmployer = ""

              strEmployer = strSubmissionId

              frmP.lblInfo.Text = frmP.lblInfo.Text & " " & strEmployer

            Case 3
              strStudentLoanRef = strSubmissionId

              frmP.lblInfo.Text = "Student Loan update " & strStudentLoanRef
              strCompCriStr = ""

              'First test format, must be numeric.
              If strStudentLoanRef.Length >= 3 AndAlso Not IsNumeric(strStudentLoanRef.Substring(0, 3)) Then
                ' For example, "ABC/123" fails because "ABC" is not numeric. The row is flagged
                ' for the anomaly report, but the company lookup below still runs.
                blnRecordOK = True
                strValidationErrors = "PAYE reference is in invalid format."
              End If

              blnRefFound = False

              ' A blank reference leaves blnRefFound False, so case 8 skips the employee search.
              If strSubmissionId.Length = 0 Then
                blnRefFound = False
                blnRecordOK = True
                strPayErrorsRef = "PAYE reference is blank."
              Else
                ' The company found for the previous row is checked first if it is still open,
                ' but the full lookup below always runs as well.
                If Not objCo Is Nothing Then ' check if we can use the same record as last
                  If Not objCo.TaxRef Is Nothing And Not objCo.Closed Then
                    strTaxDistrict = ""
                    If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", objCo.FKTaxDistrict, colDistricts) Then
                      strTaxDistrict = colDistricts.Item(1).TaxDistrict
                    End If


                    ' The match needs the district text, "/" and TaxRef. Only the file value and
                    ' TaxRef are uppercased, so "123/ab456" matches district "123" with TaxRef
                    ' "AB456".
                    If strStudentLoanRef.ToUpper = strTaxDistrict & "/" & objCo.TaxRef.ToUpper Then
                      blnRefFound = True
                      strCompCriStr = strCompCriStr & objCo.PKCompany & ","
                      strEmployer = objCo.CompanyName

                      frmP.lblInfo.Text = "Tax Code update " & strNOTNVR & " " & strEmployer
                    End If
                  End If
                End If

                ' Several companies can share one PAYE scheme, so all of them are
                ' always searched, the cached company included.
                strCompCriStr = ""
                blnRefFound = False
                If Not blnRefFound Then
                  ' For "123/AB456", IndexOf returns 3 and Substring(4) gives "AB456". Without a
                  ' "/", IndexOf returns -1 and Substring(0) keeps the whole string.
                  lngTempFiNo = strSubmissionId.IndexOf("/")
                  strTaxDistrict = strSubmissionId.Substring(lngTempFiNo + 1)

                  ' The Boolean result is not used, so the loop walks whatever colCompanys2 holds
                  ' after the call.
                  If gobjVELRERIX.TorteTecSelectCompanyByTaxRef(strTaxDistrict, colCompanys2) Then
                  End If

                  ' Every matching company is appended to strCompCriStr, so keys 12 and 15 give
                  ' "12,15,". objCo ends as the last match and becomes the cached company for the
                  ' next row.
                  For Each objCand As VELRERIX.clsCompany In colCompanys2.CollectionObj
                    strTaxDistrict = ""

                    If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", objCand.FKTaxDistrict, colDistricts) Then
                      strTaxDistrict = colDistricts.Item(1).TaxDistrict
                    End If


                    If strStudentLoanRef.ToUpper = strTaxDistrict & "/" & objCand.TaxRef.ToUpper Then
                      blnRefFound = True
                      objCo = objCand
                      strEmployer = objCand.CompanyName
                      frmP.lblInfo.Text = "NOT update " & strEmployer
                      strCompCriStr = strCompCriStr & objCand.PKCompany & ","
                    End If
                  Next
                End If

                ' Clearing objCo skips the cached check on the next row, and the row-end branch
                ' then takes no client number from it.
                If Not blnRefFound Then
                  objCo = Nothing
                  blnRecordOK = True
                  strValidationErrors = "Tax District reference " & strStudentLoanRef & " can not be found."
                End If
              End If 'strStudentLoanRef="" 


            Case 4
              strSurname = strSubmissionId
            Case 5
              strFirstNames = strSubmissionId
            Case 6
            Case 7
              strNINumber = strSubmissionId
            Case 8
              strPayrollNo = strSubmissionId

              blnLeaverOnFile1 = False
              blnLeaverOnFile2 = False

              ' The search runs only when the reference matched, because an unmatched row is
              ' already flagged.
              If blnRefFound Then
                'if the strCompCriStr is populated it should contain a list of records
                'that fit certain criteria in the company table
                colEmployees = New clsEmployees
                ' Companies are tried in list order, and the first company holding a matching
                ' employee ends the search.
                Do Until strCompCriStr.Length = 0

                  strCoClientNumber = ""
                  ' With Option Strict Off, the string key returned here is converted to Long
                  ' implicitly.
                  lngCompanyID = GetNextStr(strCompCriStr, ",")
                  If gobjVELRERIX.TorteTecSelectEntity("Company", lngCompanyID, colCompanys) Then
                    strCoClientNumber = colCompanys.Item(1).ClientNumber
                  End If
                  ' Closed companies are skipped entirely, so their employees can never match.
                  If Not colCompanys.Item(1).Closed Then

                    If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", lngCompanyID, colEmployees, "") Then

                      For lngCounter = 1 To colEmployees.Count

                        blnLeaverOnFile1 = False

                        ' Employees are checked in collection order. Each employee is first
                        ' compared on a non-blank payroll number and then on NI number, so the
                        ' first employee matching either value wins.
                        If (strPayrollNo = colEmployees.Item(lngCounter).IRPRNumber) And (Not (strPayrollNo = "")) Then
                          objEmp = colEmployees.Item(lngCounter)

                          blnLeaverOnFile1 = True

                          ' get payroll status this should be live
                          colLUPayrollStatuss = New clsLUPayrollStatuss

                          If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", objEmp.FKLUPayrollStatus, colLUPayrollStatuss) Then
                            ' A leaver is still taken as the matched employee, but blnHasErrors
                            ' stops any update and reports the row.
                            If colLUPayrollStatuss.Item(1).PayrollStatus = "Leaver" Then
                              blnHasErrors = True
                              strPayErrorsDetails = "Employee is a leaver."

                            End If
                          End If

                          Exit For
                        Else
                          If strNINumber = colEmployees.Item(lngCounter).NINumber Then
                            objEmp = colEmployees.Item(lngCounter)
                            blnLeaverOnFile1 = True

                            ' get payroll status this should be live
                            colLUPayrollStatuss = New clsLUPayrollStatuss

                            If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", objEmp.FKLUPayrollStatus, colLUPayrollStatuss) Then
                              If colLUPayrollStatuss.Item(1).PayrollStatus = "Leaver" Then
                                blnHasErrors = True
                                strPayErrorsDetails = "Employee is a leaver."

                              End If
                            End If

                            Exit For
                          End If
                        End If
                      Next

                      ' The employee was found in this company, so the remaining company keys are
                      ' not searched.
                      If blnLeaverOnFile1 Then
                        Exit Do
                      End If

                    End If
                  End If
                Loop

                ' No open company sharing the reference holds this employee.
                If blnLeaverOnFile1 = False Then
                  blnRecordOK = True
                  strPayErrorsCoName = "NI Number not found."
                End If
              End If
            Case 9
              strNINumber1 = strSubmissionId
            Case 10
            Case 11
            Case 12
              strNOTNVR = strSubmissionId

              frmP.lblInfo.Text = frmP.lblInfo.Text & " " & strNOTNVR

              ' The check ignores case, so "not" and "Nvr" are accepted.
              If (strNOTNVR.ToUpper <> "NOT") And (strNOTNVR.ToUpper <> "NVR") Then
                blnHasErrors = True
                strPayErrorsDetails = "Form type in invalid format."
              End If


            Case 13
            Case 14
            Case 15
          End Select

          ' The message is written and then cleared, so each message is reported once even though
          ' blnHasErrors stays True for the rest of the row.
          If blnHasErrors Then
            If Not strPayErrorsDetails.Length = 0 Then

              blnResult = InsertReportPayAnomalyRecord(strSurname, strPayrollNo, "PDV:" & strEmployer & " " & strStudentLoanRef & " " & strNINumber & " " & strPayErrorsDetails, strEmployer, strCoClientNumber, strCoClientNumber & " " & strEmployer & " " & strStudentLoanRef)
              strPayErrorsDetails = ""

            End If

          End If

        Next ' intFieldCount

        ' A row flagged here gets a validation-error record, if it has one, plus at most one
        ' further record. The further record is taken in priority order: missing employee, then
        ' details, then the error string, then a blank reference. The row is always counted as
        ' invalid.
        If blnRecordOK Then
          ' When objCo is set, the matched company's client number replaces the one found in case
          ' 8.
          If objCo Is Nothing = False Then
            strCoClientNumber = objCo.ClientNumber
          End If

          If strValidationErrors.Length > 0 Then
            blnResult = InsertReportPayAnomalyRecord(strSurname, strPayrollNo, "PDV:" & strNINumber & " " & strValidationErrors, strEmployer, strCoClientNumber, strCoClientNumber & " " & strEmployer & " " & strValidationErrors)
          End If

          If strPayErrorsCoName.Length > 0 Then
            blnResult = InsertReportPayAnomalyRecord(strSurname, strPayrollNo, "PDV:" & strNINumber & " " & strPayErrorsCoName, strEmployer, strCoClientNumber, strCoClientNumber & " " & strEmployer & " " & strStudentLoanRef)
          Else
            If strPayErrorsDetails.Length > 0 Then
              blnResult = InsertReportPayAnomalyRecord(strSurname, strPayrollNo, "PDV:" & strNINumber & " " & strPayErrorsDetails, strEmployer, strCoClientNumber, strCoClientNumber & " " & strEmployer & " " & strStudentLoanRef)
            Else
              If strPayErrorsString.Length > 0 Then
                blnResult = InsertReportPayAnomalyRecord(strSurname, strPayrollNo, "PDV:" & strNINumber & " " & strPayErrorsString, strEmployer, strCoClientNumber, strEmployer & " " & strCoClientNumber & " " & strStudentLoanRef)
              Else
                If strPayErrorsRef.Length > 0 Then
                  blnResult = InsertReportPayAnomalyRecord(strSurname, strPayrollNo, "PDV:" & strNINumber & " " & strPayErrorsRef, strEmployer, strCoClientNumber, strCoClientNumber & " " & strEmployer & " " & strStudentLoanRef)
                End If
              End If
            End If
          End If
          lngCounter3 += 1
        Else
          ' These rows were already reported field by field, so they are only counted.
          If blnHasErrors Then
            lngCounter3 += 1
          Else
            ' Reaching this branch means both the reference and the employee were found, so case 8
            ' has set objEmp. A blank field 9 leaves the employee unchanged and uncounted.
            If strNOTNVR.ToUpper = "NOT" Then
              If strNINumber1 <> "" Then
                objEmp.NINumber = strNINumber1

                If strNINumber = "" Then
                  ' The audit text depends on whether the NI number from field 7 was blank. The
                  ' old and new values are both passed to the audit record.
                  strAuditDetail = "PDV:NI number added"
                Else
                  strAuditDetail = "PDV:NI number changed"
                End If
                ' The counter and the audit record are updated only when the update returns True.
                If gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmp) Then
                  lngCounter2 += 1

                  blnResult = InsertAuditRecord(objEmp.FKCompany, objEmp.PKEmployee, strAuditDetail, strNINumber, strNINumber1, gobjGlobalData.CurrentUser.UserName, False)
                End If
              End If
            Else
              If strNOTNVR.ToUpper = "NVR" Then
                ' Only employees with a non-empty NVRCorrID have their status set to "A".
                If objEmp.NVRCorrID.Length > 0 Then
                  objEmp.NVRStatus = "A"
                  If gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmp) Then
                    lngCounter2 += 1
                    blnResult = InsertAuditRecord(objEmp.FKCompany, objEmp.PKEmployee, "NVR Status set to A", "", "A", gobjGlobalData.CurrentUser.UserName, False)
                  End If
                End If
              End If
            End If
          End If

        End If

        ' Per-row flags are reset here, and the per-row strings are reset at the top of the next
        ' pass.
        blnHasErrors = False
        blnRecordOK = False
        blnLeaverOnFile = False

        lngRecCount = lngRecCount + 1

        ' update progress bar
        frmP.prgProgress.Value = lngRecCount
        ' DoEvents lets the progress form repaint and stay responsive during a long import.
        System.Windows.Forms.Application.DoEvents()

      Loop

      ' close the file
      .Close()
      .Dispose()
    End With

    ' lngCounter2 and lngCounter3 count different outcomes, so a row is never counted in both.
    DisplayInformationMessage(lngCounter2 & " Employees Updated. " & lngCounter3 & " Employees with invalid data.")

    ' print the PDV Error report if there are records
    If lngCounter3 > 0 Then

      objReportValues = New clsReportValues

      objReportValues.EmployeeUpdate = True
      objReportValues.PDV = True
      ' Report 50 with the EmployeeUpdate and PDV flags is started with no second argument.
      objReportValues.ReportId = 50

      InitReport(objReportValues, Nothing)
      objReportValues = Nothing
    End If
    ' This disposes the form on the normal path; the error handler disposes it on failure.
    frmP.Dispose()
    frmP = Nothing

    Exit Function

' The handler releases the reader and the progress form, and renames a Source of "NORSAVEL"
' (compared case-insensitively) to this method. It then re-raises the same error number and
' description. Updates already made for earlier rows are not undone here.
NotNVRcommand_ClickError:
    If Not objReader Is Nothing Then objReader.Close()
    If Not frmP Is Nothing Then frmP.Dispose()
    With Err
      If UCase(.Source) = "NORSAVEL" Then .Source = "frmMDI.ImportNOTNVR"
      .Raise(.Number, .Source, .Description)
    End With

  End Function

End Class
