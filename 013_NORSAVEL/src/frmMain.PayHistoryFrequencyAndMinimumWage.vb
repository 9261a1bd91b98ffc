' Resolves the current employee's pay frequency and pay rate from pay history for a chosen pay
' period, writes them back to the employee record, and converts the tax period number when the
' frequency changes. The remaining methods detect a rate change inside a period, build the
' calculation-method combo, set the search paging buttons, find the first employee node key for a
' filtered company query, and look up the national minimum wage. They share state through
' gobjGlobalData (current employee, company, pay frequency, bulk flags) and the frmMDI combos,
' which SetPayfrequencyFromPayHistory both reads and rewrites. Every method's handler swaps an
' error source of "NORSAVEL" for its own qualified name and re-raises the error with the same
' number and description.
Option Explicit On

Imports System.Windows.Forms.Application
Imports System.Xml.Serialization
Imports Microsoft.Office.Interop
Imports GalneRen
Imports GalneRen.Enums
Imports VELRERIX.clsTenantsInEmployerPension
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports VELRERIX
Imports System.Reflection.PropertyInfo
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Reflection.Assembly
Imports System.Linq
Imports System.ServiceProcess
Imports System.Security.Principal


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Global data stuff


    ''' <summary>
    ''' The set payfrequency from pay history.
    ''' </summary>
    ''' <param name="vlngPayPeriod">The vlng pay period.</param>
    ''' <param name="vlngPayPeriodenum"></param>
    ''' <param name="vblnSuppressPayRateMsg"></param>
    ''' <returns>The <see cref="Boolean"/>.</returns>
    Public Function SetPayfrequencyFromPayHistory(ByVal vlngPayPeriod As Integer, ByVal vlngPayPeriodenum As qgPayPeriodEnum, ByVal vblnSuppressPayRateMsg As Boolean) As Boolean


        ' Starts at the Date default (midnight of year 1); the scan below treats a value equal to
        ' "00:00:00" as "no candidate found yet".
        Dim dtmClosestDate As Date
        Dim colPayHistorys As New clsPayHistorys
        ' Stays 0 when no history row starts on or before the period end, and 0 sends control to
        ' the "no pay rate effective" warning.
        Dim lngClosestDateIndex As Integer
        Dim i As Integer
        Dim blnOK As Boolean
        Dim strWantedFrequency As String = ""
        Dim strMsg As String
        Dim strWantedPayFrequency As String = ""
        ' Keeps the period number from before the button-based adjustment; the frequency
        ' conversion at the end starts from this value, not from the adjusted one.
        Dim lngTaxWithPayFred As Integer
        Dim lngNewConvertedTaxWM As Integer
        Dim lngPayPeriodFreqtoCalcFromPayRateEffective As Integer
        Dim lngCurrentEmployeeWeek As Integer

        On Error GoTo Err_SetPayfrequencyFromPayHistory

        blnOK = True

        ' Starts from the pay object's TaxWM. For a last pay status of closed, superseded,
        ' next-not-advance or year end, the employee's LastPayWM replaces it.
        lngCurrentEmployeeWeek = mObjPay.TaxWM

        If gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusClosed _
            Or gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusSuperseded _
            Or gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayPeriodNextNotAdvancePeriod _
            Or gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusYearEnd Then

            lngCurrentEmployeeWeek = gobjGlobalData.CurrentEmployee.LastPayWM

        End If

        lngTaxWithPayFred = lngCurrentEmployeeWeek

        'get the employees payfrequency code
        If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyNone Then
            ' Runs only when no global pay frequency is set yet. The employee's configured
            ' frequency record is shown in the MDI combo, and its upper-cased name is mapped to
            ' the enum; a name outside the listed seven leaves the frequency at None.
            With gobjGlobalData.CurrentEmployee

                Dim celclPayFrequencys As New clsLUPayFrequencys

                ' The lookup collection is read from index 1, so the first matching record
                ' supplies the frequency name.
                blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", .FKLUPayFrequency, celclPayFrequencys)

                With frmMDI.cboPayFrequency

                    .Text = celclPayFrequencys(1).PayFrequency
                    ' Holds the combo text for the starting frequency; it is later overwritten
                    ' with the history frequency and compared with strWantedFrequency to decide
                    ' whether a TaxWM conversion is needed.
                    strWantedPayFrequency = frmMDI.cboPayFrequency.Text

                    ' SO, at this point we know what the PF was that this employee was set up with

                    Select Case UCase(celclPayFrequencys(1).PayFrequency)
                        Case "MONTHLY"
                            gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
                        Case "WEEKLY"
                            gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                        Case "2-WEEKLY"
                            gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly
                        Case "4-WEEKLY"
                            gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly
                        Case "QUARTERLY"
                            gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly
                        Case "HALF-YEARLY"
                            gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                        Case "ANNUAL"
                            gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually
                        Case Else
                            gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyNone
                    End Select

                End With

            End With
        End If

        ' Sets the step, in periods, between one pay run and the next: weekly and monthly 1,
        ' 2-weekly 2, 4-weekly 4, quarterly 3, half-yearly 6, and annual uses mint_RTI_UNPAID. A
        ' frequency of None matches no case and leaves the step at 0.
        With gobjGlobalData
            Select Case .PayFrequency
                Case qgPayFrequencyEnum.qgPayFrequencyMonthly
                    lngPayPeriodFreqtoCalcFromPayRateEffective = 1
                Case qgPayFrequencyEnum.qgPayFrequency2Weekly
                    lngPayPeriodFreqtoCalcFromPayRateEffective = 2
                Case qgPayFrequencyEnum.qgPayFrequency4Weekly
                    lngPayPeriodFreqtoCalcFromPayRateEffective = 4
                Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                    lngPayPeriodFreqtoCalcFromPayRateEffective = 1
                Case qgPayFrequencyEnum.qgPayFrequencyQuarterly
                    lngPayPeriodFreqtoCalcFromPayRateEffective = 3
                Case qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                    lngPayPeriodFreqtoCalcFromPayRateEffective = 6
                Case qgPayFrequencyEnum.qgPayFrequencyAnnually
                    lngPayPeriodFreqtoCalcFromPayRateEffective = mint_RTI_UNPAID
            End Select
        End With

        'Set the taxwm correctly for getting the pay rate depending
        'on the button pressed
        With gobjGlobalData
            ' Current uses the employee's start period if it is positive, otherwise the step
            ' itself (2 for 2-weekly). Next adds the step unless the last pay is closed or
            ' next-not-advance, so a 2-weekly employee at period 10 moves to 12. Previous keeps
            ' the value and only lifts 0 to 1.
            Select Case vlngPayPeriodenum
                Case qgPayPeriodEnum.qgPayPeriodCurrent
                    If .CurrentEmployee.StartPayWM > 0 Then
                        lngCurrentEmployeeWeek = .CurrentEmployee.StartPayWM
                    Else
                        lngCurrentEmployeeWeek = lngPayPeriodFreqtoCalcFromPayRateEffective
                    End If
                Case qgPayPeriodEnum.qgPayPeriodnext
                    If .CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusClosed _
                        Or .CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayPeriodNextNotAdvancePeriod Then
                        lngCurrentEmployeeWeek = lngCurrentEmployeeWeek
                    Else
                        lngCurrentEmployeeWeek = lngCurrentEmployeeWeek + lngPayPeriodFreqtoCalcFromPayRateEffective
                    End If
                Case qgPayPeriodEnum.qgPayPeriodPrevious
                    lngCurrentEmployeeWeek = lngCurrentEmployeeWeek 'pick up the previous period
                    If lngCurrentEmployeeWeek = 0 Then
                        lngCurrentEmployeeWeek = 1
                    End If
            End Select

        End With

        'OK so we have now calculated what period start and end pay is being run for
        'Lets get the latest pay rate effective for that period.
        colPayHistorys = New clsPayHistorys

        ' If the history query fails, the employee's rate fields are left untouched and
        ' strWantedFrequency stays empty, which still takes part in the comparison after this
        ' block.
        If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(colPayHistorys, gobjGlobalData.CurrentEmployee.PKEmployee) = True Then
            Dim dtmStartOfCurrentPeriod As Date
            Dim dtmEndOfCurrnetPeriod As Date

            ' Fills the start and end dates of the computed period through its ByRef arguments;
            ' both the scan and the in-period checks below depend on them.
            ReturnPayPeriodStartAndEnd(lngCurrentEmployeeWeek, gobjGlobalData.CurrentEmployee.PKEmployee, dtmStartOfCurrentPeriod, dtmEndOfCurrnetPeriod, 0, GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod)

            'Now get the latest one that matches the current payFequency
            For i = 1 To colPayHistorys.Count

                'We do not want to get any paymonth start dates that are greater
                'than the end of the current period
                With colPayHistorys(i)
                    ' Picks the row with the latest StartDate that is not after the period end.
                    ' Because the test is >=, a tie goes to the later index. For example, with
                    ' rows starting 1 Mar, 1 May and 1 Jul and a period ending 31 May, the 1 May
                    ' row is chosen.
                    If .StartDate <= dtmEndOfCurrnetPeriod Then
                        If (.StartDate >= dtmClosestDate) _
                        Or dtmClosestDate = "00:00:00" Then
                            dtmClosestDate = .StartDate
                            lngClosestDateIndex = i
                        End If
                    End If

                End With

            Next i

            If lngClosestDateIndex > 0 Then

                'we've found a closest date
                'lets see if the pay frequency was different to the current pay freq
                With colPayHistorys(lngClosestDateIndex)

                    Dim celclPayFrequencys As New clsLUPayFrequencys

                    ' Captures the name of the employee's current frequency before
                    ' FKLUPayFrequency is overwritten from the history row further down.
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentEmployee.FKLUPayFrequency, celclPayFrequencys)

                    strWantedFrequency = celclPayFrequencys(1).PayFrequency

                    ' The status is forced to closed only when the chosen row's frequency differs
                    ' from the employee's and the row starts inside this period. Bulk and bureau
                    ' bulk runs are excluded. A closed status makes a later Next request reuse the
                    ' period instead of adding the step.
                    If gobjGlobalData.CurrentEmployee.FKLUPayFrequency <> .FKPayFrequency _
                        And dtmClosestDate <= dtmEndOfCurrnetPeriod _
                        And dtmClosestDate >= dtmStartOfCurrentPeriod Then

                        If Not gobjGlobalData.BulkProcess And Not gobjGlobalData.BureauBulkPay Then
                            gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusClosed
                        End If

                    End If

                    ' Copies the rate, salary, hours, frequency and start date of the chosen
                    ' history row onto the current employee. From here on, FKLUPayFrequency is the
                    ' history frequency.
                    gobjGlobalData.CurrentEmployee.PayRate = .PayRate
                    gobjGlobalData.CurrentEmployee.Salaried = .Salaried
                    gobjGlobalData.CurrentEmployee.Salary = .Salary
                    gobjGlobalData.CurrentEmployee.StdHours = .StdHours
                    gobjGlobalData.CurrentEmployee.FKLUPayFrequency = .FKPayFrequency
                    gobjGlobalData.CurrentEmployee.PayDate = .StartDate

                    If gobjGlobalData.CurrentEmployee.CalculationType <> .CalculationType Then
                        gobjGlobalData.CurrentEmployee.CalculationType = .CalculationType
                    End If

                    ' A calculation type of 2 selects combo index 0. Any other value is used
                    ' directly as the index, so it must match an item's position in the list built
                    ' by PopulateCalculationMethodCombo.
                    If gobjGlobalData.CurrentEmployee.CalculationType = 2 Then
                        frmMDI.cboCalcType.SelectedIndex = 0
                    Else
                        frmMDI.cboCalcType.SelectedIndex = gobjGlobalData.CurrentEmployee.CalculationType
                    End If

                    EnableResultsFrame()

                    'Net Entry was losing the entered value
                    If UCase(frmMDI.cboCalcType.Text) <> "NET TO GROSS" Then
                        PopulateGrossToNet()
                    Else
                        ' For Net to Gross, the calculation controls are repopulated instead of
                        ' the gross-to-net fields.
                        Call PopulateCalculationControls()
                    End If

                    Dim celclNewPayFrequencys As New clsLUPayFrequencys

                    ' Looks up the frequency now taken from history. The code then refreshes the
                    ' combo text, the global enum and strWantedPayFrequency to match it.
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentEmployee.FKLUPayFrequency, celclNewPayFrequencys)

                    'If set to pay rate effective from mths, set corresponding payfrq
                    With frmMDI.cboPayFrequency
                        .Text = celclNewPayFrequencys(1).PayFrequency
                        strWantedPayFrequency = frmMDI.cboPayFrequency.Text

                        Select Case UCase(celclNewPayFrequencys(1).PayFrequency)
                            Case "MONTHLY"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
                            Case "WEEKLY"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                            Case "2-WEEKLY"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly
                            Case "4-WEEKLY"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly
                            Case "QUARTERLY"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly
                            Case "HALF-YEARLY"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                            Case "ANNUAL"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually
                            Case Else
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyNone
                        End Select

                        ' The selection is set through the item data that matches the enum value,
                        ' after the text has been assigned.
                        .SelectedIndex = GetListIndexFromItemDataCbo(frmMDI.cboPayFrequency, gobjGlobalData.PayFrequency)
                    End With

                    ' Callers pass True to skip the mid-period rate-change message.
                    If vblnSuppressPayRateMsg = True Then
                        ' as we pass pay with earlier rate
                    Else

                        ' The message appears when the chosen row starts after the period start
                        ' and the first payment is not pro-rata. For example, a period of 1–31 May
                        ' with a rate effective from 15 May shows it.
                        If .StartDate > dtmStartOfCurrentPeriod _
                            And gobjGlobalData.CurrentEmployee.ProRataFirstPayment = False Then
                            strMsg = "Employee Pay Rate changes within pay period. This will not be a Pro-Rata Rate change."
                            DisplayInformationMessage(strMsg)
                        End If
                    End If

                End With
            Else

                ' The warning is shown only outside bulk processing; the employee keeps its
                ' previous rate fields.
                If Not gobjGlobalData.BulkProcess Then
                    DisplayWarningMessage("Employee has no pay rate effective for this period")
                End If

            End If

        End If

        'Get new TaxWM which is HIGHER (eg from 1 to 3)
        If strWantedFrequency = strWantedPayFrequency Then
            ' When the two frequency names match, the original period number is kept and
            ' LastPayWM/LastTaxWM are not touched.
            lngNewConvertedTaxWM = lngTaxWithPayFred
        Else
            ' Converts the original period number from the old frequency name to the new one. For
            ' a monthly target, any converted value above 1 is reduced by one (4 becomes 3, 1
            ' stays 1). Unlike the Select Case blocks above, the "MONTHLY" test is an exact,
            ' case-sensitive comparison with the combo text.
            lngNewConvertedTaxWM = SetNewTaxWM(lngTaxWithPayFred, strWantedFrequency, strWantedPayFrequency)
            If strWantedPayFrequency = "MONTHLY" Then
                If lngNewConvertedTaxWM > 1 Then
                    lngNewConvertedTaxWM -= 1
                End If
            End If
            ' Both period counters receive the converted value, but only when the frequency
            ' changed.
            gobjGlobalData.CurrentEmployee.LastPayWM = lngNewConvertedTaxWM
            gobjGlobalData.CurrentEmployee.LastTaxWM = lngNewConvertedTaxWM
        End If

        ' An employee already marked Sent to the portal is moved to SendAndUpdate before the save.
        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
            gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
        End If
        ' The function returns the result of this update alone, so earlier lookup results in blnOK
        ' are overwritten.
        blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

        SetPayfrequencyFromPayHistory = blnOK

' Successful runs leave here so they never fall into the error handler below.
Exit_SetPayfrequencyFromPayHistory:

        Exit Function

' Replaces an error source of "NORSAVEL" with this method's name, then re-raises with the original
' number and description.
Err_SetPayfrequencyFromPayHistory:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.SetPayfrequencyFromPayHistory"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Function

    ''' <summary>
    ''' The paye rate change in pay history.
    ''' </summary>
    ''' <param name="vlngTaxWM">The vlng tax w m.</param>
    ''' <param name="vlngPKEmployee">The vlng p k employee.</param>
    ''' <returns>The <see cref="Boolean"/>.</returns>
    Private Function PayRateChangeinPayHistory(ByVal vlngTaxWM As Integer, ByVal vlngPKEmployee As Integer) As Boolean

        Dim colPayHistorys As New clsPayHistorys
        Dim dtmStartOfThisPeriod As Date
        Dim dtmEndOfCurrnetPeriod As Date
        Dim blnRateChanged As Boolean
        Dim i As Integer

        On Error GoTo Err_PayRateChangeinPayHistory

        blnRateChanged = False

        colPayHistorys = New clsPayHistorys

        ' Returns True if any history row starts after the start of period vlngTaxWM. There is no
        ' upper bound, so a row starting after the period end also counts. History is fetched for
        ' the current employee, while the period dates use vlngPKEmployee.
        If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(colPayHistorys, gobjGlobalData.CurrentEmployee.PKEmployee) = True Then

            ReturnPayPeriodStartAndEnd(vlngTaxWM, vlngPKEmployee, dtmStartOfThisPeriod, dtmEndOfCurrnetPeriod, 0, GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod)

            'Now get the latest one that matches the current payFequency
            For i = 1 To colPayHistorys.Count
                With colPayHistorys(i)
                    ' For example, with a period of 1–31 May, a row starting 1 May does not count,
                    ' but one starting 2 May or 1 Aug does.
                    If .StartDate > dtmStartOfThisPeriod Then
                        blnRateChanged = True
                    End If

                End With

            Next i

        End If

        PayRateChangeinPayHistory = blnRateChanged

Exit_PayRateChangeinPayHistory:

        Exit Function

Err_PayRateChangeinPayHistory:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.PayRateChangeinPayHistory"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Function


    ''' <summary>
    ''' The populate calculation method combo.
    ''' </summary>
    ''' <returns>The <see cref="Boolean"/>.</returns>
    Private Function PopulateCalculationMethodCombo() As Boolean

        Dim lngCalcType As Integer
        Dim blnFound As Boolean
        Dim objCursor As System.Windows.Forms.Cursor

        On Error GoTo Err_PopulateCalculationMethodCombo

        ' The caller's cursor is saved so it can be restored once the list has been built.
        objCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Finds the MDI form among the open forms by the key "frmMdi". If that form is not open,
        ' the reference is Nothing and the next line raises an error, which the handler re-raises.
        Dim frmMdiForm As frmMDI = CType(System.Windows.Forms.Application.OpenForms.Item("frmMdi"), frmMDI)
        With frmMdiForm.cboCalcType

            .Items.Clear()

            ' With no current company, lngCalcType stays 0, so only the employee's calculation
            ' type can select the Umbrella list.
            If Not gobjGlobalData.CurrentCompany Is Nothing Then
                lngCalcType = gobjGlobalData.CurrentCompany.CalculationType
            End If



            ' Umbrella, from either the company or the employee, gives a single-item list.
            ' Otherwise P45 Check is offered only when optCyneTec is checked.
            If lngCalcType = qgCalculationTypeEnum.qgCalcmethodUmbrella Or gobjGlobalData.CurrentEmployee.CalculationType = qgCalculationTypeEnum.qgCalcmethodUmbrella Then
                .Items.Add(New DataItem(CStr(qgCalculationTypeEnum.qgCalcmethodUmbrella), "Umbrella"))
            Else
                .Items.Add(New DataItem(CStr(qgCalculationTypeEnum.qgCalcmethodGrossToNet), "Gross to Net"))
                .Items.Add(New DataItem(CStr(qgCalculationTypeEnum.qgCalcmethodNetToGross), "Net to Gross"))
                If frmMdiForm.optCyneTec.Checked Then
                    .Items.Add(New DataItem(CStr(qgCalculationTypeEnum.qgCalcmethodP45), "P45 Check"))
                End If
            End If


            ' A type of -1 (unset) or Umbrella selects the first item. Any other type is used
            ' directly as the index, which works only while the type number equals that item's
            ' position in the list just built.
            If .Items.Count > 0 Then
                If gobjGlobalData.CurrentEmployee.CalculationType = -1 Then
                    .SelectedIndex = 0
                Else

                    If gobjGlobalData.CurrentEmployee.CalculationType = qgCalculationTypeEnum.qgCalcmethodUmbrella Then
                        .SelectedIndex = 0
                    Else
                        .SelectedIndex = gobjGlobalData.CurrentEmployee.CalculationType
                    End If

                End If
            End If

        End With

        System.Windows.Forms.Cursor.Current = objCursor

Exit_PopulateCalculationMethodCombo:

        Exit Function

Err_PopulateCalculationMethodCombo:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.PopulateCalculationMethodCombo"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Function



    ''' <summary>
    ''' The enable cmd button.
    ''' </summary>
    ''' <param name="vblnCompanySearch">The vbln company search.</param>
    ''' <returns>The <see cref="Boolean"/>.</returns>
    Private Function EnableCmdButton(ByVal vblnCompanySearch As Boolean) As Boolean

        On Error GoTo Err_EnableCmdButton

        ' Sets the paging buttons for the company or the employee search results. When the
        ' collection count equals the counter, Search is disabled and Previous enabled. A counter
        ' of 1 disables Previous. Otherwise both buttons stay enabled.
        If vblnCompanySearch = True Then
            'comapany collection
            If mcolClientCodeCompanies.Count = mlngClientCodeCount Then
                cmdPrevious.Enabled = True
                cmdSearch.Enabled = False
            Else
                If mlngClientCodeCount = 1 Then
                    cmdPrevious.Enabled = False
                    cmdSearch.Enabled = True
                Else
                    cmdPrevious.Enabled = True
                    cmdSearch.Enabled = True
                End If
            End If

        Else
            'employee collection
            If mcolSearchEmployeesForCompanys.Count = mlngEmployeeCount Then
                cmdPrevious.Enabled = True
                cmdSearch.Enabled = False
            Else
                If mlngEmployeeCount = 1 Then
                    cmdPrevious.Enabled = False
                    cmdSearch.Enabled = True
                Else
                    cmdPrevious.Enabled = True
                    cmdSearch.Enabled = True
                End If
            End If

        End If

