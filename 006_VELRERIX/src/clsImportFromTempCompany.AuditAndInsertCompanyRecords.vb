Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports QuickTaxAutoConvert1718DL
Imports ADODB
Partial Public Class clsImportFromTempCompany

    Private Function AddAudit(ByRef rcolAudits As clsAudits,
                              ByVal vlngCompany As Integer,
                              ByVal vstrChangeDescription As String,
                              ByVal vstrNewValue As String) As Boolean

        On Error GoTo ErrLabel
        Dim dtmNow As Date = Today

        'Create the audit records.
        Dim objAudit As clsAudit
        ' This only adds to the caller's collection; nothing is written to the database in this
        ' method.
        objAudit = rcolAudits.Add()
        With objAudit
            ' No employee key is given, so the audit is tied to the company alone.
            .FKEmployee = -1
            .FKCompany = vlngCompany
            .DateChanged = Today
            .TimeChanged = TimeOfDay
            .ChangeDescription = vstrChangeDescription
            .NewValue = vstrNewValue
        End With
        AddAudit = True

ExitSub:

        Exit Function

ErrLabel:
        With Err
            ' The source is renamed only when it equals "NORSAVEL"; any other source passes
            ' through unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "clsImportFromTempCompany.AddAudit"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    Public Function SelectTaxDistrictRecords(ByRef rcolTaxDistricts As clsTaxDistricts) As Boolean

        'DESCRIPTION:   Select the existing Target TaxDistrict records to see if the current company's one already exists.
        On Error GoTo ErrLabel

        ' A collection is created when Nothing is passed, and the caller gets it back filled
        ' through the ByRef parameter.
        If rcolTaxDistricts Is Nothing Then
            rcolTaxDistricts = New clsTaxDistricts
        End If

        SelectTaxDistrictRecords = gobjVELRERIX.TorteTecSelectEntities("TaxDistrict",
                                                                   clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields,
                                                                   rcolTaxDistricts,
                                                                   Nothing,
                                                                   clsQTACBL.TorteTecSortOrderEnum.qgAscending)

        Exit Function

