' Resolves imported codes and names to primary keys for a target company, and runs a PAYE
' calculation on P45 gross pay. Customer and billing-rate codes are matched against collections
' the caller has already loaded. AE groups and payment sources are created when missing, and the
' caller's collection is reloaded so later lookups in the same run find the new rows. Postponement
' options are converted to zero-based indices per pay frequency. Most functions tag an unhandled
' error with a qualified source name when its source is still the application title, then re-raise
' it to the caller.
Imports VELRERIX

Partial Module modProcessing

  ''' <summary>
  ''' Does a linear search comparing the trimmed input with each CustomerCode, ignoring case, so "
  ''' ab01 " matches "AB01". On a match it returns True with that key. With no match it returns
  ''' False but still sets the key to the first customer's, so the caller always gets a usable
  ''' fallback. An empty collection with no match fails on Item(1), and that error is re-raised.
  ''' </summary>
  Public Function IdentifyCustomerRecord(vstrCustomer As String, vcolCustomers As clsCustomers, ByRef rlngPKCustomer As Integer) As Boolean

    Dim lintInd As Integer
    Dim lstrCustomerCode As String
    Dim lobjCustomer As clsCustomer

    On Error GoTo ErrLabel

    ' -1 marks "not found", which relies on no real customer key being -1.
    rlngPKCustomer = -1
    lstrCustomerCode = Trim(vstrCustomer)

    For lintInd = 1 To vcolCustomers.Count
      lobjCustomer = vcolCustomers.Item(lintInd)
      If LCase(lobjCustomer.CustomerCode) = LCase(lstrCustomerCode) Then
        rlngPKCustomer = lobjCustomer.PKCustomer
        IdentifyCustomerRecord = True
        Exit For
      End If
      lobjCustomer = Nothing
    Next lintInd

    ' Fallback to the first entry keeps the import going; the False return is what tells the
    ' caller the code was unknown.
    If rlngPKCustomer = -1 Then
      'Unidentified customer
      rlngPKCustomer = vcolCustomers.Item(1).PKCustomer
      IdentifyCustomerRecord = False
    End If

    Exit Function

