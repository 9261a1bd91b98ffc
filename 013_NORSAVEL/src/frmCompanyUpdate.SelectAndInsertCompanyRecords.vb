Imports System.IO
Imports System.Linq
Imports System.Xml.Linq
Imports Microsoft.Office.Interop
Imports ADODB
Imports VELRERIX

Partial Friend Class frmCompanyUpdate
    Inherits System.Windows.Forms.Form

#Region "Export Data"

#Region "Miscellaneous functions"

    '    General routine to return the path of the export data files folder.
    '   @(#) Returns
    '   @(#) True/False
    Private Function ReturnExportFilePath(ByRef rstrFilePath As String) As Boolean

        ' *** ROUTINE-SPECIFIC ERROR HANDLER
        On Error GoTo ErrLabel

        Dim lblnOK As Boolean

        lblnOK = True
        ' The folder sits under the executable's own folder, not the working directory. It ends in
        ' a backslash so a file name can be appended directly.
        rstrFilePath = My.Application.Info.DirectoryPath & "\Datafiles\"
        ReturnExportFilePath = lblnOK



        Exit Function

ErrLabel:
        With Err
            ' Errors raised under the name NORSAVEL are relabelled with this routine's name, while
            ' errors from other sources keep theirs. The error is then re-raised, so the caller
            ' sees the failure instead of a False return.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompanyUpdate.ReturnExportFilePath"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function

    End Function
#End Region

