Partial Public Class clsImportFromTempCompany

  'Add audit of change and note when it is to be done ..
  Private Function AddAudit(ByRef rcolAudits As clsAudits, _
                            vlngCompany As Integer, _
                            vstrChangeDescription As String, _
                            vstrNewValue As String) As Boolean

    'Add audit data
    On Error GoTo ErrLabel

    Dim dtmDate As Date
    Dim objAudit As clsAudit

    dtmDate = Today

    objAudit = rcolAudits.Add("")
    With objAudit
      ' The audit is tied to the company only, with FKEmployee set to -1.
      .FKEmployee = -1
      .FKCompany = vlngCompany
      ' DateChanged and TimeChanged read the clock separately. A call made just at midnight can
      ' therefore pair one day's date with the next day's time.
      .DateChanged = Today
      .TimeChanged = TimeOfDay
      .ChangeDescription = vstrChangeDescription
      .NewValue = vstrNewValue
    End With

    AddAudit = True
    Exit Function

ErrLabel:

    With Err
      If UCase(.Source) = "TALMEVIK1516" Then
        .Source = "clsImportFromTempCompany.AddAudit"
      End If
      .Raise(.Number, .Source, .Description)
    End With

  End Function


#Region "Selection"

  ''' <summary>
  ''' Selects tax district records for the company
  ''' </summary>
  ''' <param name="rcolTaxDistricts"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function SelectTaxDistrictRecords( _
    ByRef rcolTaxDistricts As clsTaxDistricts _
  ) As Boolean

    '<EhHeader>
    On Error GoTo SelectTaxDistrictRecords_Err
    '</EhHeader>


    'select all tax district records
    If rcolTaxDistricts Is Nothing Then
      ' An empty collection is made when Nothing is passed, so the caller always gets one back.
      rcolTaxDistricts = New clsTaxDistricts
    End If

    SelectTaxDistrictRecords = gobjRALTAVO.TorteTecSelectEntities("TaxDistrict", _
                                               clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, _
                                               rcolTaxDistricts, _
                                               Nothing, _
                                               clsQTACBL.TorteTecSortOrderEnum.qgAscending)

    '<EhFooter>
    Exit Function

SelectTaxDistrictRecords_Err:
    ' Errors raised inside this application are relabelled with this method's name. Errors from
    ' other components keep their own Source. In both cases the error is raised again, so this
    ' method never returns False because of an error.
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.SelectTaxDistrictRecords"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function

    '</EhFooter>

  End Function


#End Region


