Imports CompanyImport1718.modSource
Imports VELRERIX
Imports GalneRen.Generic
Imports GalneRen.Generic.Constants
Imports GalneRen.AutoEnrolment
Imports GalneRen.AutoEnrolment.Enums

Partial Module modProcessing

#Region "Company Employees"

    ''' <summary>
    ''' Only SourceAppType 6 does any work. For any other type the function returns False with
    ''' nothing imported. For type 6 the result comes from PopulateSourceEmployees or the last
    ''' department, division or location insert, and the outcome of each ProcessEmployee call does
    ''' not affect it.
    ''' </summary>
    Public Function ProcessCompanyEmployees(vlngCompanyNumber As Integer, _
                        vlngPKCompany As Integer, _
                        vcolLUTaxYears As clsLUTaxYears, _
                        vcolLUTitles As clsLUTitles, _
                        vcolLUNICodes As clsLUNICodes, _
                        vcolLUPayrollStatuss As clsLUPayrollStatuss, _
                        vcolLUPaymentMethods As clsLUPaymentMethods, _
                        vcolLUPayFrequencys As clsLUPayFrequencys, _
                        vcolLUPensionSchemeTypesMain As clsLUPensionSchemeTypes, _
                        vcolLUPensionSchemeTypesAdd As clsLUPensionSchemeTypes, _
                        rcolLUVPDBNames As clsLUVPDBNames, _
                        vcolSourceAdditionDeductions As clsSourceAddDeds, _
                        vcolSourcePensions As clsSourcePensions, _
                        vobjSourceCompany As clsSourceCompany, _
                        vblnP45CheckUsePreBudgetTaxRates As Boolean, _
                        vblnPostponeAssessonStaging As Boolean) As Boolean

        Dim objSourceEmployees As New clsSourceEmployees
        Dim objSourceEmployee As clsSourceEmployee
        Dim blnOK As Boolean
        Dim lngCompanyAssociateNumber As Integer
        Dim blnFirstTime As Boolean
        Dim blnPayOK As Boolean
        Dim lngPayNumber As Integer
        Dim lngPositionNumber As Integer
        Dim lngGeneralLedgerNone As Integer
        Dim lngAssociateEmployerNumber As Integer
        Dim objEmployeePensionFund As New clsEmployeePensionFund
        Dim objAddEmployeePensionFund As New clsEmployeePensionFund
        Dim vcolSourceDepartments As New Collection
        Dim vcolSourceDivisions As New Collection
        Dim vcolSourceLocations As New Collection

        On Error GoTo ErrorHandler

        blnFirstTime = True

        ' The value is -1 before the first employee. Along with blnFirstTime, it is passed on
        ' every ProcessEmployee call in the loop.
        lngAssociateEmployerNumber = -1

        Select Case gobjGlobalData.SourceAppType
            Case 6
                If objSourceEmployees Is Nothing Then
                    vcolSourceDepartments = New Collection
                    vcolSourceDivisions = New Collection
                    vcolSourceLocations = New Collection
                End If

                'try to populate collection of  source employee object and collection of source employeepension object from employee csv file
                '  colSourceEmployees populated with occupationcodes, vacancies and employee with employees added as source employee type objects
                blnOK = PopulateSourceEmployees(gobjGlobalData.SourceFolder, gobjGlobalData.CurrentCompanyName, objSourceEmployees, vcolSourceDepartments, vcolSourceDivisions, vcolSourceLocations, lngPositionNumber, blnPayOK, vblnPostponeAssessonStaging)

                If Not blnOK Then
                    Return False
                End If

                gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", vlngPKCompany, lngGeneralLedgerNone)

                'put a -none- department in vcolSourceDepartments collection
                vcolSourceDepartments.Add("(None)")
                'create department class from colSourceDepartments collection object
                Dim objDepartments As New VELRERIX.clsDepartments
                Dim objDepartment As VELRERIX.clsDepartment
                'for each department in the collection put the info into the department class
                Dim i As Integer
                Dim lngPos As Integer

                ' Each entry is either "ShortCode|Name" or a bare name. Only the first "|" splits
                ' the entry. For example, "SAL|Sales|North" gives ShortCode "SAL" and name
                ' "Sales|North", and "|Sales" gives an empty ShortCode.
                For i = 1 To vcolSourceDepartments.Count
                    objDepartment = objDepartments.Add("")
                    With objDepartment
                        .FKCompany = vlngPKCompany
                        lngPos = InStr(1, vcolSourceDepartments.Item(i), "|")
                        If lngPos > 0 Then
                            .ShortCode = Left(vcolSourceDepartments.Item(i), lngPos - 1)
                            .DepartmentName = Mid(vcolSourceDepartments.Item(i), lngPos + 1)
                        Else
                            .ShortCode = ""
                            .DepartmentName = vcolSourceDepartments.Item(i)
                        End If
                        .Modifiable = True
                    End With
                    ' The "(None)" entry appended above, and blank names, are skipped here, so
                    ' neither is inserted by this loop.
                    If (objDepartment.DepartmentName <> "" And objDepartment.DepartmentName <> "(None)") Then 'Don't add if there are no departments or just the standard '-None-' department.
                        'add the department to the department table
                        blnOK = gobjVELRERIX.TorteTecInsertEntity("Department", objDepartment, -1)
                    End If
                Next

                'create 'None' entry in Divisions
                vcolSourceDivisions.Add("(None)")
                'create divisions class from colSourceDivisions collection object
                Dim objDivisions As New VELRERIX.clsDivisions
                Dim objDivision1 As VELRERIX.clsDivision

                ' This uses the same "ShortCode|Name" split and the same skip rule as the
                ' departments loop.
                For i = 1 To vcolSourceDivisions.Count
                    objDivision1 = objDivisions.Add("")
                    With objDivision1
                        .FKCompany = vlngPKCompany
                        lngPos = InStr(1, vcolSourceDivisions.Item(i), "|")
                        If lngPos > 0 Then
                            .ShortCode = Left(vcolSourceDivisions.Item(i), lngPos - 1)
                            .DivisionName = Mid(vcolSourceDivisions.Item(i), lngPos + 1)
                        Else
                            .ShortCode = ""
                            .DivisionName = vcolSourceDivisions.Item(i)
                        End If
                        .Modifiable = True
                    End With
                    If (objDivision1.DivisionName <> "" And objDivision1.DivisionName <> "(None)") Then 'Don't add if there are no divisions or just the standard '-None-' division.
                        'add the division to the division table
                        blnOK = gobjVELRERIX.TorteTecInsertEntity("Division", objDivision1, -1)
                    End If
                Next

                'create 'None' entry in Locations
                vcolSourceLocations.Add("(None)")
                'create Locations class from colSourceLocations collection object
                Dim objLocations As New VELRERIX.clsLocations
                Dim objLocation1 As VELRERIX.clsLocation

                ' This uses the same "ShortCode|Name" split and the same skip rule as the
                ' departments loop.
                For i = 1 To vcolSourceLocations.Count
                    objLocation1 = objLocations.Add("")
                    With objLocation1
                        .FKCompany = vlngPKCompany
                        lngPos = InStr(1, vcolSourceLocations.Item(i), "|")
                        If lngPos > 0 Then
                            .ShortCode = Left(vcolSourceLocations.Item(i), lngPos - 1)
                            .LocationName = Mid(vcolSourceLocations.Item(i), lngPos + 1)
                        Else
                            .ShortCode = ""
                            .LocationName = vcolSourceLocations.Item(i)
                        End If
                        .Modifiable = True
                    End With
                    If (objLocation1.LocationName <> "" And objLocation1.LocationName <> "(None)") Then 'Don't add if there are no Locations or just the standard '-None-' Location.
                        'add the Location to the Location table
                        blnOK = gobjVELRERIX.TorteTecInsertEntity("Location", objLocation1, -1)
                    End If
                Next


                'if okay and there is at least 1 employee then set up progress bar
                gfrmMainObject.lblEmployeeQty.Text = objSourceEmployees.Count
                ' The progress bar is set up only when there is at least one employee.
                If objSourceEmployees.Count > 0 Then
                    With gfrmMainObject.prgMigration
                        .Minimum = 0
                        .Maximum = objSourceEmployees.Count
                        .Value = 0
                        .Visible = True
                    End With
                End If

                ' foreach employee
                For Each objSourceEmployee In objSourceEmployees.CollectionObj
                    'sets up some screen labels
                    With gfrmMainObject
                        .prgMigration.Value += 1
                        .lblEmployeeCount.Text = .prgMigration.Value
                    End With 'gfrmMainOb

                    ' A record missing any of these three fields is logged and skipped. The rest
                    ' of the file is still processed.
                    If (objSourceEmployee.Surname = "" Or _
                        objSourceEmployee.Forenames = "" Or _
                        objSourceEmployee.Gender = "") Then

                        'Check that the employee is has the 3 mandatory fields. If not then reject the employee becuase we cannot import without them.
                        WriteToFile(vbNewLine & _
                                    "* Employee.csv contains a record which is missing one or more of the 3 mandatory fields :- 1) Surname, 2) Forenames, 3) Gender" & vbNewLine & _
                                    "This employee can not be migrated until the above mandatory fields have been supplied.", False, "")

                    Else
                        'deals with individual employee processing
                        ProcessEmployee(blnFirstTime, _
                                        vlngCompanyNumber, _
                                        lngCompanyAssociateNumber, _
                                        objSourceEmployee, _
                                        vlngPKCompany, _
                                        lngAssociateEmployerNumber, _
                                        vcolLUTaxYears, _
                                        vcolLUTitles, _
                                        vcolLUNICodes, _
                                        vcolLUPayrollStatuss, _
                                        vcolLUPaymentMethods, _
                                        vcolLUPayFrequencys, _
                                        vcolLUPensionSchemeTypesMain, vcolLUPensionSchemeTypesAdd, _
                                        rcolLUVPDBNames, _
                                        lngPayNumber, _
                                        objEmployeePensionFund, objAddEmployeePensionFund, _
                                        vcolSourcePensions, _
                                        lngPositionNumber, _
                                        vcolSourceAdditionDeductions, _
                                        vobjSourceCompany, _
                                        blnPayOK, _
                                        vblnP45CheckUsePreBudgetTaxRates)
                    End If
                Next

            Case 1

        End Select

        objEmployeePensionFund = Nothing
        objAddEmployeePensionFund = Nothing
        objSourceEmployee = Nothing
        objSourceEmployees = Nothing

        Return blnOK