#Region "Referential Integrity - Multi-entity dependencies"

    ''' <summary>
    ''' Loads every tax district, unsorted, into rcolTaxDistricts and returns the selection result.
    ''' </summary>
    Public Function SelectTaxDistrictRecords(ByRef rcolTaxDistricts As clsTaxDistricts) As Boolean
        ' DESCRIPTION:
        ' Select All lookup Tax Districts from the DB via TorteTecSelectEntities, ensuring a collection object has been instantiated prior to the call.
        ' The target collection object is passed ByRef, and must be ready instantiated and ready to receive the data. 

        ' MODIFICATION HISTORY:
        ' Date          Reason
        ' 13/06/04      20040525 - To ensure table entities are exported in correct sequence, Tax Districts required to be exported ahead of post/areas/tax offices, & before companies & employees
        ' 20040708      Initial Version, based on strProcName = frmCompanyUpdate.SelectTaxDistrictRecords(Pre-version 9 version)

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel


        ' ** ROUTINE SPECIFIC VARIABLES:

        ' *** INITIALISE VARIABLES ***

        ' Instantiate target collection object if passed as Nothing:
        If rcolTaxDistricts Is Nothing Then
            ' The collection is created when Nothing, so the caller may pass either an empty
            ' collection or Nothing.
            rcolTaxDistricts = New clsTaxDistricts
        End If

        SelectTaxDistrictRecords = gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.All, rcolTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.Unsorted)

        Exit Function

ErrLabel:
        With Err
            ' Same relabelling as elsewhere, but the comparison is against the application title
            ' rather than a fixed name.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.SelectTaxDistrictRecords"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function
    End Function


    ''' <summary>
    ''' Returns the key of the tax district whose code matches vstrTaxDistrict. When none matches,
    ''' the district is added with vstrTaxDistrictName as its description. vcolTaxDistricts must not
    ''' be Nothing.
    ''' </summary>
    Public Function IdentifyTaxDistrictRecord(ByVal vstrTaxDistrict As String, _
            ByVal vcolTaxDistricts As clsTaxDistricts, _
            ByRef rlngFKTaxDistrict As Integer, _
            ByVal vstrTaxDistrictName As String _
            ) As Boolean
        ' DESCRIPTION:
        ' Identify Tax District Database key for the specified (char) Tax District. If the (char)Tax District has not yet been added to the system, add it now.
        ' All Identifier params are passed ByVal, ; the Return in ByRef

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel

        Dim lngPKTaxDistrict As Integer
        Dim lblnOK As Boolean
        Dim lobjTaxDistrict As clsTaxDistrict
        Dim lintCount As Integer
        Dim llngPK As Long
        Dim llngFK As Long

        lblnOK = False
        ' rlngFKTaxDistrict is reset first, so a key the caller passed in is never returned as a
        ' match.
        rlngFKTaxDistrict = -1

        ' Attempt to locate the current Tax District within supplied collection:
        For lintCount = 1 To vcolTaxDistricts.Count
            With vcolTaxDistricts.Item(lintCount)
                ' Matching ignores case, and the first matching district wins.
                If UCase(.TaxDistrict) = UCase(vstrTaxDistrict) Then
                    rlngFKTaxDistrict = .PKTaxDistrict
                    lblnOK = True
                    Exit For
                End If
            End With
        Next lintCount

        ' -1 means no match was found. With an empty collection the district is always inserted.
        If rlngFKTaxDistrict = -1 Then


            ' This tax district does not yet exist in the repositry:
            lobjTaxDistrict = New clsTaxDistrict

            ' Add tax district:
            With lobjTaxDistrict
                .TaxDistrict = vstrTaxDistrict
                .Description = vstrTaxDistrictName
            End With

            ' The insert writes the new key into rlngFKTaxDistrict. The new record is not added to
            ' vcolTaxDistricts, so a later lookup against the same collection will not find it.
            lblnOK = gobjVELRERIX.TorteTecInsertEntity("TaxDistrict", lobjTaxDistrict, rlngFKTaxDistrict)
        End If

        IdentifyTaxDistrictRecord = lblnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.IdentifyTaxDistrictRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function

    End Function

    ''' <summary>
    ''' Inserts robjContact with title key vlngPKLUTitle and returns the insert result.
    ''' </summary>
    Public Function InsertContactRecord(ByRef robjContact As clsContact, ByVal vlngPKLUTitle As Integer) As Boolean
        ' DESCRIPTION:
        ' Take a Contact object with data, set any defaults. Call InsertEntity to add to the DB

        ' MODIFICATION HISTORY:
        ' Date          Reason
        ' 13/06/04      20040525 - To ensure table entities are exported in correct sequence, Companies must come before Contacts/Uscos, & before employees
        ' 20040708      Initial Version, based on strProcName = frmCompanyUpdate.InsertContactRecord(Pre-version 9 version)

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel

        Dim lblnOK As Boolean
        Dim lngPKContact As Integer

        ' Add a default title value
        robjContact.FKLUTitle = vlngPKLUTitle

        ' Insert contact:
        robjContact.EmailType = "1"
        ' The contact types are always set to "1" here, replacing any values the caller set.
        robjContact.FaxType = "1"
        robjContact.TelephoneType = "1"

        lblnOK = gobjVELRERIX.TorteTecInsertEntity("Contact", robjContact, lngPKContact)

        ' Pass back the newly-assigned PK:
        If lblnOK Then
            ' On failure robjContact.PKContact keeps its previous value.
            robjContact.PKContact = lngPKContact
        End If

        InsertContactRecord = lblnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.InsertContactRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function

    End Function

    Public Function InsertUserCompanyRecord(ByRef robjUserCompany As clsUserCompany) As Boolean
        ' DESCRIPTION:
        ' Take a UserCompany object with data. Call InsertEntity to add to the DB

        ' MODIFICATION HISTORY:
        ' Date          Reason
        ' 13/06/04      20040525 - To ensure table entities are exported in correct sequence, Companies must come before Contacts/Uscos, & before employees
        ' 20040708      Initial Version, based on strProcName = frmCompanyUpdate.InsertContactRecord(Pre-version 9 version)

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel

        Dim lngPKUserCompany As Long

        InsertUserCompanyRecord = gobjVELRERIX.TorteTecInsertEntity("UserCompany", robjUserCompany, lngPKUserCompany)

        ' PKUserCompany is overwritten with whatever key the insert returned, even when the insert
        ' reports failure.
        robjUserCompany.PKUserCompany = lngPKUserCompany
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.InsertUserCompanyRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function

    End Function


    ''' <summary>
    ''' Fills robjUserCompany for vlngPKUser and vlngPKCompany with all employee and company rights,
    ''' creating it when Nothing. Returns True unless an error is raised.
    ''' </summary>
    Public Function SelectSourceUserRecord(ByVal vlngCompanyNumber As Integer, _
            ByVal vlngPKCompany As Integer, _
            ByVal vlngUserNumber As Integer, _
            ByVal vlngPKUser As Integer, _
            ByRef robjUserCompany As clsUserCompany _
            ) As Boolean
        ' DESCRIPTION:
        ' 
        ' Populate the userCompany object with the source fkUser and FKCompany values, granting full employee & company rights.
        ' This function is expected to always succeed, unless there's a serious data integrity problem.

        ' MODIFICATION HISTORY:
        ' Date          Reason
        ' 2004°°°°      Initial Version, based on strProcName = frmCompanyUpdate.SelectSourceUserRecord(qtac_access Version)

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel


        ' ** ROUTINE SPECIFIC VARIABLES:

        ' *** INITIALISE VARIABLES ***


        ' Instantiate target collection object if passed as Nothing:
        If robjUserCompany Is Nothing Then
            robjUserCompany = New clsUserCompany
        End If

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
                .Source = "frmCompanyUpdate.SelectSourceUserRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function

    End Function


    ''' <summary>
    ''' Makes sure each SVR user has a UserCompany record with full rights for vlngPKCompany.
    ''' Returns True once all users are processed, and False when an insert fails.
    ''' </summary>
    Private Function AddUserCompanyForSVR(ByVal vlngPKCompany As Integer) As Boolean
        ' DESCRIPTION:
        ' This routine has been introduced to satisfy the circular-dependency issue with USER & USERCOMPANY that required SVR for 
        ' Import V8 & Export V9 - 10/09/04. This is needed to maintain basic referential integrity.
        ' For the current company PK just created, check that an SVR UserCompany record has been created
        ' for the SVR user record that now exists.

        ' MODIFICATION HISTORY:
        ' Date          Reason
        ' 09/09/04      Initial Version

        Dim lblnOK As Boolean
        Dim lintCount As Integer
        Dim lintPKUser As Integer
        Dim larrSVRUserCompanys As clsUserCompanys
        Dim lobjSVRUser As clsUser
        Dim lobjUsers As clsUsers
        Dim lobjUsercompany As clsUserCompany
        Dim lstrFilter As String
        Dim lobjNewUserCompany As clsUserCompany

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel

        ' Obtain all supervisor users:
        lobjUsers = New clsUsers
        lblnOK = gobjVELRERIX.TorteTecSelectEntities("User", clsQTACBL.TorteTecFieldSelectionEnum.All, lobjUsers, Nothing, clsQTACBL.TorteTecSortOrderEnum.Unsorted)
        For Each lobjSVRUser In lobjUsers.CollectionObj
            ' The user name match is exact and case-sensitive. Every user named SVR is processed
            ' in turn.
            If lobjSVRUser.UserName = "SVR" Then
                ' Obtain current user_company record for supervisor user and current company:
                lintPKUser = lobjSVRUser.PKUser
                larrSVRUserCompanys = New clsUserCompanys
                ' This fetches every UserCompany record for the company, so the loop below still
                ' has to match the SVR user's key.
                lblnOK = gobjVELRERIX.TorteTecSelectEntityByFK("UserCompany", "Company", vlngPKCompany, larrSVRUserCompanys, "")
                ' Ensure no UserCompany object already exists for SVR user & the current company:
                For Each lobjUsercompany In larrSVRUserCompanys.CollectionObj
                    ' This user already has a row, so move on to any later users named SVR.
                    If lobjUsercompany.FKUser = lintPKUser And lobjUsercompany.FKCompany = vlngPKCompany Then
                        GoTo NextSVRUser
                    End If
                Next
                ' If pre-existing SVR & company user_company record not detected, add SVR User-Company record:
                lobjNewUserCompany = New clsUserCompany
                With lobjNewUserCompany
                    .CompanyEdit = True
                    .CompanyView = True
                    .EmployeeBackProcess = True
                    .EmployeeDelete = True
                    .EmployeeEdit = True
                    .EmployeeView = True
                    .FKUser = lintPKUser
                    .FKCompany = vlngPKCompany
                End With
                ' The new record grants the same full rights that SelectSourceUserRecord sets.
                If Not InsertUserCompanyRecord(lobjNewUserCompany) Then
                    Exit Function
                End If
            End If
NextSVRUser:
        Next

        Return True

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.AddUserCompanyForSVR"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Return False

    End Function

    ''' <summary>
    ''' Works out the start, end and pay date of a tax month. Each period runs from the 1st to the
    ''' last day of its calendar month, and the pay date equals the end date. Returns True unless an
    ''' error is raised.
    ''' </summary>
    Public Function CalcDatesForMonth(ByVal vlngTaxYear1 As Integer, _
            ByVal vlngTaxMonthNumber As Integer, _
            ByRef rdtmPeriodStart As Date, _
            ByRef rdtmPeriodEnd As Date, _
            ByRef rdtmPayDate As Date) As Boolean
        ' DESCRIPTION:
        ' Given information on the Tax Year & Tax Month Number, calculate the Start & End Dates of that Tax Month.
        ' The date parameters are passed ByRef, & must be instantiated prior to calling this routine.

        ' MODIFICATION HISTORY:
        ' Date           Reason
        ' 20020321       FOR EMPLOYEE DATA EXPORT V9:
        '   The EmployeeCalcMonths table (pvt) now replaced by 2 tables, EmployeeCalcTwoWeeks (pub) & EmployeeCalcFourWeeks (pub).
        '   Rather than export a value for the DtmPeriodStart & DtmPeriodEnd date fields for these 2 tables, allow frmCompanyImport 
        '   to derive these from the (mandatory) fkPeriod field, & the two fields in v8.x CompanyPeriod:
        '       DtmStart = 2nd day of current tax month(TaxMonthNumber).
        '       DtmEnd = 1st day of next tax month(TaxMonthNumber +1).
        ' 20040708       Initial version, based on frmCoImport.CalcDatesForMonth+recent frmCompanyUpdate.CalcDatesForWeek

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel


        ' ** ROUTINE SPECIFIC VARIABLES:
        Dim llngYear As Integer
        Dim llngMonth As Integer
        Dim ldtmPayDate As Date

        ' *** INITIALISE VARIABLES ***
        llngYear = vlngTaxYear1 + 1

        ' Tax Month 1 is April:
        llngMonth = vlngTaxMonthNumber + 3
        ' Tax month 1 maps to calendar month 4 (April) and tax month 9 maps to 12 (December). Tax
        ' months 10 to 12 wrap to January to March. Only one wrap of 12 is applied, so tax month
        ' numbers are expected in the range 1 to 12.
        If llngMonth > 12 Then llngMonth = llngMonth - 12

        ' January to March fall in the calendar year after vlngTaxYear1 and use llngYear. April to
        ' December use vlngTaxYear1 itself. For tax year Y, tax month 11 gives 1 February to
        ' the last day of February of Y + 1.
        Select Case llngMonth
            Case 4, 6, 9, 11
                ' Months of April, June, September & November:
                rdtmPeriodStart = DateSerial(vlngTaxYear1, llngMonth, 1)
                rdtmPeriodEnd = DateSerial(vlngTaxYear1, llngMonth, 30)
            ' February ends on the 28th, or on the 29th in a leap year.
            Case 2
                ' February. Pays go out on last possible pay date, so can be last date of month:
                rdtmPeriodStart = DateSerial(llngYear, 2, 1)
                rdtmPeriodEnd = DateSerial(llngYear, 2, Date.DaysInMonth(llngYear, 2))
            Case 1, 3    ' January & March:
                rdtmPeriodStart = DateSerial(llngYear, llngMonth, 1)
                rdtmPeriodEnd = DateSerial(llngYear, llngMonth, 31)
            Case Else   ' May, July, August, October & December:
                rdtmPeriodStart = DateSerial(vlngTaxYear1, llngMonth, 1)
                rdtmPeriodEnd = DateSerial(vlngTaxYear1, llngMonth, 31)
        End Select

        ' Pay date = PeriodEnd date.

        rdtmPayDate = rdtmPeriodEnd

        CalcDatesForMonth = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.CalcDatesForMonth"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function

    End Function


    ''' <summary>
    ''' Works out the start, end and Friday pay date of a 1-based tax week in the tax year starting
    ''' 6 April of vlngYear1. Returns True unless an error is raised.
    ''' </summary>
    Public Function CalcDatesForWeek(ByVal vlngYear1 As Integer, _
            ByVal vlngTaxWeekNumber As Integer, _
            ByRef rdtmTaxWeekStart As Date, _
            ByRef rdtmTaxWeekEnd As Date, _
            ByRef rdtmTaxWeekPayDate As Date) As Boolean
        ' DESCRIPTION:
        ' Given information on the Tax Year & Tax Week Number, calculate the Start & End Dates of that Tax Week.
        ' The date params are passed ByRef, & must be instantiated prior to being passed in.

        ' MODIFICATION HISTORY:
        ' Date          Reason
        ' 20040706      Initial version of code derived from code taken from ctlEmployeeMaint.SetEmployeeCalendarDates(V204)
        '   Added control structure to calculate rtdmTaxWeekPayDate.

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel

        ' Firstly, set up the start & end dates for the selected week in the selected year.


        Dim ldtmDateWS As Date
        Dim ldtmDateWE As Date
        Dim ldtmDateMon As Date
        Dim lintDiffDays As Integer

        ldtmDateWS = DateSerial(vlngYear1, 4, 6)
        ldtmDateWE = DateSerial(vlngYear1, 4, 12)

        ' Weekday with Sunday as day one, less 1, gives 0 for Sunday up to 6 for Saturday. Each
        ' case adds the days needed to reach the first Friday on or after 6 April: a Monday adds
        ' 4, a Saturday adds 6 and a Friday adds none.
        Select Case Weekday(ldtmDateWS, FirstDayOfWeek.Sunday) - 1
            Case 1  ' Mon(Monday)
                ldtmDateMon = DateTime.FromOADate(ldtmDateWS.ToOADate + 4)    'Calculate the date for the first Friday
            Case 2  ' Tue(Tuesday)
                ldtmDateMon = DateTime.FromOADate(ldtmDateWS.ToOADate + 3)
            Case 3
                ldtmDateMon = DateTime.FromOADate(ldtmDateWS.ToOADate + 2)
            Case 4
                ldtmDateMon = DateTime.FromOADate(ldtmDateWS.ToOADate + 1)
            Case 5  ' Fri(Friday)
                ldtmDateMon = ldtmDateWS
            Case 6
                ldtmDateMon = DateTime.FromOADate(ldtmDateWS.ToOADate + 6)
            Case 0
                ldtmDateMon = DateTime.FromOADate(ldtmDateWS.ToOADate + 5)
        End Select

        ' Calc date difference between passed-in week no, & week #1, & hence calc week start dates for the current week
        ' 7 days in a week, less 1 as e.g. why anticipate 7 days' gap between week 1 start & week 2 start, if (of course)
        ' week 1 start & week 2 start are 1 week or 7 days apart......
        lintDiffDays = 7 * (vlngTaxWeekNumber - 1)
        ' Week n starts 6 April plus 7 × (n − 1) days and ends 12 April plus the same offset. For
        ' week 3 the offset is 14 days, giving 20 April to 26 April. Week numbers are taken as
        ' 1-based and are not range-checked, so week 0 lands a week before 6 April.
        rdtmTaxWeekStart = DateTime.FromOADate(ldtmDateWS.ToOADate + lintDiffDays)
        rdtmTaxWeekEnd = DateTime.FromOADate(ldtmDateWE.ToOADate + lintDiffDays)
        ' Calculate Pay Day FOR TARGET YEAR(taxWeek=1). Identify next Friday after 6th April.
        rdtmTaxWeekPayDate = DateTime.FromOADate(ldtmDateMon.ToOADate + lintDiffDays)


        ' The pay date moves by the same offset as the week, so it is always the Friday that falls
        ' inside the tax week.
        CalcDatesForWeek = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.CalcDatesForWeek"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function

    End Function

    ''' <summary>
    ''' Returns the PeriodWeek records linked to the LUTaxYear record for gobjGlobalData.TaxYear,
    ''' creating rcolPeriodWeeks when it is Nothing.
    ''' </summary>
    Public Function SelectTargetPeriodWeekRecordsForCurrentTaxYear(ByRef rcolPeriodWeeks As clsPeriodWeeks) As Boolean
        ' DESCRIPTION:
        ' Because (&) the company import need not (yet) be run from importFileType V8 or greater, no PeriodWeek records are automatically imported from the
        ' Import Source Period records, it needs to be done from an existing PeriodWeek record in the Target DB.
        ' This routine selects the PeriodWeek records of the current Tax Year & returns them to the calling routine.

        ' MODIFICATION HISTORY:
        ' Date          Reason
        ' 20040706      Initial version, based on txnExportDB.SelectCountyRecord(v204) & txnImportDB.?

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel

        Dim lcolLUTaxYears As clsLUTaxYears
        Dim lintPKLUTaxYearTarget As Integer
        Dim lobjLUTaxYear As clsLUTaxYear

        ' *** INITIALISE VARIABLES ***
        lcolLUTaxYears = New clsLUTaxYears
        ' Besides filling the collection, this call overwrites gobjGlobalData.PKLUTaxYear with the
        ' first tax year's key.
        SelectTargetLUTaxYearRecords(lcolLUTaxYears)

        ' Identify key for LUTaxYear record corresponding to target year:
        For Each lobjLUTaxYear In lcolLUTaxYears.CollectionObj
            With lobjLUTaxYear
                If .TaxYear = gobjGlobalData.TaxYear Then
                    lintPKLUTaxYearTarget = .PKLUTaxYear
                    Exit For
                End If
            End With
        Next

        If rcolPeriodWeeks Is Nothing Then
            rcolPeriodWeeks = New clsPeriodWeeks
        End If

        ' When no tax year matches gobjGlobalData.TaxYear, the key stays 0 and the selection is
        ' made for foreign key 0.
        SelectTargetPeriodWeekRecordsForCurrentTaxYear = _
            gobjVELRERIX.TorteTecSelectEntityByFK("PeriodWeek", "LUTaxYear", lintPKLUTaxYearTarget, _
            rcolPeriodWeeks, "")

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.SelectTargetPeriodWeekRecordsForCurrentTaxYear"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function

    End Function

    Public Function InsertCompanyMonthRecord(ByRef robjCompanyMonth As clsCompanyMonth) As Boolean
        ' DESCRIPTION:
        ' Take a CompanyMonth object with data. Call InsertEntity to add to the DB

        ' MODIFICATION HISTORY:
        ' Date          Reason
        ' 20040708      Initial Version, based on strProcName = frmCoImport.??

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel

        Dim lblnOK As Boolean
        Dim llngPKCompany As Long = -1

        ' The key returned by the insert is discarded. This insert and the week, two-week and
        ' four-week inserts only report success.
        lblnOK = gobjVELRERIX.TorteTecInsertEntity("CompanyMonth", robjCompanyMonth, llngPKCompany)

        InsertCompanyMonthRecord = lblnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.InsertCompanyMonthRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function
    End Function


    Public Function InsertCompanyWeekRecord(ByRef robjCompanyWeek As clsCompanyWeek) As Boolean
        ' DESCRIPTION:
        ' Take a CompanyWeek object with data. Call InsertEntity to add to the DB

        ' MODIFICATION HISTORY:
        ' Date          Reason
        ' 20040708      Initial Version, based on strProcName = frmCoImport.??

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel

        Dim lblnOK As Boolean
        Dim llngPKCompany As Long = -1

        lblnOK = gobjVELRERIX.TorteTecInsertEntity("CompanyWeek", robjCompanyWeek, llngPKCompany)

        InsertCompanyWeekRecord = lblnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.InsertCompanyWeekRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function
    End Function

    Public Function InsertCompanyTwoWeekRecord(ByRef robjCompanyTwoWeek As clsCompanyTwoWeek) As Boolean
        ' DESCRIPTION:
        ' Take a CompanyTwoWeek object with data. Call InsertEntity to add to the DB

        ' MODIFICATION HISTORY:
        ' Date          Reason
        ' 20040708      Initial Version, based on strProcName = frmCoImport.??

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel

        Dim lblnOK As Boolean
        Dim llngPKCompany As Long = -1

        lblnOK = gobjVELRERIX.TorteTecInsertEntity("CompanyTwoWeek", robjCompanyTwoWeek, llngPKCompany)

        InsertCompanyTwoWeekRecord = lblnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.InsertCompanyTwoWeekRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function
    End Function

    Public Function InsertCompanyFourWeekRecord(ByRef robjCompanyFourWeek As clsCompanyFourWeek) As Boolean
        ' DESCRIPTION:
        ' Take a CompanyFourWeek object with data. Call InsertEntity to add to the DB

        ' MODIFICATION HISTORY:
        ' Date          Reason
        ' 20040708      Initial Version, based on strProcName = frmCoImport.??

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel

        Dim lblnOK As Boolean
        Dim llngPKCompany As Long = -1

        lblnOK = gobjVELRERIX.TorteTecInsertEntity("CompanyFourWeek", robjCompanyFourWeek, llngPKCompany)
        InsertCompanyFourWeekRecord = lblnOK

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.InsertCompanyFourWeekRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function

    End Function

    ''' <summary>
    ''' Loads all LUTaxYear lookup records, creating rcolLUTaxYears when it is Nothing, and records
    ''' the first record's key as the global tax year key.
    ''' </summary>
    Public Function SelectTargetLUTaxYearRecords(ByRef rcolLUTaxYears As clsLUTaxYears) As Boolean
        ' DESCRIPTION:
        ' Because (&) the company import need not (yet) be run from importFileType V8 or greater, no PeriodWeek records are automatically imported from the
        ' Import Source Period records, it needs to be done from an existing PeriodWeek record in the Target DB.
        ' This routine selects the pre-existing LUTaxYear records & records the key of the first one as the global Tax Year key.

        ' MODIFICATION HISTORY:
        ' Date          Reason
        ' 20040706      Initial version, based on txnImportDB.SelectCountyRecord(v204)

        ' *** ROUTINE-SPECIFIC ERROR HANDLER ***
        On Error GoTo ErrLabel

        ' Instantiate target collection object if passed as Nothing:
        If rcolLUTaxYears Is Nothing Then
            rcolLUTaxYears = New clsLUTaxYears
        End If

        ' No sub-routine called prior to call to this process in V8.x, so must select TaxYear records here:
        SelectTargetLUTaxYearRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTaxYear", clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUTaxYears, False, False)
        ' The global key is taken from the first record returned, whichever tax year it holds, and
        ' it is reset on every call.
        gobjGlobalData.PKLUTaxYear = rcolLUTaxYears.Item(1).PKLUTaxYear

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCompanyUpdate.SelectTargetLUTaxYearRecords"
            End If
            .Raise(.Number, .Source, .Description)
        End With

        Exit Function

    End Function

#End Region
#End Region

End Class