#Region "Identification"

  ''' <summary>
  ''' If necessary, adds a new tax district record to the company
  ''' </summary>
  ''' <param name="vstrTaxDistrict"></param>
  ''' <param name="vcolTaxDistricts"></param>
  ''' <param name="rlngFKTaxDistrict"></param>
  ''' <param name="vstrTaxDistrictName"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function IdentifyTaxDistrictRecord( _
    vstrTaxDistrict As String, _
    vcolTaxDistricts As clsTaxDistricts, _
    ByRef rlngFKTaxDistrict As Integer, _
    vstrTaxDistrictName As String _
  ) As Boolean

    '<EhHeader>
    On Error GoTo IdentifyTaxDistrictRecord_Err
    '</EhHeader>

    Dim lngTaxDistrictNumber As Integer
    Dim objTaxDistrict As clsTaxDistrict
    Dim objTempTaxDistrict As clsTaxDistrict

    'Return indication of whether this calling activity was itself successful 
    IdentifyTaxDistrictRecord = False

    ' -1 means not found yet. It must be reset here because the ByRef argument may arrive holding
    ' a key.
    rlngFKTaxDistrict = -1

    'First of all identify corresponding Tax District record
    For lngTaxDistrictNumber = 1 To vcolTaxDistricts.Count
      objTempTaxDistrict = vcolTaxDistricts(lngTaxDistrictNumber)
      With objTempTaxDistrict
        ' Matching ignores case, and the first match wins.
        If UCase(.TaxDistrict) = UCase(vstrTaxDistrict) Then
          rlngFKTaxDistrict = .PKTaxDistrict
          IdentifyTaxDistrictRecord = True
          Exit For
        End If
      End With

    Next lngTaxDistrictNumber

    'If corresponding Tax District record not already present, add it; Update Tax District variable 
    If rlngFKTaxDistrict = -1 Then
      objTaxDistrict = New clsTaxDistrict
      With objTaxDistrict
        .TaxDistrict = vstrTaxDistrict
        .Description = vstrTaxDistrictName
      End With
      ' The new record is not added to vcolTaxDistricts. A later call with the same code and the
      ' same collection will insert it again. The new key comes back through rlngFKTaxDistrict.
      IdentifyTaxDistrictRecord = gobjRALTAVO.TorteTecInsertEntity("TaxDistrict", objTaxDistrict, rlngFKTaxDistrict)
    End If

    '<EhFooter>
    Exit Function

IdentifyTaxDistrictRecord_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.IdentifyTaxDistrictRecord"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function
    '</EhFooter>

  End Function

#End Region

#Region "Insertion: Provision Processing - March 10 & 11 Tax Weeks Only"
  ''' <summary>
  ''' Inserts a new CompanyMonth record into TORTETEC database
  ''' PKCompanyMonth set by TorteTecInsert
  ''' </summary>
  ''' <param name="robjCompanyMonth"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function InsertCompanyMonthRecord( _
    ByRef robjCompanyMonth As clsCompanyMonth _
  ) As Boolean

    '<EhHeader>
    On Error GoTo InsertCompanyMonthRecord_Err
    '</EhHeader>

    InsertCompanyMonthRecord = gobjRALTAVO.TorteTecInsertEntity("CompanyMonth", robjCompanyMonth, -1)

    '<EhFooter>
    Exit Function

InsertCompanyMonthRecord_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.InsertCompanyMonthRecord"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function
    '</EhFooter>

  End Function

  ''' <summary>
  ''' Inserts a new CompanyWeek record into TORTETEC database
  ''' PKCompanyWeek set by TorteTecInsert
  ''' </summary>
  ''' <param name="robjCompanyWeek"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function InsertCompanyWeekRecord( _
    ByRef robjCompanyWeek As clsCompanyWeek _
  ) As Boolean

    '<EhHeader>
    On Error GoTo InsertCompanyWeekRecord_Err
    '</EhHeader>

    InsertCompanyWeekRecord = gobjRALTAVO.TorteTecInsertEntity("CompanyWeek", robjCompanyWeek, -1)

    '<EhFooter>
    Exit Function

InsertCompanyWeekRecord_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.InsertCompanyWeekRecord"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function
    '</EhFooter>

  End Function

  ''' <summary>
  ''' Inserts a new CompanyTwoWeek record into TORTETEC database
  ''' PKCompanyTwoWeek set by TorteTecInsert
  ''' </summary>
  ''' <param name="robjCompanyTwoWeek"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function InsertCompanyTwoWeekRecord( _
    ByRef robjCompanyTwoWeek As clsCompanyTwoWeek _
  ) As Boolean

    '<EhHeader>
    On Error GoTo InsertCompanyTwoWeekRecord_Err
    '</EhHeader>

    InsertCompanyTwoWeekRecord = gobjRALTAVO.TorteTecInsertEntity("CompanyTwoWeek", robjCompanyTwoWeek, -1)

    '<EhFooter>
    Exit Function

