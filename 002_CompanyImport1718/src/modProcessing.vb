Imports VELRERIX
Imports CompanyImport1718.modDeclarations
Imports DORVAVO
Imports BELDAVO
Imports BRASAVEL

Partial Module modProcessing

  '****************************************************************************
  'Module Constants
  '****************************************************************************
  Private Const mstr_MODULE_NAME As String = "modProcessing"

  '****************************************************************************
  'Module Variables
  '****************************************************************************

  Private mblnCompanyAdditionDeductionsExist As Boolean
  Private mblnCompanyPensionsExist As Boolean
  Private mstrCompanyName As String

  Private mblnBFFileWarning As Boolean
  Private mblnAEOFileWarning As Boolean

  Private mcolCompanys As clsCompanys
  Private mcolCompanyMonths As clsCompanyMonths
  Private mcolCompanyWeeks As clsCompanyWeeks
  Private mcolCompanyTwoWeeks As clsCompanyTwoWeeks
  Private mcolCompanyFourWeeks As clsCompanyFourWeeks

  '****************************************************************************
  'Comments : Clear the company record and reset its weekly and monthly
  '           pay and period end dates
  '****************************************************************************
  Public Function ClearCompanyData(ByRef rudtCO As QGOLDCO) As Boolean

    On Error GoTo ErrLabel

    rudtCO.CoName = CType("", Char())
    rudtCO.Address1 = CType("", Char())
    rudtCO.Address2 = CType("", Char())
    rudtCO.Address3 = CType("", Char())
    rudtCO.Address4 = CType("", Char())
    rudtCO.PostCode = CType("", Char())
    rudtCO.TaxDistrict = CType("", Char())
    rudtCO.TaxRef = CType("", Char())
    rudtCO.TaxDistName = CType("", Char())
    rudtCO.BankCode = CType("", Char())
    rudtCO.BankName = CType("", Char())
    rudtCO.BankBranch = CType("", Char())
    rudtCO.BankAcNo = CType("", Char())
    rudtCO.AutoPayRef = CType("", Char())
    rudtCO.AutoPayAcNo = CType("", Char())
    rudtCO.ECON = CType("", Char())
    rudtCO.SCONCOMP = CType("", Char())
    rudtCO.SCONCOSR = CType("", Char())
    rudtCO.SERelief = False

    rudtCO.EOYPermit = CType("", Char())

    rudtCO.Rounding = 0
    rudtCO.Locked = 0

    rudtCO.WPayDate(1) = DateSerial(2017, 4, 6).ToOADate
    rudtCO.WPerEnd(1) = DateSerial(2017, 3, 31).ToOADate
    For lngWeekNo = 2 To 53
      rudtCO.WPayDate(lngWeekNo) = rudtCO.WPayDate(lngWeekNo - 1) + 7
      rudtCO.WPerEnd(lngWeekNo) = rudtCO.WPerEnd(lngWeekNo - 1) + 7
    Next lngWeekNo

    Dim vdtmEnd As Date
    Dim vdtmStart As Date
    Dim vdtmPayDate As Date

    For lngMonthNo = 1 To 12
      CalcDatesForMonth(2017, lngMonthNo, vdtmStart, vdtmEnd, vdtmPayDate)
      rudtCO.MPerEnd(lngMonthNo) = vdtmEnd.ToOADate
      rudtCO.MPayDate(lngMonthNo) = vdtmEnd.ToOADate
    Next lngMonthNo

    ClearCompanyData = True
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.ClearCompanyData"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  
  Public Function CalcDatesForMonth(vlngTaxYear1 As Integer, vlngTaxMonthNumber As Integer, ByRef rdtmPeriodStart As Date, ByRef rdtmPeriodEnd As Date, ByRef rdtmPayDate As Date) As Boolean

    'Actual Month Parameter
    'Actual Months from Year Start
    '1                        4
    '2                        5
    '3                        6
    '4                        7
    '5                        8
    '6                        9
    '7                        10
    '8                        11
    '9                        12
    '10                       1
    '11                       2
    '12                       3

    ' vlngTaxYear1 = First year of Tax Year, eg: 2001 for 2001-2002
    ' vlngTaxMonth = Monthly Number: Jan = 10, Oct = 7, etc.
    Dim vintAMFYS As Integer ' Nearest Month From Year Start
    Dim lngTaxYear2 As Integer

    On Error GoTo ErrLabel

    lngTaxYear2 = vlngTaxYear1 + 1

    vintAMFYS = vlngTaxMonthNumber + 3

    If vintAMFYS > 12 Then
      vintAMFYS -= 12
    End If

    Select Case vintAMFYS
    Case 2 ' Feb - 28 or 29 days
      rdtmPeriodStart = DateSerial(lngTaxYear2, 2, 1)
      rdtmPeriodEnd = DateSerial(lngTaxYear2, 2, Date.DaysInMonth(lngTaxYear2, 2))
    Case 4, 6, 9, 11 ' 30 days months
      rdtmPeriodStart = DateSerial(vlngTaxYear1, vintAMFYS, 1)
      rdtmPeriodEnd = DateSerial(vlngTaxYear1, vintAMFYS, 30)
    Case 1, 3
      rdtmPeriodStart = DateSerial(lngTaxYear2, vintAMFYS, 1)
      rdtmPeriodEnd = DateSerial(lngTaxYear2, vintAMFYS, 31)
    Case Else ' 31 days months
      rdtmPeriodStart = DateSerial(vlngTaxYear1, vintAMFYS, 1)
      rdtmPeriodEnd = DateSerial(vlngTaxYear1, vintAMFYS, 31)
    End Select

    'Pay Date is last day of period.
    rdtmPayDate = rdtmPeriodEnd

    CalcDatesForMonth = True

    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.CalcDatesForMonth"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  
  Public Function CalcDatesForWeek(vlngYear1 As Integer, vlngTaxWeekNumber As Integer, ByRef rdtmTaxWeekStart As Date, ByRef rdtmTaxWeekEnd As Date, ByRef rdtmTaxWeekPayDate As Date) As Boolean

    ' vlngYear1         - First year of Tax Year (2001 for 2001-2002)
    ' vlngTaxWeekNumber - Tax Week Number
    Dim vdtmYearStart As Date ' Tax Year Start Date
    Dim vdtmYearEnd As Date ' Tax Year End Date
    Dim vdtmFirstPayDate As Date ' First Pay Date for current Tax Year
    Dim vintAddDays As Integer ' No. of days to add to Start, End and Pay dates for current week

    On Error GoTo ErrLabel

    ' Find Start and End Date for the tax year, then first weekly pay date
    vdtmYearStart = DateSerial(vlngYear1, 4, 6)
    vdtmYearEnd = DateSerial(vlngYear1, 4, 12)
    Select Case Weekday(vdtmYearStart) - 1
    Case 1 ' Monday
      vdtmFirstPayDate = Date.FromOADate(vdtmYearStart.ToOADate + 4)
    Case 2 ' Tuesday
      vdtmFirstPayDate = Date.FromOADate(vdtmYearStart.ToOADate + 3)
    Case 3 ' Wednesday
      vdtmFirstPayDate = Date.FromOADate(vdtmYearStart.ToOADate + 2)
    Case 4 ' Thursday
      vdtmFirstPayDate = Date.FromOADate(vdtmYearStart.ToOADate + 1)
    Case 5 ' Friday
      vdtmFirstPayDate = vdtmYearStart
    Case 6 ' Saturday
      vdtmFirstPayDate = Date.FromOADate(vdtmYearStart.ToOADate + 6)
    Case 0 ' Sunday
      vdtmFirstPayDate = Date.FromOADate(vdtmYearStart.ToOADate + 5)
    End Select

    ' Find days to add to first dates to get current week dates
    vintAddDays = 7 * (vlngTaxWeekNumber - 1)
    rdtmTaxWeekStart = Date.FromOADate(vdtmYearStart.ToOADate + vintAddDays)
    rdtmTaxWeekEnd = Date.FromOADate(vdtmYearEnd.ToOADate + vintAddDays)
    rdtmTaxWeekPayDate = Date.FromOADate(vdtmFirstPayDate.ToOADate + vintAddDays)

    CalcDatesForWeek = True

    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.CalcDatesForWeek"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  
  Public Function DecryptTorteTec2001Password(vstrPassword As String) As String

    Dim vintLoop As Integer
    Dim vintAsc As Integer
    Dim vstrNewPassword As String = ""

    On Error GoTo ErrLabel

    For vintLoop = 1 To Len(vstrPassword)
      If Mid(vstrPassword, vintLoop, 1) = "?" Then
        vstrNewPassword = vstrNewPassword & " "
      Else
        For vintAsc = 1 To 36 'The desired range
          If Mid(vstrPassword, vintLoop, 1) = Mid("GjdyTimAQW:b-5YRJ#.fhUv9eSKl+@FZtPaC", vintAsc, 1) Then
            If vintAsc > 26 Then 'Numbers are between 27 & 36!
              vintAsc = vintAsc - 26 + 47
            Else
              vintAsc = vintAsc + 64
            End If
            vstrNewPassword = vstrNewPassword & Chr(vintAsc)
            Exit For
          End If
        Next vintAsc
      End If
    Next vintLoop

    DecryptTorteTec2001Password = vstrNewPassword

    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.DecryptTorteTec2001Password"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  
  Public Function ConvertLongToDate(vlngTorteTec2001Date As Integer) As Date

    On Error GoTo ErrLabel

    If vlngTorteTec2001Date > 0 Then
      ConvertLongToDate = DateTime.FromOADate(vlngTorteTec2001Date)
    Else
      ConvertLongToDate = New DateTime(1800, 1, 1)
    End If

    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.ConvertLongToDate"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function


End Module
