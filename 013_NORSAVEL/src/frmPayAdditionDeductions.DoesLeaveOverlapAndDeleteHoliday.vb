' Checks an entered absence date range against an employee's existing leave records, and removes
' holiday-pay addition lines and holiday records from the form's lists. It also works out the
' holiday credit balance, copies statutory pay totals into the pay object and builds the
' employee's qualifying-days bit mask. The methods share the form's in-memory collections (the
' mcol fields), mObjPay, mobjEmployee and the global current employee and user. Every method uses
' On Error to jump to a handler that relabels the error source and reports it. Each sets its
' result to True only on reaching its end, except DoesLeaveOverlap, whose result is the overlap
' answer.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.Collections.Generic

Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the range typed into mecStartDate and mecEndDate clashes with any of the
    ''' employee's saved or on-form SMP, SAP, SPP, shared parental leave, absence or sick records,
    ''' and shows a message when it does.
    ''' </summary>
    Public Function DoesLeaveOverlap() As Boolean

        On Error GoTo ErrorHandler

        Dim objPaySAP As VELRERIX.clsPaySAP
        Dim objPaySAPs As VELRERIX.clsPaySAPs

        objPaySAPs = New VELRERIX.clsPaySAPs
        ' The True/False results of these six loads overwrite one another and are then reset
        ' below, so they never decide the answer; they only survive if an error reaches the
        ' handler before the reset.
        DoesLeaveOverlap = gobjVELRERIX.TorteTecSelectPaySAPForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySAPs)

        Dim objPaySharedPLs As VELRERIX.clsPaySharedPLs

        Dim objPaySick As VELRERIX.clsPaySick
        Dim objPaySicks As VELRERIX.clsPaySicks

        Dim objPaySMP As VELRERIX.clsPaySMP
        Dim objPaySMPs As VELRERIX.clsPaySMPs

        Dim objPaySPP As VELRERIX.clsPaySPP
        Dim objPaySPPs As VELRERIX.clsPaySPPs

        objPaySPPs = New VELRERIX.clsPaySPPs
        DoesLeaveOverlap = gobjVELRERIX.TorteTecSelectPaySPPForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySPPs)

        objPaySharedPLs = New VELRERIX.clsPaySharedPLs
        DoesLeaveOverlap = gobjVELRERIX.TorteTecSelectPayshPPforEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySharedPLs)

        objPaySMPs = New VELRERIX.clsPaySMPs
        DoesLeaveOverlap = gobjVELRERIX.TorteTecSelectPaySMPForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySMPs)

        Dim objPayAbsence As VELRERIX.clsPayAbsence
        Dim objPayAbsences As VELRERIX.clsPayAbsences

        objPayAbsences = New VELRERIX.clsPayAbsences
        DoesLeaveOverlap = gobjVELRERIX.TorteTecSelectPayAbsenceForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPayAbsences)

        objPaySicks = New VELRERIX.clsPaySicks
        DoesLeaveOverlap = gobjVELRERIX.TorteTecSelectPaySickForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySicks)

        ' Starts from "no overlap" so only a date match can set True. The loops do not stop at the
        ' first match, so every record is tested.
        DoesLeaveOverlap = False

        ' These first six loops test the records just read back for the employee into the local
        ' collections.
        For Each objPaySMP In objPaySMPs.CollectionObj

            With objPaySMP

                ' A period counts as overlapping when the entered start or end date falls inside
                ' an existing period, both ends inclusive, or when the entered period covers an
                ' existing one. For example, a new absence that ends on the day an existing one
                ' starts is reported.
                If (CDate(mecStartDate.Text) >= .SMPStartDate And CDate(mecStartDate.Text) <= .SMPEndDate) Or _
                    (CDate(mecEndDate.Text) >= .SMPStartDate And CDate(mecEndDate.Text) <= .SMPEndDate) Or _
                    (CDate(mecStartDate.Text) <= .SMPStartDate And CDate(mecEndDate.Text) >= .SMPEndDate) Then

                    DoesLeaveOverlap = True
                End If

            End With

        Next

        For Each objPaySAP In objPaySAPs.CollectionObj

            With objPaySAP

                If (CDate(mecStartDate.Text) >= .SAPStartDate And CDate(mecStartDate.Text) <= .SAPEndDate) Or _
                    (CDate(mecEndDate.Text) >= .SAPStartDate And CDate(mecEndDate.Text) <= .SAPEndDate) Or _
                    (CDate(mecStartDate.Text) <= .SAPStartDate And CDate(mecEndDate.Text) >= .SAPEndDate) Then

                    DoesLeaveOverlap = True
                End If

            End With

        Next

        For Each objPaySPP In objPaySPPs.CollectionObj

            With objPaySPP

                If (CDate(mecStartDate.Text) >= .SPPStartDate And CDate(mecStartDate.Text) <= .SPPEndDate) Or _
                    (CDate(mecEndDate.Text) >= .SPPStartDate And CDate(mecEndDate.Text) <= .SPPEndDate) Or _
                    (CDate(mecStartDate.Text) <= .SPPStartDate And CDate(mecEndDate.Text) >= .SPPEndDate) Then

                    DoesLeaveOverlap = True
                End If

            End With

        Next

        ' Declared As Object, so the date properties are resolved late, at run time, which Option
        ' Strict Off allows.
        For Each objPaySharedPL As Object In objPaySharedPLs.CollectionObj

            With objPaySharedPL

                If ((CDate(mecStartDate.Text) >= .SharedPLThisPeriodStartDate And CDate(mecStartDate.Text) <= .SharedPLThisPeriodEndDate) Or _
                    (CDate(mecEndDate.Text) >= .SharedPLThisPeriodStartDate And CDate(mecEndDate.Text) <= .SharedPLThisPeriodEndDate) Or _
                    (CDate(mecStartDate.Text) <= .SharedPLThisPeriodStartDate And CDate(mecEndDate.Text) >= .SharedPLThisPeriodEndDate)) Then

                    DoesLeaveOverlap = True
                End If

            End With

        Next

        For Each objPayAbsence In objPayAbsences.CollectionObj

            With objPayAbsence

                If (CDate(mecStartDate.Text) >= .AbsenceStartDate And CDate(mecStartDate.Text) <= .AbsenceEndDate) Or _
                    (CDate(mecEndDate.Text) >= .AbsenceStartDate And CDate(mecEndDate.Text) <= .AbsenceEndDate) Or _
                    (CDate(mecStartDate.Text) <= .AbsenceStartDate And CDate(mecEndDate.Text) >= .AbsenceEndDate) Then

                    DoesLeaveOverlap = True
                End If

            End With

        Next

        For Each objPaySick In objPaySicks.CollectionObj

            With objPaySick

                If (CDate(mecStartDate.Text) >= .SickStartDate And CDate(mecStartDate.Text) <= .SickEndDate) Or _
                    (CDate(mecEndDate.Text) >= .SickStartDate And CDate(mecEndDate.Text) <= .SickEndDate) Or _
                    (CDate(mecStartDate.Text) <= .SickStartDate And CDate(mecEndDate.Text) >= .SickEndDate) Then

                    DoesLeaveOverlap = True
                End If

            End With

        Next

        ' These six loops repeat the same tests against the form's own collections, so entries
        ' that exist only on the form are checked as well.
        For Each objPaySMP In mcolPaySMPs.CollectionObj

            With objPaySMP

                If (CDate(mecStartDate.Text) >= .SMPStartDate And CDate(mecStartDate.Text) <= .SMPEndDate) Or _
                    (CDate(mecEndDate.Text) >= .SMPStartDate And CDate(mecEndDate.Text) <= .SMPEndDate) Or _
                    (CDate(mecStartDate.Text) <= .SMPStartDate And CDate(mecEndDate.Text) >= .SMPEndDate) Then

                    DoesLeaveOverlap = True
                End If

            End With

        Next

        For Each objPaySAP In mcolPaySAPs.CollectionObj

            With objPaySAP

                If (CDate(mecStartDate.Text) >= .SAPStartDate And CDate(mecStartDate.Text) <= .SAPEndDate) Or _
                    (CDate(mecEndDate.Text) >= .SAPStartDate And CDate(mecEndDate.Text) <= .SAPEndDate) Or _
                    (CDate(mecStartDate.Text) <= .SAPStartDate And CDate(mecEndDate.Text) >= .SAPEndDate) Then

                    DoesLeaveOverlap = True
                End If

            End With

        Next

        For Each objPaySPP In mcolPaySPPs.CollectionObj

            With objPaySPP

                If (CDate(mecStartDate.Text) >= .SPPStartDate And CDate(mecStartDate.Text) <= .SPPEndDate) Or _
                    (CDate(mecEndDate.Text) >= .SPPStartDate And CDate(mecEndDate.Text) <= .SPPEndDate) Or _
                    (CDate(mecStartDate.Text) <= .SPPStartDate And CDate(mecEndDate.Text) >= .SPPEndDate) Then

                    DoesLeaveOverlap = True
                End If

            End With

        Next

        For Each objPaySharedPL As Object In mcolPaySharedPLs.CollectionObj

            With objPaySharedPL

                ' Third test as a worked example: an existing period running from day 10 to day 20
                ' and an entry from day 1 to day 31 fail the first two tests, because neither
                ' entered end falls inside, but the entry starts before and ends after the period,
                ' so it overlaps.
                If ((CDate(mecStartDate.Text) >= .SharedPLThisPeriodStartDate And CDate(mecStartDate.Text) <= .SharedPLThisPeriodEndDate) Or _
                    (CDate(mecEndDate.Text) >= .SharedPLThisPeriodStartDate And CDate(mecEndDate.Text) <= .SharedPLThisPeriodEndDate) Or _
                    (CDate(mecStartDate.Text) <= .SharedPLThisPeriodStartDate And CDate(mecEndDate.Text) >= .SharedPLThisPeriodEndDate)) Then

                    DoesLeaveOverlap = True
                End If

            End With

        Next

        For Each objPayAbsence In mcolPayAbsences.CollectionObj

            With objPayAbsence

                If (CDate(mecStartDate.Text) >= .AbsenceStartDate And CDate(mecStartDate.Text) <= .AbsenceEndDate) Or _
                (CDate(mecEndDate.Text) >= .AbsenceStartDate And CDate(mecEndDate.Text) <= .AbsenceEndDate) Or _
                (CDate(mecStartDate.Text) <= .AbsenceStartDate And CDate(mecEndDate.Text) >= .AbsenceEndDate) Then

                    DoesLeaveOverlap = True
                End If

            End With

        Next

        For Each objPaySick In mcolPaySicks.CollectionObj

            With objPaySick

                If (CDate(mecStartDate.Text) >= .SickStartDate And CDate(mecStartDate.Text) <= .SickEndDate) Or _
                (CDate(mecEndDate.Text) >= .SickStartDate And CDate(mecEndDate.Text) <= .SickEndDate) Or _
                (CDate(mecStartDate.Text) <= .SickStartDate And CDate(mecEndDate.Text) >= .SickEndDate) Then

                    DoesLeaveOverlap = True
                End If

            End With

        Next

        If DoesLeaveOverlap Then
            DisplayInformationMessage("Absence records cannot overlap.")
        End If

        Exit Function

' Reached when, for example, a date box holds text CDate cannot convert. The function then returns
' whatever value it held at that moment.
ErrorHandler:
        With Err
            ' Only errors whose source is the project name (in any case) are relabelled with this
            ' routine's name; errors from elsewhere keep their own source.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.DoesLeaveOverlap"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Function

    ''' <summary>
    ''' Removes one holiday-pay line from the form's additions when the holiday has a GP percentage
    ''' above zero or the employee has accrued holiday credits; otherwise nothing changes and the
    ''' result is still True.
    ''' </summary>
    Public Function DeleteHolidayAddition(ByVal vobjPayHoliday As VELRERIX.clsPayHoliday) As Boolean

        On Error GoTo ErrorHandler

        Dim intAdditionListPosition As Integer
        Dim intHolidayPosition As Integer

        Dim blnDirtyAddition As Boolean

        Dim objAdditionDeduction As VELRERIX.clsAdditionDeductions
        Dim objPayAdditionDeduction As VELRERIX.clsPayAdditionDeduction

        ' The dirty flag is saved before the removal and refresh and put back after them, so the
        ' flag ends as it was before this call.
        blnDirtyAddition = DirtyAddition

        If vobjPayHoliday.HolidayGPPer > 0 Or gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued > 0 Then

            For Each objPayAdditionDeduction In mcolPayAdditions.CollectionObj

                ' The counter is raised before any test, so positions are 1-based: the first
                ' addition is position 1, which is the index then passed to Remove.
                intAdditionListPosition = intAdditionListPosition + 1

                objAdditionDeduction = New VELRERIX.clsAdditionDeductions

                ' Each addition's definition is fetched by its key. Additions whose lookup returns
                ' False are counted but never chosen.
                If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objPayAdditionDeduction.FKAdditionDeduction, objAdditionDeduction) Then

                    If objAdditionDeduction(1).HolidayPay Then
                        ' A later match overwrites an earlier one, so only the last holiday-pay
                        ' addition is removed. With three additions where items 1 and 3 are
                        ' holiday pay, the position ends at 3 and item 1 stays.
                        intHolidayPosition = intAdditionListPosition
                    End If

                End If

            Next objPayAdditionDeduction

            ' Zero means no holiday-pay addition was found, so the list is left untouched.
            If intHolidayPosition > 0 Then

                mcolPayAdditions.Remove(intHolidayPosition)

                RefreshAdditions()

                DirtyAddition = blnDirtyAddition

            End If

        End If

        DeleteHolidayAddition = True

        Exit Function

