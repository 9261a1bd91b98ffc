Imports GalneRen.Generic
Imports GalneRen.Generic.Constants
Imports DORVAVO.DataSets.Standard.dstLinkFiles
Imports DORVAVO.DataSets.Standard.dstErrorLogs
Imports DORVAVO.DataSets
Imports BRASAVEL
Imports DORVAVO.DataSets.Standard
Imports VELRERIX
Imports NORMEVEX
Imports TelreNia1718
Imports DORVAVO.DataSets.Standard.dstCompanyHistory
Imports DORVAVO.DataSets.Standard.dstPAYEReferences
Imports System.Data.SqlClient
Imports DORVAVO
Imports GalneRen.Payroll
Imports GalneRen.Generic.clsGeneric
Imports GalneRen.AutoEnrolment
Imports GalneRen.Payroll.Enums
Imports QuataFen
Imports SysaVio
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This handles employees not in an active AE pension who joined after duty start. Those with a
    ''' postponement date get a new end date derived from their pay reference period. The rest have
    ''' NoPostponement cleared. Every matched employee is saved.
    ''' </summary>
    Private Function UpdateNewEmpPostponement(ByVal vblnPRPalignedToTaxperiod As Boolean, ByVal vlngenmPayPeriodPRPType As GalneRen.AutoEnrolment.Enums.PayPeriodPRPType) As Boolean
        Dim mobjPay As New BRASAVEL.clsPay
        Dim mblnSuccess As Boolean
        Dim blnSaveFailed As Boolean
        Const cstrMODULE_NAME As String = "frmCompany"

        Dim mobjEmployee As VELRERIX.clsEmployee
        Dim dtmPayReferencePeriodEnd As Date
        Dim dtmPayReferencePeriodStart As Date
        Dim dtmPostponementStartDate As Date
        Dim dtmNewEmployeePostponementEndDate As Date
        Dim intLastPayNumber As Long
        Dim intPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Dim mobjCompany As New BRASAVEL.clsCompany
        Dim mobjPensionFund As New BRASAVEL.clsPensionFund
        Dim lngWorkerpayNo As Long
        Dim objEmployee As New BRASAVEL.clsEmployee
        Dim mobjLUPayFrequency As New BRASAVEL.clsLUPayFrequency
        Dim enmPRPDefinition As Integer
        Dim objCompany As New DORVAVO.DataSets.Standard.dstCompany.tblCompanyDataTable
        Dim objclsCompany As New BRASAVEL.clsCompany

        On Error GoTo ErrorHandler

        Dim mobjEmployees As New VELRERIX.clsEmployees

        'Get all live employees for this company
        If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, mobjEmployees, "") Then
            'If any exist then get the appropriate date of the postponment..
            For Each mobjEmployee In mobjEmployees.CollectionObj

                'Any employee not in an active pension who joined after duty start
                If mobjEmployee.ActiveAEPension = False And CDate2Julian(mobjEmployee.JoinDate) > CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) Then

                    'Does the employee have a deferral date?
                    If CDate(mobjEmployee.WorkerPostponeDate.ToString("dd/MM/yyyy")) > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then

                        If CDate2Julian(mobjEmployee.JoinDate) > CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) Then
                            dtmPostponementStartDate = mobjEmployee.JoinDate
                        Else
                            dtmPostponementStartDate = gobjGlobalData.CurrentCompany.DutyStart
                        End If

                        lngWorkerpayNo = ReturnPayFrequency(mobjEmployee.PKEmployee, "")

                        ' A StartPayWM below 1 means no start pay number is recorded, so one is
                        ' derived from the postponement start date. Pay frequency codes 1, 5, 6
                        ' and 7 are counted in tax months, and all others in tax weeks.
                        If mobjEmployee.StartPayWM < 1 Then
                            Select Case lngWorkerpayNo
                                Case 1, 5, 6, 7
                                    intLastPayNumber = ReturnTaxMonthNoFromDate(dtmPostponementStartDate, gobjGlobalData.CurrentCompany.PKCompany)
                                Case Else
                                    intLastPayNumber = ReturnTaxWeekNoFromDate(dtmPostponementStartDate, gobjGlobalData.CurrentCompany.PKCompany)
                            End Select
                        Else
                            intLastPayNumber = mobjEmployee.StartPayWM
                        End If

                        'Need to use new PRPDefinition
                        mobjCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(enmPRPDefinition, vblnPRPalignedToTaxperiod)

                        Call mobjPensionFund.GetPayReferencePeriod(dtmPostponementStartDate, dtmPayReferencePeriodStart, dtmPayReferencePeriodEnd, mobjEmployee.FKLUPayFrequency, intLastPayNumber, mobjEmployee.PKEmployee, enmPRPDefinition, vlngenmPayPeriodPRPType, gobjGlobalData.CurrentCompany.PKCompany, True)

                        'There are 2 reason we may never arrive at a populated "dtmNewEmployeePostponementEndDate"
                        ' 1 The company was fully rolled out when UPGRADING to Rollout 3. The user has taken the view that
                        '   during Rollout 2 we do not wish any of the workers to be advised of AE until they receive their "at rollout" communication
                        '   In these instances the data is translated from the current TAT EPC file where they are declared as enrolled.
                        '   However when the staging date changes it is treated as a exclusion by our application and the HMRC APP has no knowledge of it
                        '   YOU MUST Force the staging date to stay as the rollout 2 date as this is what they have told HMRC.
                        ' 2 This is not for UPGRADE type transitions.. This new employee may join on the first pay period. If he only earns below the LEL
                        '    there will be no need for an exclusion. The new employee rule will pick him up and we must not advise him until we should
                        '    have sent the CL.
                        'Need to check the correct start and end date of first pay period.. This should depend on Pay and Annual PRP Definition.
                        '   Pay definition is on the employee record, Annual PRP definition is at company level.

                        'If the employee joined before the date upgraded to new TALMEVIK then it must be upgrade and need to what the
                        'original postponement end date was
                        If CDate2Julian(mobjEmployee.JoinDate) < CDate2Julian(CDate("06/04/2017")) Then

                            ' Joiners before the fixed cut-off date get their pay reference period
                            ' recalculated from pay number 1, which replaces the result of the
                            ' earlier call that used the derived pay number.
                            Call mobjPensionFund.GetPayReferencePeriod(dtmPostponementStartDate, dtmPayReferencePeriodStart, dtmPayReferencePeriodEnd, mobjEmployee.FKLUPayFrequency, 1, mobjEmployee.PKEmployee, enmPRPDefinition, vlngenmPayPeriodPRPType, gobjGlobalData.CurrentCompany.PKCompany, True)

                            'Or if the company is on monthly staging we may not have enough new employees in a month to need the X+1 calc
                            mobjLUPayFrequency.GetEnumFromPK(intPayFrequency, mobjEmployee.FKLUPayFrequency)

                            dtmNewEmployeePostponementEndDate = mobjEmployee.WorkerPostponeDate
                            If objclsCompany.GetCompanyRow(gobjGlobalData.CurrentCompany.PKCompany, objCompany) Then

                                ' The end date is only set when the company row is read. If that
                                ' read or the derivation fails, the employee keeps its stored
                                ' postponement date.
                                mblnSuccess = objEmployee.GetDerivedNewEmployeePostponementEndDate(intPayFrequency, objCompany, mobjEmployee.JoinDate, dtmNewEmployeePostponementEndDate)
                                If Not mblnSuccess Then dtmNewEmployeePostponementEndDate = mobjEmployee.WorkerPostponeDate

                            End If
                        Else
                            'If any exist then get the appropriate date of the postponment..
                            Call ReturnPostponementDate(lngWorkerpayNo,
                        dtmPayReferencePeriodStart,
                        dtmNewEmployeePostponementEndDate,
                        qgPostponementType.qgNewEmployee,
                        intLastPayNumber,
                        mobjEmployee.FKLUPayFrequency,
                        vblnPRPalignedToTaxperiod,
                        vlngenmPayPeriodPRPType,
                        mobjEmployee.PKEmployee,
                        mobjEmployee.JoinDate,
                        mobjEmployee.FKLUPayFrequency)

                        End If

                        'Update the employee with the new deferral date..
                        mobjEmployee.WorkerPostponeDate = dtmNewEmployeePostponementEndDate

                        ' Only Sent is raised to SendAndUpdate, so a row already marked with
                        ' another portal status keeps it.
                        If mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If

                        ' A failed save is recorded in blnSaveFailed, so the function returns
                        ' False if any save fails. It returns False when no employee
                        ' qualifies.
                        mblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Employee", mobjEmployee)
                        If Not mblnSuccess Then blnSaveFailed = True

                    Else

                        'No deferral date so clear the employee's postponement flag ..

                        If mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If

                        ' Only the flag is reset here, and WorkerPostponeDate is left unchanged.
                        mobjEmployee.NoPostponement = False

                        mblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Employee", mobjEmployee)
                        If Not mblnSuccess Then blnSaveFailed = True
                    End If
                End If
            Next
        End If
        'Dispose of objects
        mobjEmployee = Nothing
        Return mblnSuccess And Not blnSaveFailed

' Any runtime error in the loop jumps here and ends the function, so later employees are not
' processed and earlier saves stay in place. No Return runs on this path, so the result is the
' Boolean default, False.
ErrorHandler:
        ' The source is replaced only when it is "NORSAVEL", compared case-insensitively, so
        ' errors raised elsewhere keep their own source.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = cstrMODULE_NAME & ".UpdateNewEmpPostponement"
        End If
        Call DisplayErrorMessage(Err)
    End Function

    ''' <summary>
    ''' This handles employees not in an active AE pension who joined on or before duty start. It
    ''' sets the postponement date from the screen's staging or own-postponement settings, chosen by
    ''' pay frequency, and saves each matched employee.
    ''' </summary>
    Private Function UpdateStagingPostponement() As Boolean

        Dim mblnSuccess As Boolean
        Dim mobjEmployee As VELRERIX.clsEmployee
        Dim mobjLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim dtmPayReferencePeriodEnd As Date
        Dim dtmPayReferencePeriodStart As Date
        Dim lngPayNo As Integer
        Dim enmPayPeriodPRPType As GalneRen.AutoEnrolment.Enums.PayPeriodPRPType

        ' This is the default alignment. The staging branch below overwrites it from the radio
        ' buttons before it is used.
        enmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod
        Dim lngPayFrequencyID As Long
        Dim mobjLUPayFrequency As New BRASAVEL.clsLUPayFrequency
        Dim strPayFrequencyDescription As String = ""

        Dim mobjEmployees As New VELRERIX.clsEmployees

        'Get all live employees for this company
        If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, mobjEmployees, "") Then
            'If any exist then get the appropriate date of the postponement..
            For Each mobjEmployee In mobjEmployees.CollectionObj
                'Any employee not in an active pension who joined on or before duty start
                If mobjEmployee.ActiveAEPension = False And CDate2Julian(mobjEmployee.JoinDate) <= CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) Then

                    ' This is true only when there is no last pay number and the tax year start
                    ' falls less than three months after duty start. Such employees take the
                    ' staging branch whatever date GetPayDate returns.
                    Dim blnNoLastPayWM As Boolean = mobjEmployee.LastPayWM = 0 And CDate2Julian(GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart) < CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart.AddMonths(3))

                    Dim PayDate As Date

                    PayDate = GetPayDate(mobjEmployee.LastPayWM)

                    ' Employees whose last pay date falls within three months of duty start get a
                    ' staging postponement. All others go to the Else branch and are saved with
                    ' NoPostponement = True.
                    If blnNoLastPayWM Or CDate2Julian(PayDate) < CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart.AddMonths(3)) Then

                        ' Select Case True runs the first case whose expression is True. An
                        ' unticked box therefore marks the employee as not postponed.
                        Select Case True
                            Case chkPostponeOnStaging.Checked
                                mobjEmployee.NoPostponement = False
                            Case Else
                                mobjEmployee.NoPostponement = True
                        End Select

                        Select Case True

                            Case radStagingOwnPostponement.Checked

                                ' The typed date is applied only when the delay assessment field
                                ' was changed and parses as a date. Otherwise WorkerPostponeDate
                                ' is left as it is.
                                If DirtyDelayAssessment Then

                                    If IsDate(mecDelayAssessmentDate.Text) Then
                                        ' dtmPayReferencePeriodEnd is not recalculated in this
                                        ' branch, so it holds whatever an earlier employee's pass
                                        ' through the other branch left, or the Date default if
                                        ' none has run yet.
                                        If CDate2Julian(dtmPayReferencePeriodEnd) < CDate2Julian(CDate(mecDelayAssessmentDate.Text)) Then
                                            ' The own postponement date is stored exactly as
                                            ' typed. Unlike the deferral labels, no day is
                                            ' subtracted.
                                            mobjEmployee.WorkerPostponeDate = CDate(mecDelayAssessmentDate.Text)
                                        ElseIf mobjEmployee.LastPayWM = 0 Then
                                            mobjEmployee.WorkerPostponeDate = CDate(mecDelayAssessmentDate.Text)
                                        End If
                                    End If

                                End If
                            Case Else

                                mobjLUPayFrequencys = New VELRERIX.clsLUPayFrequencys

                                ' An employee pay frequency of 0 falls back to the company's pay
                                ' frequency.
                                If mobjEmployee.FKLUPayFrequency = 0 Then
                                    lngPayFrequencyID = gobjGlobalData.CurrentCompany.FKLUPayFrequency
                                Else
                                    lngPayFrequencyID = mobjEmployee.FKLUPayFrequency
                                End If

                                ' Item(1) below reads the first row of this lookup.
                                mblnSuccess = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lngPayFrequencyID, mobjLUPayFrequencys)

                                If radAlignPayPeriodEnd.Checked Then : enmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod
                                Else : enmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.TaxPeriod
                                End If

                                If radPRPAlignTaxPeriod.Checked Then mobjLUPayFrequency.GetDescriptionFromPK(strPayFrequencyDescription, lngPayFrequencyID)

                                ReturnPayPeriodStartAndEnd(mobjEmployee.LastPayWM, mobjEmployee.PKEmployee, dtmPayReferencePeriodStart, dtmPayReferencePeriodEnd, lngPayFrequencyID, enmPayPeriodPRPType)

                                ' If the last pay period ended before the staging date, the period
                                ' is recalculated for the pay number that contains the staging
                                ' date. The deferral comparisons below then test against that
                                ' period.
                                If CDate2Julian(dtmPayReferencePeriodEnd) < CDate2Julian(mecStagingDate.Text) Then

                                    'Do not align to aprp as we recover payperiodstart and end above..
                                    Select Case mobjLUPayFrequencys.Item(1).PayFrequency
                                        ' These four descriptions are counted in tax months and
                                        ' every other description in tax weeks. The text must
                                        ' match the lookup's PayFrequency value.
                                        Case "Monthly", "Quarterly", "Annual", "Half-Yearly"
                                            lngPayNo = ReturnTaxMonthNoFromDate(CDate(mecStagingDate.Text), gobjGlobalData.CurrentCompany.PKCompany)
                                        Case Else
                                            lngPayNo = ReturnTaxWeekNoFromDate(CDate(mecStagingDate.Text), gobjGlobalData.CurrentCompany.PKCompany)
                                    End Select

                                    ReturnPayPeriodStartAndEnd(lngPayNo, mobjEmployee.PKEmployee, dtmPayReferencePeriodStart, dtmPayReferencePeriodEnd, lngPayFrequencyID, enmPayPeriodPRPType)

                                End If

                                ' A PayFrequency description outside these cases leaves
                                ' WorkerPostponeDate unchanged, but the employee is still saved
                                ' below.
                                Select Case mobjLUPayFrequencys.Item(1).PayFrequency

                                    Case "Monthly", "Quarterly", "Annual", "Half-Yearly"

                                        ' The monthly deferral label is applied only when it or
                                        ' the staging date was changed on this screen. Otherwise
                                        ' the stored postponement date is kept.
                                        If DirtyMonthlyPostponement Or DirtyStagingDate Then

                                            If IsDate(lblStagingDeferalMonthly.Text) Then
                                                If CDate2Julian(dtmPayReferencePeriodEnd) < CDate2Julian(CDate(lblStagingDeferalMonthly.Text)) Then
                                                    ' The postponement ends the day before the date
                                                    ' shown on the label, so a label showing the 10th
                                                    ' gives a WorkerPostponeDate of the 9th. The same
                                                    ' one-day offset applies to the weekly, 2-weekly and
                                                    ' 4-weekly cases.
                                                    mobjEmployee.WorkerPostponeDate = DateAdd(DateInterval.Day, -1, CDate(lblStagingDeferalMonthly.Text))
                                                ElseIf mobjEmployee.LastPayWM = 0 Then
                                                    mobjEmployee.WorkerPostponeDate = DateAdd(DateInterval.Day, -1, CDate(lblStagingDeferalMonthly.Text))
                                                End If
                                            End If

                                        End If

                                    Case "Weekly"

                                        If DirtyWeeklyPostponement Or DirtyStagingDate Then

                                            If IsDate(lblStagingDeferalWeekly.Text) Then
                                                If CDate2Julian(dtmPayReferencePeriodEnd) < CDate2Julian(CDate(lblStagingDeferalWeekly.Text)) Then
                                                    mobjEmployee.WorkerPostponeDate = DateAdd(DateInterval.Day, -1, CDate(lblStagingDeferalWeekly.Text))
                                                ElseIf mobjEmployee.LastPayWM = 0 Then
                                                    mobjEmployee.WorkerPostponeDate = DateAdd(DateInterval.Day, -1, CDate(lblStagingDeferalWeekly.Text))
                                                End If
                                            End If

                                        End If

                                    Case "2-weekly"

                                        If Dirty2WeeklyPostponement Or DirtyStagingDate Then

                                            If IsDate(lblStagingDeferal2Weekly.Text) Then
                                                If CDate2Julian(dtmPayReferencePeriodEnd) < CDate2Julian(CDate(lblStagingDeferal2Weekly.Text)) Then
                                                    mobjEmployee.WorkerPostponeDate = DateAdd(DateInterval.Day, -1, CDate(lblStagingDeferal2Weekly.Text))
                                                ElseIf mobjEmployee.LastPayWM = 0 Then
                                                    mobjEmployee.WorkerPostponeDate = DateAdd(DateInterval.Day, -1, CDate(lblStagingDeferal2Weekly.Text))
                                                End If
                                            End If

                                        End If

                                    Case "4-weekly"

                                        If Dirty4WeeklyPostponement Or DirtyStagingDate Then

                                            If IsDate(lblStagingDeferal4Weekly.Text) Then
                                                If CDate2Julian(dtmPayReferencePeriodEnd) < CDate2Julian(CDate(lblStagingDeferal4Weekly.Text)) Then
                                                    mobjEmployee.WorkerPostponeDate = DateAdd(DateInterval.Day, -1, CDate(lblStagingDeferal4Weekly.Text))
                                                ElseIf mobjEmployee.LastPayWM = 0 Then
                                                    mobjEmployee.WorkerPostponeDate = DateAdd(DateInterval.Day, -1, CDate(lblStagingDeferal4Weekly.Text))
                                                End If
                                            End If

                                        End If

                                End Select

                        End Select

                        If mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If

                        mblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Employee", mobjEmployee)

                    Else
                        'Employee is just on through the merged postponements so the instruction is they should not be enrolled until the 36th month
                        'there is no postponement for re-enrolling or brand new onto staged or pre staged companies.
                        If mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If

                        ' The postponement date is left as stored, and only the flag changes.
                        mobjEmployee.NoPostponement = True

                        mblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Employee", mobjEmployee)

                    End If
                End If
            Next
        End If
        'Dispose of objects
        mobjEmployee = Nothing
        Return mblnSuccess
    End Function

End Class
