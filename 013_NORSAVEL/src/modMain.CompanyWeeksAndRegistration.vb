' Rebuilds each company's stored pay-week calendar for the TALMEVIK variant, and decodes the
' registration PIN into global licence limits. FixCompanyWeeks runs once per execution-log code.
' It loads the tax years and the period weeks of the first tax-year row, then walks every company
' row behind a progress form. For each company that AreCompanyWeeksCorrect rejects, it passes that
' company's week 52 to ProcessCompanyWeeks as a template. ProcessCompanyWeeks keeps the template's
' pay weekday and day gaps, lays weeks 1 to 53 out from the first period week, and saves each one.
' CheckRegistration stands apart and writes MaxEmployees, MaxUsers, Bureau and Specialist onto
' gobjGlobalData.
Imports NORSAVEL.modDeclarations
Imports System.Windows.Forms
Imports VELRERIX
Imports GalneRen.Payroll
Imports NORMEVEX
Imports DORVAVO
Imports BRASAVEL
Imports Microsoft.VisualBasic.Compatibility


Partial Module modMain

''' <summary>
''' Declared without a return type, so it returns Object. After an error it reaches End Function
''' without a Return, which yields Nothing rather than True.
''' </summary>
Public Function FixCompanyWeeks()

    On Error GoTo ErrorHandler
        
    Dim blnSuccess As Boolean = True
    Dim formProgress As frmProgress = Nothing
    Dim Log As New BRASAVEL.clsExecutionLog
    
    ' Only the TALMEVIK variant rebuilds the weeks. Every other variant reports success straight away.
    If gobjGlobalData.CurrentVariant.VariantType <> GalneRen.Payroll.Enums.VariantType.TALMEVIK Then
        Return True
    End If
    
    ' Once "#FixCompanyWeeks" is saved in the execution log, later calls do nothing. The rebuild
    ' therefore runs at most once after a clean pass.
    If Log.IsExecutionCodeInExecutionLog("#FixCompanyWeeks") = True Then
        Return True
    End If
    
    Dim lngResultID As Integer
    
    Dim messages As New List(Of BRASAVEL.clsBLLMessage)
    Dim Company As New BRASAVEL.clsCompany
    Dim lngCount As Integer
    Dim lngTotalCount As Integer
    Dim intPeriodWeeks As New VELRERIX.clsPeriodWeeks
    Dim lngloop As Integer
    Dim objLUTaxYears As New VELRERIX.clsLUTaxYears
    Dim objCompanyWeeks As New VELRERIX.clsCompanyWeeks
    Dim intWeekNumber As Integer
    
    ' The period weeks come from Item(1) of the tax-year lookup, so the first row the lookup
    ' returns decides which year's weeks every company is rebuilt against.
    modLookUps.SelectLUTaxYearRecords(objLUTaxYears)
    
    ' Get the period weeks for the current tax year
    gobjVELRERIX.TorteTecSelectPeriodWeeksForTaxYear(objLUTaxYears.Item(1).PKLUTaxYear, intPeriodWeeks)
    
    Dim datsComps As New DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable
    
    ' If no company rows come back, no progress form is made and nothing is logged, yet the
    ' function still returns True.
    If Company.GetCompanyRows(datsComps) = True Then
        lngTotalCount = datsComps.Count
    
        ' The progress form and its bar are both widened by 30 percent. The bar's Maximum equals
        ' the row count, so Value, which runs from 1 up to that count, never goes out of range.
        formProgress = New frmProgress
        formProgress.Focus()
        formProgress.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
        formProgress.Width = CInt(formProgress.Width * 1.3)
        
        With formProgress.prgProgress
            .Width = CInt(.Width * 1.3)
            .Minimum = 0
            .Maximum = datsComps.Rows.Count
            .Value = 0
            .Visible = True
        End With
        
        formProgress.Text = "Building Company Dates"
        formProgress.Show()
        
        Dim rowC As DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow
    
        ' lngCount drives both the bar value and the "n of total" label. The label is refreshed
        ' inside the loop so it updates while the loop holds the UI thread.
        For Each rowC In datsComps
        
            lngCount = lngCount + 1
            
            formProgress.prgProgress.Value = lngCount
            formProgress.lblInfo.Text = lngCount & " of " & datsComps.Rows.Count
            formProgress.lblInfo.Refresh()

            ' Only companies whose week 1 fails the check are rebuilt. Companies that pass, or
            ' whose weeks cannot be selected, are skipped and do not affect blnSuccess.
            If AreCompanyWeeksCorrect(rowC.lngPKCompany) = False Then
            
                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(rowC.lngPKCompany, objCompanyWeeks) = True Then
                    ' The item at index 52 is the template. Its weekday and the gaps between its
                    ' start, end and pay dates are copied onto every rebuilt week.
                    Dim Week As VELRERIX.clsCompanyWeek = objCompanyWeeks.Item(52)
                    
                    If ProcessCompanyWeeks(rowC.lngPKCompany, intPeriodWeeks, Week) = False Then
                        blnSuccess = False
                    End If
                    
                    Week = Nothing
                    objCompanyWeeks = Nothing
                    
                End If
            
            End If
            
        Next
        
        ' The run is logged even if some companies were skipped, but not if an update failed.
        If blnSuccess = True Then
            Log.SaveRow("#FixCompanyWeeks", lngResultID, messages)
        End If
        
        ' messages goes to SaveRow by reference. Anything left in the list afterwards is shown in
        ' the error form.
        If messages.Count > 0 Then
            Dim formDisplayErrors As New NORMEVEX.frmDisplayErrors("Setting Execution Log", True, True, GalneRen.Payroll.Enums.VariantType.TALMEVIK, messages)
            formDisplayErrors.Show()
        End If
        
        formProgress.Dispose()
        formProgress = Nothing
        
    End If

    ' blnSuccess only decides whether the run is logged. The return value is True on this path
    ' whether or not some updates failed.
    Return True