ErrLabel:
        With Err
            ' The source is replaced with this method's name only while it still carries the
            ' application title. A method name set deeper down is kept when the error is raised
            ' again.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.SelectTaxDistrictRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function IdentifyTaxDistrictRecord(ByVal vstrTaxDistrict As String,
                                              ByVal vcolTaxDistricts As clsTaxDistricts,
                                              ByRef rlngFKTaxDistrict As Integer,
                                              ByVal vstrTaxDistrictName As String) As Boolean

        'DESCRIPTION:   If the Target Company has a TaxDistrict record with this tax district
        '               name then copy, else create the record.
        On Error GoTo ErrLabel

        IdentifyTaxDistrictRecord = False
        ' -1 marks "not found yet". It stays -1 only when the search fails, and that triggers the
        ' insert below.
        rlngFKTaxDistrict = -1
        Dim lngIndex As Integer
        ' With an empty collection the loop does nothing, so a new record is always inserted.
        For lngIndex = 1 To vcolTaxDistricts.Count
            With vcolTaxDistricts(lngIndex)
                ' The match ignores case, and the first match wins, so later duplicates in the
                ' collection are never used.
                If UCase(.TaxDistrict) = UCase(vstrTaxDistrict) Then
                    rlngFKTaxDistrict = .PKTaxDistrict
                    IdentifyTaxDistrictRecord = True
                    Exit For
                End If
            End With
        Next

        If rlngFKTaxDistrict = -1 Then
            Dim objTaxDistrict As New clsTaxDistrict
            'Must create this one as its name has changed.
            With objTaxDistrict
                .TaxDistrict = vstrTaxDistrict
                .Description = vstrTaxDistrictName
            End With

            ' The new PK comes back in rlngFKTaxDistrict, and the result is the insert's result.
            ' vstrTaxDistrictName is stored only on a new record, never on an existing match.
            IdentifyTaxDistrictRecord = gobjVELRERIX.TorteTecInsertEntity("TaxDistrict",
                                                                      objTaxDistrict,
                                                                      rlngFKTaxDistrict)

        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.IdentifyTaxDistrictRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function InsertCompanyMonthRecord(ByRef robjCompanyMonth As clsCompanyMonth) As Boolean

        On Error GoTo ErrLabel
        InsertCompanyMonthRecord = gobjVELRERIX.TorteTecInsertEntity("CompanyMonth", robjCompanyMonth)

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.InsertCompanyMonthRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function InsertCompanyWeekRecord(ByRef robjCompanyWeek As clsCompanyWeek) As Boolean

        On Error GoTo ErrLabel
        InsertCompanyWeekRecord = gobjVELRERIX.TorteTecInsertEntity("CompanyWeek", robjCompanyWeek)

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.InsertCompanyWeekRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function InsertCompanyTwoWeekRecord(ByRef robjCompanyTwoWeek As clsCompanyTwoWeek) As Boolean

        On Error GoTo ErrLabel
        InsertCompanyTwoWeekRecord = gobjVELRERIX.TorteTecInsertEntity("CompanyTwoWeek", robjCompanyTwoWeek)

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.InsertCompanyTwoWeekRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function InsertCompanyFourWeekRecord(ByRef robjCompanyFourWeek As clsCompanyFourWeek) As Boolean

        On Error GoTo ErrLabel
        InsertCompanyFourWeekRecord = gobjVELRERIX.TorteTecInsertEntity("CompanyFourWeek", robjCompanyFourWeek)

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.InsertCompanyFourWeekRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function SelectTargetLUTaxYearRecords(ByRef rcolLUTaxYears As clsLUTaxYears) As Boolean

        'DESCRIPTION:   Select all the target Lookup Tax Year records. This will be used to display in the combo for the user to select
        '               the appropriate overriding tax year on finishing the selection of companies.
        '               (Note at this point the user won't know what the company name is).
        On Error GoTo ErrLabel

        ' After the select, the first record's PK is kept in mlngPKLUTaxYear, so at least one
        ' LUTaxYear record must exist for that read to work.
        If rcolLUTaxYears Is Nothing Then
            rcolLUTaxYears = New clsLUTaxYears
        End If

        'Note the select into general collection logic populates even if no records are found (the collection will have zero items).
        'Also the LookupFromLbx parameter is set to FALSE (last parameter)
        SelectTargetLUTaxYearRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTaxYear",
                                                                  clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields,
                                                                  rcolLUTaxYears, False, False)


        'Keep the PK of the first target Tax Year record.
        mlngPKLUTaxYear = rcolLUTaxYears.Item(1).PKLUTaxYear

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.SelectTargetLUTaxYearRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function InsertReportPayAnomalyRecord(ByVal vstrEmployee As String _
                                                , ByVal vstrStaffNumber As String _
                                                , ByVal vstrAnomalyDescription As String _
                                                , ByVal vstrCompanyName As String _
                                                , ByVal vstrClientCode As String _
                                                , ByVal vstrCompanyExtended As String) As Boolean

        'DESCRIPTION:   Create the report pay anomaly record.
        On Error GoTo ErrLabel
        ' Only the company name is defaulted when Nothing. A Nothing anomaly description, client
        ' code or extended name fails on .Length, and the error is raised again.
        If vstrCompanyName Is Nothing Then
            vstrCompanyName = ""
        End If
        Dim objReportPayAnomaly As New clsReportPayAnomaly
        With objReportPayAnomaly
            .StaffNumber = vstrStaffNumber
            .Employee = vstrEmployee
            .Anomaly = vstrAnomalyDescription
            ' Texts are cut to fixed lengths: anomaly 125, company name 50, client code 50 and
            ' extended name 250 characters. Shorter text is kept as it is.
            If vstrAnomalyDescription.Length > 125 Then
                .Anomaly = vstrAnomalyDescription.Substring(0, 125)
            Else : .Anomaly = vstrAnomalyDescription
            End If
            If vstrCompanyName.Length > 50 Then
                .CompanyName = vstrCompanyName.Substring(0, 50)
            Else : .CompanyName = vstrCompanyName
            End If
            If vstrClientCode.Length > 50 Then
                .ClientCode = vstrClientCode.Substring(0, 50)
            Else : .ClientCode = vstrClientCode
            End If
            If vstrCompanyExtended.Length > 250 Then
                .CompNameExtended = vstrCompanyExtended.Substring(0, 250)
            Else : .CompNameExtended = vstrCompanyExtended
            End If
            ' The record is tied to mlngFKUser, which must be set before this runs.
            .FKUser = mlngFKUser
        End With

        'Insert the new ReportPayAnomaly record and check it worked
        InsertReportPayAnomalyRecord = gobjVELRERIX.TorteTecInsertEntity("ReportPayAnomaly", objReportPayAnomaly)

        objReportPayAnomaly = Nothing
        Exit Function