InsertCompanyTwoWeekRecord_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.InsertCompanyTwoWeekRecord"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function
    '</EhFooter>

  End Function

  ''' <summary>
  ''' Inserts a new CompanyFourWeek record into TORTETEC database
  ''' PKCompanyFourWeek set by TorteTecInsert
  ''' </summary>
  ''' <param name="robjCompanyFourWeek"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function InsertCompanyFourWeekRecord( _
    ByRef robjCompanyFourWeek As clsCompanyFourWeek _
  ) As Boolean

    '<EhHeader>
    On Error GoTo InsertCompanyFourWeekRecord_Err
    '</EhHeader>

    InsertCompanyFourWeekRecord = gobjRALTAVO.TorteTecInsertEntity("CompanyFourWeek", robjCompanyFourWeek, -1)

    '<EhFooter>
    Exit Function

InsertCompanyFourWeekRecord_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.InsertCompanyFourWeekRecord"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function
    '</EhFooter>

  End Function

#End Region

#Region "Selection: LUTaxYear records"

  ''' <summary>
  ''' Select LUTaxYear records (Target Database specific)
  ''' </summary>
  ''' <param name="rcolLUTaxYears"></param>
  ''' <returns></returns>
  ''' <remarks>Fault 13111</remarks>
  Public Function SelectTargetLUTaxYearRecords( _
    ByRef rcolLUTaxYears As clsLUTaxYears _
  ) As Boolean

    '<EhHeader>
    On Error GoTo SelectTargetLUTaxYearRecords_Err
    '</EhHeader>

    'select all lookup records (TaxYears)

    If rcolLUTaxYears Is Nothing Then
      rcolLUTaxYears = New clsLUTaxYears
    End If

    SelectTargetLUTaxYearRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUTaxYear", _
                                               clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, _
                                               rcolLUTaxYears, False, False)

    ' Index 1 is the first item of a 1-based collection. If the select returns no rows this raises
    ' an error, which is passed on to the caller. It also sets mlngPKLUTaxYear as a side effect.
    mlngPKLUTaxYear = rcolLUTaxYears(1).PKLUTaxYear

    '<EhFooter>
    Exit Function

SelectTargetLUTaxYearRecords_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.SelectTargetLUTaxYearRecords"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function
    '</EhFooter>

  End Function

  ''' <summary>
  '''  Inserts record into list of reportable pay anomalies
  ''' </summary>
  ''' <param name="vstrEmployee"></param>
  ''' <param name="vstrStaffNumber"></param>
  ''' <param name="vstrAnomalyDescription"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function InsertReportPayAnomalyRecord( _
    vstrEmployee As String, _
    vstrStaffNumber As String, _
    vstrAnomalyDescription As String, _
   vstrCompanyName As String, _
    vstrClientCode As String, _
    vstrCompanyExtended As String _
  ) As Boolean

    On Error GoTo InsertReportPayAnomalyRecord_Err

    ' Only the company name is defaulted when it is Nothing. vstrAnomalyDescription,
    ' vstrClientCode and vstrCompanyExtended must not be Nothing, or .Length raises an error.
    If vstrCompanyName Is Nothing Then
      vstrCompanyName = ""
    End If

    Dim objReportPayAnomaly As New clsReportPayAnomaly
    With objReportPayAnomaly
      .StaffNumber = vstrStaffNumber
      .Employee = vstrEmployee
      .Anomaly = vstrAnomalyDescription

      ' Text is cut to fixed lengths: 125 for the anomaly, 50 for the company name and client
      ' code, 250 for the extended name. A 130-character description keeps its first 125
      ' characters.
      If vstrAnomalyDescription.Length > 125 Then
        .Anomaly = vstrAnomalyDescription.Substring(0, 125)
      Else
        .Anomaly = vstrAnomalyDescription
      End If



      If vstrCompanyName.Length > 50 Then
        .CompanyName = vstrCompanyName.Substring(0, 50)
      Else
        .CompanyName = vstrCompanyName
      End If

      If vstrClientCode.Length > 50 Then
        .ClientCode = vstrClientCode.Substring(0, 50)
      Else
        .ClientCode = vstrClientCode
      End If

      If vstrCompanyExtended.Length > 250 Then
        .CompNameExtended = vstrCompanyExtended.Substring(0, 250)
      Else
        .CompNameExtended = vstrCompanyExtended
      End If

      ' mlngFKUser is written as it stands. It is not set anywhere in this class.
      .FKUser = mlngFKUser

    End With

    InsertReportPayAnomalyRecord = gobjRALTAVO.TorteTecInsertEntity("ReportPayAnomaly", objReportPayAnomaly, -1)
    objReportPayAnomaly = Nothing

    Exit Function

InsertReportPayAnomalyRecord_Err:
    With Err
      ' Only errors whose Source equals this literal are relabelled with the method name. All
      ' other errors are raised again with their Source unchanged.
      If UCase(.Source) = "TALMEVIK1516" Then
        .Source = "clsImportFromTempCompany.InsertReportPayAnomalyRecord"
      End If
      .Raise(.Number, .Source, .Description)
    End With

  End Function

#End Region

#Region "Insertion"
  ''' <summary>
  ''' Inserts a new Contact record into TORTETEC database
  ''' PKContact set by TorteTecInsert
  ''' </summary>
  ''' <param name="robjContact"></param>
  ''' <param name="vlngPKLUTitle"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function InsertContactRecord( _
    ByRef robjContact As clsContact, _
    vlngPKLUTitle As Integer _
  ) As Boolean

    '<EhHeader>
    On Error GoTo InsertContactRecord_Err
    '</EhHeader>

    Dim lngNewPKContact As Integer
    robjContact.FKLUTitle = vlngPKLUTitle

    ' The email, fax and telephone types are always set to "1", overwriting any value the caller
    ' set.
    robjContact.EmailType = "1"
    robjContact.FaxType = "1"
    robjContact.TelephoneType = "1"

    ' The key is copied to robjContact only when the insert reports success.
    InsertContactRecord = gobjRALTAVO.TorteTecInsertEntity("Contact", robjContact, lngNewPKContact)

    If InsertContactRecord Then
      robjContact.PKContact = lngNewPKContact
    End If
    '<EhFooter>
    Exit Function

InsertContactRecord_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.InsertContactRecord"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function
    '</EhFooter>

  End Function

  ''' <summary>
  ''' Inserts a new UserCompany record into TORTETEC database
  ''' PKUserCompany set by TorteTecInsert
  ''' </summary>
  ''' <param name="robjUserCompany"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function InsertUserCompanyRecord( _
    ByRef robjUserCompany As clsUserCompany _
  ) As Boolean

    '<EhHeader>
    On Error GoTo InsertUserCompanyRecord_Err
    '</EhHeader>

    Dim lngNewPKUserCompany As System.Int64

    InsertUserCompanyRecord = gobjRALTAVO.TorteTecInsertEntity("UserCompany", robjUserCompany, lngNewPKUserCompany)
    ' The key is copied even if the insert failed. It is read from an Int64 variable.
    robjUserCompany.PKUserCompany = lngNewPKUserCompany

    '<EhFooter>
    Exit Function

