' Works out the facts needed for late or leaver RTI reporting: the letter code for a
' late-submission reason, whether a completed pay with no late reason falls in a period range, a
' leaver's last tax period, and a company's pay date for a period number. LateSubmissionCount
' walks employees and calls GetPayDateFromPeriodNumber each time the company changes. The cutoff
' for "late" is the shared gobjGlobalData.TimeStamp, which is set to today if nothing has set it
' yet. GetLateReasonLetter shows its own errors. The two period helpers re-raise theirs under a
' module-qualified source, and LateSubmissionCount lets them pass up to its caller.
Imports BRASAVEL
Imports BELDAVO
Imports GovGateway
Imports VELRERIX
Imports NORSAVEL.modEnums
Imports GalneRen.Payroll
Imports TelreNia1718.clsConfiguration
Imports DORVAVO

#Region " Imports "
Imports GalneRen
Imports GalneRen.HMRC.HMRCCommon
#End Region

Partial Friend Module modRTI

    ''' <summary>
    ''' Maps each listed reason to a letter, "A" to "H" in enum order, so qgeReasonHumanError gives
    ''' "C". Because the result starts as "", both qgeReasonNone and any value not listed return an
    ''' empty string.
    ''' </summary>
    Public Function GetLateReasonLetter(ByVal vintLateReasonEnum As qgLateReasonForSubmission) As String
        Const cstrThisSub As String = "GetLateReasonLetter"

        GetLateReasonLetter = ""

        Try

            Select Case vintLateReasonEnum
                Case qgLateReasonForSubmission.qgeReasonNone
                    GetLateReasonLetter = ""
                Case qgLateReasonForSubmission.qgeReasonComputerFailure
                    GetLateReasonLetter = "A"
                Case qgLateReasonForSubmission.qgeReasonProblemWithPayRollSoftware
                    GetLateReasonLetter = "B"
                Case qgLateReasonForSubmission.qgeReasonHumanError
                    GetLateReasonLetter = "C"
                Case qgLateReasonForSubmission.qgeReasonNonDeliveryOfReturn
                    GetLateReasonLetter = "D"
                Case qgLateReasonForSubmission.qgeReasonProblewithCP38RTI
                    GetLateReasonLetter = "E"
                Case qgLateReasonForSubmission.qgeReasonProblewithP14RTI
                    GetLateReasonLetter = "F"
                Case qgLateReasonForSubmission.qgeReasonProblewithP6RTI
                    GetLateReasonLetter = "G"
                Case qgLateReasonForSubmission.qgeReasonProblewithP9DRTI
                    GetLateReasonLetter = "H"

            End Select

        Catch ex As Exception
            ' Only errors whose Source is this project are renamed to module and method, so errors
            ' from other components keep their origin. The error is shown rather than re-raised,
            ' so the caller still gets "".
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI" & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
                End If
                DisplayErrorMessage(Err)
            End With
        End Try

    End Function

    ''' <summary>
    ''' Returns 1 when a qualifying pay is found and otherwise the Integer default of 0. rdtmPaydate
    ''' is written only on a match, so the caller's value survives a 0 result. A pay qualifies when
    ''' it is dated before TimeStamp, has PayStatus 3, has no late reason, matches the frequency,
    ''' and its period lies inclusively within start to end.
    ''' </summary>
    Private Function LateSubmissionCount(ByVal vintLateSubmissionEntity As qgLateSubmissionCriteria, _
                                         ByVal vintPK As Integer, _
                                         ByVal vcolEmployees As clsEmployees, _
                                       ByRef rdtmPaydate As Date, ByVal vlngFKLUPayFrequency As Long, _
                                           ByVal vlngPeriodStart As Long, ByVal vlngPeriodEnd As Long) As Integer
        Dim lcolPays As clsPays
        Dim llngLastProcessedCompany As Integer
        Dim lobjPay As VELRERIX.clsPay
        Dim lobjEmployee As VELRERIX.clsEmployee
        Dim ldtmWeekPayDate As Date
        Dim lstrLogMessage As String = ""
        Dim lrecset As ADODB.Recordset

        ' Starting at -1 means the first employee's FKCompany differs, which forces a pay date
        ' lookup for it.
        llngLastProcessedCompany = -1
        lrecset = New ADODB.Recordset()


        ' The default is written into the shared global, so it stays as the cutoff for every later
        ' call that reads TimeStamp.
        If gobjGlobalData.TimeStamp Is Nothing Then
            gobjGlobalData.TimeStamp = Today
        End If

        Select Case vintLateSubmissionEntity
            Case qgLateSubmissionCriteria.qgeEmployee

                ' Employee mode looks only at the first item of the one-based collection. It
                ' counts only employees not flagged ImpracticalToReportWork whose LeaveDate is
                ' exactly 1/1/1800.
                lobjEmployee = vcolEmployees.Item(1)
                If lobjEmployee.ImpracticalToReportWork = False And lobjEmployee.LeaveDate = #1/1/1800# Then

                    lcolPays = New clsPays
                    ' We should pass in the last period worked, shouldn't we ?
                    If gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(lobjEmployee.PKEmployee), lcolPays) Then
                        ' The last pay in the returned collection is the only one tested.
                        lobjPay = lcolPays.Item(lcolPays.Count)
                        ' This branch tests the range against TaxWM, while the company branch uses
                        ' PayWM. With start 5 and end 8, a TaxWM of 7 qualifies and 9 does not.
                        If lobjPay.PayDate < gobjGlobalData.TimeStamp And _
                            lobjPay.PayStatus = 3 And _
                            lobjPay.LateSubmissionReason = 0 And lobjPay.FKLUPayFrequency = vlngFKLUPayFrequency And _
                            lobjPay.TaxWM >= vlngPeriodStart And lobjPay.TaxWM <= vlngPeriodEnd Then
                            rdtmPaydate = lobjPay.PayDate
                            LateSubmissionCount = 1
                        End If
                    End If
                End If
            ' Employees are walked in collection order, and the period-end pay date lookup runs
            ' again only when FKCompany changes from the previous employee. Employees grouped by
            ' company therefore cause one lookup per company. Errors raised by that lookup are not
            ' caught here.
            Case qgLateSubmissionCriteria.qgeCompany, qgLateSubmissionCriteria.qgeGateway
                For Each lobjEmployee In vcolEmployees.CollectionObj
                    If lobjEmployee.FKCompany <> llngLastProcessedCompany Then
                        llngLastProcessedCompany = lobjEmployee.FKCompany
                        Call GetPayDateFromPeriodNumber(lobjEmployee.FKCompany, vlngPeriodEnd, vlngFKLUPayFrequency, _
                                                        ldtmWeekPayDate)
                    End If
                    If lobjEmployee.ImpracticalToReportWork = False And lobjEmployee.LeaveDate = #1/1/1800# Then

                        lcolPays = New clsPays
                        ' Pays are fetched already limited to the period range. The last one is
                        ' then checked against the full set of conditions.
                        If gobjVELRERIX.TorteTecSelectPayByEmployeeForPayPeriodRange(CInt(lobjEmployee.PKEmployee), CInt(vlngPeriodStart), CInt(vlngPeriodEnd), lcolPays) Then
                            lobjPay = lcolPays.Item(lcolPays.Count)
                            ' Debug.Print produces output only in debug builds.
                            Debug.Print(lobjPay.FKEmployee & "," & lobjPay.PKPay & "," & lobjPay.PayDate)
                            If lobjPay.PayDate < gobjGlobalData.TimeStamp And lobjPay.PayStatus = 3 And _
                                lobjPay.LateSubmissionReason = 0 And lobjPay.FKLUPayFrequency = vlngFKLUPayFrequency And _
                                lobjPay.PayWM >= vlngPeriodStart And lobjPay.PayWM <= vlngPeriodEnd Then
                                LateSubmissionCount = 1
                                rdtmPaydate = lobjPay.PayDate
                                ' Stops at the first qualifying employee, so the result is never
                                ' more than 1 and rdtmPaydate holds that employee's pay date.
                                Exit For
                            End If

                        End If
                    End If
                Next

        End Select

    End Function

    ''' <summary>
    ''' Writes LastTaxWM to rlngLeaversPayPeriod only when LeaveDate is after 1/1/1901; otherwise
    ''' the caller's value is left unchanged. On error it re-raises, so the shown paths never return
    ''' False.
    ''' </summary>
    Private Function GetLeaversPayPeriod(ByVal vobjEmployee As VELRERIX.clsEmployee, _
                                         ByRef rlngLeaversPayPeriod As Integer) _
                    As Boolean
        Const cstrThisSub As String = "GetLeaversPayPeriod"

        On Error GoTo errHandler

        ' The 1/1/1800 value that LateSubmissionCount treats as still employed falls below this
        ' threshold, so such employees get no leavers period.
        If vobjEmployee.LeaveDate > #1/1/1901# Then
            'JIRA 1200 - The payperiod when the last it was updated 
            rlngLeaversPayPeriod = vobjEmployee.LastTaxWM
        End If

        GetLeaversPayPeriod = True

        Exit Function