ErrLabel:
    ' An error whose source is still the application title was raised inside this assembly, so it
    ' is relabelled with this function's name. Errors from other components keep their own source,
    ' and all errors are passed up unchanged otherwise.
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.IdentifyCustomerRecord"
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Function

  End Function

  ''' <summary>
  ''' Same search and fallback as IdentifyCustomerRecord, applied to RateCode. An unknown code
  ''' returns False with the first billing rate's key.
  ''' </summary>
  Public Function IdentifyBillingRateRecord(vstrBillingRate As String, vcolBillingRates As clsBillingRates, ByRef rlngPKBillingRate As Integer) As Boolean

    Dim lintInd As Integer
    Dim lstrRateCode As String
    Dim lobjBillingRate As clsBillingRate

    On Error GoTo ErrLabel

    rlngPKBillingRate = -1
    lstrRateCode = Trim(vstrBillingRate)

    For lintInd = 1 To vcolBillingRates.Count
      lobjBillingRate = vcolBillingRates.Item(lintInd)
      If LCase(lobjBillingRate.RateCode) = LCase(lstrRateCode) Then
        rlngPKBillingRate = lobjBillingRate.PKBillingRate
        IdentifyBillingRateRecord = True
        Exit For
      End If
      lobjBillingRate = Nothing
    Next lintInd

    If rlngPKBillingRate = -1 Then
      'Unidentified billing rate
      rlngPKBillingRate = vcolBillingRates.Item(1).PKBillingRate
      IdentifyBillingRateRecord = False
    End If

    Exit Function

    ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.IdentifyBillingRateRecord"
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Function

  End Function

  ''' <summary>
  ''' Fills a PAYE calculator with the tax year, tax code, frequency, gross pay and week or month
  ''' number, sets a pay date, then runs Tax. A nonzero PAYErr gives tax 0 and False; otherwise the
  ''' calculator's TaxTP comes back through rdblCalculatedTax and the function returns True. There
  ''' is no error handler here, so exceptions reach the caller directly.
  ''' </summary>
  Public Function P45Check(ByRef rdblCalculatedTax As Double, _
                           vblnUsePreBudgetTaxRates As Boolean, _
                           vstrTaxCode As String, _
                           vstrPayFreq As String, _
                           vdblP45GrossPay As Double, _
                           vlngPayWM As Long, _
                           vlngPKCompany As Long) As Boolean

    Dim lobjPAYE As BELDAVO.PAYEX
    Dim lintPayDate As Integer
    Dim lobjCompanyMonths As VELRERIX.clsCompanyMonths
    Dim lobjCompanyWeeks As VELRERIX.clsCompanyWeeks
    Dim ldatPayrollMonthEnd As Double
    Dim ldatTaxYearEnd As Double

    'Run the existing tax calculation

    'Default return value
    P45Check = True

    'Instantiate PAYE
    lobjPAYE = New BELDAVO.PAYEX
    With lobjPAYE
      'Set the PAYE properties
      'Test PIN - not actually used for calculation
      .PIN = "YOUR_PAYE_PIN"
      .TaxYear = Year(gcPayrollTaxYear)
      .TaxCode = vstrTaxCode
      .PayFreq = vstrPayFreq
      .BasicPay = vdblP45GrossPay
      .TaxWM = vlngPayWM

      ' With pre-budget rates the real pay date does not matter, so 1 is set only to satisfy the
      ' calculator's check for a missing date.
      If vblnUsePreBudgetTaxRates = True Then
        'Override pay date to prevent blank Pay Date validation error
        .PayDate = 1
      Else
        Select Case vstrPayFreq
          Case "Monthly"

            lobjCompanyMonths = New clsCompanyMonths
            If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(vlngPKCompany, lobjCompanyMonths) = True Then
              ' Calculate pay date from Company Months entity.
              ldatPayrollMonthEnd = lobjCompanyMonths.Item(lobjPAYE.TaxWM).PayDate.ToOADate
              ' The string is built with the culture's date separator, day first and then month,
              ' for 6 April of the payroll tax year.
              ldatTaxYearEnd = CDate("06" & DateSeparator() & "04" & DateSeparator() & Year(gcPayrollTaxYear)).ToOADate
              ' OLE Automation dates count days, so the difference plus one makes 6 April day 1.
              ' For a pay date of 30 April, 30 April minus 6 April is 24 days, plus 1 gives 25.
              lintPayDate = CInt(ldatPayrollMonthEnd - ldatTaxYearEnd + 1)
            End If
          Case "Weekly"
            lobjCompanyWeeks = New clsCompanyWeeks
            If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(vlngPKCompany, lobjCompanyWeeks) = True Then
              ' Weekly uses the same day-offset calculation, taking the pay date of week TaxWM
              ' from the company's week list.
              ldatPayrollMonthEnd = lobjCompanyWeeks.Item(lobjPAYE.TaxWM).PayDate.ToOADate
              ldatTaxYearEnd = CDate("06" & DateSeparator() & "04" & DateSeparator() & Year(gcPayrollTaxYear)).ToOADate

              lintPayDate = ldatPayrollMonthEnd - ldatTaxYearEnd + 1
            End If
        End Select
        ' If the frequency is neither Monthly nor Weekly, or the company lookup returns False,
        ' lintPayDate is still 0, so the pay date passed on is 0.
        .PayDate = CShort(lintPayDate)
      End If

      .Tax()

      ' A nonzero PAYErr means the calculator rejected its inputs, so no tax value is trusted from
      ' it.
      If .PAYErr <> 0 Then
        rdblCalculatedTax = 0
        P45Check = False
      Else
        rdblCalculatedTax = .TaxTP
      End If
    End With
    lobjPAYE = Nothing
    Return P45Check

  End Function

  ''' <summary>
  ''' Builds the string one character at a time, each picked at random from the 62 letters and
  ''' digits. A length of 0 or less gives an empty string. Passing vblnUpper as True upper-cases the
  ''' result, leaving only capitals and digits.
  ''' </summary>
  Function GenerateRandomString(ByVal vintStringLength As Integer, vblnUpper As Boolean) As String

    Dim yrnd As New Random
    Dim yString() As Char
    Dim ychrValues As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
    yString = ychrValues.ToCharArray
    Dim yresult As String = String.Empty
    For yint = 0 To vintStringLength - 1
      yresult = yresult + yString(yrnd.Next(yString.Length))
    Next

    ' IIf returns Object, which is converted back to String for the return value.
    Return IIf(vblnUpper = True, yresult.ToUpper, yresult)
  End Function

  ''' <summary>
  ''' Turns a postponement option into a zero-based index. Weekly and Monthly subtract 1. 2-weekly
  ''' subtracts 2 for the even options 2 to 12, and 4-weekly subtracts 4 for 4, 8 and 12; for
  ''' example, 4-weekly option 8 gives 4. Any other option or frequency matches no case and returns
  ''' the default 0.
  ''' </summary>
  Public Function ConvertPayPeriodToPostponementIndex(vlngPostponement As Long, vstrPayFrequency As String) As Long

    On Error GoTo ErrLabel

    Select Case vstrPayFrequency
      Case "Weekly"
        'e.g. PostponementOption = 1 => index = 0 so equals Postponement -1
        ConvertPayPeriodToPostponementIndex = vlngPostponement - 1
      Case "2-weekly"
        'LT Gold uses arbitrary numbers in its DB (2 week holiday = 2 etc.)
        '  PostponementOption = 2 => index = 0 (first paydate in period)
        '  PostponementOption = 4 => index = 2 (second paydate in period)
        '  PostponementOption = 6 => index = 4 (third paydate in period)
        '  PostponementOption = 8 => index = 6 (forth paydate in period)
        '  PostponementOption = 10 => index = 8 (fifth paydate in period)
        '  PostponementOption = 12 => index = 10 (sixth paydate in period)
        Select Case vlngPostponement
          ' Odd options in this range, and values outside it, set nothing and fall through to 0.
          Case 2 To 12
            Select Case vlngPostponement
              Case 2
                ConvertPayPeriodToPostponementIndex = 0
              Case 4
                ConvertPayPeriodToPostponementIndex = 2
              Case 6
                ConvertPayPeriodToPostponementIndex = 4
              Case 8
                ConvertPayPeriodToPostponementIndex = 6
              Case 10
                ConvertPayPeriodToPostponementIndex = 8
              Case 12
                ConvertPayPeriodToPostponementIndex = 10
            End Select
        End Select
      Case "4-weekly"
        'LT Gold uses arbitrary numbers in its DB (4 week holiday = 4 etc.)
        '  PostponementOption = 4  => index = 0 (first paydate in period)
        '  PostponementOption = 8  => index = 4 (second paydate in period)
        '  PostponementOption = 12 => index = 8 (third paydate in period)
        Select Case vlngPostponement
          Case 4 To 12
            Select Case vlngPostponement
              Case 4
                ConvertPayPeriodToPostponementIndex = 0
              Case 8
                ConvertPayPeriodToPostponementIndex = 4
              Case 12
                ConvertPayPeriodToPostponementIndex = 8
            End Select
        End Select
      Case "Monthly"
        ConvertPayPeriodToPostponementIndex = vlngPostponement - 1
    End Select

    Exit Function

    ErrLabel:

    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.ConvertPayPeriodToPostponementIndex"
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Function

  End Function

  ''' <summary>
  ''' Ensures the target company has an AE group named "(None)". The return value is the load
  ''' result, replaced by the insert result when a record has to be created. If the load fails, the
  ''' empty collection still leads to an insert attempt.
  ''' </summary>
  Public Function AddNoneRecordForAEGroup(vlngTargetPKCompany As Long) As Boolean

    Dim lstrEntity As String
    Dim lobjAEGroups As clsAEGroups
    Dim lobjAEGroup As New clsAEGroup
    Dim llngPKCreated As Long
    Dim lblnFound As Boolean

    On Error GoTo ErrLabel

    lstrEntity = "AEGroup"

    lobjAEGroups = New clsAEGroups
    AddNoneRecordForAEGroup = gobjVELRERIX.TorteTecSelectEntityByFK(lstrEntity, "Company", vlngTargetPKCompany, lobjAEGroups)

    ' The loop keeps going after a match; it only records whether "(None)" is present at all.
    For Each lobjAEGroup In lobjAEGroups.CollectionObj
      If lobjAEGroup.AEGroup = "(None)" Then
        lblnFound = True
      End If
    Next

    If lblnFound = False Then
      'add new record
      lobjAEGroup = New clsAEGroup
      With lobjAEGroup
        .AEGroup = "(None)"
        .FKCompany = vlngTargetPKCompany
      End With
      AddNoneRecordForAEGroup = InsertAEGroupRecord(lobjAEGroup, llngPKCreated)
    End If

    lobjAEGroup = Nothing
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.AddNoneRecordForAEGroup"
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Function