InsertUserCompanyRecord_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.InsertUserCompanyRecord"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function
    '</EhFooter>

  End Function

#End Region

#Region "Selection"

  ''' <summary>
  ''' if the passed User record has full access to the passed Comp in TORTETEC, return it
  ''' else return error
  ''' </summary>
  ''' <param name="vlngPKCompany"></param>
  ''' <param name="vlngUserNumber"></param>
  ''' <param name="vlngPKUser"></param>
  ''' <param name="robjUserCompany"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function SelectSourceUserRecord( _
      vlngCompanyNumber As Integer, _
        vlngPKCompany As Integer, _
        vlngUserNumber As Integer, _
        vlngPKUser As Integer, _
        ByRef robjUserCompany As clsUserCompany _
      ) As Boolean

    '<EhHeader>
    On Error GoTo SelectSourceUserRecord_Err
    '</EhHeader>

    'UserCompany should be new so no check for existing entity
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

    '<EhFooter>
    Exit Function

SelectSourceUserRecord_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.SelectSourceUserRecord"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function
    '</EhFooter>

  End Function

  Private Function AddUserCompanyForSVR(vlngPKCompany As Integer) As Boolean

    'Creates UserCompany record for SVR
    Const strSVR As String = "SVR"
    Dim lngPKUser As Integer
    Dim blnRecordFound As Boolean
    Dim objUsers As clsUsers
    Dim objUser As clsUser
    Dim objUserCompanys As clsUserCompanys
    Dim objUserCompany As clsUserCompany


    On Error GoTo AddUserCompanyForSVR_Err

    'Select all User records
    objUsers = New clsUsers
    blnRecordFound = gobjRALTAVO.TorteTecSelectEntities("User", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, _
       objUsers, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)

    ' Every user whose UserName equals "SVR" gets a full-rights UserCompany row for this company,
    ' unless one already exists. The results of both selects are not checked.
    For Each objUser In objUsers.CollectionObj
      'For each user whose name is SVR, we need PKUser,
      If objUser.UserName = strSVR Then
        'save user record PK in temporary variable
        lngPKUser = objUser.PKUser

        'Then select all UserCompany records of that Company
        objUserCompanys = New clsUserCompanys
        blnRecordFound = gobjRALTAVO.TorteTecSelectEntityByFK("UserCompany", "Company", vlngPKCompany, objUserCompanys, "")

        'For each user company we need FKUser, if the FKUser is the one we need for SVR break out of the for loop
        For Each objUserCompany In objUserCompanys.CollectionObj
          If objUserCompany.FKUser = lngPKUser And objUserCompany.FKCompany = vlngPKCompany Then
            ' This user already has a row, so move on to any later users named SVR.
            GoTo NextSVRUser
          End If
        Next objUserCompany

        'if we've managed not to break out, none of the UserCompanys is for this user so need to add a record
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
        ' A failed insert ends in Return False.
        If Not InsertUserCompanyRecord(objUserCompany) Then
          Return False
        End If
      End If