' Errors from ProcessCompanyWeeks are re-raised and land here. One failing company therefore ends
' the whole run, shows the error and disposes the progress form without logging.
ErrorHandler:

    Dim objErr As ErrObject
    objErr = Err
    If UCase(objErr.Source) = "NORSAVEL" Then
        objErr.Source = "modMain.FixCompanyWeeks"
    End If
    DisplayErrorMessage(Err)
    If formProgress IsNot Nothing Then
        formProgress.Dispose()
        formProgress = Nothing
    End If
    objErr = Nothing

End Function

''' <summary>
''' Loads week number 1 for the company. It returns False only when that week's pay date falls in
''' one fixed year, and True when no week 1 row is found. After an error it returns Nothing.
''' </summary>
Public Function AreCompanyWeeksCorrect(ByVal vlngPKCompany As Integer)
    
    On Error GoTo ErrorHandler
    
    Dim udsdate As Boolean = True
    
    Dim Company As New BRASAVEL.clsCompanyWeek
    Dim dstWeek As New DORVAVO.Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable
    
    If Company.GetCompanyWeekByCompanyWeekNumber(dstWeek, vlngPKCompany, 1) = True Then
    
        ' Item(0) assumes the query returned at least one row whenever it reports True.
        Dim dtmPayDate As Date = dstWeek.Item(0).dtmPayDate
    
        If dtmPayDate.Year = "2016" Then
    
            udsdate = False

        End If
        
    End If
        
    Return udsdate

ErrorHandler:

    Dim objErr As ErrObject
    objErr = Err
    If UCase(objErr.Source) = "NORSAVEL" Then
        objErr.Source = "modMain.AreCompanyWeeksCorrect"
    End If
    DisplayErrorMessage(Err)
    objErr = Nothing
End Function

