Option Strict Off
Option Explicit On

Imports ADODB
Imports BRASAVEL
Imports DORVAVO
Imports VELRERIX

Partial Module modFBI


  ''' <summary>
  ''' Turns the rows returned by BuildP46Recordset into clsP46 objects appended to rcolP46s,
  ''' validating each employee first and logging every failure through InsertEOYValidation. A row is
  ''' skipped rather than added if it fails the in-year check, lacks a tax code, has declaration 3
  ''' with a code other than BR or 0T, or (in P46 runs) has fewer than two address lines. When
  ''' vlngPKEmployee is 0, a progress form tracks the rows added. vblnJoinDateWhere decides whether
  ''' P46 class and student loan come from each row, or from the global P46 declaration after a
  ''' per-employee dialog. The global comma-delimited EmployeeList is rebuilt along the way, and the
  ''' function returns True only when the recordset is built and rlngValidationCount is zero at the
  ''' end.
  ''' </summary>
  Public Function BuildP46Collection(ByRef rcolP46s As clsP46s, ByRef rlngValidationCount As Integer, _
                                 ByVal vlngPKCompany As Integer, ByVal vlngPKEmployee As Integer, _
                                 ByVal vlngP46Class As Integer, ByVal vblnSLoan As Boolean, _
                                 ByVal vblnJoinDateWhere As Boolean) As Boolean

    ' Any runtime error jumps to ErrLabel, which hides the progress form and re-raises to the
    ' caller.
    On Error GoTo ErrLabel

    Dim lobjP46Obj As clsP46
    Dim lclsEmployees As VELRERIX.clsEmployees
    Dim lclsEmployee As VELRERIX.clsEmployee

    Dim lfrmP46Class As frmFBIP46
    Dim lblnValidate As Boolean

    Dim lstrForename1 As String
    Dim lstrForename2 As String

    Dim lblnIsValid As Boolean

    Dim lfrmP46 As frmProgress
    Dim lrstP46 As ADODB.Recordset

    Dim lintAdd As Integer

    ' Cleared before the loop; GetForenames receives them again for each row.
    lstrForename1 = ""
    lstrForename2 = ""

    lfrmP46 = Nothing

    lrstP46 = New ADODB.Recordset
    ' The progress form is created only when no single employee is requested, so every later use
    ' of lfrmP46 is guarded by the same vlngPKEmployee = 0 test. Maximum starts at 100 and is
    ' replaced by the row count once the recordset is built.
    If vlngPKEmployee = 0 Then
      lfrmP46 = New frmProgress

      With lfrmP46
        ' DoEvents before and after Show lets the form paint before the long build begins.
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

    ' A False result skips the whole loop and goes to the failure branch below, which returns
    ' False.
    If BuildP46Recordset(lrstP46, vlngPKCompany, vlngPKEmployee, vblnJoinDateWhere) Then

      System.Windows.Forms.Application.DoEvents()

      ' Reset so the list holds only employees added by this call.
      modDeclarations.gobjGlobalData.EmployeeList = ""

      If vlngPKEmployee = 0 Then
        ' Value later counts only added rows, so the bar can stop short of Maximum when rows are
        ' skipped.
        lfrmP46.prgProgress.Maximum = lrstP46.RecordCount
      End If

      lblnValidate = True
      Do While Not lrstP46.EOF

        ' Any failed check below sets this True, and a True value means the row is skipped. Each
        ' failure except the in-year one bumps rlngValidationCount here; InYearValidation receives
        ' the counter itself.
        lblnIsValid = False
        ' A fresh collection per row; the checks below read the selected employee from its first
        ' item.
        lclsEmployees = New VELRERIX.clsEmployees
        lblnValidate = modDeclarations.gobjVELRERIX.TorteTecSelectEntity("Employee", _
                                            CInt(lrstP46.Fields("lngPKEmployee").Value), _
                                            lclsEmployees)

        If Not InYearValidation(lclsEmployees(1), vlngPKCompany, rlngValidationCount) Then
          lblnIsValid = True
        End If

        If Len(lrstP46.Fields("strCurTaxCode").Value) = 0 Then
          rlngValidationCount = rlngValidationCount + 1
          NORSAVEL.modReports.InsertEOYValidation(lclsEmployees(1), vlngPKCompany, "Tax Code must be Provided.")
          lblnIsValid = True
        End If

        ' Rows with declaration 3 must carry BR or 0T; any other code, or an empty one, is
        ' rejected here as well.
        If lrstP46.Fields("blnDeclaration3").Value = True And _
              (lrstP46.Fields("strCurTaxCode").Value <> "BR" And lrstP46.Fields("strCurTaxCode").Value <> "0T") Then
          rlngValidationCount = rlngValidationCount + 1
          NORSAVEL.modReports.InsertEOYValidation(lclsEmployees(1), vlngPKCompany, "Tax Code must be BR or 0T on W1/M1 tax basis")
          lblnIsValid = True
        End If

        'Check address to have at least 2 address lines filled if P46
        If modDeclarations.gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Then
          Dim counter As Integer = 0
          If Len(lclsEmployees(1).Address1) > 0 Then counter = counter + 1
          If Len(lclsEmployees(1).Address2) > 0 Then counter = counter + 1
          If Len(lclsEmployees(1).Address3) > 0 Then counter = counter + 1
          If Len(lclsEmployees(1).Address4) > 0 Then counter = counter + 1

          If counter < 2 Then
            NORSAVEL.modReports.InsertEOYValidation(lclsEmployees(1), vlngPKCompany, "You must supply 2 address lines.")
            rlngValidationCount = rlngValidationCount + 1
            lblnIsValid = True
          End If
        End If

        If Not lblnIsValid Then
          lobjP46Obj = New clsP46
          With lobjP46Obj
            ' lintAdd counts added rows only, and drives the progress bar, the collection key and
            ' the dialog test below.
            lintAdd = lintAdd + 1
            System.Windows.Forms.Application.DoEvents()
            If vlngPKEmployee = 0 Then
              lfrmP46.prgProgress.Value = lintAdd
            End If

            .PKEmployee = lrstP46.Fields("lngPKEmployee").Value

            ' Without the join-date filter, each employee after the first opens a modal frmFBIP46
            ' before its values are read from the global P46 declaration; the first employee uses
            ' the declaration as it stands.
            If Not vblnJoinDateWhere Then
              If lintAdd > 1 Then
                lfrmP46Class = New frmFBIP46
                With lfrmP46Class
                  .MultiEmployee = True
                  If Len(lrstP46.Fields("strStaffNo").Value) > 0 Then
                    ' The dialog shows "Forenames Surname , StaffNo", or drops the staff part when
                    ' the staff number is empty.
                    .EmployeeName = lrstP46.Fields("strForenames").Value & " " & lrstP46.Fields("strSurname").Value & " , " & lrstP46.Fields("strStaffNo").Value
                  Else
                    .EmployeeName = lrstP46.Fields("strForenames").Value & " " & lrstP46.Fields("strSurname").Value
                  End If
                  .ShowDialog()
                End With
                lfrmP46Class = Nothing
              End If

              If vblnJoinDateWhere Then
                .P46Class = lrstP46.Fields("lngP46Class").Value
              Else
                .P46Class = modDeclarations.gobjGlobalData.P46Declaration.P46Class
              End If

              If vblnJoinDateWhere Then
                If lrstP46.Fields("blnSLoan").Value = True Then
                  .StudentLoanIndicator = True
                Else
                  .StudentLoanIndicator = False
                End If
              Else
                If modDeclarations.gobjGlobalData.P46Declaration.SLoan Then
                  .StudentLoanIndicator = True
                Else
                  .StudentLoanIndicator = False
                End If
              End If

              ' Each PK is preceded by a comma, and a closing comma is added after the loop, so
              ' PKs 12 and 34 give ",12,34,".
              If Len(modDeclarations.gobjGlobalData.EmployeeList) = 0 Then
                modDeclarations.gobjGlobalData.EmployeeList = "," & CStr(.PKEmployee)
              Else
                modDeclarations.gobjGlobalData.EmployeeList = modDeclarations.gobjGlobalData.EmployeeList & "," & CStr(.PKEmployee)
              End If

              .Director = lrstP46.Fields("blnDirector").Value

              ' The 1800 date is replaced with 1/1/1901; any other date is copied as is.
              If lrstP46.Fields("dtmDOB").Value <> #1/1/1800# Then
                .DOB = lrstP46.Fields("dtmDOB").Value
              Else
                If lrstP46.Fields("dtmDOB").Value = #1/1/1800# Then
                  .DOB = #1/1/1901#
                End If
              End If

              .EmployeeAddressLine1 = lrstP46.Fields("strAddress1EE").Value
              .EmployeeAddressLine2 = lrstP46.Fields("strAddress2EE").Value
              .EmployeeAddressLine3 = lrstP46.Fields("strAddress3EE").Value
              .EmployeeAddressLine4 = lrstP46.Fields("strAddress4EE").Value
              .EmployeePostcode = lrstP46.Fields("strPostcodeEE").Value
              .EmployeeCountry = ""

              .Title = lrstP46.Fields("strTitle").Value

              modGeneric.GetForenames(lrstP46.Fields("strForenames").Value, lstrForename1, lstrForename2)

              .Forename1 = lstrForename1
              .Forename2 = lstrForename2

              ' Any gender value other than male is sent as "female".
              If lrstP46.Fields("lngGender").Value = qgGenderEnum.qgGenderMale Then
                .Sex = "male"
              Else
                .Sex = "female"
              End If

              ' An empty number sets NINO to an empty string, while a number starting "TN" leaves
              ' NINO unassigned.
              If Len(lrstP46.Fields("strNINumber").Value) = 0 Then
                .NINO = ""
              Else
                If Left(lrstP46.Fields("strNINumber").Value, 2) <> "TN" Then
                  .NINO = lrstP46.Fields("strNINumber").Value
                End If
              End If

              .Surname = lrstP46.Fields("strSurname").Value

              ' A cumulative basis gives the null indicator. Otherwise the pay frequency picks
              ' month or week, and a frequency in neither list leaves the indicator unassigned.
              If lrstP46.Fields("blnCumulativeTaxBasis").Value = True Then
                .ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndNull
              Else
                Select Case lrstP46.Fields("strPayFrequency").Value
                  Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                    .ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndMonth
                  Case "Weekly", "2-weekly", "4-weekly"
                    .ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndWeek
                End Select
              End If

              .WkNo = lrstP46.Fields("strStaffNo").Value

              ' Unlike the indicator above, every non-weekly frequency, including unrecognised
              ' ones, falls to "month".
              Select Case lrstP46.Fields("strPayFrequency").Value
                Case "Weekly", "2-weekly", "4-weekly"
                  .WeekMonthType = "week"
                Case Else
                  .WeekMonthType = "month"
              End Select

              .StartDate = lrstP46.Fields("dtmJoinDate").Value
              ' Reassigned through FormatString so the start date is held as yyyy-mm-dd text.
              .StartDate = modGeneric.FormatString(.StartDate, "yyyy-mm-dd")

              .TaxCodeInUse = lrstP46.Fields("strCurTaxCode").Value

              If Len(.TaxCodeInUse) = 0 Then
                lclsEmployee = New VELRERIX.clsEmployee
                NORSAVEL.modReports.InsertEOYValidation(lclsEmployee, vlngPKCompany, "Tax code in use must be entered.")

                lblnValidate = False
              End If
            Else
              ' With the join-date filter no dialog is shown, and P46 class and student loan come
              ' from each row's lngP46Class and blnSLoan fields.
              If vblnJoinDateWhere Then
                .P46Class = lrstP46.Fields("lngP46Class").Value
              Else
                .P46Class = modDeclarations.gobjGlobalData.P46Declaration.P46Class
              End If

              If vblnJoinDateWhere Then
                ' This overwrites the ByVal parameter, so the caller's value is untouched and each
                ' row uses its own flag.
                vblnSLoan = lrstP46.Fields("blnSLoan").Value
              End If

              If vblnSLoan Then
                .StudentLoanIndicator = True
              Else
                .StudentLoanIndicator = False
              End If

              If Len(modDeclarations.gobjGlobalData.EmployeeList) = 0 Then
                modDeclarations.gobjGlobalData.EmployeeList = "," & CStr(.PKEmployee)
              Else
                modDeclarations.gobjGlobalData.EmployeeList = modDeclarations.gobjGlobalData.EmployeeList & "," & CStr(.PKEmployee)
              End If

              .Director = lrstP46.Fields("blnDirector").Value

              If lrstP46.Fields("dtmDOB").Value <> #1/1/1800# Then
                .DOB = lrstP46.Fields("dtmDOB").Value
              Else
                If lrstP46.Fields("dtmDOB").Value = #1/1/1800# Then
                  .DOB = #1/1/1901#
                End If
              End If

              .EmployeeAddressLine1 = lrstP46.Fields("strAddress1EE").Value
              .EmployeeAddressLine2 = lrstP46.Fields("strAddress2EE").Value
              .EmployeeAddressLine3 = lrstP46.Fields("strAddress3EE").Value
              .EmployeeAddressLine4 = lrstP46.Fields("strAddress4EE").Value
              .EmployeePostcode = lrstP46.Fields("strPostcodeEE").Value
              .EmployeeCountry = ""

              .Title = lrstP46.Fields("strTitle").Value

              modGeneric.GetForenames(lrstP46.Fields("strForenames").Value, lstrForename1, lstrForename2)

              .Forename1 = lstrForename1
              .Forename2 = lstrForename2

              If lrstP46.Fields("lngGender").Value = qgGenderEnum.qgGenderMale Then
                .Sex = "male"
              Else
                .Sex = "female"
              End If

              If Len(lrstP46.Fields("strNINumber").Value) = 0 Then
                .NINO = ""
              Else
                If Left(lrstP46.Fields("strNINumber").Value, 2) <> "TN" Then
                  .NINO = lrstP46.Fields("strNINumber").Value
                End If
              End If

              .Surname = lrstP46.Fields("strSurname").Value

              If lrstP46.Fields("blnCumulativeTaxBasis").Value = True Then
                .ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndNull
              Else
                Select Case lrstP46.Fields("strPayFrequency").Value
                  Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                    .ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndMonth
                  Case "Weekly", "2-weekly", "4-weekly"
                    .ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndWeek
                End Select
              End If

              .WkNo = lrstP46.Fields("strStaffNo").Value

              Select Case lrstP46.Fields("strPayFrequency").Value
                Case "Weekly", "2-weekly", "4-weekly"
                  .WeekMonthType = "week"
                Case Else
                  .WeekMonthType = "month"
              End Select

              .StartDate = lrstP46.Fields("dtmJoinDate").Value
              .StartDate = modGeneric.FormatString(.StartDate, "yyyy-mm-dd")

              .TaxCodeInUse = lrstP46.Fields("strCurTaxCode").Value

              If Len(.TaxCodeInUse) = 0 Then
                lclsEmployee = New VELRERIX.clsEmployee
                NORSAVEL.modReports.InsertEOYValidation(lclsEmployee, vlngPKCompany, "Tax code in use must be entered.")

                lblnValidate = False
              End If
            End If

          End With

          ' Keys run "1", "2", ... in the order rows were added, matching lintAdd.
          rcolP46s.Append(lobjP46Obj, CStr(lintAdd))
        End If

        lrstP46.MoveNext()

      Loop

      ' Adds the closing comma; with no rows added the list is just ",".
      modDeclarations.gobjGlobalData.EmployeeList = modDeclarations.gobjGlobalData.EmployeeList & ","

      ' The result follows the counter alone, so a nonzero count passed in by the caller also
      ' makes this return False.
      If rlngValidationCount > 0 Then
        lblnValidate = False
      Else
        lblnValidate = True
      End If
    Else
      ' Logged against a blank employee because no row is available, and only in non-join-date
      ' runs; a join-date run just returns False.
      If Not vblnJoinDateWhere Then
        rlngValidationCount = rlngValidationCount + 1
        lclsEmployee = New VELRERIX.clsEmployee
        NORSAVEL.modReports.InsertEOYValidation(lclsEmployee, vlngPKCompany, "Selected employee is not valid for P46.")
      End If
      lblnValidate = False
    End If
    ' Matches the creation test at the top, so the form is hidden only if it was shown.
    If vlngPKEmployee = 0 Then
      lfrmP46.Hide()
      lfrmP46 = Nothing
    End If

    ' Closed only if BuildP46Recordset left it open.
    If lrstP46.State = ADODB.ObjectStateEnum.adStateOpen Then
      lrstP46.Close()
    End If

    BuildP46Collection = lblnValidate

    Exit Function
ErrLabel:
    With Err
      ' Errors raised in this assembly get this function's name as their source; errors from other
      ' components keep theirs.
      If .Source = My.Application.Info.AssemblyName Then
        .Source = "modFBI.BuildP46Collection"
      End If

      ' The progress form is hidden here too, so a failure does not leave it on screen.
      If Not lfrmP46 Is Nothing Then
        lfrmP46.Hide()
        lfrmP46 = Nothing
      End If

      ' Re-raised with the original number and description so callers see the failure.
      .Raise(Err.Number, .Source, Err.Description)

    End With
    Exit Function

  End Function

End Module