NextSVRUser:
    Next objUser
    'if you get this far.. exit successfully
    Return True

AddUserCompanyForSVR_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.AddUserCompanyForSVR"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

    Exit Function
  End Function
#End Region

#Region "CalcDates"

  ''' <summary>
  ''' Calculates PeriodStart & PeriodEnd & PayDate given taxyear & taxmonthnumber
  ''' </summary>
  ''' <param name="vlngTaxYear1"></param>
  ''' <param name="vlngTaxMonthNumber"></param>
  ''' <param name="rdtmPeriodStart"></param>
  ''' <param name="rdtmPeriodEnd"></param>
  ''' <param name="rdtmPayDate"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function CalcDatesForMonth( _
    vlngTaxYear1 As Integer, _
    vlngTaxMonthNumber As Integer, _
    ByRef rdtmPeriodStart As Date, _
    ByRef rdtmPeriodEnd As Date, _
    ByRef rdtmPayDate As Date _
  ) As Boolean

    '<EhHeader>
    On Error GoTo CalcDates_Err
    '</EhHeader>
    Dim intTaxYear2 As Integer
    Dim intMonthNumber As Integer

    'TaxMonths run 4... 3 where vlngTaxYear1 is the civil year at start of 4th period

    intTaxYear2 = vlngTaxYear1 + 1

    ' Tax month 1 is April and month 9 is December. Month 10 becomes 13 - 12 = 1, January of the
    ' following civil year. Only one wrap is done, so 13 maps to April of vlngTaxYear1 again.
    intMonthNumber = vlngTaxMonthNumber + 3

    If intMonthNumber > 12 Then
      intMonthNumber = intMonthNumber - 12
    End If

    ' January, February and March fall in intTaxYear2 and every other month falls in vlngTaxYear1.
    ' Day counts are fixed per month, except February, which ends on its last day (28 or 29).
    Select Case intMonthNumber
      Case 4, 6, 9, 11
        rdtmPeriodStart = DateSerial(vlngTaxYear1, intMonthNumber, 1)
        rdtmPeriodEnd = DateSerial(vlngTaxYear1, intMonthNumber, 30)
      Case 2
        rdtmPeriodStart = DateSerial(intTaxYear2, intMonthNumber, 1)
        rdtmPeriodEnd = DateSerial(intTaxYear2, intMonthNumber, Date.DaysInMonth(intTaxYear2, intMonthNumber))
      Case 1, 3
        rdtmPeriodStart = DateSerial(intTaxYear2, intMonthNumber, 1)
        rdtmPeriodEnd = DateSerial(intTaxYear2, intMonthNumber, 31)
      Case Else
        rdtmPeriodStart = DateSerial(vlngTaxYear1, intMonthNumber, 1)
        rdtmPeriodEnd = DateSerial(vlngTaxYear1, intMonthNumber, 31)
    End Select

    'Paydate = periodend in this instance
    rdtmPayDate = rdtmPeriodEnd

    ' Returning here keeps a successful call out of the error block below.
    Return True
    '<EhFooter>

