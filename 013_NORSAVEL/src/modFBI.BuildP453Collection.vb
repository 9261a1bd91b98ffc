Imports VELRERIX

Partial Module modFBI

  ''' <summary>
  ''' Fills rcolP453s with one entry per employee that passes every check. rlngValidationCount is
  ''' added to, never reset, so a count above zero on entry still makes the result False.
  ''' vlngPKEmployee = 0 processes all employees and shows a progress window.
  ''' </summary>
  Public Function BuildP453Collection(ByRef rcolP453s As clsP453s, ByRef rlngValidationCount As Integer, ByVal vlngPKCompany As Integer, ByVal vlngPKEmployee As Integer) As Boolean

    ' Purpose : This function is called in order to populate the P45 Part 3 Collection.

    On Error GoTo PROC_ERR

    Dim lblnOK As Boolean
    Dim lrsData As ADODB.Recordset
    Dim lblnValidation As Boolean
    Dim lcolEmployees As clsEmployees
    Dim lclsP453 As clsP453
    Dim lstrForename2 As String = ""
    Dim lstrForename1 As String = ""
    Dim lfrmProgress As frmProgress
    Dim llngCounter As Integer
    Dim lclsEmployee As clsEmployee

    llngCounter = 0
    lfrmProgress = Nothing

    lrsData = New ADODB.Recordset

    ' Do not populate for individual employee
    ' if vlngPKEmployee = 0 then populating for all employees
    If vlngPKEmployee = 0 Then
      ' The progress window exists only in all-employees mode. Every later use of lfrmProgress is
      ' guarded by the same test.
      lfrmProgress = New frmProgress
      With lfrmProgress
        System.Windows.Forms.Application.DoEvents()
        .Show()
        .Text = "Building XML"
        .lblInfo.Text = "Building XML"
        .prgProgress.Minimum = 0
        .prgProgress.Maximum = 100
        .prgProgress.Value = 1
        System.Windows.Forms.Application.DoEvents()
      End With
    End If

    If BuildP453Recordset(lrsData, vlngPKCompany, vlngPKEmployee) Then
      System.Windows.Forms.Application.DoEvents()

      ' Initialise the list of employees being processed. This is nested in
      ' multiple functions: each function adds to the list.
      gobjGlobalData.EmployeeList = ""

      ' Set the progress bar
      If vlngPKEmployee = 0 Then
        lfrmProgress.prgProgress.Maximum = lrsData.RecordCount
      End If

      lblnOK = True
      While Not lrsData.EOF
        ' Reset for each record. Any failed check below skips building this employee, but the loop
        ' continues so every problem is logged.
        lblnValidation = False
        lcolEmployees = New clsEmployees
        lblnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", lrsData.Fields("lngPKEmployee").Value, lcolEmployees)
        If InYearValidation(lcolEmployees.Item(1), vlngPKCompany, rlngValidationCount) Then
          ' do nothing as OK
        Else
          lblnValidation = True
        End If
        If Len(lrsData.Fields("strCurTaxCode").Value) = 0 Then
          rlngValidationCount = rlngValidationCount + 1
          InsertEOYValidation(lcolEmployees.Item(1), vlngPKCompany, "Previous Employment Tax Code must be Provided.")
          lblnValidation = True
        End If
        ' #1/1/1800# is the recordset's marker for "no date". It is tested here and for the date
        ' of birth.
        If lrsData.Fields("dtmJoinDate").Value = #1/1/1800# Then
          rlngValidationCount = rlngValidationCount + 1
          InsertEOYValidation(lcolEmployees.Item(1), vlngPKCompany, "Previous Employment Date Joined must be Provided.")
          lblnValidation = True
        End If

        If lrsData.Fields("dtmDateLeft").Value = #1/1/1800# Then
          rlngValidationCount = rlngValidationCount + 1
          InsertEOYValidation(lcolEmployees.Item(1), vlngPKCompany, "Leave Date must be Provided.")
          lblnValidation = True
        End If

        If lrsData.Fields("strTaxCode").Value = "" Then
          rlngValidationCount = rlngValidationCount + 1
          InsertEOYValidation(lcolEmployees.Item(1), vlngPKCompany, "Previous Employment Tax code must be Provided.")
          lblnValidation = True
        End If


        If Not lblnValidation Then
          lclsP453 = New clsP453
          With lclsP453
            ' Counts only employees that passed the first checks. It drives the progress bar,
            ' whose Maximum is RecordCount, and supplies the key used in Append.
            llngCounter += 1

            System.Windows.Forms.Application.DoEvents()
            If vlngPKEmployee = 0 Then
                lfrmProgress.prgProgress.Value = llngCounter
            End If

            .PKEmployee = lrsData.Fields("lngPKEmployee").Value

            ' For the No pay until in year being April:
            ' Test if employee leave date before start of tax year
            ' if yes, no pay until in year Apr is checked, else it
            ' has been changed by the user

            .NoPayUntilApril = lrsData.Fields("blnNoPayUntilApril").Value


            ' Tax year start is 6 April of the year in the first four characters of the tax year
            ' box, for example "2019/20" gives 06/04/2019. The date is built from its parts so it
            ' does not depend on the current culture.
            Dim dtYearStart As Date = New Date(CInt(Left(frmMDI.cboTaxYear.Text, 4)), 4, 6)
            Dim dtLeaveDate As Date = CDate(lrsData.Fields("dtmDateLeft").Value)

            ' A leave date before the tax year start forces NoPayUntilApril to True. Otherwise the
            ' stored value is kept.
            If CDate2Julian(dtLeaveDate) < CDate2Julian(dtYearStart) Then
              .NoPayUntilApril = True
            End If

            ' Gap 142 WM Basis
            .PeriodWM = lrsData.Fields("lngLastPayPeriod").Value

            If lrsData.Fields("blnWeekly").Value = True Then
              .WeekMonthType = "week"
            Else
              .WeekMonthType = "month"
            End If
            ' Gap 142
            .Director = lrsData.Fields("blnDirector").Value

            ' List format is a leading comma before each key, plus a closing comma after the loop,
            ' for example ",12,57,".
            If Len(gobjGlobalData.EmployeeList) = 0 Then
              gobjGlobalData.EmployeeList = "," & .PKEmployee
            Else
              gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & "," & .PKEmployee
            End If

            ' if date of birth is not provided then use default of 01/01/1901
            If lrsData.Fields("dtmDOB").Value <> #1/1/1800# Then
              .DOB = lrsData.Fields("dtmDOB").Value
            Else
              If lrsData.Fields("dtmDOB").Value = #1/1/1800# Then
                .DOB = #1/1/1901#
              End If
            End If

            ' contact details
            .EmployeeAddressLine1 = CStr(lrsData.Fields("strAddress1EE").Value) ' SQL 2012
            .EmployeeAddressLine2 = CStr(lrsData.Fields("strAddress2EE").Value) ' SQL 2012
            .EmployeeAddressLine3 = CStr(lrsData.Fields("strAddress3EE").Value) ' SQL 2012
            .EmployeeAddressLine4 = CStr(lrsData.Fields("strAddress4EE").Value) ' SQL 2012
            .EmployeePostcode = CStr(lrsData.Fields("strPostcodeEE").Value)
            .EmployeeCountry = ""

            'F030: LUMP Fix for ER Fix from QPay Nov Update 2005
            'CCC140 : [ Flexible Postcode Format ]

            ' personal details
            .Title = CStr(lrsData.Fields("strTitle").Value) ' SQL 2012

            '122 Change: split field into two extra fields (Forename1 & Forename2)
            GetForenames(lrsData.Fields("strForenames").Value, lstrForename1, lstrForename2)
            .Forename1 = lstrForename1

            ' 122
            .Forename2 = lstrForename2
            If lrsData.Fields("lngGender").Value = qgGenderEnum.qgGenderMale Then
              .Sex = "male" ' SQL 2012
            Else
              .Sex = "female" ' SQL 2012
            End If

            'F031 - LUMP NINO Format Fix
            If Len(lrsData.Fields("strNINumber").Value) = 0 Then
              .NINO = ""
            Else
              ' NI numbers starting "TN" are not assigned to NINO.
              If Left(lrsData.Fields("strNINumber").Value, 2) <> "TN" Then
                .NINO = lrsData.Fields("strNINumber").Value
              End If
            End If
            .Surname = CStr(lrsData.Fields("strSurname").Value) ' SQL 2012
            Dim strPreviousTaxYear As String
            ' The selected tax year's end year less 6 gives the cut-off year. Together with the next
            ' test, a leave date is accepted only when it is before 6 April of that year. Any later
            ' date is logged as an invalid year.
            strPreviousTaxYear = CLng(Left(frmMDI.cboTaxYear.Text, 4)) + 1 - 6

            ' added to cope with year end for Feb FPS
            If CDate(lrsData.Fields("dtmLeaveDate").Value) < CDate((CLng(Left(frmMDI.cboTaxYear.Text, 4)) + 1) & "/04/06") And CDate(lrsData.Fields("dtmLeaveDate").Value) < CDate(Left(strPreviousTaxYear, 4) & "/04/06") Then
              'F0027 Change String(2, pdtmDateLeft)
              'F0027 Change FormatDate
              .LeavingDate = CDate(lrsData.Fields("dtmDateLeft").Value)
              .LeavingDate = FormatString(.LeavingDate, "yyyy-mm-dd") ' SQL 2012
            Else
              rlngValidationCount = rlngValidationCount + 1
              If lcolEmployees.Count > 0 Then
                InsertEOYValidation(lcolEmployees.Item(1), vlngPKCompany, "Leave date is in invalid year.")
              Else
                ' A blank employee stands in when the entity lookup returned no employee, so the
                ' message is still recorded.
                lclsEmployee = New clsEmployee
                InsertEOYValidation(lclsEmployee, vlngPKCompany, "Leave date is in invalid year.")
              End If

              lblnOK = False
              lblnValidation = True
            End If

            ' A cumulative previous basis gives no indicator. Otherwise weekly or monthly follows
            ' blnWeekly.
            If lrsData.Fields("PreviousCumulativeTaxBasis").Value = True Then
              .PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull
            Else
              'remove check on payroll status
              If lrsData.Fields("blnWeekly").Value = True Then
                .PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndWeek
              Else
                .PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndMonth
              End If
            End If

            'GW82/G020: use cumulative tax basis indicator from employee record

            If lrsData.Fields("blnCumulativeTaxBasis").Value = True Then
              .ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull
            Else
              ' Pay frequencies not listed here leave ThisEmpW1M1Indicator unassigned.
              Select Case (lrsData.Fields("strPayFrequency").Value)
                Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                  .ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndMonth
                Case "Weekly", "2-weekly", "4-weekly"
                  .ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndWeek
              End Select
            End If

            .TotalTaxToDate = CDbl(lrsData.Fields("dblP45Tax").Value) ' SQL 2012
            If CDbl(.TotalTaxToDate) > 0 Then
              ValidateFieldLength(CDbl(.TotalTaxToDate), "Total Tax Exceeds ",
                                  lclsP453.PKEmployee, rlngValidationCount, 1000000000.0)

            End If

            ' P11Figure is set only when P11 tax differs from P45 tax. It is rounded to two
            ' decimals by formatting before converting back to Double.
            If CDbl(lrsData.Fields("dblP11Tax").Value) <> CDbl(lrsData.Fields("dblP45Tax").Value) Then
              'F0164 INCLUDE P11FIGURE IN P45 FILE
              .P11Figure = CDbl(FormatString(CStr(lrsData.Fields("dblP11Tax").Value), mstr_CURRENCY_FORMAT)) ' SQL 2012
              If .P11Figure > 0 Then
                ValidateFieldLength(.P11Figure, "P11 Figure ", lclsP453.PKEmployee, rlngValidationCount, 1000000000.0)
              End If
            End If
            'F0164 INCLUDE P11FIGURE IN P45 FILE: END

            .TotalPayToDate = CStr(lrsData.Fields("dblP45GP").Value)
            If CDbl(.TotalPayToDate) > 0 Then
              ValidateFieldLength(CDbl(.TotalPayToDate), "Total Pay Exceeds ",
                                  lclsP453.PKEmployee, rlngValidationCount, 1000000000.0)

            End If
            .WkNo = CStr(lrsData.Fields("strStaffNo").Value) ' SQL 2012

            If lrsData.Fields("strPayrollStatus").Value = "Deceased" Then 'F0017 = 3
              .DeceasedIndicator = True
            Else
              .DeceasedIndicator = False
            End If

            'date started this employment
            .StartDate = CStr(lrsData.Fields("dtmJoinDate").Value) ' SQL 2012
            .StartDate = FormatString(.StartDate, "yyyy-mm-dd") ' SQL 2012
            .TaxCodeInUse = CStr(lrsData.Fields("strCurTaxCode").Value) ' SQL 2012

            'tax code to use on leaving this employment
            .TaxCodeAtLeaving = CStr(lrsData.Fields("strTaxCode").Value) ' SQL 2012
            If lrsData.Fields("blnStudentLoan").Value = True Then
              .StudentLoanIndicator = True
            Else
              .StudentLoanIndicator = False
            End If

            'F030: FIXED SQL 2005 Incorrect Data Type Error
            If Not IsDBNull(lrsData.Fields("strTaxDistrict").Value) Then
              .TaxOfficeNumber = CStr(lrsData.Fields("strTaxDistrict").Value)
            End If

            .TaxOfficeRef = CStr(lrsData.Fields("strTaxRef").Value)
            'F0117 - 11/12/08 - REMOVED EMPREF...
          End With

          ' Checked again because the leave-year test above can fail after this entry was filled.
          ' Such an entry is dropped.
          If Not lblnValidation Then
            rcolP453s.Append(lclsP453, CStr(llngCounter))
          End If
        End If
        lrsData.MoveNext()

      End While

      ' Terminate the list of employees being processed
      gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & ","

      ' The result depends only on the running validation count, so any earlier message, including
      ' one from before this call, makes it False.
      If rlngValidationCount > 0 Then
        lblnOK = False
      Else
        lblnOK = True
      End If
    Else
      ' Reached when BuildP453Recordset reports no data. One message is logged against a blank
      ' employee.
      rlngValidationCount = rlngValidationCount + 1
      lclsEmployee = New clsEmployee
      InsertEOYValidation(lclsEmployee, vlngPKCompany, "There are no Employees for the P45 Part 3.")
      lblnOK = False
    End If

    If vlngPKEmployee = 0 Then
      lfrmProgress.Hide()
      lfrmProgress = Nothing
    End If

    Return lblnOK

PROC_EXIT:

    Exit Function

PROC_ERR:

    If lfrmProgress IsNot Nothing Then
      lfrmProgress.Hide()
      lfrmProgress = Nothing
    End If

    With Err
      ' create generic error message
      If .Source = My.Application.Info.AssemblyName Then
        .Source = "modFBI.BuildP453Collection"
      End If

      .Raise(.Number, .Source, .Description)

    End With

    GoTo PROC_EXIT

  End Function
End Module