ErrLabel:
        With Err
            ' Unlike most methods here, this checks the error source against the fixed text
            ' "NORSAVEL" rather than the application title.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "clsImportFromTempCompany.InsertReportPayAnomalyRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function InsertContactRecord(ByRef robjContact As clsContact, ByVal vlngPKLUTitle As Integer) As Boolean

        On Error GoTo ErrLabel
        Dim lngNewContactNo As Integer
        ' These values are set on the caller's object and remain after the call whether or not the
        ' insert works. Each contact type is set to "1".
        robjContact.FKLUTitle = vlngPKLUTitle
        robjContact.EmailType = "1"
        robjContact.FaxType = "1"
        robjContact.TelephoneType = "1"

        InsertContactRecord = gobjVELRERIX.TorteTecInsertEntity("Contact", robjContact, lngNewContactNo)

        ' PKContact is updated only when the insert reports success.
        If InsertContactRecord Then
            robjContact.PKContact = lngNewContactNo
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.InsertContactRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function InsertUserCompanyRecord(ByRef robjUserCompany As clsUserCompany) As Boolean

        On Error GoTo ErrLabel
        Dim lngNewUserCompanyNo As Long

        InsertUserCompanyRecord = gobjVELRERIX.TorteTecInsertEntity("UserCompany", robjUserCompany, lngNewUserCompanyNo)
        ' The PK is copied back whatever the insert returned, so check the result before relying
        ' on PKUserCompany.
        robjUserCompany.PKUserCompany = lngNewUserCompanyNo

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.InsertUserCompanyRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function SelectSourceUserRecord(ByVal vlngCompanyNumber As Integer,
                                            ByVal vlngPKCompany As Integer,
                                            ByVal vlngUserNumber As Integer,
                                            ByVal vlngPKUser As Integer,
                                            ByRef robjUserCompany As clsUserCompany) As Boolean

        'DESCRIPTION:   Select the source User Company record for this user and selected company. If found then
        '               update the target record's values with the source record.
        '               If he has no record for this company then create a record.

        On Error GoTo ErrLabel

        'Setup a new User Company object if not already received one.
        If robjUserCompany Is Nothing Then
            robjUserCompany = New clsUserCompany
        End If

        ' No database read happens here. The keys and all six rights are set on the object,
        ' overwriting any values it held, and the result is always True.
        With robjUserCompany
            .FKUser = vlngPKUser
            .FKCompany = vlngPKCompany
            .EmployeeView = True
            .EmployeeEdit = True
            .EmployeeBackProcess = True
            .EmployeeDelete = True
            .CompanyView = True
            .CompanyEdit = True
        End With

        SelectSourceUserRecord = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.SelectSourceUserRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function AddUserCompanyForSVR(ByVal vlngPKCompany As Integer) As Boolean

        'DESCRIPTION:   Add a record to the UserCompany table for the Target user for the new company.
        'PARAMETERS:    vlngPKCompany - the PK of the Target company.
        On Error GoTo ErrLabel

        Dim objUsers As New clsUsers
        Dim blnOK As Boolean
        Dim lngPKUser As Integer
        Dim objUserCompanys As clsUserCompanys
        Dim objUser As clsUser
        Dim objUserCompany As clsUserCompany
        'Get the pk of the target admin user (because the svr user shares his access right settings).

        blnOK = gobjVELRERIX.TorteTecSelectEntities("User", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields,
                                              objUsers, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)

        For Each objUser In objUsers.CollectionObj

            With objUser

                ' Exact match on "SVR". Every user with that name gets a record, not just the
                ' first.
                If .UserName = "SVR" Then
                    'add FKUser to user company
                    lngPKUser = .PKUser

                    'before adding make sure that it does not already exist
                    objUserCompanys = New clsUserCompanys
                    ' Reads all UserCompany rows for the company; the loop below then filters them
                    ' by user.
                    blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("UserCompany", "Company", vlngPKCompany, objUserCompanys, "")

                    'loop thru the UserCompany records
                    For Each objUserCompany In objUserCompanys.CollectionObj
                        ' This user already has a row, so move on to any later users named SVR.
                        If objUserCompany.FKUser = lngPKUser And objUserCompany.FKCompany = vlngPKCompany Then
                            GoTo NextSVRUser
                        End If
                    Next

                    'Create the new UserCompany record.
                    objUserCompany = New clsUserCompany
                    With objUserCompany
                        .CompanyEdit = True
                        .CompanyView = True
                        .EmployeeBackProcess = True
                        .EmployeeDelete = True
                        .EmployeeEdit = True
                        .EmployeeView = True
                        .FKUser = lngPKUser
                        .FKCompany = vlngPKCompany
                    End With

                    'Insert the new UserCompany object into the table
                    If Not InsertUserCompanyRecord(objUserCompany) Then
                        Exit Function
                    End If


                End If

            End With