CalcDates_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.CalcDatesForMonth"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function
    '</EhFooter>

  End Function

  ''' <summary>
  ''' Calculates PeriodStart & PeriodEnd & PayDate given taxyear & taxWeekNumber
  ''' </summary>
  ''' <param name="vlngYear1"></param>
  ''' <param name="vlngTaxWeekNumber"></param>
  ''' <param name="rdtmTaxWeekStart"></param>
  ''' <param name="rdtmTaxWeekEnd"></param>
  ''' <param name="rdtmTaxWeekPayDate"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function CalcDatesForWeek( _
    vlngYear1 As Integer, _
    vlngTaxWeekNumber As Integer, _
    ByRef rdtmTaxWeekStart As Date, _
    ByRef rdtmTaxWeekEnd As Date, _
    ByRef rdtmTaxWeekPayDate As Date _
  ) As Boolean

    '<EhHeader>
    On Error GoTo CalcDates_Err
    '</EhHeader>

    Dim dtm1stSaturday As Date
    Dim lngDateOffset As Integer

    Dim dtmSaturdayEnd As Date
    Dim dtmSaturdayPayDate As Date

    ' Week 1 always starts on 6 April of vlngYear1 and ends on 12 April, whatever weekday that is.
    ' The variable name does not make the date a Saturday.
    dtm1stSaturday = DateSerial(vlngYear1, 4, 6)
    dtmSaturdayEnd = DateSerial(vlngYear1, 4, 12)

    ' Weekday uses Sunday as day 1 by default. Each case moves 6 April on to the first Friday on
    ' or after it: Monday +4, Saturday +6, Sunday +5, and a Friday is used as it is.
    Select Case Weekday(dtm1stSaturday)
      Case vbMonday
        dtmSaturdayPayDate = DateTime.FromOADate(dtm1stSaturday.ToOADate + 4)
      Case vbTuesday
        dtmSaturdayPayDate = DateTime.FromOADate(dtm1stSaturday.ToOADate + 3)
      Case vbWednesday
        dtmSaturdayPayDate = DateTime.FromOADate(dtm1stSaturday.ToOADate + 2)
      Case vbThursday
        dtmSaturdayPayDate = DateTime.FromOADate(dtm1stSaturday.ToOADate + 1)
      Case vbFriday
        dtmSaturdayPayDate = dtm1stSaturday
      Case vbSaturday
        dtmSaturdayPayDate = DateTime.FromOADate(dtm1stSaturday.ToOADate + 6)
      Case vbSunday
        dtmSaturdayPayDate = DateTime.FromOADate(dtm1stSaturday.ToOADate + 5)
    End Select

    'Now Calc date offset by adding 7 to give 2nd,3rd,4th etc Saturday
    lngDateOffset = 7 * (vlngTaxWeekNumber - 1)

    ' Going through OLE Automation dates adds whole days to a Date. The three dates move together
    ' by the same offset.
    rdtmTaxWeekStart = DateTime.FromOADate(dtm1stSaturday.ToOADate + lngDateOffset)
    rdtmTaxWeekEnd = DateTime.FromOADate(dtmSaturdayEnd.ToOADate + lngDateOffset)
    rdtmTaxWeekPayDate = DateTime.FromOADate(dtmSaturdayPayDate.ToOADate + lngDateOffset)

    Return True
    '<EhFooter>

CalcDates_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.CalcDatesForWeek"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function
    '</EhFooter>

  End Function



#End Region

