' Turns leaver rows from the database into a collection of P45(1) objects, and writes the opening
' employer element of an in-year GovTalk XML document. BuildP451Collection asks BuildP451Recordset
' for the rows of one company or one employee. It validates each employee, copies the row into a
' clsP451, and appends that object to the caller's collection unless a check rejected the row.
' Each problem is logged through InsertEOYValidation and counted, and the count comes back to the
' caller by reference. The function also rebuilds gobjGlobalData.EmployeeList as a comma-delimited
' list. BuildInYearCompany creates the InYearMovements or WorksNumberUpdate element under the
' caller's envelope and returns it by reference, so the caller holds it for further children.
Option Strict Off
Option Explicit On

Imports MSXML2
Imports VELRERIX

Partial Module modFBI

    ''' <summary>
    ''' Returns True only when no validation error was counted in this run, and rlngValidationCount
    ''' is overwritten with that count before returning. A vlngPKEmployee of 0 means every employee
    ''' of the company and also turns on the progress form.
    ''' </summary>
    Public Function BuildP451Collection(ByRef rcolP451s As clsP451s, _
                                       ByRef rlngValidationCount As Integer, _
                                       ByVal vlngPKCompany As Integer, _
                                       ByVal vlngPKEmployee As Integer, ByVal vstrCompanyName As String) As Boolean

        Dim lobjP451 As clsP451
        ' Counts the rows that were turned into objects; it drives the progress bar and is the key
        ' handed to Append.
        Dim llngCounter As Integer
        ' Starts at zero and collects problems from InYearValidation, the field checks and the
        ' date checks; after the loop it alone decides the return value.
        Dim llngErrorCount As Integer
        ' Cleared by individual row checks, but replaced after the loop by a test on the error
        ' count.
        Dim lblnValidationOK As Boolean

        Dim lfrmProgress As frmProgress

        ' Declared once outside the loop and refilled by GetForenames for each row.
        Dim lstrForename1 As String = ""
        Dim lstrForename2 As String = ""

        Dim lrsP451 As ADODB.Recordset

        ' Null-safe copies of the summed tax and taxable pay, used for the to-date totals.
        Dim lcurTaxSum As Double
        Dim lcurTaxGrsSum As Double

        ' On any runtime error the handler at L0 closes the recordset and the form, then
        ' re-raises.
        On Error GoTo L0

        lfrmProgress = Nothing

        ' These debug message boxes appear only when a folder named "TALMEVIK DEV MSG" exists
        ' beside the executable; otherwise the checks do nothing.
        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("start to build P45(1) collection")
        End If

        lrsP451 = New ADODB.Recordset

        Dim lstrCurTaxYear_Account As String

        ' The form is created only for a whole-company run. In single-employee mode lfrmProgress
        ' stays Nothing, so every later use of it sits behind the same test.
        If vlngPKEmployee = 0 Then
            lfrmProgress = New frmProgress
            With lfrmProgress
                ' DoEvents around Show lets the form paint before the database work blocks the UI
                ' thread.
                Application.DoEvents()
                .Show()
                .Text = "Building XML for company " & vstrCompanyName
                .lblInfo.Text = "Building XML for company " & vstrCompanyName
                .prgProgress.Minimum = 0
                .prgProgress.Maximum = 100
                .prgProgress.Value = 1
                Application.DoEvents()
            End With
        End If

        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("start to build P45(1) record set")
        End If

        'get the records
        If BuildP451Recordset(lrsP451, vlngPKCompany, vlngPKEmployee) Then

            'get an employee object
            '19/06/2016 Previously this loop was open ended, it has now been capped to go until EOF
            Application.DoEvents()
            ' Cleared before the loop because it is rebuilt from scratch for the rows processed
            ' here.
            gobjGlobalData.EmployeeList = ""

            If vlngPKEmployee = 0 Then
                ' The maximum is the total row count, but the value advances only for rows that
                ' are not skipped, so the bar can finish short of full.
                lfrmProgress.prgProgress.Maximum = lrsP451.RecordCount
            End If

            lblnValidationOK = True

            ' Every row, skipped or not, reaches MoveNext at the end of the body, so the loop ends
            ' at EOF.
            While Not lrsP451.EOF
                If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("start to validate employee")
                End If

                ' True means "do not build this row": it is set when InYearValidation returns
                ' False or when a later check rejects the row.
                Dim lblnEmployeeOK As Boolean
                lblnEmployeeOK = False

                'get the employee record object, using the object iterator

                '12/07/2016 Changed the collection to employee so that we can check whether they left in the right tax year
                Dim lcolEmployee As clsEmployees
                lcolEmployee = New clsEmployees

                ' If InYearValidation returns False, the row gets no object, no counter step and
                ' no EmployeeList entry. If the entity select fails, the row is still processed
                ' with an empty lcolEmployee, which is why later checks fall back to a blank
                ' clsEmployee.
                If gobjVELRERIX.TorteTecSelectEntity("Employee", lrsP451.Fields("lngPKEmployee").Value, lcolEmployee) Then
                    If Not InYearValidation(lcolEmployee.Item(1), vlngPKCompany, llngErrorCount) Then
                        lblnEmployeeOK = True
                    End If
                End If

                If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("employee validated")
                End If

                If Not lblnEmployeeOK Then

                    'create a new object
                    lobjP451 = New clsP451

                    If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("start to build P45(1) object for employee")
                    End If

                    With lobjP451
                        'iterate the export count
                        llngCounter = llngCounter + 1
                        Application.DoEvents()

                        If vlngPKEmployee = 0 Then
                            ' The bar position equals the number of rows built so far.
                            lfrmProgress.prgProgress.Value = llngCounter
                        End If

                        .PKEmployee = lrsP451.Fields("lngPKEmployee").Value
                        .Director = lrsP451.Fields("blnDirector").Value

                        'this line is used for a later validation
                        If Len(gobjGlobalData.EmployeeList) = 0 Then
                            ' The first entry starts with a comma, so PKs 12 then 34 give
                            ' ",12,34". An ID is added here even if a date or period check further
                            ' down rejects the row.
                            gobjGlobalData.EmployeeList = "," & .PKEmployee
                        Else
                            gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & "," & .PKEmployee
                        End If


                        '10/02/2005 - TFS 12170
                        If Not IsDBNull(lrsP451.Fields("SumOfdblTax").Value) Then
                            ' A null sum becomes the text "0.00" rather than a number, and the
                            ' length check runs only on real values.
                            .ThisEmpTax = lrsP451.Fields("SumOfdblTax").Value
                            ' Values are checked against the limit of 1000000000; a breach is
                            ' logged under the employee and counted.
                            ValidateFieldLength(.ThisEmpTax, "This Employment Tax Exceeds ", .PKEmployee, llngErrorCount, 1000000000)
                        Else
                            .ThisEmpTax = "0.00"
                        End If

                        If Not IsDBNull(lrsP451.Fields("SumOfdblTaxGrs").Value) Then
                            .ThisEmpPay = lrsP451.Fields("SumOfdblTaxGrs").Value
                            ValidateFieldLength(.ThisEmpPay, "This Employment Total Taxable Pay Exceeds ", .PKEmployee, llngErrorCount, 1000000000)
                            ' Only taxable pay is checked for a negative value; tax is not.
                            ValidateNegativeValue(.ThisEmpPay, "Negative value for This Employment Taxable Pay", .PKEmployee, llngErrorCount)
                        Else
                            .ThisEmpPay = "0.00"
                        End If

                        'ENH067121 A DOB that has been set to 01/01/1800 as a default
                        'is not sent to the GovTalk file as it stands.

                        If (lrsP451.Fields("dtmDOB").Value <> #1/1/1800#) Then
                            .DOB = lrsP451.Fields("dtmDOB").Value
                        Else
                            If lrsP451.Fields("dtmDOB").Value = #1/1/1800# Then
                                ' A stored DOB of 1/1/1800 is treated as unset and replaced with
                                ' 1/1/1901; any other date is copied unchanged.
                                .DOB = #1/1/1901#
                            End If
                        End If

                        'ENH067121 end 

                        .EmployeeAddressLine1 = lrsP451.Fields("strAddress1EE").Value
                        .EmployeeAddressLine2 = lrsP451.Fields("strAddress2EE").Value
                        .EmployeeAddressLine3 = lrsP451.Fields("strAddress3EE").Value
                        .EmployeeAddressLine4 = lrsP451.Fields("strAddress4EE").Value
                        .EmployeePostcode = lrsP451.Fields("strPostcodeEE").Value
                        ' Country is always left blank for the employee address.
                        .EmployeeCountry = ""

                        'QC 103
                        .Title = lrsP451.Fields("strTitle").Value

                        ' Splits the single stored forenames field into the two outputs that fill
                        ' Forename1 and Forename2.
                        GetForenames(lrsP451.Fields("strForenames").Value, lstrForename1, lstrForename2)


                        .Forename1 = lstrForename1
                        .Forename2 = lstrForename2


                        ' Any gender value other than male, including unknown, is written as
                        ' "female".
                        If lrsP451.Fields("lngGender").Value = qgGenderEnum.qgGenderMale Then
                            .Sex = "male"
                        Else
                            .Sex = "female"
                        End If
                        ' The tax code on the leaver row takes priority; the current tax code is
                        ' used only when it is null.
                        If Not IsDBNull(lrsP451.Fields("strTaxCode").Value) Then
                            .FinalTaxCode = lrsP451.Fields("strTaxCode").Value
                        Else
                            .FinalTaxCode = lrsP451.Fields("strCurTaxCode").Value
                        End If


                        If Len(lrsP451.Fields("strNINumber").Value) = 0 Then
                            .NINO = ""
                        Else
                            ' An empty NI number sets NINO to "". A number beginning "TN" leaves
                            ' NINO unassigned on the new object, and anything else is copied as
                            ' is.
                            If Left(lrsP451.Fields("strNINumber").Value, 2) = "TN" Then
                                'FBISpec doesn't support this
                            Else
                                .NINO = lrsP451.Fields("strNINumber").Value
                            End If
                        End If

                        .Surname = lrsP451.Fields("strSurname").Value

                        'ENH080302 - Check that the leave date falls in a valid tax year

                        lstrCurTaxYear_Account = CLng(Left(frmMDI.cboTaxYear.Text, 4)) + 1 - 7

                        ' The lower bound year is the combo's start year plus 1 minus 7. With
                        ' "2023" selected this gives 2017, so leave dates before 2017/04/05 or
                        ' after 2024/04/06 are rejected.
                        If (CDate(lrsP451.Fields("dtmLeaveDate").Value) < CDate(Left(lstrCurTaxYear_Account, 4) & "/" & "04" & "/" & "05")) Or
                        (CDate(lrsP451.Fields("dtmLeaveDate").Value) > CDate((CLng(Left(frmMDI.cboTaxYear.Text, 4)) + 1) & "/" & "04" & "/" & "06")) Then
                            ' A rejected row logs a validation record, clears the overall flag and
                            ' keeps the object out of the collection.
                            llngErrorCount = llngErrorCount + 1

                            ' Falls back to a new blank employee when the entity select returned
                            ' nothing, so a validation record is still written.
                            If lcolEmployee.Count > 0 Then
                                InsertEOYValidation(lcolEmployee(1), vlngPKCompany, "Leave date is in invalid year.")
                            Else
                                Dim lobjTempEmployee As clsEmployee
                                lobjTempEmployee = New clsEmployee
                                InsertEOYValidation(lobjTempEmployee, vlngPKCompany, "Leave date is in invalid year.")
                            End If
                            lblnValidationOK = False
                            lblnEmployeeOK = True 'Stops the file being built
                        Else
                            'Changed the P45(1) so that the Cessation Date is transmitted from the Termination Details and not from the Employment Details. This is a 'temporary' fix for SR080257 - will need to be fixed properly for DWP

                            If CDate(lrsP451.Fields("dtmLeaveDate").Value) > DateAdd(DateInterval.Day, 30, Now) Then
                                ' Leave dates in range but more than 30 days after the current
                                ' clock time are rejected the same way. For example, a run on 1
                                ' March rejects a leave date of 5 April.
                                llngErrorCount = rlngValidationCount + 1

                                If lcolEmployee.Count > 0 Then
                                    InsertEOYValidation(lcolEmployee(1), vlngPKCompany, "Date Left is over 30 days in the future.")
                                Else
                                    Dim lobjTempEmployee As clsEmployee
                                    lobjTempEmployee = New clsEmployee
                                    InsertEOYValidation(lobjTempEmployee, vlngPKCompany, "Date Left is over 30 days in the future.")
                                End If
                                lblnValidationOK = False
                                lblnEmployeeOK = True 'Stops the file being built

                            Else
                                ' Set only when both date checks pass, so rejected rows carry no
                                ' end date. The date is first stored and then replaced with the
                                ' text FormatString returns for "yyyy-mm-dd".
                                .ThisEmpEndDate = CDate(lrsP451.Fields("dtmLeaveDate").Value)
                                .ThisEmpEndDate = FormatString(.ThisEmpEndDate, "yyyy-mm-dd")
                            End If
                        End If

                        ' Null or cumulative basis gives the Null indicator. A non-cumulative
                        ' basis picks Month or Week from the pay frequency, e.g. "2-weekly" gives
                        ' Week.
                        If IsDBNull(lrsP451.Fields("blnCumulativeTaxBasis").Value) Then
                            .ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull
                        Else
                            If lrsP451.Fields("blnCumulativeTaxBasis").Value = True Then
                                .ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndNull
                            Else
                                ' A frequency outside both lists leaves the indicator at the
                                ' object's default.
                                Select Case lrsP451.Fields("strPayFrequency").Value
                                    Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                                        .ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndMonth
                                    Case "Weekly", "2-weekly", "4-weekly"
                                        .ThisEmpW1M1Indicator = GovW1M1Ind.GovW1M1IndWeek
                                End Select
                            End If
                        End If

                        '12/11/2008 - QC 9099 - disallowed negative values
                        'up from c500.
                        If IsDBNull(lrsP451.Fields("SumOfdblTax").Value) Then
                            lcurTaxSum = 0
                        Else
                            lcurTaxSum = lrsP451.Fields("SumOfdblTax").Value
                        End If
                        ' The to-date tax is the period tax plus the P45 tax brought forward, sent
                        ' only when positive. For example, 150.25 + (-200) = -49.75, which is
                        ' written as "0.00".
                        If lcurTaxSum + CDbl(lrsP451.Fields("dblP45Tax").Value) > 0 Then
                            .TotalTaxToDate = lcurTaxSum + CDbl(lrsP451.Fields("dblP45Tax").Value)

                            ' The value is read back as a number, and the HMRC size limit is
                            ' applied to the positive total.
                            If CDbl(.TotalTaxToDate) > 0 Then
                                'As per Doc - FBI-IVEmp-25112013.doc required by HMRC
                                ValidateFieldLength(.TotalTaxToDate, "Total Tax Exceeds ", .PKEmployee, llngErrorCount, 1000000000)
                            End If
                        Else
                            .TotalTaxToDate = "0.00"
                        End If

                        If IsDBNull(lrsP451.Fields("SumOfdblTaxGrs").Value) Then
                            lcurTaxGrsSum = 0
                        Else
                            lcurTaxGrsSum = lrsP451.Fields("SumOfdblTaxGrs").Value
                        End If

                        ' Pay to date follows the same rule using the P45 gross pay brought
                        ' forward.
                        If (lcurTaxGrsSum + lrsP451.Fields("dblP45GP").Value) > 0 Then
                            .TotalPayToDate = lcurTaxGrsSum + lrsP451.Fields("dblP45GP").Value


                            If CDbl(.TotalPayToDate) > 0 Then
                                'As per Doc - FBI-IVEmp-25112013.doc required by HMRC
                                ValidateFieldLength(.TotalPayToDate, "Total Pay Exceeds ", .PKEmployee, llngErrorCount, 1000000000)
                            End If
                        Else
                            .TotalPayToDate = "0.00"
                        End If

                        ' WkNo is filled from the staff number field.
                        .WkNo = lrsP451.Fields("strStaffNo").Value

                        ' Unlike the W1M1 indicator, an unrecognised frequency falls through to
                        ' "month".
                        Select Case lrsP451.Fields("strPayFrequency").Value
                            Case "Weekly", "2-weekly", "4-weekly"
                                .WeekMonthType = "week"
                            Case Else
                                .WeekMonthType = "month"
                        End Select

                        ' Only the exact status text "Deceased" sets the flag.
                        If lrsP451.Fields("strPayrollStatus").Value = "Deceased" Then
                            .DeceasedIndicator = True
                        Else
                            .DeceasedIndicator = False
                        End If
                        ' The period comes from lngTaxWM, then lngLastPayPeriod, and is 1 when
                        ' both are null. A zero from either source logs a validation record and
                        ' rejects the row; the default of 1 never does.
                        If Not IsDBNull(lrsP451.Fields("lngTaxWM").Value) Then
                            .PeriodWM = lrsP451.Fields("lngTaxWM").Value
                            '20/02/2019 - TALMEVIK2697 - Changed to 0 as it will se validation comment when clicking 'Show code generation failures'
                            If .PeriodWM = 0 Then

                                llngErrorCount = rlngValidationCount + 1

                                If lcolEmployee.Count > 0 Then
                                    InsertEOYValidation(lcolEmployee(1), vlngPKCompany, "Leave date is in invalid year.")
                                Else
                                    Dim lobjTempEmployee As clsEmployee
                                    lobjTempEmployee = New clsEmployee
                                    InsertEOYValidation(lobjTempEmployee, vlngPKCompany, "Leave date is in invalid year.")
                                End If
                                lblnValidationOK = False
                                lblnEmployeeOK = True 'Stops the file being built
                            End If
                        Else
                            If IsDBNull(lrsP451.Fields("lngLastPayPeriod").Value) Then
                                .PeriodWM = 1
                            Else
                                .PeriodWM = lrsP451.Fields("lngLastPayPeriod").Value
                                '20/02/2019 - TALMEVIK2697 - Changed to 0 as it will se validation comment when clicking 'Show code generation failures'
                                If .PeriodWM = 0 Then

                                    llngErrorCount = rlngValidationCount + 1

                                    If lcolEmployee.Count > 0 Then
                                        InsertEOYValidation(lcolEmployee(1), vlngPKCompany, "Leave date is in invalid year.")
                                    Else
                                        Dim lobjTempEmployee As clsEmployee
                                        lobjTempEmployee = New clsEmployee
                                        InsertEOYValidation(lobjTempEmployee, vlngPKCompany, "Leave date is in invalid year.")
                                    End If
                                    lblnValidationOK = False
                                    lblnEmployeeOK = True 'Stops the file being built
                                End If
                            End If
                        End If


                        ' Only a stored True sets the indicator; any other value leaves it False.
                        If lrsP451.Fields("blnStudentLoan").Value = True Then
                            .StudentLoanIndicator = True
                        Else
                            .StudentLoanIndicator = False
                        End If

                    End With

                    ' Appends under the running counter as key, and only when none of the checks
                    ' inside the With block rejected the row.
                    If lblnEmployeeOK = False Then
                        '12/07/2016 If the employee is okay the so far as the code is concerned write the record
                        rcolP451s.Append(lobjP451, llngCounter)
                    End If
                End If

                '21/06/2018 - Seemed to loop over itself forever?
                'get next record

                lrsP451.MoveNext()


                If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("P45(1) object built for employee")
                End If
            End While

            ' The closing comma makes the list ",12,34,", so each ID can be matched between
            ' commas. When no rows were processed the list is just ",".
            gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & ","
            ' The result depends only on the error count, replacing whatever the per-row checks
            ' set.
            If llngErrorCount > 0 Then
                lblnValidationOK = False
            Else
                lblnValidationOK = True
            End If
        Else
            '27/03/2017
            llngErrorCount = llngErrorCount + 1
            ' A False result from BuildP451Recordset is logged as having no employees, against a
            ' blank employee.
            Dim lobjEmployee1 As clsEmployee
            lobjEmployee1 = New clsEmployee
            InsertEOYValidation(lobjEmployee1, vlngPKCompany, "There are no Employees for the P45 Part 1.")
            lblnValidationOK = False
        End If

        ' Hands the final count back to the caller through the ByRef parameter.
        rlngValidationCount = llngErrorCount

        ' Closes the recordset only if it is open, because Close on a closed recordset raises an
        ' error.
        If lrsP451.State = ADODB.ObjectStateEnum.adStateOpen Then lrsP451.Close()

        If vlngPKEmployee = 0 Then
            ' This mirrors the creation test, so the form exists whenever it is closed here.
            lfrmProgress.Close()
            lfrmProgress = Nothing
        End If

        BuildP451Collection = lblnValidationOK

        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("P45(1) collection built")
        End If

        Exit Function

L0:
        ' lfrmProgress was set to Nothing at the start, so this test also holds in single-employee
        ' mode or when an error occurs before the form exists.
        If lrsP451 IsNot Nothing AndAlso lrsP451.State = ADODB.ObjectStateEnum.adStateOpen Then lrsP451.Close()
        If lfrmProgress IsNot Nothing Then lfrmProgress.Close()
        With Err
            ' Errors raised by this assembly are relabelled with the routine name; errors from
            ' other components keep their own source.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modFBI.BuildP451Collection"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Always returns True on success; failures are re-raised rather than returned as False.
    ''' rxeleInYearMovements is an output that receives the new element.
    ''' </summary>
    Public Function BuildInYearCompany(ByRef rxdocGovTalk As DOMDocument30, _
                                       ByRef rxeleIRenvelope As IXMLDOMElement, _
                                       ByVal vobjCompany As clsCompany, _
                                       ByRef rxeleInYearMovements As IXMLDOMElement) As Boolean

        Dim lstrCompanyName As String
        Dim lxeleEmployerName As IXMLDOMElement
        Dim lxtxtEmployerName As IXMLDOMText

        lxeleEmployerName = Nothing
        lxtxtEmployerName = Nothing

        On Error GoTo L0

        'XML: <gms:InYearMovements xsi:type="gms:PAYRSType">
        '<gms:EmployerName>First name</gms:EmployerName>

        'next up the company object
        With vobjCompany

            ' The works-number-update FBI type uses a different root element name; every other
            ' type gets InYearMovements.
            Select Case gobjGlobalData.FBIType
                Case qgFBIType.qgFBIWNU
                    rxeleInYearMovements = rxdocGovTalk.createElement("WorksNumberUpdate")
                Case Else
                    rxeleInYearMovements = rxdocGovTalk.createElement("InYearMovements")
            End Select

            'Default to the company name. It IS validated
            'as being in the company record and pre-validated
            'in the validation routine

            lstrCompanyName = .CompanyName

            lxeleEmployerName = rxdocGovTalk.createElement("EmployerName")
            ' The 35-character limit applies to the company name as stored; the text node
            ' escapes special characters when the document is written.
            lxtxtEmployerName = rxdocGovTalk.createTextNode(Left(lstrCompanyName, 35))

            'append the text node
            rxeleIRenvelope.appendChild(rxeleInYearMovements)
            ' The element is attached to the envelope before its child is added. DOM nodes stay
            ' live, so the EmployerName still appears inside it in the output.
            lxeleEmployerName.appendChild(lxtxtEmployerName)
            rxeleInYearMovements.appendChild(lxeleEmployerName)

        End With

        ' Reached only when every DOM call succeeded.
        BuildInYearCompany = True
        Exit Function

L0:
        With Err
            ' Relabels the source the same way as BuildP451Collection before re-raising.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modFBI.BuildInYearCompany"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
