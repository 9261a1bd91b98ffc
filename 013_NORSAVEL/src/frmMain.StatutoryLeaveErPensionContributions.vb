' Decides the employer pension treatment for employees on statutory parental leave, and adds a few
' other pay-run checks on the main form. It first detects which statutory pay is active and
' whether this pay is the first period of that leave. ProcessStatutoryLeaveErPensionContributions
' then either runs automatic updates with anomaly-report entries (bulk processing) or asks the
' user through a modal dialog (interactive). Both paths end by copying the employee's
' auto-enrolment employer rates onto the pay's AE pension funds. The other functions handle a
' second payment, rebuild the pay's attachment orders, clear director status, and correct
' carried-forward loan balances; on error each logs the fault and re-raises it.
Imports CrystalDecisions.Shared
Imports NORSAVEL.modEnums
Imports BRASAVEL.clsEmployee
Imports QuataFen
Imports VELRERIX
Imports BRASAVEL
Imports DORVAVO
Imports BackupAndRestore1718
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modGeneric
Imports GalneRen.Payroll.Enums

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Object  declarations"

#End Region

    ''' <summary>
    ''' Returns True when any statutory pay collection has items, and sets the ByRef type from them.
    ''' The checks run in a fixed order and each later match overwrites the earlier one, so
    ''' paternity pay takes precedence over shared parental pay, then adoption, then maternity. The
    ''' ByRef argument is left unchanged when every collection is empty.
    ''' </summary>
    Private Function ReturnCurrentAbsenceType(ByRef lngenmAbsenceType As AbsenceType) As Boolean

        Dim blnReturnCurrentAbsenceType As Boolean = False
        Dim objPaySPP As New BRASAVEL.clsPaySPP
        Try

            ' The collection counts are read from form-level state, so those collections must
            ' already be filled for the current pay before this is called.
            If mcolPaySMPs.Count > 0 Then
                lngenmAbsenceType = AbsenceType.MaternityPay
                blnReturnCurrentAbsenceType = True
            End If

            If mcolPaySAPs.Count > 0 Then
                lngenmAbsenceType = AbsenceType.AdoptionPay
                blnReturnCurrentAbsenceType = True
            End If

            If mcolPaySharedPLs.Count > 0 Then
                lngenmAbsenceType = AbsenceType.SharedParentalPay
                blnReturnCurrentAbsenceType = True
            End If

            If mcolPaySPPs.Count > 0 Then
                lngenmAbsenceType = AbsenceType.PaternityPay
                blnReturnCurrentAbsenceType = True
            End If

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnReturnCurrentAbsenceType

    End Function

    ''' <summary>
    ''' Returns True if any one of the four statutory pay types starts in this pay. Maternity and
    ''' adoption pay count as starting when their first item is week 1. Shared parental and
    ''' paternity pay count as starting when no record exists for them on the employee's previous
    ''' pay.
    ''' </summary>
    Private Function IsAbsenceTypeInFirstPeriod() As Boolean

        Dim objPaySharedPL As BRASAVEL.clsPaySharedPL
        Dim objPaySPP As BRASAVEL.clsPaySPP
        Dim blnIsAbsenceTypeInFirstPeriod As Boolean = False

        objPaySPP = New BRASAVEL.clsPaySPP
        objPaySharedPL = New BRASAVEL.clsPaySharedPL

        Try

            If mcolPaySMPs.Count > 0 Then
                ' The collection is indexed from 1, so (1) is the first weekly item for this pay.
                If mcolPaySMPs(1).WeekNo = 1 Then
                    blnIsAbsenceTypeInFirstPeriod = True
                End If
            End If

            If mcolPaySAPs.Count > 0 Then
                If mcolPaySAPs(1).WeekNo = 1 Then
                    blnIsAbsenceTypeInFirstPeriod = True
                End If
            End If

            ' `And` evaluates both operands, so the previous-pay lookup runs whether or not the
            ' collection has items.
            If mcolPaySharedPLs.Count > 0 And Not (objPaySharedPL.DoesPreviousPayHavePaySharedPLRecord(gobjGlobalData.CurrentEmployee.PKEmployee)) Then
                blnIsAbsenceTypeInFirstPeriod = True
            End If

            If mcolPaySPPs.Count > 0 And Not (objPaySPP.DoesPreviousPayHavePaySPPRecord(gobjGlobalData.CurrentEmployee.PKEmployee)) Then
                blnIsAbsenceTypeInFirstPeriod = True
            End If

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnIsAbsenceTypeInFirstPeriod

    End Function

    ''' <summary>
    ''' A new absence is one that starts in the first period and has no recorded absence of the same
    ''' type overlapping the given dates. If a matching absence is already stored, the result is
    ''' False, because the leave has already been handled.
    ''' </summary>
    Private Function IsNewAbsenceInFirstPeriod(ByVal lngenmAbsenceType As AbsenceType, _
        ByVal dtmStartDate As Date, ByVal dtmEndDate As Date) As Boolean
        Dim blnIsEmployeeAbsenceInDateRange As Boolean
        Dim blnIsNewAbsenceInFirstPeriod As Boolean = False

        Dim objEmployeeAbsence As New BRASAVEL.clsEmployeeAbsence

        Try

            If IsAbsenceTypeInFirstPeriod() Then
                blnIsEmployeeAbsenceInDateRange = objEmployeeAbsence.IsEmployeeAbsenceInDateRangeByEmployeeAndAbsenceType(gobjGlobalData.CurrentEmployee.PKEmployee,
                                                         lngenmAbsenceType, dtmStartDate, dtmEndDate)

                ' The range lookup only runs when IsAbsenceTypeInFirstPeriod is True; otherwise
                ' the result stays False.
                If Not blnIsEmployeeAbsenceInDateRange Then
                    blnIsNewAbsenceInFirstPeriod = True
                End If

            End If

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnIsNewAbsenceInFirstPeriod

    End Function

#Region "Statutory Leave Er Pension ContributionsSet"

    ''' <summary>
    ''' Entry point for both processing modes. Because the flag starts as True, bulk processing
    ''' always goes on to refresh the pay's AE pension rates. In interactive mode the dialog's
    ''' answer decides whether that refresh happens.
    ''' </summary>
    Private Sub ProcessStatutoryLeaveErPensionContributions(ByVal lngenmAbsenceType As AbsenceType, ByVal lngenmStatutoryPeriod As StatutoryPeriod,
                                                            ByVal dtmStartDate As Date, ByVal dtmEndDate As Date)

        Dim blnErPensionContributionsAdjusted As Boolean = True
        Dim objEmployee As New BRASAVEL.clsEmployee

        Try

            If gobjGlobalData.BulkProcess Then
                StatutoryLeaveErPensionContributionsForBulkProcess(lngenmAbsenceType, lngenmStatutoryPeriod, dtmStartDate, dtmEndDate)
            Else
                OpenfrmStatutoryLeaveErPensionContributions(lngenmAbsenceType, lngenmStatutoryPeriod, dtmStartDate, dtmEndDate, blnErPensionContributionsAdjusted)
            End If

            ' The refresh runs after the stored employer pension may have changed, so the pay
            ' picks up the new rates within this same calculation.
            SetERPayPensionFromEmployeePension(blnErPensionContributionsAdjusted)

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Copies the employer percentage flag, employer percent and MPER from the first row of the
    ''' employee's auto-enrolment pension onto each pay pension fund marked as AE. Non-AE funds are
    ''' left unchanged. Errors are rethrown, so the calling method reports them.
    ''' </summary>
    Private Sub SetERPayPensionFromEmployeePension(ByVal blnErPensionContributionsAdjusted As Boolean)

        Dim objPayPensionFund As VELRERIX.clsPayPensionFund
        Dim dtblEmployeeAutoEnrolmentPension As New DORVAVO.Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable
        Dim objEmployeePensionFund As New BRASAVEL.clsEmployeePensionFund

        Try

            If blnErPensionContributionsAdjusted Then
                If objEmployeePensionFund.GetEmployeeAEPension(gobjGlobalData.CurrentEmployee.PKEmployee, dtblEmployeeAutoEnrolmentPension) Then
                    For Each objPayPensionFund In mcolPayPensionFunds.CollectionObj
                        If objPayPensionFund.AEPension Then
                            ' Only row 0 is used. The copy depends on GetEmployeeAEPension having
                            ' returned True, which is taken to mean the table has at least one
                            ' row.
                            objPayPensionFund.EmployerPercentage = dtblEmployeeAutoEnrolmentPension(0).blnEmployerPercentage
                            objPayPensionFund.ErPercent = dtblEmployeeAutoEnrolmentPension(0).dblErPercent
                            objPayPensionFund.MPER = dtblEmployeeAutoEnrolmentPension(0).dblMPER
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Bulk mode sends only the first period and the period after the end of leave to an automatic
    ''' handler. Any other statutory period makes no change and adds no anomaly entry.
    ''' </summary>
    Private Sub StatutoryLeaveErPensionContributionsForBulkProcess(ByVal lngenmAbsenceType As AbsenceType, ByVal lngenmStatutoryPeriod As StatutoryPeriod,
                                                            ByVal dtmStartDate As Date, ByVal dtmEndDate As Date)
        Try

            If lngenmStatutoryPeriod = StatutoryPeriod.FirstPeriod Then
                SetERPensionForFirstPeriodStatutoryLeaveForBulkProcess(lngenmAbsenceType, dtmStartDate, dtmEndDate)
            ElseIf lngenmStatutoryPeriod = StatutoryPeriod.PeriodAfterEnd Then
                SetERPensionForPeriodAfterEndOfStatutoryLeaveForBulkProcess(lngenmAbsenceType, dtmStartDate, dtmEndDate)
            End If

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' When leave has ended, this finds the stored absence of the given type within the dates,
    ''' applies its saved pension setting back to the employer pension, and records the outcome on
    ''' the anomalies report. If no absence matches, nothing is updated or reported.
    ''' </summary>
    Private Sub SetERPensionForPeriodAfterEndOfStatutoryLeaveForBulkProcess(ByVal lngenmAbsenceType As AbsenceType, ByVal dtmStartDate As Date, ByVal dtmEndDate As Date)

        Dim dtblEmployeeAbsence As New DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceDataTable, drEmployeeAbsence As DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceRow
        Dim objEmployeeAbsence As New BRASAVEL.clsEmployeeAbsence
        Dim lsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)
        Dim objEmployeePensionFund As New BRASAVEL.clsEmployeePensionFund

        Try

            If (objEmployeeAbsence.GetEmployeeAbsenceByDateRangeandEmployeeAndAbsenceType(gobjGlobalData.CurrentEmployee.PKEmployee, lngenmAbsenceType, dtmStartDate, dtmEndDate, dtblEmployeeAbsence)) Then
                ' Only the first matching absence row is used, even if several overlap the date
                ' range.
                drEmployeeAbsence = dtblEmployeeAbsence(0)
                ' Any problems are returned in lsBLLMessage rather than thrown; the report step
                ' uses that list to choose its wording.
                objEmployeePensionFund.UpdateERPensionFromEmployeeAbsence(drEmployeeAbsence, gobjGlobalData.CurrentEmployee.PKEmployee, lsBLLMessage)
                SetAnomaliesReportForAfterEndOfStatutoryLeave(drEmployeeAbsence, lsBLLMessage)
            End If
        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub

    ''' <summary>
    ''' An empty message list means the restore succeeded, so the entry names the contribution that
    ''' was restored. Otherwise the entry tells the user to check the contribution by hand. Either
    ''' way a report row is inserted and the global warning flag is set.
    ''' </summary>
    Private Sub SetAnomaliesReportForAfterEndOfStatutoryLeave(ByVal drEmployeeAbsence As DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceRow, ByVal lsBLLMessage As List(Of BRASAVEL.clsBLLMessage))

        Dim strActionTaken As String

        Try
            If lsBLLMessage.Count = 0 Then
                strActionTaken = "Parental leave has now ended. Employer contribution will be set back to " &
                    BRASAVEL.clsEmployeeAbsence.GetPensionContributionTextFromEmployeeAbsence(drEmployeeAbsence) & "."
            Else
                strActionTaken = "Parental leave has now ended. Employer pension contribution should be checked."
            End If

            InsertReportPayAnomalyRecord(gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname,
                                         gobjGlobalData.CurrentEmployee.StaffNo, strActionTaken, gobjGlobalData.CurrentCompany.CompanyName,
                                         gobjGlobalData.CurrentCompany.ClientNumber, "")

            ' Setting this global flag lets code outside these methods know that at least one
            ' employee in the run needs pension attention.
            gobjGlobalData.ERPensionContributionWarning = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' In bulk mode at the start of leave, this fixes the employer pension at the employee's latest
    ''' AE employer contribution for the leave dates, then always writes an anomaly entry.
    ''' </summary>
    Private Sub SetERPensionForFirstPeriodStatutoryLeaveForBulkProcess(ByVal lngenmAbsenceType As AbsenceType, ByVal dtmStartDate As Date, ByVal dtmEndDate As Date)

        Dim dblERPensionPercent As Double
        Dim objEmployeePensionFund As New BRASAVEL.clsEmployeePensionFund
        Dim lsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)

        Try

            dblERPensionPercent = BRASAVEL.clsEmployeePensionFund.GetLatestEmployerAEPensionContribution(gobjGlobalData.CurrentEmployee.PKEmployee)

            ' A zero or negative value skips the save, and the message list stays empty. The
            ' report step still handles that case through its outer check.
            If dblERPensionPercent > 0 Then
                objEmployeePensionFund.SaveERPensionForStatutoryLeave(dblERPensionPercent, lngenmAbsenceType, dtmStartDate,
                              dtmEndDate, gobjGlobalData.CurrentEmployee.PKEmployee, lsBLLMessage)
            End If

            SetAnomaliesReportForFirstPeriodStatutoryLeave(dblERPensionPercent, lsBLLMessage)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The success wording is used only when the contribution is positive and the save returned no
    ''' messages. For example, a value of 0 leads to the manual-configuration text even though the
    ''' message list is empty. A positive value with any save message leads to that same text.
    ''' </summary>
    Private Sub SetAnomaliesReportForFirstPeriodStatutoryLeave(ByVal dblERPensionContribution As Double,
                                                               ByVal lsBLLMessage As List(Of BRASAVEL.clsBLLMessage))

        Dim strActionTaken As String

        Try

            If dblERPensionContribution > 0 Then
                If lsBLLMessage.Count = 0 Then
                    ' The value is formatted with the currency format and a pound sign, so it is
                    ' reported as an amount, not as a percentage.
                    strActionTaken = "Fixed employer pension contribution of £" & dblERPensionContribution.ToString(mstr_CURRENCY_FORMAT) & " applied for the duration of the parental leave."
                Else
                    strActionTaken = "First period of employer pension contribution should be configured to pay full contribution for duration of parental leave."
                End If
            Else
                strActionTaken = "First period of employer pension contribution should be configured to pay full contribution for duration of parental leave."
            End If

            InsertReportPayAnomalyRecord(gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname,
                                         gobjGlobalData.CurrentEmployee.StaffNo, strActionTaken, gobjGlobalData.CurrentCompany.CompanyName,
                                         gobjGlobalData.CurrentCompany.ClientNumber, "")

            gobjGlobalData.ERPensionContributionWarning = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the statutory leave pension dialog modally with the absence details. The adjusted flag
    ''' is then read back through the ByRef argument.
    ''' </summary>
    Private Sub OpenfrmStatutoryLeaveErPensionContributions(ByVal lngenmAbsenceType As AbsenceType, ByVal lngenmStatutoryPeriod As StatutoryPeriod, ByVal dtmStartDate As Date,
                                                         ByVal dtmEndDate As Date, ByRef blnErPensionContributionsAdjusted As Boolean)

        Dim frm As New frmStatutoryLeaveErPensionContributions

        Try
            With frm
                .AbsenceType = lngenmAbsenceType
                .StatutoryPeriod = lngenmStatutoryPeriod
                .StartDate = dtmStartDate
                .EndDate = dtmEndDate
                .ShowDialog()
                ' The result is read before Dispose, because the form's properties may not be
                ' usable once it is disposed. If the dialog throws, the caller's default of True
                ' is kept.
                blnErPensionContributionsAdjusted = CBool(.ErPensionContributionsAdjusted)
                .Dispose()
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Looks up the employee's pays, and if the last one is not a calculated duplicate, scans the
    ''' latest pay's additions and deductions. Then it shows the second-payment dialog. The return
    ''' value is the result of the pay lookup, not the dialog's result.
    ''' </summary>
    Public Function PerformSecondPayment() As Boolean

        On Error GoTo ErrLabel


        Dim objNewPay As VELRERIX.clsPay
        Dim objPayAdditionDeduction As VELRERIX.clsPayAdditionDeduction
        Dim objAdditionDeductions As clsAdditionDeductions, objPayAdditionDeductions As clsPayAdditionDeductions

        Dim objPays As New clsPays
        Dim blnFlagDoubleCreditDeduction As Boolean

        Dim lblnReturn1 As Boolean
        ' Resets the form-level amount so that no value from an earlier second payment carries
        ' over when the user cancels or enters zero.
        SecondPayment = 0

        With gobjVELRERIX

            PerformSecondPayment = .TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPays)

            blnFlagDoubleCreditDeduction = False
            If objPays.Count > 0 Then
                ' The collection is 1-based, so objPays(objPays.Count) is the last pay returned.
                If Not objPays(objPays.Count).PayStatus = modEnums.qgPayStatus.qgPayStatusCalculatedDuplicate Then
                    objNewPay = GetLatestPayPeriodObject(objPays)
                    ' FKRTILog is set to -1 on the latest pay object returned here.
                    objNewPay.FKRTILog = -1
                    objPayAdditionDeductions = New clsPayAdditionDeductions
                    lblnReturn1 = .TorteTecSelectPayAdditionDeductions(objNewPay.PKPay, objPayAdditionDeductions)
                    If lblnReturn1 Then
                        For Each objPayAdditionDeduction In objPayAdditionDeductions.CollectionObj
                            objAdditionDeductions = New clsAdditionDeductions
                            If .TorteTecSelectEntity("AdditionDeduction", objPayAdditionDeduction.FKAdditionDeduction, objAdditionDeductions) Then
                                ' The match ignores case and stops at the first addition or
                                ' deduction whose description is "ALREADY PAID".
                                If UCase(objAdditionDeductions(1).Description) = "ALREADY PAID" Then
                                    blnFlagDoubleCreditDeduction = True
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If
            End If
        End With


        Dim frm As New frmSecondPayment

        With frm
            .ShowDialog()

            ' The employee is reloaded only when a non-zero amount was entered, so that the form
            ' reflects the new second payment.
            If .SecondPaymentValue <> 0 Then
                SecondPayment = .SecondPaymentValue
                LoadEmployee()
            End If
            .Dispose()
        End With

        Exit Function

' The same error handler appears in the other functions below. A generic project-level source is
' replaced with the method name, the error is logged, and it is re-raised to the caller.
ErrLabel:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.PerformSecondPayment"
            End If

            gobjErrorLogging.LogError(.Source, .Number, .Description)

            .Raise(Err.Number, Err.Source, Err.Description)

        End With


    End Function

    ''' <summary>
    ''' Rebuilds the pay's attachment-of-earnings orders from the stored employee orders. The
    ''' in-memory orders are finish-date checked first. Then the orders are re-read from storage,
    ''' the ones RemoveAEOs drops for the pay date are removed, and each remaining order is copied
    ''' into a new pay order.
    ''' </summary>
    Public Function PopulateAEOs() As Boolean

        On Error GoTo ErrLabel

        Dim objEmployeeAEO As VELRERIX.clsEmployeeAEO
        Dim objPayAEO As VELRERIX.clsPayAEO
        Dim blnEmployeeAEOsReturn As Boolean
        Dim objEmployeeAEOs As clsEmployeeAEOs

        PopulateAEOs = True
        ' The pay collection is cleared first, so repeated calls rebuild it rather than adding
        ' duplicate orders.
        mcolPayAEOs.Clear()

        For Each objEmployeeAEO In mcolEmployeeAEOs.CollectionObj
            CheckAEOFinishDate(objEmployeeAEO, mObjPay.PayDate)
        Next


        'QPay 2.13 Release Timesheet Employee AEO
        objEmployeeAEOs = New clsEmployeeAEOs
        blnEmployeeAEOsReturn = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployeeAEOs, "")
        ' The return value reflects only whether the employee orders could be selected.
        PopulateAEOs = blnEmployeeAEOsReturn

        RemoveAEOs(objEmployeeAEOs, mObjPay.PayDate)


        For Each objEmployeeAEO In objEmployeeAEOs.CollectionObj

            objPayAEO = mcolPayAEOs.Add("")
            CopyEmpAEOToPayAEO(objPayAEO, objEmployeeAEO)

        Next

        Exit Function

ErrLabel:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.PopulateAEOs"
            End If

            gobjErrorLogging.LogError(.Source, .Number, .Description)

            .Raise(Err.Number, Err.Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' In pay mode with a valid director start date, this compares that date to the end of the
    ''' current pay period. If the date is later, the user may choose to clear director status on
    ''' both the pay and the employee and save the employee. Returns False only when the user
    ''' declines or the save fails.
    ''' </summary>
    Public Function CheckDirectorStartDate() As Boolean
        ' **********************************
        ' Description: Check Director Start Date
        ' Modified from qpay
        ' **********************************
        On Error GoTo ErrLabel

        CheckDirectorStartDate = True
        Dim dtmStartDate As Date
        If gobjGlobalData.CurrentEmployee.QPayMode = True And IsDate(mecDirectorStartDate.Text) Then

            Dim objInfo As DataItem
            objInfo = My.Forms.frmMDI.cboPayFrequency.Items(My.Forms.frmMDI.cboPayFrequency.SelectedIndex)
            Dim enmPayFrequency As qgPayFrequencyEnum = CType(objInfo.ID, qgPayFrequencyEnum)

            Dim lngPayWM As Integer
            lngPayWM = Pay.PayWM

            Dim dtmEndDate As Date

            ' This call is made for the period bounds it fills in; its Boolean result does not
            ' change what happens next.
            If IsDateWithinPayPeriod(CDate(mecDirectorStartDate.Text), lngPayWM, enmPayFrequency,
                   dtmStartDate, dtmEndDate) Then
            End If
            If CDate(mecDirectorStartDate.Text) > dtmEndDate Then
                Dim strErrorMessage As String = "The employee director start date is later than the payslip date. " & vbNewLine & "If you continue you need to reinstate the director information. " & vbNewLine & "Do you wish to continue? "
                Dim lngUserOption As Integer = MsgBox(strErrorMessage, vbQuestion + vbYesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                If lngUserOption = vbYes Then
                    CheckDirectorStartDate = True
                Else : CheckDirectorStartDate = False
                End If
                If CheckDirectorStartDate Then
                    Pay.Director = False
                    ' The pay and the employee are both set to the same 1/1/1800 date, so the two
                    ' records stay consistent after the director flag is cleared.
                    Pay.DirectorDate = CDate(#1/1/1800#)
                    gobjGlobalData.CurrentEmployee.Director = False
                    gobjGlobalData.CurrentEmployee.DirectorDate = CDate(#1/1/1800#)
                    gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules = False
                    mecDirectorStartDate.Text = DateEmpty()
                    chkDirector.CheckState = CheckState.Unchecked
                    ' An employee already sent to the portal is marked as sent-and-updated, so
                    ' that the cleared director details are sent again.
                    If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    CheckDirectorStartDate = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                End If
            End If

        End If

        Exit Function

ErrLabel:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.CheckDirectorStartDate"
            End If

            gobjErrorLogging.LogError(.Source, .Number, .Description)

            .Raise(Err.Number, Err.Source, Err.Description)

        End With

    End Function


    ''' <summary>
    ''' Runs only when the named directory exists on the machine. For each loan deduction with a
    ''' positive carried-forward balance from period 2 onwards, it takes the last pay returned from
    ''' the previous period onwards and finds the same deduction on it. When the currency-formatted
    ''' balances differ, it copies that pay's balance and deduction and writes an audit record.
    ''' </summary>
    Public Function CheckDecBalforBureau(vcolPayDeductions As clsPayAdditionDeductions, vobjPay As VELRERIX.clsPay) As Boolean

        On Error GoTo ErrLabel

        Dim objPayAdditionDeductions As New clsPayAdditionDeductions
        Dim vcolPays As New clsPays
        Dim objPayAdditionDeduction As VELRERIX.clsPayAdditionDeduction, objColPayAdditionDeductions As VELRERIX.clsPayAdditionDeduction

        'Used to check if there is a problem with the loan balance being wrong
        If IO.Directory.Exists("C:\TALMEVIK Developer") = True Then
            For Each objPayAdditionDeduction In vcolPayDeductions.CollectionObj
                ' Period 1 is skipped, because PayWM - 1 would point before the first period.
                If objPayAdditionDeduction.BFLoanAmount > 0 And mObjPay.PayWM > 1 Then
                    If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(vobjPay.FKEmployee, vobjPay.PayWM - 1, vcolPays) Then
                        If gobjVELRERIX.TorteTecSelectEntityByFK("PayAdditionDeduction", "Pay", vcolPays(vcolPays.Count).PKPay, objPayAdditionDeductions, "") Then

                            For Each objColPayAdditionDeductions In objPayAdditionDeductions.CollectionObj
                                If objColPayAdditionDeductions.FKAdditionDeduction = objPayAdditionDeduction.FKAdditionDeduction Then
                                    ' Both balances are compared as currency-formatted strings, so
                                    ' differences below the format's precision are not corrected.
                                    If FormatString(objPayAdditionDeduction.BFLoanAmount, mstr_CURRENCY_FORMAT) <> FormatString(objColPayAdditionDeductions.BFLoanAmount, mstr_CURRENCY_FORMAT) Then
                                        objPayAdditionDeduction.BFLoanAmount = FormatString(objColPayAdditionDeductions.BFLoanAmount, mstr_CURRENCY_FORMAT)
                                        objPayAdditionDeduction.BFLoanDeduction = FormatString(objColPayAdditionDeductions.BFLoanDeduction, mstr_CURRENCY_FORMAT)
                                        CheckDecBalforBureau = InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "Decrementing balance is fixed.", "", "", gobjGlobalData.CurrentUser.UserName, False)
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            Next

        End If
        ' This assignment comes after the loop, so every path that reaches it returns True,
        ' whatever result the audit insert gave.
        CheckDecBalforBureau = True

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.CheckDecBalforBureau"
            End If
            gobjErrorLogging.LogError(.Source, .Number, .Description)
            .Raise(Err.Number, Err.Source, Err.Description)
        End With

    End Function


End Class