' On an error the function ends with its default False.
ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.DeleteHolidayAddition"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Function

    ''' <summary>
    ''' Counterpart of DeleteHolidayAddition: when the given addition's definition is holiday pay,
    ''' one entry is removed from the form's holiday collection and the absence list is redrawn.
    ''' </summary>
    Public Function DeletePayHoliday(ByVal vobjPayAddition As VELRERIX.clsPayAdditionDeduction) As Boolean

        On Error GoTo ErrorHandler

        Dim intAdditionListPosition As Integer
        Dim intHolidayPosition As Integer

        Dim blnDirtyAbsence As Boolean
        Dim objPayHoliday As VELRERIX.clsPayHoliday

        Dim objAdditionDeduction As New VELRERIX.clsAdditionDeductions

        ' Saved here and restored after the list is cleared and repopulated, so the absence dirty
        ' flag keeps its earlier value.
        blnDirtyAbsence = DirtyAbsence

        If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", vobjPayAddition.FKAdditionDeduction, objAdditionDeduction) Then

            ' Only the first item of the looked-up definition collection is read.
            If objAdditionDeduction(1).HolidayPay Then

                For Each objPayHoliday In mcolPayHolidays.CollectionObj

                    intAdditionListPosition = intAdditionListPosition + 1

                    ' The accrued-credits test depends on the employee, not on the holiday entry.
                    ' When it is above zero every entry matches, and the last one in the
                    ' collection is the one removed.
                    If objPayHoliday.HolidayGPPer > 0 Or gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued > 0 Then
                        intHolidayPosition = intAdditionListPosition
                    End If

                Next objPayHoliday

                If intHolidayPosition > 0 Then
                    mcolPayHolidays.Remove(intHolidayPosition)

                    ' Clearing the edit line and rebuilding the list view keeps the screen in step
                    ' with the shortened collection.
                    ClearEditLineAbsence()
                    PopulateAbsenceListView()
                    DirtyAbsence = blnDirtyAbsence
                End If
            End If
        End If

        ' Also True when the lookup fails or the addition is not holiday pay.
        DeletePayHoliday = True

        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.DeletePayHoliday"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Function

    ''' <summary>
    ''' Fills txtHolPayCreditsBalance in QPayMode only; otherwise the box is left as it is. Text
    ''' that CDbl cannot read sends control to the handler, and the result stays False.
    ''' </summary>
    Public Function SetHolidayCreditBalance() As Boolean

        On Error GoTo ErrorHandler

        Dim strMessage As String

        If gobjGlobalData.CurrentUser.QPayMode Then
            ' The first holiday entry supplies the brought-forward credits taken and adjustment.
            If mcolPayHolidays.Count > 0 Then
                ' Balance = accrued − brought-forward taken − taken now + adjustment now +
                ' brought-forward adjustment. For example 500 − 120 − 100 + 10 + 5 gives 295,
                ' shown in the currency format.
                txtHolPayCreditsBalance.Text = FormatString( _
                    CStr(mobjEmployee.CFHolidayCreditsAccrued _
                        - mcolPayHolidays.Item(1).BFHolidayPayCreditsTaken _
                        - CDbl(txtHolPayCreditTaken.Text) _
                        + CDbl(txtHolCreditsAdjustment.Text) _
                        + mcolPayHolidays.Item(1).BFHolCreditsAdjustment), _
                    mstr_CURRENCY_FORMAT)

                ' Both sides are rounded to two places, half away from zero, before comparing, so
                ' tiny floating-point differences do not raise the warning; 0.1 + 0.2 and 0.3
                ' compare equal after rounding. With the figures above, 220 taken against 515
                ' available gives no message.
                If System.Math.Round(mcolPayHolidays.Item(1).BFHolidayPayCreditsTaken + CDbl(txtHolPayCreditTaken.Text), 2, MidpointRounding.AwayFromZero) > System.Math.Round(mobjEmployee.CFHolidayCreditsAccrued + CDbl(txtHolCreditsAdjustment.Text) + mcolPayHolidays.Item(1).BFHolCreditsAdjustment, 2, MidpointRounding.AwayFromZero) Then
                    ' Only the wording changes for subcontractors; the check is the same.
                    If gobjGlobalData.CurrentEmployee.Subcontractor Then
                        strMessage = "Retention taken exceeds Retention Accrued"
                    Else
                        strMessage = "Holiday Credits taken exceeds Holiday Pay Accrued"
                    End If

                    Call DisplayValidationMessage(strMessage)
                End If
            Else
                ' With no holiday entries there are no brought-forward figures. The result is
                ' rounded to two places and written with CStr, without the currency format.
                txtHolPayCreditsBalance.Text = CStr(System.Math.Round(mobjEmployee.CFHolidayCreditsAccrued - CDbl(txtHolPayCreditTaken.Text) + CDbl(txtHolCreditsAdjustment.Text), 2, MidpointRounding.AwayFromZero))
            End If
        End If

        SetHolidayCreditBalance = True

        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.SetHolidayCreditBalance"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Function

    ''' <summary>
    ''' Totals each statutory payment collection held on the form and writes the totals into
    ''' mObjPay, replacing what was there. An empty collection gives 0 for that payment.
    ''' </summary>
    Public Function PopulatePayWithStatutoryValues() As Boolean
        On Error GoTo ErrorHandler

        Dim objPaySAP As VELRERIX.clsPaySAP
        Dim objPaySharedPL As VELRERIX.clsPaySharedPL
        Dim objPaySick As VELRERIX.clsPaySick
        Dim objPaySMP As VELRERIX.clsPaySMP
        Dim objPaySPP As VELRERIX.clsPaySPP

        Dim dblSAP As Double
        Dim dblSharedPL As Double
        Dim dblSMP As Double
        Dim dblSPP As Double
        Dim dblSSP As Double

        For Each objPaySAP In mcolPaySAPs.CollectionObj
            dblSAP = dblSAP + objPaySAP.SAPAmount
        Next objPaySAP

        For Each objPaySPP In mcolPaySPPs.CollectionObj
            dblSPP = dblSPP + objPaySPP.SPPAmount
        Next objPaySPP

        For Each objPaySharedPL In mcolPaySharedPLs.CollectionObj
            ' Shared parental leave uses the amount for the current period only.
            dblSharedPL = dblSharedPL + objPaySharedPL.SharedPLThisPeriodAmount
        Next objPaySharedPL

        For Each objPaySMP In mcolPaySMPs.CollectionObj
            dblSMP = dblSMP + objPaySMP.SMPAmount
        Next objPaySMP

        For Each objPaySick In mcolPaySicks.CollectionObj
            ' Sick pay is summed from each record's SSP due.
            dblSSP = dblSSP + objPaySick.SSPDue
        Next objPaySick

        mObjPay.SAP = dblSAP
        mObjPay.SMP = dblSMP
        mObjPay.SPP = dblSPP
        mObjPay.SharedPL = dblSharedPL
        mObjPay.SSP = dblSSP
        ' CDbl then CLng rounds to the nearest whole number, with halves going to the even number,
        ' so 2.5 days becomes 2 and 3.5 becomes 4. Text CDbl cannot read sends control to the
        ' handler.
        mObjPay.SSPDays = CLng(CDbl(txtSSPDays.Text))

        PopulatePayWithStatutoryValues = True

        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulatePayWithStatutoryValues"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Function

    ''' <summary>
    ''' Rebuilds the current employee's SSP qualifying days as a bit mask from the seven check
    ''' boxes. This happens only outside QPayMode.
    ''' </summary>
    Public Function RecalcQualifyingDays() As Boolean

        On Error GoTo ErrorHandler

        Dim intDayOfWeek As Integer

        If Not gobjGlobalData.CurrentUser.QPayMode Then
            With gobjGlobalData.CurrentEmployee
                ' Reset first so the mask reflects only the boxes as they stand now, not bits left
                ' from an earlier value.
                .SSPQualifyingDays = 0
                For intDayOfWeek = 0 To 6
                    ' Box n adds 2 to the power n when its CheckState is 1. For example, with
                    ' boxes 1 and 5 ticked the mask is 2 + 32 = 34, and with none ticked it is 0.
                    .SSPQualifyingDays = .SSPQualifyingDays _
                        + ((2 ^ intDayOfWeek) * chkQualifyingDays(intDayOfWeek).CheckState)
                Next intDayOfWeek
            End With
        End If

        RecalcQualifyingDays = True

        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.RecalcQualifyingDays"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Function
End Class