''' <summary>
''' Rebuilds all 53 weeks of one company in place. The company's week set is reselected on every
''' pass, each week's dates are overwritten, and the week is saved through TorteTecUpdateEntity.
''' </summary>
Public Function ProcessCompanyWeeks(ByVal vlngPKCompany As Integer, ByVal vcolTargetPeriodWeeks As VELRERIX.clsPeriodWeeks, ByVal objSourceCompanyWeek52 As VELRERIX.clsCompanyWeek) As Boolean

    On Error GoTo ErrorHandler

    Dim objSourceCompanyWeek As VELRERIX.clsCompanyWeek = objSourceCompanyWeek52

    Dim objTargetPeriodWeek As New VELRERIX.clsPeriodWeek
    Dim objTargetCompanyWeek As VELRERIX.clsCompanyWeek
    Dim objCompanyWeeks As New VELRERIX.clsCompanyWeeks

    Dim intSourcePayWeekDayNumber As Integer
    Dim intLagInDays As Integer
    Dim intLagInDaysPD As Integer

    ' Get the lag in days between pay date and week end date
    intSourcePayWeekDayNumber = Weekday(objSourceCompanyWeek.PayDate, FirstDayOfWeek.Sunday)
    ' Both gaps are signed day counts. For example, with start on day 0, end on day 6 and pay on
    ' day 4, intLagInDays is -2 and intLagInDaysPD is 4. Each new week then gets start = pay - 4
    ' and end = pay + 2.
    intLagInDays = objSourceCompanyWeek.PayDate.ToOADate - objSourceCompanyWeek.WeekEndDate.ToOADate
    intLagInDaysPD = objSourceCompanyWeek.PayDate.ToOADate - objSourceCompanyWeek.WeekStartDate.ToOADate

    Dim dtmTargetPayDate As Date
    Dim blnUseNextWeek As Boolean
    Dim intLoopCount As Integer = 0
    Dim intCoWeek As Integer
    Dim blnFirst As Boolean = True

    For intCoWeek = 1 To 53
        ' If the select fails on any pass, that week number is skipped without an update, and the
        ' return value keeps whatever the last update set.
        If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(vlngPKCompany, objCompanyWeeks) = True Then

            objTargetCompanyWeek = objCompanyWeeks.Item(intCoWeek)

            With objTargetCompanyWeek

                ' Week 1 is seeded from the start date of the first period week. Every later week
                ' is derived from the previous week's pay date.
                If intCoWeek = 1 Then
                    dtmTargetPayDate = vcolTargetPeriodWeeks.Item(1).WeekStartDate

                End If

                ' On the first pass the seed date is moved forward one day at a time until its
                ' weekday matches the template's. For example, a Thursday seed with a Friday
                ' template moves one day. After that, each week adds exactly 7 days.
                If blnUseNextWeek = True Then
                    dtmTargetPayDate = Date.FromOADate(dtmTargetPayDate.ToOADate + 7)
                Else
                    Dim intTargetPayWeekDayNumber As Integer
                    intTargetPayWeekDayNumber = Weekday(dtmTargetPayDate, FirstDayOfWeek.Sunday)
                    If intTargetPayWeekDayNumber <> intSourcePayWeekDayNumber Then
                        Do Until intTargetPayWeekDayNumber = intSourcePayWeekDayNumber
                            intLoopCount = intLoopCount + 1
                            dtmTargetPayDate = Date.FromOADate(dtmTargetPayDate.ToOADate + 1)
                            intTargetPayWeekDayNumber = Weekday(dtmTargetPayDate, FirstDayOfWeek.Sunday)
                            blnUseNextWeek = True
                        Loop
                    Else
                        blnUseNextWeek = True
                    End If
                End If


                ' The Date is compared with a fixed date string, which VB converts using the
                ' current culture. At most once, on the first pay date before that point, the date
                ' moves one more week forward, and all later weeks inherit the shift.
                If dtmTargetPayDate < "06/04/2017" Then

                    If blnFirst = True Then
                        dtmTargetPayDate = Date.FromOADate(dtmTargetPayDate.ToOADate + 7)
                        blnFirst = False
                    End If
                End If

                .WeekNumber = intCoWeek
                ' Start and end dates come from subtracting the template's gaps from the new pay
                ' date, so all three dates keep the same spacing as the template week.
                .WeekStartDate = Date.FromOADate(dtmTargetPayDate.ToOADate - intLagInDaysPD)
                .PayDate = dtmTargetPayDate
                .WeekEndDate = Date.FromOADate(dtmTargetPayDate.ToOADate - intLagInDays)

                ' Only week 52's pay date is capped at a fixed day and month in its own year. Its
                ' start and end dates keep their uncapped values.
                If intCoWeek = 52 Then

                    Dim Year As String
                    ' The pay date is formatted as dd/MM/yyyy so that the last four characters are
                    ' the year. That year is then joined to the day and month literals with the
                    ' culture's date separator.
                    Year = Right(VB6.Format(.PayDate, "dd/MM/yyyy", vbSunday, vbFirstJan1), 4)
                    Dim date53 As String
                    date53 = "05" & DateSeparator() + "04" & DateSeparator() & Year

                    If .PayDate > date53 Then

                        .PayDate = date53

                    End If

                End If

                ' True is returned only if every update succeeds. An earlier failed update is
                ' kept even when later ones succeed.
                ProcessCompanyWeeks = gobjVELRERIX.TorteTecUpdateEntity("CompanyWeek", objTargetCompanyWeek) AndAlso (intCoWeek = 1 OrElse ProcessCompanyWeeks)

            End With


        End If

    Next

    objTargetPeriodWeek = Nothing

    objSourceCompanyWeek = Nothing

    objTargetCompanyWeek = Nothing

    ' Leaves before the handler. The function result at this point is whatever the last update in
    ' the loop produced.
    Exit Function