End Function

''' <summary>
''' Same check-then-insert as AddNoneRecordForAEGroup, making sure the target company has a "(None)"
''' payment source.
''' </summary>
Public Function AddNoneRecordForPaymentSource(vlngTargetPKCompany As Long) As Boolean

  Dim lstrEntity As String
  Dim lobjPaymentSources As clsPaymentSources
  Dim lobjPaymentSource As New clsPaymentSource
  Dim llngPKCreated As Long
  Dim lblnFound As Boolean

  On Error GoTo ErrLabel

  lstrEntity = "PaymentSource"

  lobjPaymentSources = New clsPaymentSources
  AddNoneRecordForPaymentSource = gobjVELRERIX.TorteTecSelectEntityByFK(lstrEntity, "Company", vlngTargetPKCompany, lobjPaymentSources)

  ' The comparison is an exact string match, so "(none)" with a different case counts as missing
  ' and a second row is added.
  For Each lobjPaymentSource In lobjPaymentSources.CollectionObj
    If lobjPaymentSource.PaymentSource = "(None)" Then
      lblnFound = True
    End If
  Next

  If lblnFound = False Then
    'add new record
    lobjPaymentSource = New clsPaymentSource
    With lobjPaymentSource
      .PaymentSource = "(None)"
      .FKCompany = vlngTargetPKCompany
    End With
    AddNoneRecordForPaymentSource = InsertPaymentSourceRecord(lobjPaymentSource, llngPKCreated)
  End If

  lobjPaymentSource = Nothing
  Exit Function

  ErrLabel:
  With Err
    If UCase(.Source) = UCase(My.Application.Info.Title) Then
      .Source = "modProcessing.AddNoneRecordForPaymentSource"
    End If
    .Raise(.Number, .Source, .Description)
  End With
  Exit Function

