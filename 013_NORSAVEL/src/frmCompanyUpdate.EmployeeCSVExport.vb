' Writes every employee of the current company to a comma-separated text file: one header line,
' then one line per employee. EmployeeCSVExport has BuildrstEmployee fill an ADO recordset, then
' builds the header from fixed column names, the company's five user-defined labels and four tax
' columns. It walks the recordset, turns codes, flags and dates into text, and appends each row to
' one growing string. Header and rows go together to PrintVPRecord with the target path, the row
' count is shown in lblInfo, and any error is re-raised to the caller with its source tagged.
Partial Friend Class frmCompanyUpdate
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Builds the whole file text in memory before anything is written, so nothing is output until
  ''' every row has been read.
  ''' </summary>
  Private Function EmployeeCSVExport(ByVal vlngPKCompany As Integer, ByVal vstrFilePath As String) As Boolean

    ' Any runtime error in the body jumps to PROC_ERR, which raises it again rather than returning
    ' False.
    On Error GoTo PROC_ERR

    Dim objrstEmployee As ADODB.Recordset
    Dim strAddress1 As String
    Dim strAddress2 As String
    Dim strAddress3 As String
    Dim strAddress4 As String
    Dim strHeader As String
    ' Collects all employee rows; the header is put in front of it only after the loop ends.
    Dim strRecord As String = ""
    Dim strGender As String
    Dim strPaymentMethod As String
    Dim strReleaseMethod As String
    Dim strBankName As String
    Dim strBankAccountName As String
    Dim strMaritalStatus As String = ""
    Dim strDOB As String
    Dim strJoinDate As String
    Dim strLeaveDate As String
    ' Holds the sort code with hyphens; for example a stored 123456 becomes 12-34-56, built from
    ' the first two, middle two and last two characters.
    Dim strBankSortCode As String = ""
    Dim strDirectorDate As String
    Dim strPayDate As String
    Dim strBankBranch As String
    Dim strLocationName As String
    ' Assigned only when the stored status matches one of the five names handled in the loop.
    Dim strPayrollStatus As String = ""
    Dim strDivisionName As String
    Dim strDepartmentName As String
    Dim strRoll As String
    Dim strUserDefinedFlag1 As String
    Dim strUserDefinedFlag2 As String
    Dim strUserDefinedFlag3 As String
    Dim strUserDefinedFlag4 As String
    Dim strUserDefinedFlag5 As String
    Dim strCumulativeTaxBasis As String
    Dim strDirector As String
    Dim strHolidayHours As String
    Dim strSalaried As String
    Dim strPaymentType As String
    ' Starts at zero; it decides whether a row needs a leading line break and is reported as the
    ' employee count.
    Dim lngCount As Integer

    ' Provisional result, replaced by whatever PrintVPRecord returns once the text is complete.
    EmployeeCSVExport = True

    'Display wait cursor
    Cursor.Current = Cursors.WaitCursor

    'Build the Employee recordsets
    objrstEmployee = New ADODB.Recordset
    ' The recordset is filled for the company held in gobjGlobalData.CurrentCompany.
    BuildrstEmployee(objrstEmployee, gobjGlobalData.CurrentCompany.PKCompany)


    'Insert the 'header' row into the export file
    strHeader = "StaffNo,Title,Surname,Forenames,Salutation,Gender,EmailAddress,Address1,Address2,Address3,Address4,Postcode,PhoneNumber,MaritalStatus,DOB,JoinDate,LeaveDate,Director,DirectorDate,CurTaxCode,CumulativeTaxBasis,CalculationType,NINumber,NICode,PayRate,Salaried,Salary,PayDate,StdHours,CurTaxPeriodWM,HolidayHours,HolsAllowance,HolsTaken,P45GP,P45Tax,PayrollID,BankName,BankSortCode,BankBranch,BankAccountNo,BankAccountName,BSocRollNo,BOBSAutopayNo,DepartmentName,DivisionName,LocationName,PayrollStatus,PaymentMethod,PayFrequency,PaymentType,"

    ' An empty label falls back to a generic column name such as "User Defined Flag 1", so the
    ' header always has five user-defined columns to match the five YES/NO flags in each row.
    If gobjGlobalData.CurrentCompany.UserDefinedLabel1 <> "" Then
      strHeader &= gobjGlobalData.CurrentCompany.UserDefinedLabel1 & ","
    Else
      strHeader &= "User Defined Flag 1" & ","
    End If

    If gobjGlobalData.CurrentCompany.UserDefinedLabel2 <> "" Then
      strHeader &= gobjGlobalData.CurrentCompany.UserDefinedLabel2 & ","
    Else
      strHeader &= "User Defined Flag 2" & ","
    End If

    If gobjGlobalData.CurrentCompany.UserDefinedLabel3 <> "" Then
      strHeader &= gobjGlobalData.CurrentCompany.UserDefinedLabel3 & ","
    Else
      strHeader &= "User Defined Flag 3" & ","
    End If

    If gobjGlobalData.CurrentCompany.UserDefinedLabel4 <> "" Then
      strHeader &= gobjGlobalData.CurrentCompany.UserDefinedLabel4 & ","
    Else
      strHeader &= "User Defined Flag 4" & ","
    End If

    If gobjGlobalData.CurrentCompany.UserDefinedLabel5 <> "" Then
      strHeader &= gobjGlobalData.CurrentCompany.UserDefinedLabel5 & ","
    Else
      strHeader &= "User Defined Flag 5" & ","
    End If

    ' These four columns line up with the last four values appended to each row.
    strHeader = strHeader & "NewTaxCode" & ","
    strHeader = strHeader & "NewTaxCodeTaxBasis" & ","
    strHeader = strHeader & "NewTaxCodeEffectiveDate" & ","
    strHeader = strHeader & "SLoanStopDate" & ","
    If RightString(strHeader, 1) = "," Then
      strHeader = LeftString(strHeader, Len(strHeader) - 1)
    End If

    ' The header ends with a line break so the first employee row can be joined directly after it.
    strHeader = strHeader & vbNewLine

    'Step through the employee's and insert a row for each into the export file
    If objrstEmployee.RecordCount > 0 Then

      ' Rows are read from the current position to EOF, and MoveNext at the end of each pass
      ' advances the loop.
      Do While objrstEmployee.EOF = False

        'Gender
        If objrstEmployee!lngGender.Value = qgGenderEnum.qgGenderMale Then
          ' Only the male code maps to "M"; every other gender value, including unexpected ones,
          ' is written as "F".
          strGender = "M"
        Else
          strGender = "F"
        End If

        'Address 1
        If InStr((objrstEmployee!strAddress1.Value), ",") > 0 Then
          ' Fields are written without quotes, so any comma inside a value would start a new
          ' column; commas are swapped for spaces instead, for example "Flat 2, High St" becomes
          ' "Flat 2  High St".
          strAddress1 = Replace((objrstEmployee!strAddress1.Value), ",", " ")
        Else
          strAddress1 = (objrstEmployee!strAddress1.Value)
        End If

        'Address 2
        If InStr((objrstEmployee!strAddress2.Value), ",") > 0 Then
          strAddress2 = Replace((objrstEmployee!strAddress2.Value), ",", " ")
        Else
          strAddress2 = (objrstEmployee!strAddress2.Value)
        End If

        'Address 3
        If InStr((objrstEmployee!strAddress3.Value), ",") > 0 Then
          strAddress3 = Replace((objrstEmployee!strAddress3.Value), ",", " ")
        Else
          strAddress3 = (objrstEmployee!strAddress3.Value)
        End If

        'Address 4
        If InStr((objrstEmployee!strAddress4.Value), ",") > 0 Then
          strAddress4 = Replace((objrstEmployee!strAddress4.Value), ",", " ")
        Else
          strAddress4 = (objrstEmployee!strAddress4.Value)
        End If

        'Marital Status
        strMaritalStatus = ""
        ' Reset to empty just above, so a code matching none of the four statuses is exported as
        ' an empty column.
        If objrstEmployee!lngMaritalStatus.Value = qgMaritalStatusEnum.qgMaritalStatusDivorced Then
          strMaritalStatus = "Divorced"
        Else
          If objrstEmployee!lngMaritalStatus.Value = qgMaritalStatusEnum.qgMaritalStatusMarried Then
            strMaritalStatus = "Married"
          Else
            If objrstEmployee!lngMaritalStatus.Value = qgMaritalStatusEnum.qgMaritalStatusSingle Then
              strMaritalStatus = "Single"
            Else
              If objrstEmployee!lngMaritalStatus.Value = qgMaritalStatusEnum.qgMaritalStatusWidowed Then
                strMaritalStatus = "Widowed"
              End If
            End If
          End If
        End If

        'DOB
        If objrstEmployee!dtmDOB.Value = DateNotDefined() Then
          ' The DateNotDefined() sentinel becomes an empty column; any other date is turned into
          ' text by Visual Basic's default conversion.
          strDOB = ""
        Else
          strDOB = (objrstEmployee!dtmDOB.Value)
        End If

        'Join Date
        If objrstEmployee!dtmJoinDate.Value = DateNotDefined() Then
          strJoinDate = ""
        Else
          strJoinDate = (objrstEmployee!dtmJoinDate.Value)
        End If

        'Leave Date
        If objrstEmployee!dtmLeaveDate.Value = DateNotDefined() Then
          strLeaveDate = ""
        Else
          strLeaveDate = (objrstEmployee!dtmLeaveDate.Value)
        End If

        'Director
        If objrstEmployee!blnDirector.Value = True Then
          strDirector = "YES"
        Else
          strDirector = "NO"
        End If

        'Director Date
        If objrstEmployee!dtmDirectorDate.Value = DateNotDefined() Then
          strDirectorDate = ""
        Else
          strDirectorDate = (objrstEmployee!dtmDirectorDate.Value)
        End If

        'Cum Tax Basis
        If objrstEmployee!blnCumulativeTaxBasis.Value = True Then
          strCumulativeTaxBasis = "YES"
        Else
          strCumulativeTaxBasis = "NO"
        End If

        'Salaried
        If objrstEmployee!blnSalaried.Value = True Then
          strSalaried = "YES"
        Else
          strSalaried = "NO"
        End If

        'Pay Date
        If objrstEmployee!dtmPayDate.Value = DateNotDefined() Then
          strPayDate = ""
        Else
          strPayDate = (objrstEmployee!dtmPayDate.Value)
        End If

        'Holiday Hours
        If objrstEmployee!blnHolidayHours.Value = True Then
          strHolidayHours = "YES"
        Else
          strHolidayHours = "NO"
        End If

        'Bank Reference
        If Len(objrstEmployee!strBankSortCode.Value) > 0 Then
          'Stick hyphens into the Sort Code
          strBankSortCode = LeftString(objrstEmployee!strBankSortCode.Value, 2) & "-" & Mid(objrstEmployee!strBankSortCode.Value, 3, 2) & "-" & RightString(objrstEmployee!strBankSortCode.Value, 2)
        End If

        'PayrollStatus
        If objrstEmployee!strPayrollStatus.Value = "Active" Then
          ' Each status name is shortened to a code; for example "Due to Leave" becomes "DL" and
          ' "On-hold" becomes "H".
          strPayrollStatus = "A"
        Else
          If objrstEmployee!strPayrollStatus.Value = "Left" Then
            strPayrollStatus = "L"
          Else
            If objrstEmployee!strPayrollStatus.Value = "Due to Leave" Then
              strPayrollStatus = "DL"
            Else
              If objrstEmployee!strPayrollStatus.Value = "On-hold" Then
                strPayrollStatus = "H"
              Else
                If objrstEmployee!strPayrollStatus.Value = "Deceased" Then
                  strPayrollStatus = "D"
                End If
              End If
            End If
          End If
        End If

        ' Maps the payment method name to a number from 1 to 10, stored as text; an unknown name
        ' gets 1, the same as "Cash".
        Select Case objrstEmployee!strPaymentMethod.Value
          Case "Cash"
            strPaymentMethod = 1
          Case "Cheque"
            strPaymentMethod = 2
          Case "Giro"
            strPaymentMethod = 3
          Case "BOBS"
            strPaymentMethod = 4
          Case "Autopay"
            strPaymentMethod = 5
          Case "BACS"
            strPaymentMethod = 6
          Case "Faxpay"
            strPaymentMethod = 7
          Case "Telepay"
            strPaymentMethod = 8
          Case "Pay Flow"
            strPaymentMethod = 9
          Case "N/A"
            strPaymentMethod = 10
          Case Else
            strPaymentMethod = 1
        End Select

        ' A line break is placed before every row except the first, so the file does not end with
        ' an empty line.
        If lngCount > 0 Then
          strRecord = strRecord & vbNewLine
        End If

        'Incase there is extra stuff in the address fields - remove commas
        'First Bank Branch
        If InStr((objrstEmployee!strBankBranch.Value), ",") > 0 Then
          strBankBranch = Replace((objrstEmployee!strBankBranch.Value), ",", " ")
        Else
          strBankBranch = (objrstEmployee!strBankBranch.Value)
        End If

        'Bank Name
        If InStr((objrstEmployee!strBankName.Value), ",") > 0 Then
          strBankName = Replace((objrstEmployee!strBankName.Value), ",", " ")
        Else
          strBankName = (objrstEmployee!strBankName.Value)
        End If

        'Bank Account Name
        If Not IsDBNull(objrstEmployee!strBankAccountName.Value) Then
          If InStr((objrstEmployee!strBankAccountName.Value), ",") > 0 Then
            strBankAccountName = Replace((objrstEmployee!strBankAccountName.Value), ",", " ")
          Else
            strBankAccountName = (objrstEmployee!strBankAccountName.Value)
          End If
        Else
          strBankAccountName = ""
        End If


        ' YES only when the payment type is the same-day code; every other type is written as NO.
        If objrstEmployee!lngPaymentType.Value = qgPaymentType.qgSameDay Then
          strPaymentType = "YES"
        Else
          strPaymentType = "NO"
        End If

        strDepartmentName = objrstEmployee!strDepartmentName.Value
        ' An empty department, location or division name is written as "(None)" so the column is
        ' never blank.
        If strDepartmentName = "" Then strDepartmentName = "(None)"

        strLocationName = objrstEmployee!strLocationName.Value
        If strLocationName = "" Then strLocationName = "(None)"

        strDivisionName = objrstEmployee!strDivisionName.Value
        If strDivisionName = "" Then strDivisionName = "(None)"

        If objrstEmployee!blnUserDefinedFlag1.Value = True Then
          strUserDefinedFlag1 = "YES"
        Else
          strUserDefinedFlag1 = "NO"
        End If

        If objrstEmployee!blnUserDefinedFlag2.Value = True Then
          strUserDefinedFlag2 = "YES"
        Else
          strUserDefinedFlag2 = "NO"
        End If

        If objrstEmployee!blnUserDefinedFlag3.Value = True Then
          strUserDefinedFlag3 = "YES"
        Else
          strUserDefinedFlag3 = "NO"
        End If

        If objrstEmployee!blnUserDefinedFlag4.Value = True Then
          strUserDefinedFlag4 = "YES"
        Else
          strUserDefinedFlag4 = "NO"
        End If

        If objrstEmployee!blnUserDefinedFlag5.Value = True Then
          strUserDefinedFlag5 = "YES"
        Else
          strUserDefinedFlag5 = "NO"
        End If

        'quotes are not necessary and can be destructive (stop spaces from being displayed)
        strRecord = strRecord & (objrstEmployee!strStaffNo.Value) & "," &
                    (objrstEmployee!strTitle.Value) & "," &
        (objrstEmployee!strSurname.Value) & "," &
        (objrstEmployee!strForenames.Value) & "," &
        (objrstEmployee!strSalutation.Value) & "," &
        (strGender) & "," &
        (objrstEmployee!strEmailAddress.Value) & "," &
        (strAddress1) & "," &
        (strAddress2) & "," &
        (strAddress3) & "," &
        (strAddress4) & "," &
        (objrstEmployee!strPostcode.Value) & "," &
        (objrstEmployee!strPhoneNumber.Value) & "," &
        (strMaritalStatus) & "," &
        (strDOB) & "," &
        (strJoinDate) & "," &
        (strLeaveDate) & "," &
        (strDirector) & "," &
        (strDirectorDate) & "," &
        (objrstEmployee!strCurTaxCode.Value) & "," &
        (strCumulativeTaxBasis) & "," &
        (objrstEmployee!lngCalculationType.Value) & "," &
        (objrstEmployee!strNINumber.Value) & "," &
        (objrstEmployee!strNICode.Value) & "," &
        (objrstEmployee!dblPayRate.Value) & "," &
        (strSalaried) & "," &
        (objrstEmployee!dblSalary.Value) & "," &
        (strPayDate) & "," &
        (objrstEmployee!dblStdHours.Value) & "," &
        (objrstEmployee!lngLastTaxWM.Value) & "," &
        (strHolidayHours) & "," &
        (objrstEmployee!dblHolsAllowance.Value) & "," &
        (objrstEmployee!dblHolsTaken.Value) & "," &
        (objrstEmployee!dblP45GP.Value) & "," &
        (objrstEmployee!dblP45Tax.Value) & "," &
        (objrstEmployee!strIRPRNumber.Value) & "," &
        (strBankName) & "," &
        (strBankSortCode) & "," &
        (strBankBranch) & "," &
        (objrstEmployee!strBankAccountNo.Value) & "," &
        (strBankAccountName) & "," &
        (objrstEmployee!strBSocRollNo.Value) & "," &
        (objrstEmployee!strBOBSAutopayNo.Value) & "," &
        (strDepartmentName) & "," &
        (strDivisionName) & ","

        ' Location follows division here, matching the header's DepartmentName, DivisionName,
        ' LocationName order.
        strRecord = strRecord & (strLocationName) & "," &
        (strPayrollStatus) & "," &
        (strPaymentMethod) & "," &
        (objrstEmployee!strPayFrequency.Value) & "," &
        (strPaymentType) & ","

        'Keep flags together
        strRecord &= strUserDefinedFlag1 & ","
        strRecord &= strUserDefinedFlag2 & ","
        strRecord &= strUserDefinedFlag3 & ","
        strRecord &= strUserDefinedFlag4 & ","
        strRecord &= strUserDefinedFlag5 & ","

        strRecord = strRecord & (objrstEmployee!strNewTaxCode.Value) & ","
        ' Appended with default conversion, so this boolean appears as True or False rather than
        ' YES or NO.
        strRecord = strRecord & (objrstEmployee!blnNewTaxCodeTaxBasis.Value) & ","
        strRecord = strRecord & (objrstEmployee!dtmNewTaxCodeEffectiveDate.Value) & ","
        strRecord = strRecord & (objrstEmployee!dtmSLoanStopDate.Value) & ","

        If RightString(strRecord, 1) = "," Then
          strRecord = LeftString(strRecord, Len(strRecord) - 1)
        End If

        objrstEmployee.MoveNext()

        ' Counted after MoveNext, so once the loop ends lngCount equals the number of rows
        ' written.
        lngCount = lngCount + 1

      Loop

    End If

    ' With no employees, the text is only the header followed by its line break.
    strRecord = strHeader & strRecord

    ' The full header and rows are passed in a single call to PrintVPRecord with the target path,
    ' and its result becomes this function's return value.
    EmployeeCSVExport = PrintVPRecord(strRecord, vstrFilePath)

    ' Reports the rows written, whatever PrintVPRecord returned.
    lblInfo.Text = lngCount & " Employees Created." & vbNewLine

    'Display normal cursor
    Cursor.Current = Cursors.Default

    ' Leaves before PROC_ERR so the error handler only runs after an error.
    Exit Function

PROC_ERR:
    With Err
      ' A source of "NORSAVEL" is replaced with this method's name, so the re-raised error shows
      ' where it happened.
      If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompanyUpdate.EmployeeCSVExport"
      ' Raising again passes the original number and description up to the caller, with the source
      ' set above.
      .Raise(.Number, .Source, .Description)
    End With

  End Function


End Class
