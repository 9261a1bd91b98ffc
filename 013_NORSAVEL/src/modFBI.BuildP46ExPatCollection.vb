' Turns P46 expat recordset rows for a company, or for one employee, into clsP46Expat objects,
' checking each row before it is built. Rows that fail a check are logged through
' InsertEOYValidation and skipped. Rows that pass are appended to the caller's collection, and
' their keys are added to a comma-delimited global employee list. When no recordset can be built,
' P46ExPatMessages supplies the message that is logged instead. P46ExPatMessages and
' P46PensionMessages look up status codes on related records to build that text, and every
' function tags and re-raises its errors.
Imports VELRERIX

Partial Module modFBI

    ''' <summary>
    ''' rlngValidationCount is added to and never reset here, so a count the caller passes in also
    ''' counts. The result is True only when that running total is still zero after the loop. A zero
    ''' employee key shows a progress form, and every later use of objProgress is guarded by the
    ''' same zero test.
    ''' </summary>
    Public Function BuildP46ExPatCollection(ByRef rcolP46ExPats As clsP46Expats, ByRef rlngValidationCount As Integer, _
                                            ByVal vlngPKCompany As Integer, _
                                            ByVal vlngPKEmployee As Integer, ByVal vblnEPM6Scheme As Boolean, _
                                            ByVal vblnSLoan As Boolean, ByVal vstrStatement As String, ByVal vblnEUCommonWealthCitizen As Boolean, _
                                            ByVal vdatStartDate As DateTime) As Boolean

        'This function will populate the collection of P46 Ex Pat objects

        'Argument List:
        'ByRef rcolP46Expats As clsP46Expats - The collection of P46 X Pat to be populated
        'ByRef rlngValidationCount As Integer - The number of validation errors found
        'ByVal vlngPKCompany As Long - Company Id for the building of the p46 ExPat objects
        'ByVal vlngPKEmployee As Long - Employee Id for the building of the p46 ExPat objects
        'ByVal vblnEPM6Scheme As Boolean - IF True Build P46 ExPat for EPM6 scheme
        'ByVal vblnSLoan As Boolean - If True Build P46 Expat  for Student Loans
        'ByVal vstrStatement As String - PTC Form number
        'ByVal vblnEUCommonWealthCitizen As Boolean -  Need to check Employee belongs to EEA or Commonwealth citizen


        '**************************************************************************************
        'Description: This function will populate the all variables request for building the
        'XML file as part of the EEA or Commonwealth Citizen option
        '
        'Parameters: rcolP46Expats - P46 XCollection
        '           vlngPKCompany  - The company of the employer
        '           vlngPKEmployee - The ID of the Employee
        '           vblnEPM6Scheme - if true then the employee is in the EPM6 scheme
        '           vblnSLoan      - if true then the employee has a student loan
        '           vstrStatment   - A,B or C indicating the type of employee
        '           vblnEUCommonwealth Citizen -  To indited that employee will be the part of the
        '           sets of EEA country or commonweath citizen.
        '           vdatStartDate -  The start date of the employee
        '
        '**************************************************************************************

        Dim rs As ADODB.Recordset
        Dim objEmployee As clsEmployee
        Dim objP46ExPat As clsP46Expat
        ' The count starts at zero and goes up only for rows that pass validation. It drives the
        ' progress bar and is also the second argument to Append, so it stays at or below the
        ' RecordCount used as the bar's maximum.
        Dim lngWorkingEmployeeNumber As Integer
        Dim objProgress As frmProgress
        Dim blnMeetsDeadline As Boolean
        Dim blnAmendmentValidate As Boolean
        Dim strForename1 As String
        Dim strForename2 As String
        Dim strValidateString As String
        Dim colEmployees As clsEmployees

        On Error GoTo CatchAllError

        strForename1 = ""
        strForename2 = ""
        strValidateString = ""
        objProgress = Nothing

        rs = New ADODB.Recordset


        ' DoEvents runs both before and after setting up the form so it can paint before the long
        ' loop starts.
        If vlngPKEmployee = 0 Then
            objProgress = New frmProgress
            With objProgress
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


        If BuildP46ExPatRecordset(rs, vlngPKCompany, vlngPKEmployee) Then

            System.Windows.Forms.Application.DoEvents()

            ' The list is cleared and then rebuilt from passing rows only. For keys 12 and 15 it
            ' becomes ",12", then ",12,15", and the closing comma added after the loop gives
            ' ",12,15,". That way every key sits between two commas.
            gobjGlobalData.EmployeeList = ""

            If vlngPKEmployee = 0 Then
                objProgress.prgProgress.Maximum = rs.RecordCount
            End If

            ' This value is overwritten by each row's lookup result and again after the loop, so
            ' only the final count-based assignment decides the return.
            blnMeetsDeadline = True

            Do While Not rs.EOF

                blnAmendmentValidate = False

                ' A fresh collection is made for each row, so Item(1) is always the employee of
                ' the current row.
                colEmployees = New clsEmployees
                blnMeetsDeadline = gobjVELRERIX.TorteTecSelectEntity( _
                     "Employee", _
                     rs.Fields("lngPKEmployee").Value, _
                     colEmployees)

                ' Any failure from InYearValidation or the tax-code checks below sets
                ' blnAmendmentValidate, and that keeps the row out of the collection.
                If Not InYearValidation(colEmployees.Item(1), vlngPKCompany, rlngValidationCount) Then
                    blnAmendmentValidate = True
                End If

                If Len(rs.Fields("strCurTaxCode").Value) = 0 Then

                    rlngValidationCount = rlngValidationCount + 1
                    modReports.InsertEOYValidation(colEmployees.Item(1), vlngPKCompany, "Tax Code must be Provided.")

                    blnAmendmentValidate = True

                End If

                ' The rule uses the row's own strStatement, not vstrStatement. For example,
                ' statement "C" with code "1257L" adds one validation and skips the row, while
                ' statement "A" with the same code passes.
                If rs.Fields("strStatement").Value = "C" And _
                    (rs.Fields("strCurTaxCode").Value <> "BR" And _
                    rs.Fields("strCurTaxCode").Value <> "0T") Then

                    rlngValidationCount = rlngValidationCount + 1
                    modReports.InsertEOYValidation(colEmployees.Item(1), vlngPKCompany, "Tax Code must be BR or 0T on W1/M1 tax basis")

                    blnAmendmentValidate = True

                End If

                'if there are any more validation tests then add them here in the same manner
                If gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Then
                    ' This address check adds to the count but does not set blnAmendmentValidate.
                    ' The row is still built, yet the raised count forces a False result.
                    If Len(colEmployees.Item(1).Address1) = 0 Or Len(colEmployees.Item(1).Address2) = 0 Then
                        modReports.InsertEOYValidation(colEmployees.Item(1), vlngPKCompany, "You must supply 2 address lines.")
                        rlngValidationCount = rlngValidationCount + 1
                        blnMeetsDeadline = False

                    End If

                End If


                ' Only rows that passed every amendment check get past this point.
                If blnAmendmentValidate = False Then

                    objP46ExPat = New clsP46Expat
                    With objP46ExPat

                        lngWorkingEmployeeNumber = lngWorkingEmployeeNumber + 1

                        System.Windows.Forms.Application.DoEvents()

                        If vlngPKEmployee = 0 Then
                            objProgress.prgProgress.Value = lngWorkingEmployeeNumber
                        End If

                        .PKEmployee = rs.Fields("lngPKEmployee").Value

                        ' These flags, and the statement and start date below, copy the
                        ' parameters, so every object built in one call carries the same values.
                        If vblnEUCommonWealthCitizen = True Then
                            .EEAOrCommonwealth = True

                        Else
                            .EEAOrCommonwealth = False
                        End If


                        If vblnEPM6Scheme = True Then
                            .EPM6Scheme = True
                        Else
                            .EPM6Scheme = False
                        End If


                        If vblnSLoan = True Then
                            .StudentLoanIndicator = True
                        Else
                            .StudentLoanIndicator = False
                        End If


                        .Statement = vstrStatement

                        .StartDate = vdatStartDate
                        .StartDate = FormatString(.StartDate, "yyyy-mm-dd")

                        If Len(gobjGlobalData.EmployeeList) = 0 Then
                            gobjGlobalData.EmployeeList = "," & .PKEmployee
                        Else
                            gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & "," & .PKEmployee
                        End If


                        ' A stored date of birth of 1 Jan 1800 is replaced by 1 Jan 1901, and any
                        ' other date is copied as it is.
                        If rs.Fields("dtmDOB").Value <> #1/1/1800# Then
                            .DOB = rs.Fields("dtmDOB").Value
                        ElseIf rs.Fields("dtmDOB").Value = #1/1/1800# Then
                            .DOB = #1/1/1901#
                        End If

                        .EmployeeAddressLine1 = rs.Fields("strAddress1EE").Value
                        .EmployeeAddressLine2 = rs.Fields("strAddress2EE").Value
                        .EmployeeAddressLine3 = rs.Fields("strAddress3EE").Value
                        .EmployeeAddressLine4 = rs.Fields("strAddress4EE").Value
                        .EmployeePostcode = rs.Fields("strPostcodeEE").Value
                        ' The country is always left blank, whatever the address holds.
                        .EmployeeCountry = ""


                        .Title = rs.Fields("strTitle").Value

                        ' GetForenames fills the two ByRef strings from the stored forenames, and
                        ' these two variables are reused from row to row.
                        GetForenames(rs.Fields("strForenames").Value, strForename1, strForename2)
                        .Forename1 = strForename1
                        .Forename2 = strForename2


                        ' Any gender value other than male, including one that was never set, is
                        ' written as "female".
                        If rs.Fields("lngGender").Value = qgGenderEnum.qgGenderMale Then
                            .Sex = "male"
                        Else
                            .Sex = "female"
                        End If

                        ' An empty number becomes blank and a number not starting with "TN" is
                        ' copied. A number that does start with "TN" leaves NINO unassigned.
                        If Len(rs.Fields("strNINumber").Value) = 0 Then
                            .NINO = ""
                        ElseIf Left(rs.Fields("strNINumber").Value, 2) <> "TN" Then
                            .NINO = rs.Fields("strNINumber").Value
                        End If

                        .Surname = rs.Fields("strSurname").Value

                        ' A cumulative tax basis gets the null indicator. Otherwise the pay
                        ' frequency picks month or week, and a frequency not listed leaves the
                        ' indicator unassigned.
                        If rs.Fields("blnCumulativeTaxBasis").Value = True Then
                            .ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndNull
                        Else
                            ' anything with the word month or the various months set to M1, weekly set to W1
                            Select Case rs.Fields("strPayFrequency").Value
                                Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                                    .ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndMonth
                                Case "Weekly", "2-weekly", "4-weekly"
                                    .ThisEmpW1M1Indicator = modEnums.GovW1M1Ind.GovW1M1IndWeek
                            End Select
                        End If

                        .WkNo = rs.Fields("strStaffNo").Value
                        .TaxCodeInUse = rs.Fields("strCurTaxCode").Value

                        If Len(.TaxCodeInUse) = 0 Then
                            objEmployee = New clsEmployee
                            Call InsertEOYValidation(objEmployee, vlngPKCompany, "Tax code in use must be entered.")
                            blnMeetsDeadline = False
                        End If

                    End With

                    ' The running pass count is passed with the object, so the first appended
                    ' object gets 1, the second 2, and so on.
                    rcolP46ExPats.Append(objP46ExPat, lngWorkingEmployeeNumber)

                End If


                ' The cursor moves on whether or not the row passed, so failing rows never stall
                ' the loop.
                rs.MoveNext()

            Loop

            gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & ","

            ' The return depends only on the total count, so any check that added to it, including
            ' the address check, makes the result False.
            If rlngValidationCount > 0 Then
                blnMeetsDeadline = False
            Else
                blnMeetsDeadline = True
            End If

        Else

            ' This branch runs when BuildP46ExPatRecordset returns False. The lookup uses the
            ' global current employee's key, not vlngPKEmployee, and the resulting message is
            ' logged against a new clsEmployee with one validation added.
            If P46ExPatMessages(strValidateString, gobjGlobalData.CurrentEmployee.PKEmployee) = True Then
                rlngValidationCount = rlngValidationCount + 1
                objEmployee = New clsEmployee
                Call InsertEOYValidation(objEmployee, vlngPKCompany, strValidateString)
                blnMeetsDeadline = False

            Else
                rlngValidationCount = rlngValidationCount + 1
                objEmployee = New clsEmployee
                Call InsertEOYValidation(objEmployee, vlngPKCompany, "Selected employee is not valid for P46 Ex Pat.")
                blnMeetsDeadline = False
            End If
        End If

        ' The recordset is closed only if its State has the open bit set, which allows for a
        ' recordset that was never opened.
        If Not rs Is Nothing AndAlso (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
            rs.Close()
        End If

        If vlngPKEmployee = 0 Then
            objProgress.Hide()
            objProgress = Nothing
        End If

        Return blnMeetsDeadline

CatchAllExit:

        Exit Function


CatchAllError:

        ' The cleanup here mirrors the normal exit: hide the form if it exists, close the
        ' recordset if open, then re-raise. The source is renamed only when the error came from
        ' this assembly.
        If Not objProgress Is Nothing Then
            objProgress.Hide()
            objProgress = Nothing
        End If

        If Not rs Is Nothing AndAlso (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
            rs.Close()
        End If

        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.BuildP46Collection"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        GoTo CatchAllExit

    End Function

    ''' <summary>
    ''' The message is first set from the current global employee's pension status, then possibly
    ''' replaced by the first previous employment's P45(3) status. A status other than "S" or "P"
    ''' leaves rstrMsg as the caller passed it.
    ''' </summary>
    Public Function P46PensionMessages(ByRef rstrMsg As String, _
                                       ByVal vlngPKEmployee As Integer) As Boolean

        On Error GoTo CatchAllError

        If gobjGlobalData.CurrentEmployee.P46PenStatus = "S" Then
            rstrMsg = "P46 Pension already submitted"
        ElseIf gobjGlobalData.CurrentEmployee.P46PenStatus = "P" Then
            rstrMsg = "P46 Pension already polling"
        End If

        Dim collist As New clsPreviousEmployments

        ' Only the first previous employment returned is checked. Its message overwrites the
        ' pension one, so pension "S" with P45(3) "P" leaves "P45(3) already polling".
        If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", vlngPKEmployee, collist, "") Then

            If collist(1).P453Status = "S" Then
                rstrMsg = "P45(3) already submitted"
            ElseIf collist(1).P453Status = "P" Then
                rstrMsg = "P45(3) already polling"
            End If

        End If

        Return True

CatchAllExit:

        Exit Function

CatchAllError:

        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.P46PensionMessages"
            End If
            ' Raising again sends the error to the caller, with the source set to this function's
            ' name when the error came from this assembly.
            .Raise(Err.Number, .Source, Err.Description)
        End With

        GoTo CatchAllExit

    End Function

    ''' <summary>
    ''' Follows the same pattern as P46PensionMessages, but the first check is on the employee's
    ''' first P46 expat declaration instead of the pension status.
    ''' </summary>
    Public Function P46ExPatMessages(ByRef rstrMsg As String, _
                                ByVal vlngPKEmployee As Integer) As Boolean

        On Error GoTo CatchAllError

        Dim listex As New clsP46ExPatDeclarations

        If gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", vlngPKEmployee, listex, "") Then

            If listex(1).P46ExPatStatus = "S" Then
                rstrMsg = "P46ExPat already submitted"
            ElseIf listex(1).P46ExPatStatus = "P" Then
                rstrMsg = "P46ExPat already polling"
            End If

        End If
        Dim collist As New clsPreviousEmployments

        ' A P45(3) status found here replaces any declaration message set above.
        If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", vlngPKEmployee, collist, "") Then

            If collist(1).P453Status = "S" Then
                rstrMsg = "P45(3) already submitted"
            ElseIf collist(1).P453Status = "P" Then
                rstrMsg = "P45(3) already polling"
            End If

        End If

        ' True is returned whenever no error is raised, whether or not a message was set, so
        ' callers cannot tell from the result alone that nothing was found.
        Return True

CatchAllExit:

        Exit Function

CatchAllError:

        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.P46ExPatMessages"
            End If
            ' Errors are re-raised with this function's name as the source when they came from
            ' this assembly, and are otherwise passed on unchanged.
            .Raise(Err.Number, .Source, Err.Description)
        End With

        GoTo CatchAllExit

    End Function

End Module
