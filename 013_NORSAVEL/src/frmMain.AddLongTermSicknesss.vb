' Splits the current tax period into Sunday-to-Saturday chunks and creates one new sick row per
' chunk in mcolPaySicks, working out statutory sick pay for each and keeping a running total of
' weeks of sickness. It reads the totals from the employee's latest stored pay and its last sick
' row, checks earnings against the lower NIC band and the SMP window, and stops paying once the
' 28-week limit is crossed. The summed SSP goes onto the pay record and the additions label. A
' second routine reports whether either of the first two pension funds on the pay is marked as an
' APP.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing.Printing
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Collections.ObjectModel
Imports GalneRen.AutoEnrolment
Imports GalneRen.AutoEnrolment.Contribution
Imports GalneRen.AutoEnrolment.Enums
Imports NorteTor
Imports Microsoft.Office.Interop
Imports PdfSharp.Pdf
Imports System.Linq
Imports QuataFen
Imports VELRERIX
Imports VELRERIX.clsLUMaritalStatuss
Imports VELRERIX.clsAdvanceLoans
Imports VELRERIX.clsEmployeeDetailss
Imports VELRERIX.clsPaySickAdjustments
Imports VELRERIX.clsPayFlexiBenefits
Imports VELRERIX.clsPayMultiplePaymentss
Imports BELDAVO

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


    '** Sets the Long Term Sickness Dates for all of a Members Sick Days for the current Tax Month
    Public Function AddLongTermSicknesss(ByVal vblnMultiPeriodCalc As Boolean) As Boolean

        ' Limit in weeks on accumulated sickness, used both as the cut-off and to pay out the part
        ' of a week left before it.
        Const mconSSPPeriod As Integer = 28

        Dim lblnOK As Boolean
        Dim lblnSickAddedThisPass As Boolean
        Dim lblnSickAddedThisPeriod As Boolean
        Dim lblnSSPNotDue As Boolean
        Dim lblnEndOfPeriod As Boolean
        Dim lblnSMP As Boolean

        Dim ldblAverageWeeklyEarnings As Double
        Dim ldblSSP As Double
        Dim ldblSicknessDay As Double
        Dim ldblAccumulatedNumberOfWeeks As Double
        Dim ldblPreviousNumberOfWeeks As Double

        Dim ldatSicknessSTartDate As Date
        Dim ldatSicknessEndDate As Date
        Dim ldatPayDateStartDate As Date
        Dim ldatPayDateEndDate As Date
        Dim ldatPriorWagesStartDate As Date

        Dim llngPayPeriod As Long
        Dim llngNumberOfQualifyingDays As Long
        Dim llngRowIterator As Long
        Dim llngAccumulatedNumberOfSickDays As Long

        Dim lintPriorWagesWeekM As Integer
        Dim lintNIC As Integer
        Dim lintSickDayAddition As Integer
        Dim lintSickDeduction As Integer
        Dim lintPriorWagesTaxMonth As Integer

        Dim lblnM As Boolean
        Dim lblnT As Boolean
        Dim lblnW As Boolean
        Dim lblnTh As Boolean
        Dim lblnF As Boolean
        Dim lblnS As Boolean
        Dim lblnSa As Boolean

        Dim lobjPayFrequency As clsLUPayFrequencys
        Dim lobjPaySick As clsPaySick
        Dim lobjPaySicksSelected As New clsPaySicks
        Dim lobjPays As clsPays
        Dim lfrmPayAdditionDeductions As frmPayAdditionDeductions
        Dim lobjPAYEX As New PAYEX

        lblnSickAddedThisPeriod = False
        lfrmPayAdditionDeductions = New frmPayAdditionDeductions

        lblnSickAddedThisPass = True

        On Error GoTo AddLongTermSicknesss_Error

        Dim lstrPayFrequency As String = ""

        '** Caluclate the whole month period for the tax month
        Call modGeneric.ReturnPayPeriodStartAndEnd(mObjPay.TaxWM, mObjPay.FKEmployee, ldatPayDateStartDate, ldatPayDateEndDate, 0, PayPeriodPRPType.PayPeriod)
        '** Initialise the first dates for the current iteration of the process
        ldatSicknessEndDate = ldatPayDateEndDate
        ' Start of the first chunk; after each pass it moves to the day after the chunk just
        ' processed.
        ldatPriorWagesStartDate = ldatPayDateStartDate
        '** Determine if you are in the middle of a long-term sickness period
        If CDate2Julian(gobjGlobalData.CurrentEmployee.LongTermSicknessenddate) < CDate2Julian(ldatSicknessEndDate) Then
            ' If the long-term sickness ends before the pay period does, processing stops at that
            ' date.
            ldatSicknessEndDate = gobjGlobalData.CurrentEmployee.LongTermSicknessenddate
            ' A sickness that ended before this pay period adds nothing to it.
            lblnEndOfPeriod = CDate2Julian(ldatSicknessEndDate) < CDate2Julian(ldatPayDateStartDate)
        End If

        '** Collect earnings information on a weekly basis
        lobjPayFrequency = New clsLUPayFrequencys
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", mObjPay.FKLUPayFrequency, lobjPayFrequency) Then
            lstrPayFrequency = lobjPayFrequency.Item(1).PayFrequency
        End If

        While Not lblnEndOfPeriod

            '** Get the current works week ending date
            ldatSicknessSTartDate = ldatPayDateEndDate
            ' Each chunk runs from the current start date forward to the next Saturday, then is
            ' clipped to the pay period end and the sickness end.
            ldatSicknessEndDate = ldatPriorWagesStartDate

            ' Weekday counting from Sunday returns 7 for Saturday, so a start on a Wednesday gives
            ' a Wednesday-to-Saturday chunk, and the next chunk runs Sunday to Saturday.
            Do Until Weekday(ldatSicknessEndDate, FirstDayOfWeek.Sunday) = 7
                ldatSicknessEndDate = DateAdd(DateInterval.Day, 1, ldatSicknessEndDate)
            Loop

            '** Make sure you don't go outside the pay week either
            If CDate2Julian(ldatSicknessEndDate) > CDate2Julian(ldatPayDateEndDate) Then
                ldatSicknessEndDate = ldatPayDateEndDate
            End If

            If CDate2Julian(gobjGlobalData.CurrentEmployee.LongTermSicknessenddate) < CDate2Julian(ldatSicknessEndDate) Then
                ldatSicknessEndDate = gobjGlobalData.CurrentEmployee.LongTermSicknessenddate
                ldatSicknessSTartDate = ldatSicknessEndDate
                ' Once the sickness end falls inside this chunk, the chunk is shortened to that
                ' date and this becomes the last pass; the start date is also set to it, so EndPIW
                ' on the row becomes that end date.
                lblnEndOfPeriod = True
            End If

            '** Initialise monthly accumulators
            llngAccumulatedNumberOfSickDays = 0

            '** Using the SickNumberPaid add data to the clsSick list collection
            lobjPaySick = mcolPaySicks.Add("")

            With lobjPaySick

                ' For weekly payrolls this value is cleared before each chunk, so CalculateSSPDue
                ' starts from zero on every row.
                If lstrPayFrequency = "Weekly" Then lintPriorWagesTaxMonth = Nothing

                .PKPaySick = -1
                .FKPay = mObjPay.PKPay
                .AverageWeeklyEarnings = Nothing
                .SickStartDate = ldatPriorWagesStartDate
                .SickEndDate = ldatSicknessEndDate
                .TotalNumberOfWeeks = Nothing
                .QualifyingDays = gobjGlobalData.CurrentEmployee.SSPQualifyingDays

                '*** Check for a previously stored SSP Periods on the Current Payroll record
                lobjPays = New clsPays
                ' The last pay returned for the employee is used, and its last sick row supplies
                ' the totals this run carries on from.
                lblnOK = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, lobjPays)
                If lobjPays.Count > 0 Then
                    If vblnMultiPeriodCalc Then
                        llngPayPeriod = lobjPays.Item(lobjPays.Count).PKPay
                    Else
                        llngPayPeriod = lobjPays.Item(lobjPays.Count).PKPay
                    End If
                    If gobjVELRERIX.TorteTecSelectEntityByFK("PaySick", "Pay", llngPayPeriod, lobjPaySicksSelected, "") Then
                        ' The stored total weeks are only read on the first pass; later chunks
                        ' keep adding to the running totals already held in memory.
                        ' ldblSicknessDay keeps this stored value for the whole run.
                        If lblnSickAddedThisPass Then
                            ldblAccumulatedNumberOfWeeks = lobjPaySicksSelected.Item(lobjPaySicksSelected.Count).TotalNumberOfWeeks
                            ldblSicknessDay = lobjPaySicksSelected.Item(lobjPaySicksSelected.Count).TotalNumberOfWeeks
                            ldblPreviousNumberOfWeeks = lobjPaySicksSelected.Item(lobjPaySicksSelected.Count).TotalNumberOfWeeks
                        End If

                        .StartPIW = lobjPaySicksSelected.Item(lobjPaySicksSelected.Count).StartPIW
                        .EndPIW = ldatSicknessSTartDate
                        .AverageWeeklyEarnings = lobjPaySicksSelected.Item(lobjPaySicksSelected.Count).AverageWeeklyEarnings
                    End If

                    '*** Determine Average Weekly Earnings
                    If .AverageWeeklyEarnings = 0 Then
                        If modAbsenceRecording.CalculateAverageWeeklyEarnings(ldblAverageWeeklyEarnings, mObjPay.PayDate, mObjPay.FKEmployee, mObjPay.TaxWM, lintPriorWagesWeekM, True) Then
                            .AverageWeeklyEarnings = ldblAverageWeeklyEarnings
                        End If
                    End If

                    If .AverageWeeklyEarnings > 0 Then
                        '*** Get the LEL for this current period
                        With lobjPAYEX
                            ' Uses the year before the one in the first four characters of the
                            ' global tax year when loading the NIC bands.
                            .TaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4)) - 1
                            .PAYErr = 32767
                            .PayDate = Nothing
                            .NIC()
                            ' PAYErr is preset before NIC(), and any nonzero value left after the
                            ' call is raised as an error.
                            If .PAYErr Then Err.Raise(vbObjectError + 1, "frmMain.AddLongTermSicknesss", "Error " & .PAYErr & " occurred in PAYE1718.DLL")
                        End With

                        ' The first weekly NIC band is taken as the lower earnings limit; earnings
                        ' below it make the row not due.
                        lintNIC = lobjPAYEX.NICBandW(0)
                        If .AverageWeeklyEarnings < lintNIC Then
                            .SSPNotDueReason = "Average weekly earnings are less than the LEL"
                            .SSPDue = 0
                            .SSPNotDue = True
                            lblnSSPNotDue = True
                        Else
                            ' Only clears a not-due state that this same LEL check set earlier, so
                            ' reasons set elsewhere are left in place.
                            If .SSPNotDueReason = "Average weekly earnings are less than the LEL" Then
                                .SSPNotDueReason = ""
                                .SSPDue = 0
                                .SSPNotDue = False
                                lblnSSPNotDue = False
                            End If
                        End If

                    End If
                End If

                '*** Check here for an SMP (M1/SMP2) form or a 39 Week periods of SSP.
                If WithinSMP26Weeks(gobjGlobalData.CurrentEmployee.PKEmployee, .SickStartDate) Then
                    .SSPNotDue = True
                    .SSPDue = Nothing
                    .SSPNotDueReason = "Cannot take SSP within 39 Weeks from an SMP start date"
                    lblnSSPNotDue = True
                End If

                ' Shown once per chunk, and the flag is cleared so the next chunk only warns if
                ' its own checks fail.
                If lblnSSPNotDue Then
                    Call DisplayInformationMessage("An SSP1 Form should be filled out for this employee." & vbNewLine & .SSPNotDueReason)
                    lblnSSPNotDue = False
                End If

                If Not .SSPNotDue Then
                    '*** Work out how many days SSP he is entitled to.
                    llngNumberOfQualifyingDays = gobjGlobalData.CurrentEmployee.SSPQualifyingDays

                    '*** Binary Break Down Of SSPQualifying Days
                    For llngRowIterator = 6 To 0 Step -1
                        ' SSPQualifyingDays is a bit mask: bit 0 is Monday through bit 4 Friday,
                        ' bit 5 Saturday and bit 6 Sunday. For 31 (16+8+4+2+1) the bits for Friday
                        ' through Monday are set and the day count is 5.
                        If llngNumberOfQualifyingDays >= 2 ^ llngRowIterator Then
                            llngAccumulatedNumberOfSickDays = llngAccumulatedNumberOfSickDays + 1
                            llngNumberOfQualifyingDays = llngNumberOfQualifyingDays - (2 ^ llngRowIterator)
                            Select Case llngRowIterator
                                Case 0 : lblnM = True
                                Case 1 : lblnT = True
                                Case 2 : lblnW = True
                                Case 3 : lblnTh = True
                                Case 4 : lblnF = True
                                Case 5 : lblnSa = True
                                Case 6 : lblnS = True
                            End Select
                        End If
                    Next

                    '*** Call the SSP Calculation
                    lfrmPayAdditionDeductions.mcolPaySicks = mcolPaySicks
                    lobjPaySick.SSPDue = lfrmPayAdditionDeductions.CalculateSSPDue(lobjPaySick, lintPriorWagesTaxMonth, lintSickDayAddition, lintSickDeduction, lblnSMP, True, False)

                    If lobjPaySick.SSPDue > 0 Then
                        '*** Calculate the SSP Prior Info
                        ldblPreviousNumberOfWeeks = ldblAccumulatedNumberOfWeeks
                        ' Weeks are added as the prior-wages value left after CalculateSSPDue
                        ' divided by the qualifying-day count; with 5 qualifying days and a value
                        ' of 5, one week is added.
                        ldblAccumulatedNumberOfWeeks = ldblAccumulatedNumberOfWeeks + (lintPriorWagesTaxMonth / llngAccumulatedNumberOfSickDays)
                    End If

                    '*** Has the total number of weeks shifted across the (28/39/52) Weeks Eligibility Periods? If so reset SSP
                    lobjPaySick.TotalNumberOfWeeks = Format(ldblAccumulatedNumberOfWeeks, "0.00")
                    ' At 29 weeks or more, or when the stored total had already reached 28, no SSP
                    ' is paid for this chunk.
                    If ldblAccumulatedNumberOfWeeks >= mconSSPPeriod + 1 Or ldblSicknessDay >= mconSSPPeriod Then
                        .SSPNotDue = True
                        .SSPDue = Nothing
                        .SSPNotDueReason = "Cannot have more than 28 weeks Sick Leave"
                    ElseIf ldblAccumulatedNumberOfWeeks > mconSSPPeriod And ldblSicknessDay < mconSSPPeriod Then
                        '*** Create the SSP Rates file for the broken taxyear
                        lobjPAYEX = New PAYEX
                        With lobjPAYEX
                            ' Here the rates are loaded for the year in the tax-year string
                            ' itself, not the year before as in the LEL check.
                            .TaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4))
                            .PAYErr = 32767
                            .PayDate = Nothing
                            .NIC()
                            If .PAYErr Then Err.Raise(vbObjectError + 1, "frmMain.AddLongTermSicknesss", "Error " & .PAYErr & " occurred in PAYE1718.DLL")
                        End With
                        lobjPAYEX.SSPRATES()

                        If lstrPayFrequency = "Weekly" Then
                            lobjPaySick.SSPDue = FormatString(RoundUpToNearestPenny(Convert.ToDouble(lobjPAYEX.SSPWklyRate) * (mconSSPPeriod - ldblSicknessDay)), mstr_CURRENCY_FORMAT)
                        Else
                            lobjPaySick.SSPDue = FormatString(RoundUpToNearestPenny(Convert.ToDouble(lobjPAYEX.SSPWklyRate) * (mconSSPPeriod - ldblPreviousNumberOfWeeks)), mstr_CURRENCY_FORMAT)
                        End If

                        lobjPaySick.SSPNotDueReason = "28 week limit reached"

                        '*** Set the Irregular Payment Flag
                        gobjGlobalData.CurrentEmployee.IrregularPayment = True
                        ' A row already sent to the portal is flagged to be sent again, so the
                        ' irregular payment flag reaches it; the employee is then saved.
                        If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then _
                        gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate

                        lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

                        ' The stored total is capped at 28, so a later pay reading this row
                        ' through the ElseIf check above pays nothing more.
                        lobjPaySick.TotalNumberOfWeeks = 28
                        If lobjPaySick.SSPDue > 0 Then
                            ldblSSP = ldblSSP + lobjPaySick.SSPDue
                        End If
                    Else
                        ' Totals of 28 weeks or less add the full SSP from CalculateSSPDue.
                        ldblSSP = ldblSSP + lobjPaySick.SSPDue
                    End If
                End If
            End With

            '** Reset the dates if we are doing the current iteration - This should return the whole month period for the tax month
            If CDate2Julian(ldatSicknessEndDate) < CDate2Julian(ldatPayDateEndDate) Then
                ' Ending before the pay period end means another chunk is needed, starting the
                ' next day; otherwise the loop stops.
                ldatPriorWagesStartDate = DateAdd("d", 1, ldatSicknessEndDate)
            Else
                ldatSicknessEndDate = ldatPayDateEndDate
                lblnEndOfPeriod = True
            End If
            '** All sick days have to be in the same PIW so we have to go through it again.
            lblnSickAddedThisPass = False
        End While

        '*** Put the Total SSP in the Pay Record
        If lblAdditions.Text = "" Then
            ' SSP is added to any amount already shown as additions, while mObjPay.SSP below
            ' receives only this run's SSP.
            lblAdditions.Text = FormatString(ldblSSP, mstr_CURRENCY_FORMAT)
        Else
            lblAdditions.Text = FormatString(CDbl(lblAdditions.Text) + ldblSSP, mstr_CURRENCY_FORMAT)
        End If

        mObjPay.SSP = ldblSSP
        lfrmPayAdditionDeductions = Nothing


        '**
        Return lblnOK
        '**