NextSVRUser:
        Next
        ' True is returned even when no user named SVR exists.
        AddUserCompanyForSVR = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.AddUserCompanyForSVR"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function CalcDatesForMonth(ByVal vlngTaxYear1 As Integer,
                                      ByVal vlngTaxMonthNumber As Integer,
                                      ByRef rdtmPeriodStart As Date,
                                      ByRef rdtmPeriodEnd As Date,
                                      ByRef rdtmPayDate As Date) As Boolean

        '*******************************************************************************************
        '  Description:  Calculate the following for a Start & End Date & Pay Date.
        '                The input vlngTaxMonthNumber parameter is for Tax Month 1 (6th April).
        'PARAMETERS:    vlngTaxMonthNumber - 1 to 12.
        '                                   - 1 = Start on 6th April and go to 5th May.
        '                                   - 2 = Start of 6th May and go to 5th June
        '                                       and so on.converting from start date to
        '                                       Month delimeters, use the Tax Month which
        '                                       is one higher, when the day of the start
        '                                       date is 6th and one less in all other cases.
        '                                   Thus Start Date 6th April uses TaxMonthNumberwhich= 2
        '               vlngTaxYear1    - the first year in the TaxYears,ie: 2005 for 2005 - 2006.
        '                                 The vntStartDate should be in the same year.
        '               rdtmPeriodStart - returns the calculated period start date.
        '               rdtmPeriodEnd   - returns the calculated period end date.
        '               rdtmPayDate     - returns the calculated pay date.

        Dim vntCalcStartMonth As Integer
        Dim vintCalcStartDay As Integer
        Dim vlngCalcStartYear As Integer

        On Error GoTo ErrLabel

        ' Calendar months January to March (tax months 10 to 12) fall in the year after
        ' vlngTaxYear1, and this holds that year.
        vlngCalcStartYear = vlngTaxYear1 + 1
        ' Tax month 1 maps to calendar month 4 (April) by adding 3, and anything past 12 wraps
        ' round, so month 10 gives 13, then 1 (January). Values outside 1 to 12 are not rejected:
        ' 13 wraps to April of vlngTaxYear1, and 0 gives March of the following year.
        vntCalcStartMonth = vlngTaxMonthNumber + 3
        If vntCalcStartMonth > 12 Then
            vntCalcStartMonth = vntCalcStartMonth - 12
        End If

        ' Each period runs from the 1st to the last day of a calendar month, not from the 6th.
        ' Example: vlngTaxYear1 = 2005 and month 10 give 1 January 2006 to 31 January 2006.
        Select Case vntCalcStartMonth
            Case 4, 6, 9, 11
                'Only 30 days in each of these months.
                rdtmPeriodStart = DateSerial(vlngTaxYear1, vntCalcStartMonth, 1)
                rdtmPeriodEnd = DateSerial(vlngTaxYear1, vntCalcStartMonth, 30)
            Case 2
                rdtmPeriodStart = DateSerial(vlngCalcStartYear, 2, 1)
                ' February ends on the 28th, or on the 29th in a leap year.
                rdtmPeriodEnd = DateSerial(vlngCalcStartYear, 2, DateTime.DaysInMonth(vlngCalcStartYear, 2))
            Case 1, 3
                rdtmPeriodStart = DateSerial(vlngCalcStartYear, vntCalcStartMonth, 1)
                rdtmPeriodEnd = DateSerial(vlngCalcStartYear, vntCalcStartMonth, 31)
            ' Covers calendar months 5, 7, 8, 10 and 12, all 31-day months in vlngTaxYear1.
            Case Else
                rdtmPeriodStart = DateSerial(vlngTaxYear1, vntCalcStartMonth, 1)
                rdtmPeriodEnd = DateSerial(vlngTaxYear1, vntCalcStartMonth, 31)
        End Select

        ' The pay date is always the last day of the period.
        rdtmPayDate = rdtmPeriodEnd

        CalcDatesForMonth = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.CalcDatesForMonth"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function CalcDatesForWeek(ByVal vlngYear1 As Integer,
                                     ByVal vlngTaxWeekNumber As Integer,
                                     ByRef rdtmTaxWeekStart As Date,
                                     ByRef rdtmTaxWeekEnd As Date,
                                     ByRef rdtmTaxWeekPayDate As Date) As Boolean

        'PARAMETERS:    vlngTaxWeekNumber - 1 to 52 (53).
        '                                  - 1 = Start on 6th April of vlngYear1 and go to 12th April.
        '                                  - 2 = Start of 13th April of vlngYear1 and go to 19th April.
        '               vlngYear1          - The first year in the TaxYears,ie: 2005 for 2005 - 2006
        '               rdtmTaxWeekStart   - returns the calculated period start date
        '               rdtmTaxWeekEnd     - returns the calculated period end date
        '               rdtmTaxWeekPayDate - returns the calculated pay date
        '*******************************************************************************************

        Dim dtmAprilSixth As Date
        Dim dtmAprilTwelfth As Date
        Dim dtmPayDate As Date
        On Error GoTo ErrLabel

        Dim vlngOffset As Integer


        'Get the Sixth of April
        dtmAprilSixth = DateSerial(vlngYear1, 4, 6)
        'Get the Twelfth of April:
        dtmAprilTwelfth = DateSerial(vlngYear1, 4, 12)
        'Get the pay date for this period.
        'The pay date is the first Friday on or after the 6th.
        Select Case Weekday(dtmAprilSixth) - 1
            Case 1 'The 6th is a Monday.  Thus pay date on the 10th.
                ' Days are added through OLE Automation dates, where one whole unit is one day.
                dtmPayDate = DateTime.FromOADate(dtmAprilSixth.ToOADate + 4)
            Case 2 'The 6th is a Tuesday.  Thus pay date on the 9th.
                dtmPayDate = DateTime.FromOADate(dtmAprilSixth.ToOADate + 3)
            Case 3 'The 6th is a Wednesday.  Thus pay date on the 8th.
                dtmPayDate = DateTime.FromOADate(dtmAprilSixth.ToOADate + 2)
            Case 4 'The 6th is a Thursday.  Thus pay date on the 7th.
                dtmPayDate = DateTime.FromOADate(dtmAprilSixth.ToOADate + 1)
            Case 5 'The 6th is a Friday.  Thus pay date on the 6th.
                dtmPayDate = dtmAprilSixth
            Case 6 'The 6th is a Saturday.  Thus pay date on the 12th.
                dtmPayDate = DateTime.FromOADate(dtmAprilSixth.ToOADate + 6)
            Case 0 'The 6th is a Sunday.  Thus pay date on the 11th.
                dtmPayDate = DateTime.FromOADate(dtmAprilSixth.ToOADate + 5)
        End Select

        'Now add the offset for the week number:
        vlngOffset = 7 * (vlngTaxWeekNumber - 1)
        ' Week starts are always 6 April plus whole weeks, so they do not fall on a fixed weekday.
        ' Only the pay date is always a Friday.
        rdtmTaxWeekStart = DateTime.FromOADate(dtmAprilSixth.ToOADate + vlngOffset)
        rdtmTaxWeekEnd = DateTime.FromOADate(dtmAprilTwelfth.ToOADate + vlngOffset)
        rdtmTaxWeekPayDate = DateTime.FromOADate(dtmPayDate.ToOADate + vlngOffset)

        CalcDatesForWeek = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.CalcDatesForWeek"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function



    Public Function SelectTargetPeriodWeekRecordsForCurrentTaxYear(ByRef rcolPeriodWeeks As clsPeriodWeeks) As Boolean

        Dim objLUTaxYear As clsLUTaxYear
        Dim lngFKLUTaxYear As Integer

        On Error GoTo ErrLabel

        Dim colLUTaxYears As New clsLUTaxYears
        ' This call also overwrites mlngPKLUTaxYear, and its result is not checked.
        SelectTargetLUTaxYearRecords(colLUTaxYears)
        For Each objLUTaxYear In colLUTaxYears.CollectionObj
            With objLUTaxYear
                ' Exact match on mstrCurrentTaxYears. If no year matches, lngFKLUTaxYear stays 0
                ' and the PeriodWeek select runs with key 0.
                If .TaxYear = mstrCurrentTaxYears Then
                    lngFKLUTaxYear = .PKLUTaxYear
                    Exit For
                End If
            End With
        Next

        If rcolPeriodWeeks Is Nothing Then
            rcolPeriodWeeks = New clsPeriodWeeks
        End If

        SelectTargetPeriodWeekRecordsForCurrentTaxYear = gobjVELRERIX.TorteTecSelectEntityByFK(
                                                        "PeriodWeek", "LUTaxYear", lngFKLUTaxYear, rcolPeriodWeeks, "")

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsImportFromTempCompany.SelectTargetPeriodWeekRecordsForCurrentTaxYear"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Property NewCompanyCreated() As Boolean
        Get
            NewCompanyCreated = mblnNewCompanyCreated
        End Get
        Set(ByVal blnNewCompanyCreated As Boolean)
            mblnNewCompanyCreated = blnNewCompanyCreated
        End Set
    End Property
    ''' <summary>
    ''' Returns the result of the open; TorteTecReturnConnection is then given mcnnTorteTec.
    ''' </summary>
    Public Function TorteTecOpenConnection(ByVal vstrDatabaseName As String,
                                        ByVal vstrDatabasePath As String,
                                        ByVal vstrDatabasePassword As String,
                                        ByVal vstrDatabaseProvider As String,
                                        ByVal vstrDataSource As String,
                                        ByVal vstrConnectionString As String,
                                        ByVal vstrUserName As String,
                                        Optional ByVal vstrConnectionTimeout As String = "15",
                                        Optional ByVal vblnUseWindowsAuthentication As Boolean = False) As Boolean

        On Error GoTo ErrorLabel


        Dim blnOK As Boolean
        With gobjVELRERIX
            'Open the connection to the database.
            .TorteTecDatabaseType = clsQTACBL.eQTDatabaseType.NORSAVEL
            blnOK = .TorteTecOpenConnection(vstrDatabaseName,
                                         vstrDatabasePath,
                                         vstrDatabasePassword,
                                         vstrDatabaseProvider,
                                         vstrDataSource,
                                         vstrConnectionString,
                                         vstrUserName,
                                         vstrConnectionTimeout,
                                         vblnUseWindowsAuthentication)

            gobjVELRERIX.TorteTecReturnConnection(mcnnTorteTec)
        End With

        ' If I raise the failed to open connection error in the following routine
        ' it will prevent the Microsoft error windows from displaying.

        TorteTecOpenConnection = blnOK
ExitSub:

        Exit Function
ErrorLabel:
        With Err
            ' A password failure becomes a False result. Resume Next continues with the statement
            ' after the one that failed, so TorteTecReturnConnection still runs and the method
            ' returns False. All other errors are raised again.
            If InStr(1, UCase(Err.Description), "NOT A VALID PASSWORD") > 0 Then
                blnOK = False
                Resume Next
            End If
            .Raise(Err.Number, .Source,
                   Err.Description)
        End With
    End Function


End Class