' Renames the Source of this project's errors and re-raises, so the caller's own handler decides
' what happens next.
errHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI" & "." & cstrThisSub
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Looks up the pay frequency enum from its key, queries that company's period calendar, and
    ''' takes dtmPayDate from the first row. If two-weekly or four-weekly rows are missing, it falls
    ''' back to the weekly calendar with the same number: two-weekly period 6 with no row reads week
    ''' 6. The weekly and monthly cases index Rows(0) without a check, so an empty result raises
    ''' through errHandler. A frequency not listed leaves rdtmPayDate unchanged and still returns
    ''' True.
    ''' </summary>
    Private Function GetPayDateFromPeriodNumber(ByVal vlngPKCompany As Integer, _
                                                ByVal vlngPayPeriod As Integer, _
                                                ByVal vlngPKLUPayFrequency As Integer, _
                                                ByRef rdtmPayDate As Date) _
                    As Boolean
        Const cstrThisSub As String = "GetPayDateFromPeriodNumber"

        Dim lenmPayFrequency As Enums.PayFrequency
        Dim lrowFourWeek As Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekRow
        Dim lrowMonth As Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow
        Dim lrowTwoWeek As Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow
        Dim lrowWeek As Datasets.Standard.dstCompanyWeek.tblCompanyWeekRow
        Dim ltblFourWeek As Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable
        Dim ltblMonth As Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable
        Dim ltblTwoWeek As Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable
        Dim ltblWeek As Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable
        Dim lobjCompanyFourWeek As BRASAVEL.clsCompanyFourWeek
        Dim lobjCompanyMonth As BRASAVEL.clsCompanyMonth
        Dim lobjCompanyTwoWeek As BRASAVEL.clsCompanyTwoWeek
        Dim lobjCompanyWeek As BRASAVEL.clsCompanyWeek = New BRASAVEL.clsCompanyWeek

        ltblWeek = New Datasets.Standard.dstCompanyWeek.tblCompanyWeekDataTable
        lobjCompanyTwoWeek = New BRASAVEL.clsCompanyTwoWeek
        ltblTwoWeek = New Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable
        lobjCompanyFourWeek = New BRASAVEL.clsCompanyFourWeek
        ltblFourWeek = New Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekDataTable
        lobjCompanyMonth = New BRASAVEL.clsCompanyMonth
        ltblMonth = New Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable
        Dim lobjLUPayFrequency As BRASAVEL.clsLUPayFrequency = New BRASAVEL.clsLUPayFrequency

        ' The handler is armed only after the objects are built, so a failure while constructing
        ' them propagates without the Source rewrite.
        On Error GoTo errHandler

        ' The enum comes back through the ByRef argument. If nothing is assigned, it stays at its
        ' default and may match no case below.
        lobjLUPayFrequency.GetEnumFromPK(lenmPayFrequency, vlngPKLUPayFrequency)

        Select Case lenmPayFrequency
            Case Enums.PayFrequency.PayFrequencyWeekly
                lobjCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ltblWeek, vlngPKCompany, vlngPayPeriod)
                lrowWeek = CType(ltblWeek.Rows(0), Datasets.Standard.dstCompanyWeek.tblCompanyWeekRow)
                rdtmPayDate = lrowWeek.dtmPayDate
            Case Enums.PayFrequency.PayFrequency2Weekly
                lobjCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ltblTwoWeek, vlngPKCompany, vlngPayPeriod)
                If ltblTwoWeek.Rows.Count > 0 Then
                    lrowTwoWeek = CType(ltblTwoWeek.Rows(0), Datasets.Standard.dstCompanyTwoWeek.tblCompanyTwoWeekRow)
                    rdtmPayDate = lrowTwoWeek.dtmPayDate
                Else
                    lobjCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ltblWeek, vlngPKCompany, vlngPayPeriod)
                    lrowWeek = CType(ltblWeek.Rows(0), Datasets.Standard.dstCompanyWeek.tblCompanyWeekRow)
                    rdtmPayDate = lrowWeek.dtmPayDate
                End If
            Case Enums.PayFrequency.PayFrequency4Weekly
                lobjCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ltblFourWeek, vlngPKCompany, vlngPayPeriod)
                If ltblFourWeek.Rows.Count > 0 Then
                    lrowFourWeek = CType(ltblFourWeek.Rows(0), Datasets.Standard.dstCompanyFourWeek.tblCompanyFourWeekRow)
                    rdtmPayDate = lrowFourWeek.dtmPayDate
                Else
                    lobjCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ltblWeek, vlngPKCompany, vlngPayPeriod)
                    lrowWeek = CType(ltblWeek.Rows(0), Datasets.Standard.dstCompanyWeek.tblCompanyWeekRow)
                    rdtmPayDate = lrowWeek.dtmPayDate
                End If
            Case Enums.PayFrequency.PayFrequencyMonthly
                lobjCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ltblMonth, vlngPKCompany, vlngPayPeriod)
                lrowMonth = CType(ltblMonth.Rows(0), Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow)
                rdtmPayDate = lrowMonth.dtmPayDate
        End Select

        GetPayDateFromPeriodNumber = True

        Exit Function

' Same rename-and-re-raise pattern as GetLeaversPayPeriod, so a missing calendar row reaches
' LateSubmissionCount's caller as an error.
errHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI" & "." & cstrThisSub
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