Exit_EnableCmdButton:

        Exit Function

Err_EnableCmdButton:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.EnableCmdButton"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Function

    ''' <summary>
    ''' The return nodefor emp.
    ''' </summary>
    ''' <param name="rstrNodeKey">The rstr node key.</param>
    ''' <param name="vlngWhereLevel1Field">The vlng where level 1 field.</param>
    ''' <param name="vlngWhereLevel1Value">The vlng where level 1 value.</param>
    ''' <param name="vlngWhereLevel2Field">The vlng where level 2 field.</param>
    ''' <param name="vlngWhereLevel2Value">The vlng where level 2 value.</param>
    ''' <param name="vlngWhereLevel3Field">The vlng where level 3 field.</param>
    ''' <param name="vlngWhereLevel3Value">The vlng where level 3 value.</param>
    ''' <param name="vlngSortOrder">The vlng sort order.</param>
    ''' <param name="vblnIncludeLeavers">The vbln include leavers.</param>
    ''' <returns>The <see cref="Boolean"/>.</returns>
    Private Function ReturnNodeforEmp(ByRef rstrNodeKey As String, ByVal vlngWhereLevel1Field As Integer, ByVal vlngWhereLevel1Value As Integer, ByVal vlngWhereLevel2Field As Integer, ByVal vlngWhereLevel2Value As Integer, ByVal vlngWhereLevel3Field As Integer, ByVal vlngWhereLevel3Value As Integer, ByVal vlngSortOrder As Integer, ByVal vblnIncludeLeavers As Boolean) As Boolean

        On Error GoTo ERROR_HANDLER

        Dim colEmps As New clsEmployeesForCompanys

        ' Queries employees for the current company and user with the given sort order, leaver
        ' flag and up to three level filters. The other arguments are fixed values.
        If gobjVELRERIX.TorteTecSelectEmployeesForCompany( _
                gobjGlobalData.CurrentCompany.PKCompany, _
                gobjGlobalData.CurrentUser.QPayMode, _
                colEmps, _
                gobjGlobalData.CurrentUser.PKUser, _
                vlngSortOrder, _
                vblnIncludeLeavers, _
                -1, _
                -1, _
                "", _
                vlngWhereLevel1Field, _
                vlngWhereLevel1Value, _
                vlngWhereLevel2Field, _
                vlngWhereLevel2Value, _
                vlngWhereLevel3Field, _
                vlngWhereLevel3Value, _
                0, _
                0, _
                0) Then
            ' For a non-empty result, the key is "Emp" followed by the first employee's primary
            ' key (for example, "Emp42"). An empty or failed query leaves rstrNodeKey as the
            ' caller passed it.
            If colEmps.Count > 0 Then
                rstrNodeKey = "Emp" & colEmps(1).PKEmployee
            End If

        End If

Exit_HERE:

        Exit Function

ERROR_HANDLER:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.ReturnNodeforEmp"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Function

    ''' <summary>
    ''' The get national minimum wage.
    ''' </summary>
    ''' <param name="vlngTaxYear">The vlng tax year.</param>
    ''' <param name="vlngAge">The vlng age.</param>
    ''' <param name="vblnPreOct">The vbln pre oct.</param>
    ''' <param name="vblnApprentice">The vbln apprentice.</param>
    ''' <param name="vdtmPayEndDate">The vdtm pay end date.</param>
    ''' <returns>The <see cref="Double"/>.</returns>
    Private Function GetNationalMinimumWage(ByVal vlngTaxYear As Integer, ByVal vlngAge As Integer, ByVal vblnPreOct As Boolean, ByVal vblnApprentice As Boolean, ByVal vdtmPayEndDate As Date) As Double

        On Error GoTo Err_GetNationalMinimumWage

        Dim dblNationalMinimumWage As Double
        Dim lngApprenticeshipYear As Integer
        Dim blnIsFirstYearApprenticeship As Boolean

        ' TaxYear must be set before NMWRATES is called, and both happen before any rate property
        ' is read.
        Dim objPAYEX As New BELDAVO.PAYEX

        With objPAYEX
            .TaxYear = vlngTaxYear
            .NMWRATES()

            'Option Markers
            ' 0=Monthly, 1=weekly, 2Weekly, 4weekly, 5Qtrly,6HalfYearly 12=annual
            'Extra Marker 8 = days in week, 9 = days in pay period, 14 = weeks in pay period, 

            'Payweek value passed will be the no of Days into the pay year

            If vlngTaxYear >= 2017 Then

                ' From tax year 2017, the age bands pick a rate, and ages below 16 fall into Case
                ' Else first. The zero override after the Select Case is therefore what gives
                ' under-16s a rate of 0.
                Select Case vlngAge

                    Case 16, 17
                        dblNationalMinimumWage = CDbl(.NMWAgeUnder18)
                    Case 18, 19, 20
                        dblNationalMinimumWage = CDbl(.NMWAge18to20)
                    Case 21, 22, 23, 24
                        dblNationalMinimumWage = CDbl(.NMWAge21to24)
                    Case Else
                        dblNationalMinimumWage = CDbl(.NMWAge25andOlder)
                End Select

                If vlngAge < 16 Then
                    dblNationalMinimumWage = 0
                End If

                ' The apprentice rate replaces the band rate, even for an under-16 apprentice,
                ' because this check comes after the zero override.
                If vblnApprentice Then
                    dblNationalMinimumWage = CDbl(.NMWAgeApprentice)             ' Applies to Under 19 OR 19 or Over who are less than a year into an apprenticeship

                    ' DateDiff with Year counts calendar-year boundaries crossed, not full years.
                    ' The first year is therefore judged against one full year from the join date.
                    ' JoinDate comes from the current employee, not from a parameter.
                    lngApprenticeshipYear = DateDiff(Microsoft.VisualBasic.DateInterval.Year, gobjGlobalData.CurrentEmployee.JoinDate, vdtmPayEndDate)
                    ' The first year runs until one calendar year after the current employee's
                    ' JoinDate. For example, a JoinDate of 10 Jun with a pay end of 9 Jun the next
                    ' year counts as first year; a pay end of 10 Jun does not.
                    If vdtmPayEndDate < DateAdd(Microsoft.VisualBasic.DateInterval.Year, 1, gobjGlobalData.CurrentEmployee.JoinDate) Then
                        blnIsFirstYearApprenticeship = True
                    Else
                        blnIsFirstYearApprenticeship = False
                    End If

                End If

                ' Age 25 or over then takes NLW, even for an apprentice. The next check restores
                ' the apprentice rate only for the first year. So a 30-year-old apprentice gets
                ' the apprentice rate in the first year and NLW afterwards, while a 20-year-old
                ' apprentice keeps the apprentice rate throughout.
                If vlngAge >= 25 Then
                    dblNationalMinimumWage = CDbl(.NLW) 'Just setting it to the National Living Wage
                End If

                If blnIsFirstYearApprenticeship And vlngAge >= 19 Then
                    dblNationalMinimumWage = CDbl(.NMWAgeApprentice) ' Applies to 19 or Over who are less than a year into an apprenticeship
                End If


            Else
                ' Before 2017, separate pre- and post-October rate sets are used. In the 18–21
                ' band, age 21 gets the 18–21 rate up to tax year 2010, and the adult rate from
                ' 2011 on.
                If vblnPreOct = True Then

                    Select Case vlngAge
                        Case 16, 17
                            dblNationalMinimumWage = CDbl(.NMW1617PreOct)
                        Case 18, 19, 20, 21
                            If vlngTaxYear <= 2010 Then
                                dblNationalMinimumWage = CDbl(.NMW1821PreOct)
                            Else
                                If vlngAge = 21 Then
                                    dblNationalMinimumWage = CDbl(.NMWAPreOct)
                                Else
                                    dblNationalMinimumWage = CDbl(.NMW1821PreOct)
                                End If
                            End If
                        Case Else
                            dblNationalMinimumWage = CDbl(.NMWAPreOct)
                    End Select

                    If vlngAge < 16 Then
                        dblNationalMinimumWage = 0
                    End If

                    If vblnApprentice Then
                        dblNationalMinimumWage = CDbl(.NMWApprenticePreOct) ' Applies to Under 19 OR 19 or Over who are less than a year into an apprenticeship

                        lngApprenticeshipYear = DateDiff(Microsoft.VisualBasic.DateInterval.Year, gobjGlobalData.CurrentEmployee.JoinDate, vdtmPayEndDate)

                        If vdtmPayEndDate < DateAdd(Microsoft.VisualBasic.DateInterval.Year, 1, gobjGlobalData.CurrentEmployee.JoinDate) Then
                            blnIsFirstYearApprenticeship = True
                        Else
                            blnIsFirstYearApprenticeship = False
                        End If
                    End If

                    ' NLW applies only when the tax year is 2015 or later and the pay end date
                    ' falls after the "01/04/2016" literal. The literal is converted to a Date
                    ' using the current culture's date format.
                    If vlngAge >= 25 And vlngTaxYear >= 2015 And vdtmPayEndDate > "01/04/2016" Then
                        dblNationalMinimumWage = CDbl(.NLWPreOct)
                    End If

                    If blnIsFirstYearApprenticeship And vlngAge >= 19 Then
                        dblNationalMinimumWage = CDbl(.NMWApprenticePreOct) ' Applies to 19 or Over who are less than a year into an apprenticeship
                    End If

                Else

                    ' The post-October branch applies the same order of band, under-16,
                    ' apprentice, NLW and first-year steps, using the post-October rates.
                    Select Case vlngAge
                        Case 16, 17
                            dblNationalMinimumWage = CDbl(.NMW1617PostOct)
                        Case 18, 19, 20, 21
                            If vlngTaxYear <= 2010 Then
                                dblNationalMinimumWage = CDbl(.NMW1821PostOct)
                            Else
                                If vlngAge = 21 Then
                                    dblNationalMinimumWage = CDbl(.NMWAPostOct)
                                Else
                                    dblNationalMinimumWage = CDbl(.NMW1821PostOct)
                                End If
                            End If
                        Case Else
                            dblNationalMinimumWage = CDbl(.NMWAPostOct)
                    End Select

                    If vlngAge < 16 Then
                        dblNationalMinimumWage = 0
                    End If

                    If vblnApprentice Then
                        dblNationalMinimumWage = CDbl(.NMWApprenticePostOct) ' Applies to Under 19 OR 19 or Over who are less than a year into an apprenticeship

                        lngApprenticeshipYear = DateDiff(Microsoft.VisualBasic.DateInterval.Year, gobjGlobalData.CurrentEmployee.JoinDate, vdtmPayEndDate)

                        If vdtmPayEndDate < DateAdd(Microsoft.VisualBasic.DateInterval.Year, 1, gobjGlobalData.CurrentEmployee.JoinDate) Then
                            blnIsFirstYearApprenticeship = True
                        Else
                            blnIsFirstYearApprenticeship = False
                        End If
                    End If

                    If vlngAge >= 25 And vlngTaxYear >= 2015 And vdtmPayEndDate > "01/04/2016" Then
                        dblNationalMinimumWage = CDbl(.NLWPostOct)
                    End If

                    If blnIsFirstYearApprenticeship And vlngAge >= 19 Then
                        dblNationalMinimumWage = CDbl(.NMWApprenticePostOct) ' Applies to 19 or Over who are less than a year into an apprenticeship
                    End If

                End If

            End If

            ' Any error code left by the rate object is raised with a source of
            ' "frmMain.GetNationalMinimumWage", so the handler below passes it on unchanged.
            If .PAYErr <> 0 Then
                Err.Raise(vbObjectError + 1, "frmMain.GetNationalMinimumWage", "Error " & CStr(.PAYErr) & " occured in PAYE1718.DLL")
            End If

        End With

        ' The result falls through every override in order, so the last applicable rule wins.
        GetNationalMinimumWage = dblNationalMinimumWage

Exit_GetNationalMinimumWage:

        Exit Function

Err_GetNationalMinimumWage:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.GetNationalMinimumWage"
            End If

            .Raise(.Number, .Source, .Description)

        End With

    End Function


End Class
