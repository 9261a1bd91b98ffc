' Rolls an employee's auto-enrolment pension state back to the pay reference period of a given
' pay, and sets how a text box looks for its control type. BackProcessAEPension finds that
' period's dates, then walks the employee's auto-enrolment history from newest to oldest. Records
' after the period are deleted or cleared. The first record that sets the state decides the
' employee's flags and the AE employee pension fund rows, and may rebuild a missing AE fund from
' the employee's open pays. The employee is saved once more at the end, and history tied to later
' pays is purged. Both functions re-raise errors, renaming the source only for NORSAVEL errors.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports GalneRen.Generic.Constants
Imports DORVAVO.clsDALEmployee
Imports System.Drawing.Printing
Imports BRASAVEL
Imports TelreNia1718
Imports QuataFen.clsPasswordManagerBL
Imports MSXML2
Imports System
Imports VELRERIX
Imports ADODB
Imports BELDAVO.QPAYE

Partial Module modMain

    ''' <summary>
    ''' The caller receives changes through robjEmployee, rblnPensionOptedOut and renmOptIn, so it
    ''' should pass variables it will read back. When vblnClearDates is False, stored opt-out,
    ''' opt-in and end dates are kept and only statuses change. Records are saved as they are
    ''' processed, and robjEmployee is saved again near the end.
    ''' </summary>
    Public Function BackProcessAEPension(ByVal vlngPKPay As Long, ByVal vlngNewPKPay As Long, ByVal vlngPKEmployee As Long, _
                                         ByRef robjEmployee As VELRERIX.clsEmployee, ByVal vblnClearDates As Boolean, ByRef rblnPensionOptedOut As Boolean, _
                                         ByRef renmOptIn As qgOptInStatus, ByVal vlngTaxWM As Long, _
                                         Optional ByVal vblnLeaveClosedAtPreviousPeriod As Boolean = False) As Boolean
        'PURPOSE:   For the passed employee remove optins and auto enrolment statuses and pension fund enrolments that began after the passed pay.
        'ASSUMES:   robjEmployee is current
        'RETURNS:   False if there is a fatal error

        Dim objPays As clsPays = New clsPays
        ' Loaded once and used twice: first by the backward state walk, then by the final purge of
        ' records tied to later pays.
        Dim objAutoEnrolHistorys As New clsAutoEnrolHistorys
        Dim objAutoEnrolmentHistory As New VELRERIX.clsAutoEnrolHistory
        ' Becomes True as soon as the employee has any AE employee pension fund, whatever its end
        ' date. While it stays False, the enrolled branch builds a new AE fund from a pay.
        Dim blnPensionFundDefinitionClosed As Boolean = False
        ' Starts True and is cleared only when a record is found that sets the enrolment state. If
        ' it is still True after the walk, the employee's enrolment dates and AE funds are reset
        ' as if no enrolment exists.
        Dim blnARecordDeleted As Boolean = True
        Dim objCompany As New BRASAVEL.clsCompany
        Dim objPay As New BRASAVEL.clsPay

        On Error GoTo ErrorHandler

        ' When the company does not let workers be assessed, nothing is read or changed, and the
        ' function still returns True.
        If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers Then
            Dim blnUpdate As Boolean
            Dim dtmPayDate As Date
            Dim dtmPRPStartDate As Date
            Dim dtmPRPEndDate As Date
            Dim intPRPalignedToTaxperiod As Integer

            ' The first pay found gives the pay date and the reference period bounds used in every
            ' date test below.
            If gobjVELRERIX.TorteTecSelectEntity("Pay", vlngPKPay, objPays) Then
                dtmPayDate = objPays.Item(1).PayDate
                ' Turns the company's period-alignment setting into the value that
                ' GetPayReferencePeriod expects.
                Call objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(intPRPalignedToTaxperiod, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod())

                ' Fills dtmPRPStartDate and dtmPRPEndDate by reference, from the pay date,
                ' frequency, tax week or month, and employee.
                Call objPay.GetPayReferencePeriod(dtmPayDate, dtmPRPStartDate, dtmPRPEndDate, objPays.Item(1).FKLUPayFrequency, objPays.Item(1).TaxWM, objPays.Item(1).FKEmployee, intPRPalignedToTaxperiod, gobjGlobalData.CurrentCompany.PKCompany)
            End If

            ' The history is walked from the last item to the first, so the newest records are met
            ' first when the collection is in date order.
            If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", vlngPKEmployee, objAutoEnrolHistorys, "") Then
                'Work backwards through the records updating all that begin after the passed vlngPKPay date
                For lngCount As Long = objAutoEnrolHistorys.Count To 1 Step -1
                    ' And binds tighter than Or, so this reads (start >= type date And TaxWM > 0)
                    ' Or (TaxWM = 0 And start > type date). For example, with start 100 and type
                    ' date 100, TaxWM 3 takes this branch, but TaxWM 0 goes to Else. A negative
                    ' vlngTaxWM sends every record to Else.
                    If CDate2Julian(dtmPRPStartDate) >= CDate2Julian(objAutoEnrolHistorys.Item(lngCount).TypeDate()) And vlngTaxWM > 0 Or vlngTaxWM = 0 And CDate2Julian(dtmPRPStartDate) > CDate2Julian(objAutoEnrolHistorys.Item(lngCount).TypeDate()) Then

                        ' The two enrolment groups stop the walk, so older records are never
                        ' visited. The remaining cases only adjust the category or flag and keep
                        ' walking back.
                        Select Case objAutoEnrolHistorys.Item(lngCount).AutoEnrolType()

                            Case qgAutoEnrolment.qgAutoEnrolClosedBeforeStaging, _
                                 qgAutoEnrolment.qgAutoEnrolEnrolledbeforestaging, _
                                 qgAutoEnrolment.qgAutoEnrolAutomaticOptIn, _
                                 qgAutoEnrolment.qgAutoEnrolEnrolled, _
                                 qgAutoEnrolment.qgAutoEnrolManualOptIn, _
                                 qgAutoEnrolment.qgAutoEnrolCessationofstaging

                                ' Reassigns the record to the new pay through a helper, passing
                                ' vlngTaxWM and the flag that decides whether a closed record
                                ' stays at the previous period.
                                blnUpdate = UpdateTaxWMOfAutoEnrolHistoryRecord(objAutoEnrolHistorys.Item(lngCount).FKpay, vlngTaxWM, vlngNewPKPay, vblnLeaveClosedAtPreviousPeriod, objAutoEnrolHistorys.Item(lngCount))

                                ' An enrolled or opted-in record at or before the period means the
                                ' employee is back in an active AE pension.
                                robjEmployee.ActiveAEPension = True

                                ' Only an opt-out dated after the period end is cleared, so an
                                ' opt-out that falls within or before the period survives the
                                ' rollback.
                                If (CDate2Julian(dtmPRPEndDate) < CDate2Julian(robjEmployee.JobholderOptOut())) And vblnClearDates Then
                                    robjEmployee.JobholderOptOut = #1/1/1800#
                                    robjEmployee.OptoutRef = ""
                                End If
                                If (CDate2Julian(dtmPRPEndDate) < CDate2Julian(robjEmployee.OptInEnrolment())) And vblnClearDates Then
                                    ' this date prob only driven open if previously entered in error.
                                    robjEmployee.OptInEnrolment = #1/1/1800#
                                End If

                                ' closed without clearing history and was readmitted
                                ' so need to clear any opt-in staging that in error
                                If objAutoEnrolHistorys.Item(lngCount).AutoEnrolType() = qgAutoEnrolment.qgAutoEnrolAutomaticOptIn And vblnClearDates Then
                                    ' An automatic opt-in record puts back its own pertinent date
                                    ' as the opt-in date, replacing what the test above may have
                                    ' just cleared.
                                    robjEmployee.OptInEnrolment = objAutoEnrolHistorys.Item(lngCount).PertinentDate
                                End If

                                ' Clear this employees AE AssessableAfterOptIN
                                If (CDate2Julian(dtmPRPEndDate) < CDate2Julian(robjEmployee.AssessAfterOptIn())) And vblnClearDates Then
                                    robjEmployee.AssessAfterOptIn = #1/1/1800#
                                End If

                                ' A row already sent to the portal is marked to be sent again, so
                                ' the rollback is passed on.
                                If robjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                                    robjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                                End If

                                ' The employee is saved here, before the pension fund rows change,
                                ' and is saved again after the walk.
                                blnUpdate = gobjVELRERIX.TorteTecUpdateEntity("Employee", robjEmployee)

                                Dim objExistingEmployeePensionFunds As New clsEmployeePensionFunds
                                Dim objExistingEmployeePensionFund As VELRERIX.clsEmployeePensionFund
                                If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", vlngPKEmployee, objExistingEmployeePensionFunds, "") Then
                                    For Each objExistingEmployeePensionFund In objExistingEmployeePensionFunds.CollectionObj
                                        ' Only AE funds are touched. Each one is reopened, marked
                                        ' not opted out, and given an opt-in status that matches
                                        ' the record type.
                                        If objExistingEmployeePensionFund.AEPension Then
                                            blnPensionFundDefinitionClosed = True
                                            If (CDate2Julian(dtmPRPEndDate) < CDate2Julian(objExistingEmployeePensionFund.PensionEndDate())) And vblnClearDates Then
                                                objExistingEmployeePensionFund.PensionEndDate = #1/1/1800#
                                            End If
                                            objExistingEmployeePensionFund.OptedOut = False
                                            'auto enrolment has stopped
                                            rblnPensionOptedOut = False
                                            'regardles of whether the employer has auto enrolment pension in place now then if opting in proces was post stating then opt in date remains
                                            'but opt in state is reset
                                            If objAutoEnrolHistorys.Item(lngCount).AutoEnrolType() = qgAutoEnrolment.qgAutoEnrolAutomaticOptIn Then
                                                ' Only an automatic opt-in record keeps a
                                                ' previous-period opt-in status. Every other
                                                ' enrolled type resets the status to not opted in.
                                                renmOptIn = qgOptInStatus.qgOptInPrevPeriod
                                                objExistingEmployeePensionFund.OptIn = qgOptInStatus.qgOptInPrevPeriod
                                            Else
                                                renmOptIn = qgOptInStatus.qgNotOptedIn
                                                objExistingEmployeePensionFund.OptIn = qgOptInStatus.qgNotOptedIn
                                            End If
                                            blnUpdate = gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", objExistingEmployeePensionFund)
                                        End If
                                    Next
                                End If
                                ' rules have changed during open period so previously defined pension fund no longer a valid definition
                                ' need to reIMPOSE the pension fund schemes so that active elements are not missed for assessment
                                ' as in autogen calculations pension fund scheme changes are SORTED and auto gened in sorted order

                                If Not blnPensionFundDefinitionClosed Then

                                    ' No AE fund exists, so one is rebuilt from the newest pay
                                    ' that is not closed and falls on or after the processed pay
                                    ' date.
                                    Dim objExistingPays As New clsPays
                                    Dim lngCounter As Long
                                    Dim objCurrentPayPensionFund As VELRERIX.clsPayPensionFund
                                    Dim lngPKPensionFund As Long
                                    If gobjVELRERIX.TorteTecSelectPayForEmployee(vlngPKEmployee, objExistingPays) Then
                                        For lngCounter = objExistingPays.Count To 1 Step -1
                                            ' Walking the pays backwards means the first match
                                            ' gets the fund and the loop then ends at Exit For.
                                            If objExistingPays.Item(lngCounter).PayStatus <> modEnums.qgPayStatus.qgPayStatusClosed And CDate2Julian(dtmPayDate) <= CDate2Julian(objExistingPays.Item(lngCounter).PayDate()) Then
                                                Dim objExistingPayPensionFunds As New clsPayPensionFunds
                                                If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", objExistingPays.Item(lngCounter).PKPay, objExistingPayPensionFunds, "") Then
                                                    For Each objCurrentPayPensionFund In objExistingPayPensionFunds.CollectionObj
                                                        If objCurrentPayPensionFund.AEPension Then
                                                            ' If the pay has several AE rows, the last one wins.
                                                            ' If it has none, the key keeps its earlier value.
                                                            lngPKPensionFund = objCurrentPayPensionFund.PKPayPensionFund
                                                        End If
                                                    Next
                                                End If
                                                'Find the type of pension scheme matching the pension fund
                                                'Every pension scheme will be set as "Internal" or it will be set as either "Salary exchange" or "Net Pay"
                                                Dim objPensionSchemesAvailable As New clsLUPensionSchemeTypes
                                                Dim lngSSLUPensionFundTypePKLUPensionSchemeType As Long
                                                Dim lngNPLUPensionFundTypePKLUPensionSchemeType As Long
                                                Dim lngHICUPensionFundTypePKLUPensionSchemeType As Long
                                                ' Scheme type keys are found by the first letter of
                                                ' their description. If two descriptions share a
                                                ' letter, the last one wins, and a letter with no
                                                ' match leaves its key at zero.
                                                If gobjVELRERIX.TorteTecSelectEntities("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.All, objPensionSchemesAvailable) Then
                                                    For Each lec In objPensionSchemesAvailable.CollectionObj()
                                                        If lec.Description.StartsWith("A") Then
                                                            lngSSLUPensionFundTypePKLUPensionSchemeType = lec.PKLUPensionSchemeType
                                                        ElseIf lec.Description.StartsWith("B") Then
                                                            lngNPLUPensionFundTypePKLUPensionSchemeType = lec.PKLUPensionSchemeType
                                                        ElseIf lec.Description.StartsWith("H") Then
                                                            lngHICUPensionFundTypePKLUPensionSchemeType = lec.PKLUPensionSchemeType
                                                        End If
                                                    Next
                                                End If

                                                Dim objPensionFund As New clsPensionFunds
                                                ' The result of the select is not tested. The code
                                                ' below reads Item(1) of whatever was loaded.
                                                If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lngPKPensionFund, objPensionFund) Then

                                                End If
                                                Dim objExistingEmployeePensionFund1 As New VELRERIX.clsEmployeePensionFund
                                                With objExistingEmployeePensionFund1
                                                    .EmployeePercentage = True
                                                    ' The new fund copies the fund's employee and
                                                    ' employer percentages and flags both as
                                                    ' percentages.
                                                    .EePercent = objPensionFund.Item(1).EePercentage
                                                    .EmployerPercentage = True
                                                    .ErPercent = objPensionFund.Item(1).ErPercentage
                                                    .FKEmployee = robjEmployee.PKEmployee
                                                    .FKPensionFund = objPensionFund.Item(1).PKPensionFund
                                                    ' A COSR selection takes the "A" scheme type, a net
                                                    ' pay arrangement takes the "B" type, and anything
                                                    ' else takes the "H" type.
                                                    If objPensionFund.Item(1).ECONSCONSelection = modEnums.qgPensionSelectionEnum.qgPensionSelectionCOSR Then
                                                        .FKLUPensionSchemeType = lngSSLUPensionFundTypePKLUPensionSchemeType
                                                    ElseIf objPensionFund.Item(1).NetPayArrangement Then
                                                        .FKLUPensionSchemeType = lngNPLUPensionFundTypePKLUPensionSchemeType
                                                    Else
                                                        .FKLUPensionSchemeType = lngHICUPensionFundTypePKLUPensionSchemeType
                                                    End If
                                                    .MainPension = False
                                                    .AEPension = True
                                                    ' A key of -1 with the insert below creates a new
                                                    ' row rather than updating one.
                                                    .PKEmployeePensionFund = -1
                                                    If (CDate2Julian(dtmPRPEndDate) < CDate2Julian(.PensionEndDate())) And vblnClearDates Then
                                                        .PensionEndDate = #1/1/1800#
                                                    End If
                                                End With
                                                blnUpdate = gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", objExistingEmployeePensionFund1, -1)
                                                ' Only one pay is used to rebuild the fund.
                                                Exit For
                                            End If
                                        Next
                                    End If
                                End If
                                ' A state-setting record was found, so the blanket reset after the
                                ' walk is skipped unless the pay falls on or before the duty
                                ' start.
                                blnARecordDeleted = False
                                Exit For

                            Case qgAutoEnrolment.qgAutoEnrolWithdrawalofanInvalidOptIn, _
                                 qgAutoEnrolment.qgAutoEnrolWithdrawalofanOptInorOptOut

                                ' Withdrawal records are reassigned to the new pay in the same way
                                ' as enrolled records.
                                blnUpdate = UpdateTaxWMOfAutoEnrolHistoryRecord(objAutoEnrolHistorys.Item(lngCount).FKpay, vlngTaxWM, vlngNewPKPay, vblnLeaveClosedAtPreviousPeriod, objAutoEnrolHistorys.Item(lngCount))

                                robjEmployee.ActiveAEPension = False
                                If (CDate2Julian(dtmPRPEndDate) < CDate2Julian(robjEmployee.JobholderOptOut())) And vblnClearDates Then
                                    robjEmployee.JobholderOptOut = #1/1/1800#
                                    robjEmployee.OptoutRef = ""
                                End If
                                ' closed without clearing history and was readmitted
                                ' so need to clear optout that in error
                                If objAutoEnrolHistorys.Item(lngCount).AutoEnrolType() = qgAutoEnrolment.qgAutoEnrolWithdrawalofanOptInorOptOut And vblnClearDates Then
                                    ' A withdrawal of an opt-in or opt-out puts back its own
                                    ' pertinent date as the opt-out date.
                                    robjEmployee.JobholderOptOut = objAutoEnrolHistorys.Item(lngCount).PertinentDate
                                End If

                                If (CDate2Julian(dtmPRPEndDate) < CDate2Julian(robjEmployee.OptInEnrolment())) And vblnClearDates Then
                                    ' remove this unless staging
                                    robjEmployee.OptInEnrolment = #1/1/1800#
                                End If

                                If (CDate2Julian(dtmPRPEndDate) < CDate2Julian(robjEmployee.AssessAfterOptIn())) And vblnClearDates Then
                                    robjEmployee.AssessAfterOptIn = #1/1/1800#
                                End If

                                Dim objExistingEmployeePensionFunds As New clsEmployeePensionFunds
                                Dim objExistingEmployeePensionFund As VELRERIX.clsEmployeePensionFund

                                If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", vlngPKEmployee, objExistingEmployeePensionFunds, "") Then
                                    For Each objExistingEmployeePensionFund In objExistingEmployeePensionFunds.CollectionObj
                                        If objExistingEmployeePensionFund.AEPension Then
                                            ' Records in this branch are dated on or before the
                                            ' period start, so this holds only when the two dates
                                            ' are equal. For example, start 100 and type date 100
                                            ' gives not opted out, while type date 90 gives opted
                                            ' out. When vblnClearDates is False, the fund is
                                            ' always marked opted out.
                                            If CDate2Julian(dtmPRPStartDate) <= CDate2Julian(objAutoEnrolHistorys.Item(lngCount).TypeDate()) And vblnClearDates Then
                                                objExistingEmployeePensionFund.OptedOut = False
                                                rblnPensionOptedOut = False
                                            Else
                                                objExistingEmployeePensionFund.OptedOut = True
                                                rblnPensionOptedOut = True
                                            End If
                                            ' A withdrawal always resets the opt-in status, both
                                            ' on the fund and for the caller.
                                            objExistingEmployeePensionFund.OptIn = qgOptInStatus.qgNotOptedIn
                                            renmOptIn = qgOptInStatus.qgNotOptedIn
                                            If (CDate2Julian(dtmPRPEndDate) < CDate2Julian(objExistingEmployeePensionFund.PensionEndDate())) And vblnClearDates Then
                                                objExistingEmployeePensionFund.PensionEndDate = #1/1/1800#
                                            End If
                                            blnUpdate = gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", objExistingEmployeePensionFund)
                                        End If
                                    Next
                                End If

                                ' The employee changes in this branch are saved by the update that
                                ' runs after the walk.
                                blnARecordDeleted = False
                                Exit For

                            ' A not-assessed record counts as state-setting only for an employee
                            ' whose AE pension is active, and the walk goes on.
                            Case qgAutoEnrolment.qgAutoEnrolNotAssessed
                                If robjEmployee.ActiveAEPension Then
                                    blnARecordDeleted = False
                                End If

                            ' The category is reset first. Only a retiree, judged at the pay date,
                            ' ends the walk here with the pension inactive.
                            Case qgAutoEnrolment.qgAutoEnrolCertifiedDeferring

                                robjEmployee.AECategory = GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.NotYetAssessed

                                If IsEmployeeARetiree(robjEmployee, dtmPayDate) Then
                                    ' for retirees historical re-admission and new admission commence auto enrolled.
                                    robjEmployee.ActiveAEPension = False

                                    Exit For
                                End If

                            ' These two record types only set the category, and the walk continues
                            ' to older records.
                            Case qgAutoEnrolment.qgAutoEnrolNonJobholderdetected

                                robjEmployee.AECategory = GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.EligibleJobholder

                            Case qgAutoEnrolment.qgAutoEnrolEnrolledbutnotleftmailingset

                                robjEmployee.AECategory = GalneRen.AutoEnrolment.Enums.AutoEnrolmentCategory.EntitledWorker

                        End Select

                    Else

                        ' For a non-negative vlngTaxWM, the date test always holds in this branch,
                        ' so the record type alone picks the path. A matching record clears the
                        ' postponement date and is deleted outright.
                        If CDate2Julian(dtmPRPStartDate) <= CDate2Julian(objAutoEnrolHistorys.Item(lngCount).TypeDate()) And objAutoEnrolHistorys.Item(lngCount).AutoEnrolType() = 5 Then
                            robjEmployee.EJPostponementDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                            ' remove history record
                            blnUpdate = gobjVELRERIX.TorteTecDeleteEntity("AutoEnrolHistory", objAutoEnrolHistorys.Item(lngCount))
                        Else
                            ' The stored type is converted to qgAutoEnrolment and mapped to a
                            ' category, with the current category passed in as well.
                            robjEmployee.AECategory = BRASAVEL.clsEmployee.GetAECategoryFromAEHistoryEnum([Enum].Parse(GetType(qgAutoEnrolment), objAutoEnrolHistorys.Item(lngCount).AutoEnrolType), robjEmployee.AECategory)

                            robjEmployee.ActiveAEPension = False

                            ' A helper clears the AE pension fund state up to the period end, and
                            ' may update renmOptIn.
                            Call ClearPensionFundState(vlngPKEmployee, dtmPRPEndDate, vblnClearDates, renmOptIn)

                            ' Only records from later pays are deleted, plus the processed pay's
                            ' own record when vlngTaxWM is 0. Older records are left in place.
                            If objAutoEnrolHistorys.Item(lngCount).FKpay > vlngPKPay Or ((vlngTaxWM = 0) And (objAutoEnrolHistorys.Item(lngCount).FKpay = vlngPKPay)) Then
                                ' delete all historical lifecycle (eligibility determining) iterations of auto enrolment that follow the current auto enrolment status
                                ' historcal auto enrolment of type 3 => not assessed qpaye135 related and exclude for purpose of determining current status
                                ' as not applicable to employee if no active pension
                                blnUpdate = gobjVELRERIX.TorteTecDeleteEntity("AutoEnrolHistory", objAutoEnrolHistorys.Item(lngCount))
                            End If
                        End If
                    End If
                Next

            End If

            ' The reset runs when the pay falls on or before the company duty start, or when the
            ' walk found no state-setting record. This includes an employee with no history at
            ' all.
            If CDate2Julian(dtmPayDate) <= CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart()) Or blnARecordDeleted Then
                ' These dates are cleared only when the caller asks, but the AE funds below are
                ' reset either way.
                If vblnClearDates Then
                    robjEmployee.ContractualEnrolment = #1/1/1800#
                    robjEmployee.OptInEnrolment = #1/1/1800#
                    robjEmployee.JobholderOptOut = #1/1/1800#
                    robjEmployee.AssessAfterOptIn = #1/1/1800#
                    robjEmployee.OptoutRef = ""
                End If

                Dim objExistingEmployeePensionFunds As New clsEmployeePensionFunds
                Dim objExistingEmployeePensionFund As VELRERIX.clsEmployeePensionFund
                If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", vlngPKEmployee, objExistingEmployeePensionFunds, "") Then
                    For Each objExistingEmployeePensionFund In objExistingEmployeePensionFunds.CollectionObj
                        ' Funds in a DB transitional period keep their state.
                        If objExistingEmployeePensionFund.AEPension And Not objExistingEmployeePensionFund.DBTransitionalPeriod Then
                            robjEmployee.ActiveAEPension = False
                            objExistingEmployeePensionFund.OptedOut = False
                            blnUpdate = gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", objExistingEmployeePensionFund)
                        End If
                    Next
                End If
            End If

            If robjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                robjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
            End If

            ' This final save keeps every employee change made during the walk, including the
            ' category and withdrawal updates.
            blnUpdate = gobjVELRERIX.TorteTecUpdateEntity("Employee", robjEmployee)

            ' The collection loaded before the walk still holds records that may already have been
            ' deleted above.
            For Each objAutoEnrolmentHistory In objAutoEnrolHistorys.CollectionObj

                ' Records tied to pays later than vlngPKPay are purged, except those on the new
                ' pay. Nothing is purged when vlngNewPKPay is 0.
                If objAutoEnrolmentHistory.FKpay() > vlngPKPay _
                    And objAutoEnrolmentHistory.FKpay() <> vlngNewPKPay _
                    And vlngNewPKPay <> 0 Then
                    gobjVELRERIX.TorteTecDeleteEntity("AutoEnrolHistory", objAutoEnrolmentHistory)
                End If
            Next

        End If

        ' Failures leave through the handler as a re-raised error.
        BackProcessAEPension = True
        Exit Function

