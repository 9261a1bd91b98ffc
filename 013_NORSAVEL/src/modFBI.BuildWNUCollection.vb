' Converts the works number update rows for a company, or for one employee, into clsWNU objects
' added to the caller's collection, and logs end-of-year validation entries for rows that lack
' required fields. BuildWNURecordset supplies the rows, and each row is either skipped or mapped
' and appended. The routine also rebuilds gobjGlobalData.EmployeeList from the employees it
' includes. The validation and record counters are ByRef and are added to rather than reset, so
' the caller's starting values carry through.
Imports VELRERIX

Partial Module modFBI

    ''' <summary>
    ''' Returns True only when rlngValidationCount is zero at the end, so a nonzero value passed in
    ''' also gives False. An error leaves the result False.
    ''' </summary>
    Function BuildWNUCollection(ByRef rcolWNUs As clsWNUs, ByRef rlngValidationCount As Integer, _
    ByVal vlngPKCompany As Integer, ByVal vlngPKEmployee As Integer, ByRef rlngRecordCount As Integer) As Boolean
        'Fills the passed WNUs collection with the works number update details of the Company's employees.

        On Error GoTo PROC_ERR

        Dim trst As ADODB.Recordset

        Dim lblnOK As Boolean
        Dim lblnError As Boolean

        Dim lclsEmployees As clsEmployees
        Dim lclsEmployee As clsEmployee

        Dim lfrmProgress As frmProgress
        Dim lobjWNU As clsWNU

        Dim lstrForename1 As String
        Dim lstrForename2 As String

        lstrForename1 = ""
        lstrForename2 = ""
        trst = New ADODB.Recordset

        ' A zero employee key means the whole company, which is the only case that gets a progress
        ' form, and each later use of lfrmProgress repeats this test.
        If vlngPKEmployee = 0 Then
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

        If BuildWNURecordset(trst, vlngPKCompany, vlngPKEmployee) Then

            System.Windows.Forms.Application.DoEvents()

            ' Cleared before the loop so the list holds only employees from this run.
            gobjGlobalData.EmployeeList = ""

            If vlngPKEmployee = 0 Then
                ' The bar is scaled to all rows but advances only for rows that pass validation,
                ' so it can stop short of full.
                lfrmProgress.prgProgress.Maximum = trst.RecordCount
            End If

            lblnOK = True

            While Not trst.EOF
                ' The four checks below run independently, so one row can add up to four
                ' validation entries before it is skipped.
                lblnError = False

                lclsEmployees = New clsEmployees
                lblnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, lclsEmployees)

                If Len(trst.Fields("strForenames").Value) = 0 Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(lclsEmployees.Item(1), vlngPKCompany, "Forename must be Provided.")
                    lblnError = True
                End If

                If Len(trst.Fields("strSurname").Value) = 0 Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(lclsEmployees.Item(1), vlngPKCompany, "Surname must be Provided.")
                    lblnError = True
                End If

                If Len(trst.Fields("strAddress1ER").Value) = 0 Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(lclsEmployees.Item(1), vlngPKCompany, "The first line of employer address must be Provided.")
                    lblnError = True
                End If

                If Len(trst.Fields("strNINumber").Value) = 0 Then
                    rlngValidationCount = rlngValidationCount + 1
                    InsertEOYValidation(lclsEmployees.Item(1), vlngPKCompany, "NI Number must be Provided.")
                    lblnError = True
                End If

                If Not lblnError Then
                    lobjWNU = New clsWNU
                    With lobjWNU

                        ' Counts only rows that pass validation, and this count becomes the
                        ' collection key at the Append below.
                        rlngRecordCount = rlngRecordCount + 1
                        System.Windows.Forms.Application.DoEvents()
                        If vlngPKEmployee = 0 Then
                            lfrmProgress.prgProgress.Value = rlngRecordCount
                        End If

                        .PKEmployee = CInt(trst.Fields("lngPKEmployee").Value)
                        ' The first entry starts with a comma and a closing comma is added after
                        ' the loop, so keys 5 and 9 give ",5,9,", which lets any key be matched as
                        ' ",key,".
                        If Len(gobjGlobalData.EmployeeList) = 0 Then
                            gobjGlobalData.EmployeeList = "," & CStr(.PKEmployee)
                        Else
                            gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & "," & CStr(.PKEmployee)
                        End If
                        .EmployeeAddressLine1 = CStr(trst.Fields("strAddress1EE").Value)
                        .EmployeeAddressLine2 = CStr(trst.Fields("strAddress2EE").Value)
                        .EmployeeAddressLine3 = CStr(trst.Fields("strAddress3EE").Value)
                        .EmployeeAddressLine4 = CStr(trst.Fields("strAddress4EE").Value)
                        .EmployeePostcode = CStr(trst.Fields("strPostcodeEE").Value)
                        .EmployeeCountry = ""

                        .Title = CStr(trst.Fields("strTitle").Value)
                        Call GetForenames(CStr(trst.Fields("strForenames").Value), lstrForename1, lstrForename2)
                        .Forename1 = lstrForename1
                        .Forename2 = lstrForename2
                        ' NI numbers beginning "TN" are not copied, so NINO keeps whatever value
                        ' clsWNU starts with.
                        If Left(CStr(trst.Fields("strNINumber").Value), 2) <> "TN" Then
                            .NINO = CStr(trst.Fields("strNINumber").Value)
                        End If
                        .Surname = CStr(trst.Fields("strSurname").Value)
                        .NewWkNo = CStr(trst.Fields("strStaffNo").Value)
                        ' A null old staff number becomes an empty string, because CStr on DBNull
                        ' would raise an error.
                        If IsDBNull(trst.Fields("strOldStaffNo").Value) Then
                            .OldWkNo = ""
                        Else
                            .OldWkNo = CStr(trst.Fields("strOldStaffNo").Value)
                        End If
                    End With
                    ' Keys continue from the caller's starting count, so a starting count of 3
                    ' gives the first appended item the key "4".
                    rcolWNUs.Append(lobjWNU, CStr(rlngRecordCount))
                    lobjWNU = Nothing
                End If

                trst.MoveNext()
            End While

            ' If no row passes, the list becomes a single ",".
            gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & ","

            If rlngValidationCount > 0 Then
                lblnOK = False
            Else
                lblnOK = True
            End If
        Else
            ' A failed recordset build is logged as one validation entry against a new, empty
            ' employee object.
            rlngValidationCount = rlngValidationCount + 1
            lclsEmployee = New clsEmployee
            InsertEOYValidation(lclsEmployee, vlngPKCompany, "Selected employee is not valid for WNU.")
            lblnOK = False
        End If


        If vlngPKEmployee = 0 Then
            lfrmProgress.Hide()
            lfrmProgress = Nothing
        End If

        If trst.State = ADODB.ObjectStateEnum.adStateOpen Then
            trst.Close()
        End If

        BuildWNUCollection = lblnOK

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' Errors raised under the project's own name are relabelled with this routine's name
        ' before they are shown, and the progress form is hidden first.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modFBI.BuildWNUCollection"
        If Not lfrmProgress Is Nothing Then
            lfrmProgress.Hide()
            lfrmProgress = Nothing
        End If
        Call DisplayErrorMessage(Err)
        GoTo PROC_EXIT
    End Function

End Module