End Function

  ''' <summary>
  ''' Looks up vstrAEGroup by exact name in the caller's cached collection and returns its key. If
  ''' it is absent, a new group is inserted for the company and the key comes from the insert. If
  ''' several rows share the name, the last one found wins.
  ''' </summary>
  Public Function ProcessAEGroup(vstrAEGroup As String, _
                                 vlngTargetPKCompany As Long, _
                                 ByRef rcolTargetAEGroups As clsAEGroups, _
                                 ByRef rlngPKAEGroup As Long) As Boolean

    Dim lblnFound As Boolean
    Dim lstrEntity As String
    Dim lobjAEGroup As New clsAEGroup
    Dim llngPKCreated As Long

    On Error GoTo ErrLabel

    lstrEntity = "AEGroup"

    ProcessAEGroup = False
    ' Stays -1 if the name is not found and the insert fails to report a key.
    rlngPKAEGroup = -1

    'Populate AEGroups for current Company
    If rcolTargetAEGroups.Count > 0 Then
      For Each lobjAEGroup In rcolTargetAEGroups.CollectionObj
        If lobjAEGroup.AEGroup = vstrAEGroup Then
          rlngPKAEGroup = lobjAEGroup.PKAEGroup
          lblnFound = True
        End If
      Next
    End If

    If lblnFound = False Then
      'Create record
      lobjAEGroup = New clsAEGroup
      With lobjAEGroup
        .AEGroup = vstrAEGroup
        .FKCompany = vlngTargetPKCompany
      End With
      ProcessAEGroup = InsertAEGroupRecord(lobjAEGroup, llngPKCreated)
      rlngPKAEGroup = llngPKCreated
    End If

    ' Reloading from the database means a group inserted above is found on the next call instead
    ' of being inserted again. The function returns True only when the insert, if any, and the
    ' reload both succeed.
    rcolTargetAEGroups = New clsAEGroups
    'Now reload the AEGroup entity from the DB
    ProcessAEGroup = gobjVELRERIX.TorteTecSelectEntityByFK(lstrEntity, "Company", vlngTargetPKCompany, rcolTargetAEGroups) And (lblnFound Or ProcessAEGroup)

    lobjAEGroup = Nothing
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.ProcessAEGroups"
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Function

  End Function

  ''' <summary>
  ''' Works like ProcessAEGroup for payment sources: exact name lookup in the caller's collection,
  ''' an insert when the name is missing, then a reload of that collection by reference.
  ''' </summary>
  Public Function ProcessPaymentSource(vstrPaymentSource As String, _
                                       vlngTargetPKCompany As Long, _
                                       ByRef rcolTargetPaymentSources As clsPaymentSources, _
                                       ByRef rlngPKPaymentSource As Long) As Boolean

    Dim lblnFound As Boolean
    Dim lstrEntity As String
    Dim lobjPaymentSource As New clsPaymentSource
    Dim llngPKCreated As Long

    On Error GoTo ErrLabel

    lstrEntity = "PaymentSource"

    ProcessPaymentSource = False
    rlngPKPaymentSource = -1

    'Populate PaymentSources for current Company
    If rcolTargetPaymentSources.Count > 0 Then
      For Each lobjPaymentSource In rcolTargetPaymentSources.CollectionObj
        If lobjPaymentSource.PaymentSource = vstrPaymentSource Then
          ' Later duplicates overwrite earlier ones, so the last matching source's key is
          ' returned.
          rlngPKPaymentSource = lobjPaymentSource.PKPaymentSource
          lblnFound = True
        End If
      Next
    End If

    If lblnFound = False Then
      'Create record
      lobjPaymentSource = New clsPaymentSource
      With lobjPaymentSource
        .PaymentSource = vstrPaymentSource
        .FKCompany = vlngTargetPKCompany
      End With
      ProcessPaymentSource = InsertPaymentSourceRecord(lobjPaymentSource, llngPKCreated)
      ' llngPKCreated holds whatever key the insert reported; it is copied out even when the
      ' insert returned False.
      rlngPKPaymentSource = llngPKCreated
    End If

    ' Reload so later calls see the inserted source. True is returned only when the insert, if any,
    ' and the reload succeed.
    rcolTargetPaymentSources = New clsPaymentSources
    'Now reload the PaymentSource entity from the DB
    ProcessPaymentSource = gobjVELRERIX.TorteTecSelectEntityByFK(lstrEntity, "Company", vlngTargetPKCompany, rcolTargetPaymentSources) And (lblnFound Or ProcessPaymentSource)

    lobjPaymentSource = Nothing
    Exit Function

  ErrLabel:
    With Err
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.ProcessPaymentSources"
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Function

  End Function

End Module