ErrorHandler:
        ' Only errors raised with the NORSAVEL source are relabelled with this function's name.
        ' The number and description are kept unchanged.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modMain.BackProcessAEPension"
        End If
        ' The original number and description go back to the caller.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' The text box is changed in place. Any control type other than the two handled below leaves
    ''' it unchanged.
    ''' </summary>
    Public Function ShowControlColourTextBox(ByRef rctlCurrent As TextBox _
                                            , ByVal vlngControlType As qgControlTypeEnum) As Boolean
        '-----------------------------------------------------------------
        'PURPOSE 	:	Colour the Control according to the
        '               Background Colour and ForeColor 
        'PARAMETERS : 	rctlCurrent 	--> Current Control
        '				vlngControlType	--> Type of the control
        'RETURNS 	:	True on sucess
        '------------------------------------------------------------------
        On Error GoTo ErrorHandler

        ' Each case sets the edit state and the colours together, so a control never ends up
        ' editable with display colours.
        Select Case vlngControlType

            Case qgControlTypeEnum.qgcontroltypedisplayonly
                With rctlCurrent
                    ' This is True for any text box that is passed in. It is False only when
                    ' rctlCurrent is Nothing, and then nothing is changed.
                    If TypeOf rctlCurrent Is TextBox Then
                        .ReadOnly = True
                        .TabStop = False
                        .ForeColor() = ColorTranslator.FromOle(glng_COLOUR_DISPLAY_FOREGROUND)
                        ' Both colours are OLE colour values that ColorTranslator turns into
                        ' Color. The background here is a fixed literal rather than a shared
                        ' constant.
                        .BackColor() = ColorTranslator.FromOle(12648447)

                    End If
                End With

            ' Free-text controls become editable and reachable by tab, with the edit foreground
            ' and background constants.
            Case qgControlTypeEnum.qgcontroltypefreetext
                With rctlCurrent
                    If TypeOf rctlCurrent Is TextBox Then
                        .ReadOnly = False
                        .TabStop = True
                        .ForeColor() = ColorTranslator.FromOle(glng_COLOUR_EDIT_FOREGROUND)
                        .BackColor() = ColorTranslator.FromOle(glng_COLOUR_EDIT_BACKGROUND)
                    End If
                End With


        End Select

        ' Returns True even when the control type matched no case.
        ShowControlColourTextBox = True
        Exit Function

ErrorHandler:
        ' Relabels only NORSAVEL-sourced errors before re-raising them.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modMain.ShowControlColour"
        End If
        ' Only NORSAVEL errors get the new source name. Every error is then re-raised with its
        ' original number and description.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Module