#Region "Identification"


  Public Function SelectTargetPeriodWeekRecordsForCurrentTaxYear(ByRef rcolPeriodWeeks As clsPeriodWeeks) As Boolean

    '<EhHeader>
    On Error GoTo SelectTargetPeriodWeekRecordsForCurrentTaxYear_Err
    '</EhHeader>
    Dim objLUTaxYears As clsLUTaxYears
    Dim objLUTaxYear As clsLUTaxYear
    Dim lngPKLUTaxYearCurrent As Integer


    'Get PKLUTaxYear before selecting period week records
    objLUTaxYears = New clsLUTaxYears
    ' The result of this call is ignored. If no TaxYear equals mstrCurrentTaxYears,
    ' lngPKLUTaxYearCurrent stays 0 and the PeriodWeek select runs with FK 0.
    SelectTargetLUTaxYearRecords(objLUTaxYears)
    For Each objLUTaxYear In objLUTaxYears.CollectionObj
      If objLUTaxYear.TaxYear = mstrCurrentTaxYears Then
        lngPKLUTaxYearCurrent = objLUTaxYear.PKLUTaxYear
        Exit For
      End If
    Next
    'Select only those for current Tax Year
    If rcolPeriodWeeks Is Nothing Then
      rcolPeriodWeeks = New clsPeriodWeeks
    End If

    SelectTargetPeriodWeekRecordsForCurrentTaxYear = gobjRALTAVO.TorteTecSelectEntityByFK("PeriodWeek", _
                                                                     "LUTaxYear", lngPKLUTaxYearCurrent, _
                                                                     rcolPeriodWeeks, "")

    '<EhFooter>
    Exit Function

SelectTargetPeriodWeekRecordsForCurrentTaxYear_Err:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsImportFromTempCompany.SelectTargetPeriodWeekRecordsForCurrentTaxYear"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    Exit Function
    '</EhFooter>

  End Function


#End Region


  Public Property NewCompanyCreated() As Boolean
    Get
      NewCompanyCreated = mblnNewCompanyCreated
    End Get
    Set(ByVal vblnNewCompanyCreated As Boolean)
      mblnNewCompanyCreated = vblnNewCompanyCreated
    End Set
  End Property

  'Re-Defined for TorteTec
  ''' <summary>
  ''' Opens TorteTec connection
  ''' </summary>
  ''' <param name="vstrDatabaseName"></param>
  ''' <param name="vstrDatabasePath"></param>
  ''' <param name="vstrDatabasePassword"></param>
  ''' <param name="vstrDatabaseProvider"></param>
  ''' <param name="vstrDataSource"></param>
  ''' <param name="vstrConnectionString"></param>
  ''' <param name="vstrUserName"></param>
  ''' <param name="vstrConnectionTimeout"></param>
  ''' <param name="vblnUseWindowsAuthentication" ></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  ''' <history>
  '''   Fault 9605
  ''' </history>
  Public Function TorteTecOpenConnection( _
    vstrDatabaseName As String, _
    vstrDatabasePath As String, _
    vstrDatabasePassword As String, _
    vstrDatabaseProvider As String, _
    vstrDataSource As String, _
    vstrConnectionString As String, _
    vstrUserName As String, _
    Optional vstrConnectionTimeout As String = "15", _
     Optional vblnUseWindowsAuthentication As Boolean = False) As Boolean

    '<EhHeader>
    On Error GoTo TorteTecOpenConnection_Err
    '</EhHeader>

    Dim blnConnectionOpened As Boolean

    With gobjRALTAVO
      ' The database type must be set before the open call below.
      .TorteTecDatabaseType = 1
      blnConnectionOpened = .TorteTecOpenConnection(vstrDatabaseName, _
                            vstrDatabasePath, _
                            vstrDatabasePassword, _
                            vstrDatabaseProvider, _
                            vstrDataSource, _
                            vstrConnectionString, _
                            vstrUserName, _
                            vstrConnectionTimeout, _
                            vblnUseWindowsAuthentication)
      'Fault 9605
      gobjRALTAVO.TorteTecReturnConnection(mcnnTorteTec)
    End With

    TorteTecOpenConnection = blnConnectionOpened

    '<EhFooter>
    Exit Function

TorteTecOpenConnection_Err:
    ' A password rejection is not raised. Resume Next continues with the statement after the
    ' failing open, so TorteTecReturnConnection still runs and the function returns False. Every
    ' other error is raised again with its Source unchanged.
    If InStr(1, UCase(Err.Description), "NOT A VALID PASSWORD") > 0 Then
      blnConnectionOpened = False
      'Fault 9605
      Resume Next
    End If

    With Err
      .Raise(.Number, .Source, .Description)
    End With
    Exit Function
    '</EhFooter>

  End Function


End Class
