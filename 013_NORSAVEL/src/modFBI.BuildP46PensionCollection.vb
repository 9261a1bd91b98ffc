' Builds a collection of P46 pension objects from the recordset returned by
' BuildP46PensionRecordset. Each row is validated, failures are logged through
' modReports.InsertEOYValidation and counted in the caller's counter. First it decides whether the
' employee has a usable previous employment. That flag is passed to the recordset builder and back
' to the caller, and it decides which previous-employment fields are copied. Accepted rows are
' appended, and their keys are gathered into gobjGlobalData.EmployeeList. A progress form is shown
' only when the employee key is 0, and it is hidden on both normal and error exit.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports ADODB
Partial Module modFBI


    ''' <summary>
    ''' Returns True only when the recordset was built and rlngValidationCount is zero after the
    ''' loop; because the counter is ByRef and only ever incremented here, a caller passing a
    ''' nonzero count always gets False. rblnPreviousEmploy is output only, since its incoming value
    ''' is overwritten before use.
    ''' </summary>
    Public Function BuildP46PensionCollection(ByRef rcolP46Pensions As clsP46Pensions, ByRef rlngValidationCount As Integer, _
                                           ByVal vlngPKCompany As Integer, ByVal vlngPKEmployee As Integer, _
                                           ByVal vdatJoinDate As Date, ByRef rblnPreviousEmploy As Boolean) As Boolean

        ' Every runtime error jumps to L0, which hides the progress form and re-raises the error
        ' to the caller.
        On Error GoTo L0

        Dim lcolEmployees As VELRERIX.clsEmployees
        Dim lblnValid As Boolean
        Dim lcolPreviousEmployments As VELRERIX.clsPreviousEmployments
        Dim lcolTaxDistricts As VELRERIX.clsTaxDistricts

        Dim lstrFirstNames As String
        Dim lstrSecondNames As String
        Dim ldatStartDate As Date
        Dim lobjP46Pension As clsP46Pension
        Dim lcolEmployee As VELRERIX.clsEmployee
        Dim lintCount As Integer
        Dim lblnRejectEmployee As Boolean
        Dim lstrValidationMessage As String
        Dim lfrmProgress As frmProgress
        Dim lrecP46Pension As Recordset

        lstrFirstNames = ""
        lstrSecondNames = ""
        lstrValidationMessage = ""
        lfrmProgress = Nothing
        lrecP46Pension = New Recordset

        ' The progress form exists only in the all-employees case (key 0), and the later uses of
        ' lfrmProgress are guarded by the same test.
        If vlngPKEmployee = 0 Then
            lfrmProgress = New frmProgress
            With lfrmProgress
                Call System.Windows.Forms.Application.DoEvents()
                .Show()
                .Text = "Building XML"
                .lblInfo.Text = "Building XML"
                .prgProgress.Minimum = 0
                .prgProgress.Maximum = 100
                .prgProgress.Value = 1
                Call System.Windows.Forms.Application.DoEvents()
            End With
        End If

        lcolPreviousEmployments = New VELRERIX.clsPreviousEmployments
        ' Only the first previous employment is examined. The flag becomes True only when its tax
        ' reference and its tax district's name are both non-empty; a failed lookup at either step
        ' gives False.
        If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", vlngPKEmployee, lcolPreviousEmployments, "") Then
            lcolTaxDistricts = New VELRERIX.clsTaxDistricts
            If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", lcolPreviousEmployments(1).FKTaxDistrict, lcolTaxDistricts) Then
                If Len(lcolPreviousEmployments(1).TaxRef) > 0 And Len(lcolTaxDistricts(1).TaxDistrict) > 0 Then
                    rblnPreviousEmploy = True
                Else
                    rblnPreviousEmploy = False
                End If
            Else
                rblnPreviousEmploy = False
            End If
        Else
            rblnPreviousEmploy = False
        End If

        ' If the recordset cannot be built, no row is processed and the Else branch logs a single
        ' validation entry instead.
        If BuildP46PensionRecordset(lrecP46Pension, vlngPKCompany, vlngPKEmployee, vdatJoinDate, rblnPreviousEmploy) Then
            Call System.Windows.Forms.Application.DoEvents()

            ' Cleared before the loop so keys from an earlier run are not carried over.
            gobjGlobalData.EmployeeList = ""

            If vlngPKEmployee = 0 Then
                ' The maximum is the full row count, but the bar only advances on accepted rows,
                ' so it stops short when rows are rejected.
                lfrmProgress.prgProgress.Maximum = lrecP46Pension.RecordCount
            End If
            ' This value and each per-row assignment below are overwritten after the loop, so only
            ' the validation count decides the result.
            lblnValid = True

            Do While lrecP46Pension.EOF = False

                lblnRejectEmployee = False
                lcolEmployees = New VELRERIX.clsEmployees
                lblnValid = gobjVELRERIX.TorteTecSelectEntity("Employee", lrecP46Pension.Fields("lngPKEmployee").Value, lcolEmployees)

                ' A failure here rejects the row but still lets the remaining checks run, so one
                ' employee can log several messages.
                If Not InYearValidation(lcolEmployees(1), vlngPKCompany, rlngValidationCount) Then
                    lblnRejectEmployee = True
                End If

                ' Check that we have a service date for this employe
                '---------------------------------------------------
                If lrecP46Pension.Fields("dtmJoindate").Value = "01/01/1800" Then
                    ' 01/01/1800 is the stored value for a missing date, and the same value is
                    ' tested for DOB and the previous leaving date below.
                    rlngValidationCount = rlngValidationCount + 1
                    Call modReports.InsertEOYValidation(lcolEmployees(1), vlngPKCompany, "Join Date must be provided.")
                    lblnRejectEmployee = True
                End If

                ' If SeviceDate > current date + 30 days reject with error message
                ' This will stop the layered sub becoming corrupt
                '-----------------------------------------------------------------
                ldatStartDate = lrecP46Pension.Fields("dtmJoinDate").Value
                ' Now carries the time of day, so a start date exactly 30 days ahead (at midnight)
                ' passes, while one 31 days ahead is rejected.
                If ldatStartDate > DateAdd(Microsoft.VisualBasic.DateInterval.Day, +30, Now) Then
                    Call modReports.InsertEOYValidation(lcolEmployees(1), vlngPKCompany, "Start date must not be more than 30 days into the future.")
                    lblnValid = False
                    rlngValidationCount = rlngValidationCount + 1
                    lblnRejectEmployee = True
                End If

                ' Tax Code
                '---------
                If Len(lrecP46Pension.Fields("strCurTaxCode").Value) = 0 Then
                    rlngValidationCount = rlngValidationCount + 1
                    Call modReports.InsertEOYValidation(lcolEmployees(1), vlngPKCompany, "Tax Code must be provided.")
                    lblnRejectEmployee = True
                End If

                ' The address check applies only to the P46 FBI type and counts an error, but it
                ' does not set lblnRejectEmployee, so the row is still appended.
                If gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Then
                    If Len(lcolEmployees(1).Address1) = 0 Or Len(lcolEmployees(1).Address2) = 0 Then
                        Call modReports.InsertEOYValidation(lcolEmployees(1), vlngPKCompany, "You must supply 2 address lines.")
                        rlngValidationCount = rlngValidationCount + 1
                        lblnValid = False
                    End If
                End If

                If Not lblnRejectEmployee Then

                    lobjP46Pension = New clsP46Pension
                    With lobjP46Pension
                        ' Counts accepted rows only. It drives the progress bar and is passed to
                        ' Append.
                        lintCount = lintCount + 1

                        Call System.Windows.Forms.Application.DoEvents()
                        If vlngPKEmployee = 0 Then lfrmProgress.prgProgress.Value = lintCount

                        .PKEmployee = lrecP46Pension.Fields("lngPKEmployee").Value
                        .StartDate = lrecP46Pension.Fields("dtmJoinDate").Value
                        ' StartDate is reassigned as a yyyy-mm-dd string built from the date just
                        ' read.
                        .StartDate = FormatString(.StartDate, "yyyy-mm-dd")

                        ' Keys build up as ",12,15"; the comma appended after the loop makes
                        ' ",12,15,", so each key is bounded by commas on both sides.
                        If Len(gobjGlobalData.EmployeeList) = 0 Then
                            gobjGlobalData.EmployeeList = "," & .PKEmployee
                        Else
                            gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & "," & .PKEmployee
                        End If

                        ' A missing date of birth (the 1800 value) is replaced by 01/01/1901
                        ' rather than left empty.
                        If lrecP46Pension.Fields("dtmDOB").Value <> #1/1/1800# Then
                            .DOB = lrecP46Pension.Fields("dtmDOB").Value
                        Else
                            If lrecP46Pension.Fields("dtmDOB").Value = #1/1/1800# Then
                                .DOB = #1/1/1901#
                            End If
                        End If

                        .EmployeeAddressLine1 = lrecP46Pension.Fields("strAddress1EE").Value
                        .EmployeeAddressLine2 = lrecP46Pension.Fields("strAddress2EE").Value
                        .EmployeeAddressLine3 = lrecP46Pension.Fields("strAddress3EE").Value
                        .EmployeeAddressLine4 = lrecP46Pension.Fields("strAddress4EE").Value
                        .EmployeePostcode = lrecP46Pension.Fields("strPostcodeEE").Value
                        .EmployeeCountry = ""

                        .Title = lrecP46Pension.Fields("strTitle").Value
                        ' GetForenames splits the stored forenames into the two ByRef variables,
                        ' which then fill Forename1 and Forename2.
                        Call modGeneric.GetForenames(lrecP46Pension.Fields("strForenames").Value, lstrFirstNames, lstrSecondNames)
                        .Forename1 = lstrFirstNames
                        .Forename2 = lstrSecondNames

                        ' Any gender value other than male, including unset, becomes "female".
                        If lrecP46Pension.Fields("lngGender").Value = qgGenderEnum.qgGenderMale Then
                            .Sex = "male"
                        Else
                            .Sex = "female"
                        End If

                        If Len(lrecP46Pension.Fields("strNINumber").Value) = 0 Then
                            .NINO = ""
                        Else
                            ' A number starting with "TN" is not copied, so NINO keeps whatever
                            ' value a new clsP46Pension holds.
                            If Left(lrecP46Pension.Fields("strNINumber").Value, 2) <> "TN" Then
                                .NINO = lrecP46Pension.Fields("strNINumber").Value
                            End If
                        End If

                        .Surname = lrecP46Pension.Fields("strSurname").Value
                        .WkNo = lrecP46Pension.Fields("strStaffNo").Value

                        ' The period number is 0 without a previous employment or when the last
                        ' pay period is null.
                        If rblnPreviousEmploy = False Then
                            ' Period/Week/Month Number
                            '---------------------------------------
                            .PeriodWM = 0
                        Else
                            If IsDBNull(lrecP46Pension.Fields("lngLastPayPeriod").Value) Then
                                .PeriodWM = 0
                            Else
                                .PeriodWM = lrecP46Pension.Fields("lngLastPayPeriod").Value
                            End If
                        End If
                        .TaxCodeInUse = lrecP46Pension.Fields("strCurTaxCode").Value

                        If rblnPreviousEmploy = False Then
                            .HMRCOfficeNumber = ""
                            .HMRCOfficeRef = ""
                        Else
                            ' Both the district and the reference must be present; if either is
                            ' null, both are blanked.
                            If IsDBNull(lrecP46Pension.Fields("PreviousTaxDistrict").Value) Or IsDBNull(lrecP46Pension.Fields("PreviousTaxRef").Value) Then
                                .HMRCOfficeNumber = ""
                                .HMRCOfficeRef = ""
                            Else
                                .HMRCOfficeNumber = lrecP46Pension.Fields("PreviousTaxDistrict").Value
                                .HMRCOfficeRef = lrecP46Pension.Fields("PreviousTaxRef").Value
                            End If
                        End If

                        If rblnPreviousEmploy = False Then
                            .LeavingDate = ""
                        Else
                            ' The leaving date is formatted and converted back to a date to
                            ' compare it with the 1800 value; otherwise it is stored as a
                            ' yyyy-mm-dd string.
                            If CDate(FormatString(lrecP46Pension.Fields("PreviousDateLeft").Value, "dd/MM/yyyy")) = #1/1/1800# Then
                                .LeavingDate = ""
                            Else
                                .LeavingDate = lrecP46Pension.Fields("PreviousDateLeft").Value
                                .LeavingDate = FormatString(.LeavingDate, "yyyy-mm-dd")
                            End If
                        End If

                        If rblnPreviousEmploy = False Then
                            .TaxCodeAtLeaving = ""
                        Else
                            ' A null leaving tax code leaves TaxCodeAtLeaving at the new object's
                            ' default.
                            If Not IsDBNull(lrecP46Pension.Fields("strTaxCode").Value) Then
                                .TaxCodeAtLeaving = lrecP46Pension.Fields("strTaxCode").Value
                            End If
                        End If

                        .TaxCodeInUse = lrecP46Pension.Fields("strCurTaxCode").Value

                        .AnnualPension = lrecP46Pension.Fields("dblSalary").Value

                        ' A True ThisTaxBasis gives the Null indicator. Otherwise the pay
                        ' frequency picks Month or Week, and any frequency not listed leaves the
                        ' indicator unset.
                        If lrecP46Pension.Fields("ThisTaxBasis").Value = True Then
                            .ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull
                        Else
                            Select Case lrecP46Pension.Fields("strPayFrequency").Value
                                Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                                    .ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndMonth
                                Case "Weekly", "2-weekly", "4-weekly"
                                    .ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndWeek
                            End Select

                        End If


                        ' The empty Then branch leaves PrevEmpW1M1Indicator unset when there is no
                        ' previous employment. With one, PrevTaxBasis True gives Null, and
                        ' otherwise blnWeekly chooses Week or Month.
                        If rblnPreviousEmploy = False Then
                        Else
                            If lrecP46Pension.Fields("PrevTaxBasis").Value = True Then
                                .PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull
                            Else
                                If lrecP46Pension.Fields("blnWeekly").Value = True Then
                                    .PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndWeek
                                Else
                                    .PrevEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndMonth
                                End If
                            End If
                        End If
                        ' WeekMonthType is set only with a previous employment, from the same
                        ' blnWeekly flag.
                        If rblnPreviousEmploy = False Then
                        Else
                            If lrecP46Pension.Fields("blnWeekly").Value = True Then
                                .WeekMonthType = "week"
                            Else
                                .WeekMonthType = "month"
                            End If
                        End If
                        ' Pay to date is copied whatever the previous-employment flag.
                        ' ValidateFieldLength is called only for positive amounts, with
                        ' 1,000,000,000 as the limit.
                        .TotalPayToDate = lrecP46Pension.Fields("dblP45GP").Value
                        If .TotalPayToDate > 0 Then
                            Call ValidateFieldLength(.TotalPayToDate, "Total Pay Exceeds ", lobjP46Pension.PKEmployee, rlngValidationCount, 1000000000.0)
                        End If

                        ' Tax to date comes from dblP11Tax only with a previous employment, and a
                        ' null becomes 0.
                        If rblnPreviousEmploy = False Then
                            .TotalTaxToDate = 0
                        Else
                            If IsDBNull(lrecP46Pension.Fields("dblP11Tax").Value) Then
                                .TotalTaxToDate = 0
                            Else
                                .TotalTaxToDate = CDbl(lrecP46Pension.Fields("dblP11Tax").Value)
                            End If
                        End If
                        If .TotalTaxToDate > 0 Then
                            Call ValidateFieldLength(.TotalTaxToDate, "Total Tax Exceeds ", lobjP46Pension.PKEmployee, rlngValidationCount, 1000000000.0)
                        End If

                        ' P11Figure is set only when the P45 tax differs from tax to date. For
                        ' example, with no previous employment tax to date is 0, so a P45 tax of
                        ' 250 gives a P11Figure of 250.00 in the currency format.
                        If .TotalTaxToDate <> CDbl(lrecP46Pension.Fields("dblP45Tax").Value) Then
                            .P11Figure = FormatString(lrecP46Pension.Fields("dblP45Tax").Value, mstr_CURRENCY_FORMAT)
                            If .P11Figure > 0 Then
                                Call ValidateFieldLength(.P11Figure, "P11 Figure ", lobjP46Pension.PKEmployee, rlngValidationCount, 1000000000.0)
                            End If
                        End If

                        ' Any value other than True, including a null, gives Bereaved False.
                        If lrecP46Pension.Fields("blnSpouseBereaved").Value = True Then
                            .Bereaved = True
                        Else
                            .Bereaved = False
                        End If
                        ' Check for the existence of the TaxCodeInUse

                        If Len(.TaxCodeInUse) = 0 Then
                            ' This message is logged against a new blank clsEmployee rather than
                            ' the row's employee.
                            lcolEmployee = New VELRERIX.clsEmployee
                            Call modReports.InsertEOYValidation(lcolEmployee, vlngPKCompany, "Tax code in use must be entered.")
                            lblnValid = False
                        End If

                    End With
                    ' The object is appended only for rows that passed every rejecting check, with
                    ' the running accepted count as the second argument.
                    Call rcolP46Pensions.Append(lobjP46Pension, lintCount)
                End If
                ' Runs for rejected rows too, so the loop always reaches EOF.
                Call lrecP46Pension.MoveNext()

            Loop
            ' If no row was accepted, the list ends up as a single comma.
            gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & ","
            If rlngValidationCount > 0 Then
                lblnValid = False
            Else
                lblnValid = True
            End If
        Else

            ' No record set built
            '--------------------
            If lrecP46Pension.RecordCount = 0 Then
                lstrValidationMessage = "No records match criteria."
            End If

            ' Both branches count one error, log one message against a blank clsEmployee and
            ' return False. They differ only in which message is logged, and the message may be
            ' empty when the recordset had rows.
            If P46PensionMessages(lstrValidationMessage, gobjGlobalData.CurrentEmployee.PKEmployee) Then
                rlngValidationCount = rlngValidationCount + 1
                lcolEmployee = New VELRERIX.clsEmployee
                ' Save validation message, do not continue and process the form
                Call modReports.InsertEOYValidation(lcolEmployee, vlngPKCompany, lstrValidationMessage)
                lblnValid = False
            Else
                rlngValidationCount = rlngValidationCount + 1
                lcolEmployee = New VELRERIX.clsEmployee
                Call modReports.InsertEOYValidation(lcolEmployee, vlngPKCompany, "Selected employee is not valid for P46 Ex Pat.")
                lblnValid = False
            End If
        End If

        ' This mirrors the creation test at the top, so the form is hidden only when it was shown.
        If vlngPKEmployee = 0 Then
            lfrmProgress.Hide()
            lfrmProgress = Nothing
        End If

        BuildP46PensionCollection = lblnValid
        Exit Function
L0:
        ' The Nothing test covers errors raised before the form was assigned.
        If vlngPKEmployee = 0 AndAlso lfrmProgress IsNot Nothing Then
            lfrmProgress.Hide()
            lfrmProgress = Nothing
        End If
        With Err()
            ' The source is renamed only for errors raised in this assembly. The number and
            ' description are passed on unchanged when the error is re-raised.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.BuildP46PensionCollection"
            End If
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With
    End Function
End Module