' Source is renamed to this routine only when the error came from this application, so errors from
' other components keep their own Source. The error is then raised again for the caller to handle.
ErrorHandler:
        With Err()
            ' The comparison ignores case.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modProcessing.ProcessCompanyEmployees"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


#End Region
#Region "Employee Dates etc..."

    ''' <summary>
    ''' Resets every employee date to 1/1/1800, the value the AE code treats as "not set". This must
    ''' run before source values are copied in, or they would be overwritten. It always returns
    ''' True.
    ''' </summary>
    Public Function SetEmployeeDefaultDateValues(ByRef robjEmployee As clsEmployee) As Boolean

        With robjEmployee
            .DOB = #1/1/1800#
            .JoinDate = #1/1/1800#
            .LeaveDate = #1/1/1800#
            .DirectorDate = #1/1/1800#
            .PayDate = #1/1/1800#
            .SSPStartDate = #1/1/1800#
            .LockedDate = #1/1/1800#
            .CreationDate = #1/1/1800#
            .ModificationDate = #1/1/1800#
            .LastPIWDate = #1/1/1800#
            .StudentLoanStartDate = #1/1/1800#
            .P45EnteredDate = #1/1/1800#
            .NewTaxCodeEffectiveDate = #1/1/1800#
            .SLoanStopDate = #1/1/1800#
            .P453Received = #1/1/1800#
            .P46Received = #1/1/1800#
            .TUPE = #1/1/1800#
            .EffectiveDateOfCurrentTaxCode = #1/1/1800#
            .LongTermSicknessenddate = #1/1/1800#
            .WorkerPostponeDate = #1/1/1800#
            .JobholderOptOut = #1/1/1800#
            .OptInEnrolment = #1/1/1800#
            .AssessAfterOptIn = #1/1/1800#
            .EmpPostponementEndDate = #1/1/1800#
            .DateEmpLastOptedOut = #1/1/1800#
            .DateEmpCeasedContribs = #1/1/1800#
            .EJPostponementDate = #1/1/1800#
            .ContractualEnrolment = #1/1/1800#
            .AESchemeJoinDate = #1/1/1800#
            .AEEmployeeEligibleDate = #1/1/1800#
            .CategorisationDate = #1/1/1800#
            .DateSetToLeft = #1/1/1800#

            .BFAlreadyPayingIntoAEScheme = #1/1/1800#
            .BFAlreadyPayingIntoQualifyingScheme = #1/1/1800#
            .EnrolWorkersSubmissionSent = #1/1/1800#

            .ApprenticeshipEndDate = #1/1/1800#

        End With

        Return True

    End Function

#End Region

#Region "AE"

    ''' <summary>
    ''' Keeps at most one of the four brought-forward AE dates, the latest one, and records it in
    ''' AutoEnrolHistory. For example, if EmpPostponementEndDate is 1/5/2017 and DateEmpLastOptedOut
    ''' is 1/3/2017, key 2 wins, DateEmpLastOptedOut is reset to 1/1/1800, the message names
    ''' PostponementDateBF, and the history row uses the PostponementDateBF activity.
    ''' </summary>
    Public Function CheckandUpdateBFAEDateFields(ByRef robjEmployee As clsEmployee, ByRef rstrErrorMsg As String) As Boolean

        Dim dtmSelectedBFDate As Date
        Dim lobjAutoEnrolType As Enums.Activities
        Dim wAEDate As Date
        Dim blnOk As Boolean = True
        Dim blnUpdateSuccessfull As Boolean = False
        Dim counterForBFAEEarlierDates As Integer = 0
        ' Keys 1 to 4 identify the source field. The Select Case below relies on these exact
        ' numbers.
        Dim BFAEDates As New Dictionary(Of Integer, DateTime) 'Holds which BF dates contain a value.
        Dim lintWhichWasLatestDateToAddXML As Integer = 0
        Dim lobjAutoEnrolHistory As clsAutoEnrolHistory
        Dim strTypeOfDate As String = ""

        Try

            ' A field counts as unset only when it is exactly 1/1/1800. This is the same marker
            ' SetEmployeeDefaultDateValues writes, so the two must change together.
            If robjEmployee.BFAlreadyPayingIntoAEScheme <> #1/1/1800# Then 'Check np1
                BFAEDates.Add(1, robjEmployee.BFAlreadyPayingIntoAEScheme)
                counterForBFAEEarlierDates += 1
            End If

            If robjEmployee.EmpPostponementEndDate <> #1/1/1800# Then 'Check np2
                BFAEDates.Add(2, robjEmployee.EmpPostponementEndDate)
                counterForBFAEEarlierDates += 1
            End If

            If robjEmployee.DateEmpLastOptedOut <> #1/1/1800# Then 'Check np3
                BFAEDates.Add(3, robjEmployee.DateEmpLastOptedOut)
                counterForBFAEEarlierDates += 1
            End If

            If robjEmployee.DateEmpCeasedContribs <> #1/1/1800# Then 'Check np4
                BFAEDates.Add(4, robjEmployee.DateEmpCeasedContribs)
                counterForBFAEEarlierDates += 1
            End If

            ' Candidates are ordered latest first, and the first one is kept.
            If counterForBFAEEarlierDates > 1 Then 'One of the following is true: 1) More than one BF AE date has been set in the import file. 2) The import file has sent 2 BF AE dates for re-calc test (the input of 2 BF AE dates has been allowed so that we can test different dates against a particular pay reference period)
                'We select the latest BF date from the XML file not realizing that it contained two BF AE dates (which we are accepting in this situation).
                Dim expr3 = From Dicts In BFAEDates
                            Order By Dicts.Value Descending
                            Select New With {Key .Key = Dicts.Key, Key .Value = Dicts.Value}

                If expr3.Count >= 1 Then
                    lintWhichWasLatestDateToAddXML = expr3(0).Key
                    wAEDate = expr3(0).Value
                End If
            ElseIf counterForBFAEEarlierDates = 1 Then 'There is only 1 BF AE DATE.
                ' With exactly one entry, the first key and value are that entry.
                lintWhichWasLatestDateToAddXML = BFAEDates.Keys(0)
                wAEDate = BFAEDates.Values(0)
            Else
            End If

            ' All four fields are cleared before the chosen one is restored, so afterwards only
            ' that field can hold a date.
            If counterForBFAEEarlierDates >= 1 Then 'We select the latest BF date from the XML file (or the single BF date if there is only one).

                'Save a date variable for use later on in building up the Pay Reference Categorisation Historic information.
                'We are deducing which field has the latest date from those that have two actual dates.
                dtmSelectedBFDate = wAEDate

                'Set all the dates to blank so that only 1 date is filled in.
                robjEmployee.BFAlreadyPayingIntoAEScheme = #1/1/1800#
                robjEmployee.EmpPostponementEndDate = #1/1/1800#
                robjEmployee.DateEmpLastOptedOut = #1/1/1800#
                robjEmployee.DateEmpCeasedContribs = #1/1/1800#

                Select Case lintWhichWasLatestDateToAddXML

                    Case 1
                        robjEmployee.BFAlreadyPayingIntoAEScheme = wAEDate
                        strTypeOfDate = "EnrolmentDateBF"
                        lobjAutoEnrolType = Enums.Activities.EmployeeAutoEnrolled
                        Exit Select

                    Case 2
                        robjEmployee.EmpPostponementEndDate = wAEDate
                        strTypeOfDate = "PostponementDateBF"
                        lobjAutoEnrolType = Enums.Activities.PostponementApplied
                        Exit Select

                    Case 3
                        robjEmployee.DateEmpLastOptedOut = wAEDate
                        strTypeOfDate = "LastOptOutDateBF"
                        lobjAutoEnrolType = Enums.Activities.EmployeeOptedOutofAutoEnrolment
                        Exit Select

                    Case 4
                        robjEmployee.DateEmpCeasedContribs = wAEDate
                        strTypeOfDate = "PensionEndDateBF"
                        lobjAutoEnrolType = Enums.Activities.PensionContributionsEnded
                        Exit Select

                    ' Keys are only ever 1 to 4, so this branch is not reached with the dictionary
                    ' built above.
                    Case Else
                        'to trap all
                End Select

                'Error but for now we must continue ... what are the implications of continuing? Must be able to continue because we are not meant to reject these XML records on migration.
                If counterForBFAEEarlierDates > 1 Then
                    ' The message is set only when several dates were supplied. Otherwise
                    ' rstrErrorMsg is left as the caller passed it, and the employee is still
                    ' migrated.
                    rstrErrorMsg = "More than 1 of 4 BF AE dates have been set in the import file. Only 1 of these fields should contain a value. The " & strTypeOfDate & " contained the latest date so this is the only AE BF field that has been updated."
                End If

                ' Only PostponementDateBF can change dtmSelectedBFDate here, to the last pay date
                ' of the pay reference period containing the postponement end date. PertinentDate
                ' below still gets the unchanged wAEDate.
                GetTypeDateForPostponement(dtmSelectedBFDate, lobjAutoEnrolType, robjEmployee)

                'Add details of the first history information to the Pay Reference Categorisation History table.
                lobjAutoEnrolHistory = New clsAutoEnrolHistory
                With lobjAutoEnrolHistory
                    .FKEmployee = robjEmployee.PKEmployee
                    .FKpay = -1
                    .TypeDate = dtmSelectedBFDate
                    .AutoEnrolType = lobjAutoEnrolType
                    .Created = Today
                    .Modified = #1/1/1800#
                    .PertinentDate = wAEDate
                End With

                ' The insert result is not used in the return value. The function returns False
                ' only when an exception is thrown.
                blnUpdateSuccessfull = gobjVELRERIX.TorteTecInsertEntity("AutoEnrolHistory", lobjAutoEnrolHistory, -1)

            Else 'All BF AE dates hold the default value so we don't need to add an AutoEnrolHistory record
                'Do nothing
            End If

        Catch ex As Exception
            ' Any exception is swallowed and reported only as False. Any changes already made to
            ' robjEmployee before the failure stay on the object.
            blnOk = False
        Finally
            CheckandUpdateBFAEDateFields = blnOk
        End Try

    End Function

    ''' <summary>
    ''' dtmTypeDate is replaced only for PostponementDateBF and only when GetPayReferencePeriod
    ''' returns True. In every other case the caller's date is kept.
    ''' </summary>
    Private Sub GetTypeDateForPostponement(ByRef dtmTypeDate As Date, ByVal enmAutoEnrolType As Enums.Activities, ByVal objEmployee As VELRERIX.clsEmployee)

        Dim objPay As New BRASAVEL.clsPay
        Dim objCompany As New BRASAVEL.clsCompany
        Dim lobjtblCompany As DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow
        Dim latblCompany As New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
        Dim dtmFirstPayDate As Date, dtmLastPayDate As Date
        Dim lintCurrentPeriodYear As Integer

        Try

            ' The company row is read for every activity type, so a missing company row makes
            ' Rows(0) throw even when the type is not a postponement. The exception is passed back
            ' to the caller.
            objCompany.GetCompanyRow(objEmployee.FKCompany, latblCompany)
            ' This assumes the company lookup returned at least one row. Only the first row is
            ' used.
            lobjtblCompany = latblCompany.Rows(0)

            'Get the pay type.
            If enmAutoEnrolType = Enums.Activities.PostponementApplied Then
                objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(lintCurrentPeriodYear, lobjtblCompany.blnPRPalignedToTaxperiod)
                If objPay.GetPayReferencePeriod(objEmployee.EmpPostponementEndDate, dtmLastPayDate, dtmFirstPayDate, objEmployee.PKEmployee, 0, objEmployee.PKEmployee, lintCurrentPeriodYear, objEmployee.FKCompany) Then
                    dtmTypeDate = dtmLastPayDate
                End If
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Sets rstrErrorMsg only when ActiveAEPension is true and all three dates are earlier than
    ''' dtm_DEFAULT_VALUE. It never clears an existing message and never rejects the employee.
    ''' </summary>
    Private Sub ValidateAEFields(ByRef robjEmployee As clsEmployee, ByRef rstrErrorMsg As String)
        Try
            'Rule: If the 'ActiveAEPension' field is set to '1' then there must be at least one of three dates: BFAlreadyPayingIntoAEScheme, OptInEnrolment or ContractualEnrolment.
            If robjEmployee.ActiveAEPension And (robjEmployee.BFAlreadyPayingIntoAEScheme < clsDefaultColumnValues.dtm_DEFAULT_VALUE And _
                                                 robjEmployee.OptInEnrolment < clsDefaultColumnValues.dtm_DEFAULT_VALUE And _
                                                 robjEmployee.ContractualEnrolment < clsDefaultColumnValues.dtm_DEFAULT_VALUE) Then

                rstrErrorMsg = "AE is active but there is no opt in, contractual enrolment or BF enrolment date."

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

End Module