' The handler does not show the error. It renames the source when it matches the application title
' and re-raises the error to the caller's handler.
ErrorHandler:

    If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        Err.Source = "modMain.ProcessCompanyWeeks"
    End If

    Err.Raise(Err.Number, Err.Source, Err.Description)

End Function

    ''' <summary>
    ''' Does nothing beyond returning True unless IsProductRegistered accepts the registration. The
    ''' flags and limits are only written inside that branch.
    ''' </summary>
    Public Function CheckRegistration(ByRef robjRegistration As VELRERIX.clsRegistration, _
                                  ByRef rblnRegistered As Boolean, _
                                  ByRef rstrPINNumber As String, _
                                  ByRef rblnValidPINNumber As Boolean, _
                                  ByRef rlngProductCode As Long)
        On Error GoTo ErrorHandler

        Dim str2ndAND3rdDigits As String = ""

        If IsProductRegistered(robjRegistration) = True Then

            rblnRegistered = True

            ' The PIN is the four groups joined with no separators. This joined string is what
            ' IsPINValid checks.
            rstrPINNumber = robjRegistration.RegistrationPINGroup1 & _
                            robjRegistration.RegistrationPINGroup2 & _
                            robjRegistration.RegistrationPINGroup3 & _
                            robjRegistration.RegistrationPINGroup4

            rblnValidPINNumber = IsPINValid(rstrPINNumber)

            ' Called before the limit is decoded. The bureau and specialist branches below read
            ' gobjGlobalData.AutoEnrolmentPIN.
            SetAutoEnrolmentPINIndicator(robjRegistration)

            ' Selects on characters 2 to 4 of group 3. For example, "8801" gives "801", which sets
            ' MaxEmployees to 5.
            Select Case Mid(robjRegistration.RegistrationPINGroup3, 2, 3)

                Case "801", "005", "007"

                    gobjGlobalData.MaxEmployees = 5

                Case "802", "803", "804"

                    gobjGlobalData.MaxEmployees = 10

                Case Else

                    ' These branches read group 3 from gobjGlobalData.RegistrationDetails, not
                    ' from robjRegistration. The result matches the passed registration only if
                    ' both hold the same group 3.
                    If Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 1) = "6" Then

                        gobjGlobalData.Bureau = True

                        Select Case CDbl(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3)

                            Case 8666
                                gobjGlobalData.MaxEmployees = 100


                            Case 8600, 7600, 8604
                                gobjGlobalData.MaxEmployees = 1000

                            Case 8602, 7602, 8606
                                gobjGlobalData.MaxEmployees = 1000

                            Case Else
                                ' Characters 3 and 4 are scaled by ten. For example, "8640" gives
                                ' "40", then "400", so the limit is 400. With the auto-enrolment
                                ' flag set, 2 is taken off first: 40 becomes 38, which gives 380.
                                str2ndAND3rdDigits = Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 3, 2)
                                If gobjGlobalData.AutoEnrolmentPIN = True Then
                                    str2ndAND3rdDigits = Right("00" & CStr(CInt(str2ndAND3rdDigits) - 2), 2) & "0"
                                Else
                                    str2ndAND3rdDigits = str2ndAND3rdDigits & "0"
                                End If
                                gobjGlobalData.MaxEmployees = CInt(str2ndAND3rdDigits)
                        End Select

                    ElseIf Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 1) = "9" Then

                        gobjGlobalData.Specialist = True

                        Select Case CDbl(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3)

                            Case 8966
                                gobjGlobalData.MaxEmployees = 100
                            Case 8900, 7900
                                gobjGlobalData.MaxEmployees = 10000
                            Case 8906, 7906
                                gobjGlobalData.MaxEmployees = 10000
                            Case 8980
                                gobjGlobalData.MaxEmployees = 15000
                            Case 8959, 7959
                                gobjGlobalData.MaxEmployees = 15000
                            Case 8990
                                gobjGlobalData.MaxEmployees = 20000
                            Case 8909, 7909
                                gobjGlobalData.MaxEmployees = 20000
                            Case 8902, 7902
                                gobjGlobalData.MaxEmployees = 250
                            Case 8904, 7904
                                gobjGlobalData.MaxEmployees = 250
                            Case 7901, 7903
                                gobjGlobalData.MaxEmployees = 100
                            Case 7902, 7904
                                gobjGlobalData.MaxEmployees = 250
                            Case 7905, 7907
                                gobjGlobalData.MaxEmployees = 500

                            Case Else
                                ' Same scheme as the bureau branch, but scaled by one hundred. For
                                ' example, "8925" gives 2500, or 2300 when the auto-enrolment flag
                                ' is set.
                                str2ndAND3rdDigits = Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 3, 2)
                                If gobjGlobalData.AutoEnrolmentPIN = True Then
                                    str2ndAND3rdDigits = Right("00" & CStr(CInt(str2ndAND3rdDigits) - 2), 2) & "00"
                                Else
                                    str2ndAND3rdDigits = str2ndAND3rdDigits & "00"
                                End If
                                gobjGlobalData.MaxEmployees = CInt(str2ndAND3rdDigits)
                        End Select
                    Else
                        ' Uses characters 2 and 3 scaled by ten. For example, "8204" gives 20,
                        ' then "200", then 200, which the check below raises to 250.
                        If Mid(robjRegistration.RegistrationPINGroup3, 4, 1) = "4" Then
                            gobjGlobalData.MaxEmployees = CInt(CInt(Mid(robjRegistration.RegistrationPINGroup3, 2, 2)) & "0")
                        Else
                            gobjGlobalData.MaxEmployees = CInt(CInt(Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 2)) & "0")
                        End If
                    End If

                    ' Applies after all three sub-branches of the Case Else. For example, bureau
                    ' group 3 "8620" decodes to 200 and is raised to 250.
                    If gobjGlobalData.MaxEmployees = 200 Then
                        gobjGlobalData.MaxEmployees = 250
                    End If
            End Select

            ' A leading 7 in group 3 is replaced with 8. For example, "7640" becomes product code
            ' 8640. Any other first digit uses group 3 from the global registration details as it
            ' stands.
            If CDbl(Left(robjRegistration.RegistrationPINGroup3, 1)) = 7 Then
                rlngProductCode = CInt(8 & Right(robjRegistration.RegistrationPINGroup3, 3))
            Else
                rlngProductCode = CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3)
            End If

            ' Every branch of this If sets both Bureau and Specialist, so the flags set inside the
            ' Select above are always replaced here by the product-code lists.
            If rlngProductCode = 8666 Or rlngProductCode = 8601 Or rlngProductCode = 8605 Or _
               rlngProductCode = 8610 Or rlngProductCode = 8625 Or rlngProductCode = 8650 Or _
               rlngProductCode = 8600 Or rlngProductCode = 8699 Or rlngProductCode = 8603 Or _
               rlngProductCode = 8607 Or rlngProductCode = 8612 Or rlngProductCode = 8627 Or _
               rlngProductCode = 8652 Or rlngProductCode = 8602 Or rlngProductCode = 8699 Or _
               rlngProductCode = 7601 Or rlngProductCode = 7605 Or rlngProductCode = 7610 Or _
               rlngProductCode = 7625 Or rlngProductCode = 7650 Or rlngProductCode = 7600 Or _
               rlngProductCode = 7699 Or rlngProductCode = 7603 Or rlngProductCode = 7607 Or _
               rlngProductCode = 7612 Or rlngProductCode = 7627 Or rlngProductCode = 7652 Or _
               rlngProductCode = 7602 Or rlngProductCode = 7699 Then

                gobjGlobalData.Bureau = True
                gobjGlobalData.Specialist = False

            ElseIf rlngProductCode = 8901 Or rlngProductCode = 8902 Or rlngProductCode = 8905 Or _
               rlngProductCode = 8910 Or rlngProductCode = 8925 Or rlngProductCode = 8950 Or _
               rlngProductCode = 8900 Or rlngProductCode = 8980 Or rlngProductCode = 8990 Or _
               rlngProductCode = 8999 Or rlngProductCode = 8966 Or rlngProductCode = 8903 Or _
               rlngProductCode = 8904 Or rlngProductCode = 8907 Or rlngProductCode = 8912 Or _
               rlngProductCode = 8927 Or rlngProductCode = 8952 Or rlngProductCode = 8906 Or _
               rlngProductCode = 8999 Or rlngProductCode = 8966 Or rlngProductCode = 7901 Or _
               rlngProductCode = 7902 Or rlngProductCode = 7905 Or rlngProductCode = 7910 Or _
               rlngProductCode = 7925 Or rlngProductCode = 7950 Or rlngProductCode = 7900 Or _
               rlngProductCode = 7999 Or rlngProductCode = 7966 Or rlngProductCode = 7903 Or _
               rlngProductCode = 7904 Or rlngProductCode = 7907 Or rlngProductCode = 7912 Or _
               rlngProductCode = 7927 Or rlngProductCode = 7952 Or rlngProductCode = 7906 Or _
               rlngProductCode = 7999 Or rlngProductCode = 7966 Or rlngProductCode = 8959 Or _
               rlngProductCode = 8909 Or rlngProductCode = 7959 Or rlngProductCode = 7909 Then
                gobjGlobalData.Bureau = False
                gobjGlobalData.Specialist = True
            Else
                ' For product codes in neither list, a leading "4" in group 1 alone marks the
                ' registration as bureau.
                If Mid(robjRegistration.RegistrationPINGroup1, 1, 1) = "4" Then

                    gobjGlobalData.Bureau = True
                    gobjGlobalData.Specialist = False
                Else
                    gobjGlobalData.Bureau = False
                    gobjGlobalData.Specialist = False
                End If
            End If

            ' The user limit is the last two characters of group 4. For example, "1203" gives 3.
            gobjGlobalData.MaxUsers = CInt(Right(robjRegistration.RegistrationPINGroup4, 2))


        End If

        Return True

' Shows the error instead of re-raising it. The function then ends with no Return, so the result
' is Nothing and the ByRef outputs keep whatever was set before the failure.
ErrorHandler:

        Dim objErr As ErrObject
        objErr = Err
        If UCase(objErr.Source) = "NORSAVEL" Then
            objErr.Source = "modMain.CheckRegistration"
        End If
        DisplayErrorMessage(Err)
        objErr = Nothing

    End Function

End Module