AddLongTermSicknesss_Error:

        With Err
            ' A generic source is replaced by this method's name before the error is raised again
            ' to the caller.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.AddLongTermSicknesss"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '** Returns true if an APP is needed
    Private Function IsAPP() As Boolean

        On Error GoTo IsAPP_Error

        '** Assume false
        IsAPP = False

        ' Only the first two pension funds on the pay are checked; the second is looked up only
        ' when the first is not an APP.
        If mcolPayPensionFunds.Count > 0 Then
            Dim lobjPensionFunds As New clsPensionFunds
            If gobjVELRERIX.TorteTecSelectEntity("PensionFund", mcolPayPensionFunds.Item(1).FKPensionFund, lobjPensionFunds) Then
                IsAPP = lobjPensionFunds.Item(1).IRAPP
            End If
            If mcolPayPensionFunds.Count >= 2 Then
                If IsAPP = False Then
                    lobjPensionFunds = New clsPensionFunds
                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", mcolPayPensionFunds.Item(2).FKPensionFund, lobjPensionFunds) Then
                        IsAPP = lobjPensionFunds.Item(1).IRAPP
                    End If
                End If
            End If
        End If
        '**
        Exit Function
        '**

IsAPP_Error:

        With Err
            ' Rewrites a generic source before raising the error again, as the other routine does.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CalculatePensionConts"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
