' Builds the FullPaymentSubmission element of a GovTalk XML document for one company and pay
' period, and reports whether any employee was written into it. It first validates the company and
' writes the employer references and tax year. It then loads or reuses an employee collection,
' counts late submissions and stores a late reason in gobjGlobalData. For each non-subcontractor
' employee that passes validation and the leave-date and tax-code filters, it selects pays and
' appends Employee elements through CreateEmployeeDetails and CreateFPSEmployment. Finally it may
' add a final-submission element. rintValidationCount and rcolSentEmployees accumulate across the
' helper calls, and the return value is decided in Finally.
Imports VELRERIX
Imports System.Security.Cryptography.X509Certificates
Imports Microsoft.VisualBasic
Imports System.ServiceProcess
Imports EvlaLio.rptRTIFPSEmployeeDetails

Partial Module modRTI

    ''' <summary>
    ''' vlngPeriodStart and vlngPeriodEnd are ByVal and are overwritten per employee inside the
    ''' loop, so the caller's values never change. The function returns True only when at least one
    ''' Employee element was appended.
    ''' </summary>
    Function CreateFPS(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, ByVal vlngPKCompany As Long _
                        , ByVal vlngFKLUPayFrequency As Long, ByVal vlngPeriodStart As Long, ByVal vlngPeriodEnd As Long _
                        , ByVal vblnFirstFPS As Boolean, ByVal vlngPKRTILog As Long, ByVal vblnSubmitCurrentEmployeeOnly As Boolean _
                        , ByVal vcolEmployees As clsEmployees, ByRef rintValidationCount As Integer, ByRef rcolSentEmployees As Collection _
                        , ByVal vblnGlobalRTI As Boolean) As Boolean
        'Creates the FPS Component of the XML
        'vblnFirstFPS means first full payment submission or switching to RTI if not first RTI submission => - get all pays for tax year under consideration
        'vblnSubmitCurrentEmployeeOnly means that we are in a force RTI for one employee situation and only want to deal with 1 employee
        'rintValidationCount - Holds integer from which subs may call and check as to how many times a validation error has occured in various subs. If >> 0 then don't send.
        Dim booValidCreateFPS As Boolean = True
        ' This is set True only when company validation fails, and it stops Finally from logging
        ' the "No employees in First FPS" row in that case.
        Dim booSubsnotonFPS As Boolean = False
        Dim intCount As Integer = 0
        ' Finally compares this with the employee count to detect a first FPS in which every
        ' employee is a subcontractor.
        Dim intSubcontractorCount As Integer
        ' This message is handed to InsertEOYValidation in Finally. Only some paths set it, so the
        ' row may carry an empty message or one left by an earlier employee.
        Dim strLateEmployee As String = ""
        Dim blnLastSubForEmployee As Boolean = False
        Dim strSQL As String = ""
        ' This is declared outside Try so that Finally can still read the last employee processed,
        ' for example its tax code.
        Dim objEmployee As clsEmployee = Nothing
        ' This is declared outside Try so that Finally can dispose the form on the exception path
        ' too.
        Dim frmProgress As frmProgress = Nothing

        Try
            intSubcontractorCount = 0

            Dim lngSubmissionCount As Integer
            Dim dtMinPaydate As Date
            Dim lngPayLateReason As qgLateReasonForSubmission
            Dim frmX As frmLateSubmissionReason

            Dim dtPaydate As Date
            Dim dtIRPayDate As Date

            Dim intTestPeriodMonthly As Integer
            Dim intTestPeriodQuarterly As Integer
            Dim intTestPeriodHalfYearly As Integer
            Dim intTestPeriodAnnual As Integer

            Dim liStart As Long
            Dim liEnd As Long
            Dim lngFPSPeriodStart As Long
            Dim lngFPSPeriodEnd As Long

            Dim objPay As clsPay
            Dim objPays As clsPays
            Dim objLeaverPays As clsPays
            Dim objPayNI As clsPayNI
            Dim objPayNIs As clsPayNIs

            Dim rsPayWM As ADODB.Recordset
            Dim lngTaxWeek As Integer

            Dim elePayrollPSRSubmissionStatus As MSXML2.IXMLDOMElement
            Dim eleEmployee As MSXML2.IXMLDOMElement

            Dim blnChangingEmploymentStartDate As Boolean
            Dim booNotOnFPS As Boolean
            Dim blnReportablePay As Boolean

            ' The progress form exists only for non-global runs. Maximum is a placeholder until
            ' the employee count is known further down.
            If vblnGlobalRTI = False Then
                frmProgress = New frmProgress
                With frmProgress.prgProgress
                    .Minimum = 0
                    .Maximum = 1
                    .Value = 0
                    .Visible = True
                End With
                frmProgress.lblInfo.Text = "Creating FPS XML"
                frmProgress.Show()
            End If

            ' The element is attached to the envelope before company validation. A failed
            ' validation therefore still leaves an empty FullPaymentSubmission in the envelope.
            elePayrollPSRSubmissionStatus = rxdocGovTalk.createElement("FullPaymentSubmission")
            rxeleIRenvelope.appendChild(elePayrollPSRSubmissionStatus)

            ' When this validation fails, nothing else is written, and the Else branch makes the
            ' function return False.
            If Validate_RTI_Company_Related_Info(vlngPKCompany, rintValidationCount) = True Then


                ' Employer references are appended before the tax year, and Employee elements are
                ' appended after both, which fixes the child order of the element.
                CreateEmpRefs(rxdocGovTalk, elePayrollPSRSubmissionStatus, vlngPKCompany)
                CreateRelatedTaxYear(rxdocGovTalk, elePayrollPSRSubmissionStatus, vlngPKCompany)

                ' An empty collection means the caller left employee selection to this function.
                ' It then loads one employee, the whole company, or the company or division
                ' combination.
                If vcolEmployees.Count = 0 Then
                    ' Replacing a ByVal parameter only rebinds the local reference, so the
                    ' caller's collection object is untouched.
                    vcolEmployees = New clsEmployees
                    If vblnSubmitCurrentEmployeeOnly = True Then
                        'Is a Late RTI submission for a single employee/case
                        booValidCreateFPS = gobjVELRERIX.TorteTecSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, vcolEmployees)
                        ' dtMinPaydate is passed here and is later shown to the user as the pay
                        ' date in the late-reason dialog.
                        lngSubmissionCount = LateSubmissionCount(qgLateSubmissionCriteria.Employee, gobjGlobalData.CurrentEmployee.PKEmployee, vcolEmployees, dtMinPaydate, vlngFKLUPayFrequency, vlngPeriodStart, vlngPeriodEnd)
                    Else
                        If vblnFirstFPS = True Then
                            'Get active employees at current period.
                            booValidCreateFPS = gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", vlngPKCompany, vcolEmployees, "")

                            'Check to see if there are any late employees
                            lngSubmissionCount = LateSubmissionCount(qgLateSubmissionCriteria.Company, vlngPKCompany, vcolEmployees, dtMinPaydate, vlngFKLUPayFrequency, vlngPeriodStart, vlngPeriodEnd)
                        Else
                            'Send all employees but only send employee records for leavers and subs - but we need to load leavers and subs.
                            GetEmployeesForCompanyOrDivDepLocCombination(vlngPKCompany, vcolEmployees)
                            ' The Other criterion is passed with key 0, so no single company or
                            ' employee key narrows the late count.
                            lngSubmissionCount = LateSubmissionCount(qgLateSubmissionCriteria.Other, 0, vcolEmployees, dtMinPaydate, vlngFKLUPayFrequency, vlngPeriodStart, vlngPeriodEnd)
                        End If
                        ' The result of the employee selection is not kept in this branch; the
                        ' flag is forced True so the employee loop runs.
                        booValidCreateFPS = True
                    End If
                Else
                    ' Even with a caller-supplied collection, a first FPS reloads the company's
                    ' employees into it before counting late submissions.
                    If vblnFirstFPS = True Then
                        booValidCreateFPS = gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", vlngPKCompany, vcolEmployees, "")
                        lngSubmissionCount = LateSubmissionCount(qgLateSubmissionCriteria.Company, vlngPKCompany, vcolEmployees, dtMinPaydate, vlngFKLUPayFrequency, vlngPeriodStart, vlngPeriodEnd)
                    Else
                        lngSubmissionCount = LateSubmissionCount(qgLateSubmissionCriteria.Other, 0, vcolEmployees, dtMinPaydate, vlngFKLUPayFrequency, vlngPeriodStart, vlngPeriodEnd)
                    End If
                    ' Whatever the selection returned, the flag is set True here.
                    booValidCreateFPS = True
                End If

                ' Resetting the reason on every call stops a reason from an earlier submission
                ' from being reused.
                gobjGlobalData.LateReason = 0

                ' The late reason is chosen in order. A positive late count prompts the user.
                ' Otherwise, the current employee's impractical-to-report flag forces a count of 1
                ' and reason 6. The micro-employer check below then overrides either with 5.
                If lngSubmissionCount > 0 Then
                    ' Only the first employee's subcontractor flag decides whether the dialog
                    ' appears for the whole submission.
                    If vcolEmployees(1).Subcontractor = False Then
                        frmX = New frmLateSubmissionReason
                        With frmX
                            .Paydate = dtMinPaydate
                            .ShowDialog()
                            lngPayLateReason = .LateSubmissionReason
                        End With
                        gobjGlobalData.LateReason = lngPayLateReason
                    End If
                ElseIf gobjGlobalData.CurrentEmployee.ImpracticalToReportWork = True Then
                    lngSubmissionCount = 1
                    gobjGlobalData.LateReason = 6
                End If

                ' This runs after the late-reason choice, so it replaces any reason set above.
                If gobjGlobalData.CurrentCompany.MicroEmployerTempRelaxation = True Then
                    gobjGlobalData.LateReason = 5
                End If


                If booValidCreateFPS = True Then

                    ' The year is the first four characters of TaxYear, converted with CDbl and
                    ' reduced by one, then joined to the day-month prefix and parsed by CDate
                    ' under the current culture. A tax year beginning with Y yields the prefix
                    ' followed by Y-1.
                    dtIRPayDate = CDate("06/04/" & CDbl(gobjGlobalData.TaxYear.Substring(0, 4)) - 1)

                    ' The same construction with Y-6 gives the leave-date cutoff used in the
                    ' employee filter. Leavers whose leave date falls before it are skipped.
                    dtPaydate = CDate("06/04/" & CDbl(gobjGlobalData.TaxYear.Substring(0, 4)) - 6)

                    ' From here on, True means at least one Employee element has been written.
                    booValidCreateFPS = False

                    ' Only a first FPS merges in employees of other companies that share the tax
                    ' reference, and only when the trimmed key list is non-empty.
                    If vblnFirstFPS = True Then
                        If gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef IsNot Nothing Then
                            If gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef.Trim.Length > 0 Then
                                AddEmployeesFromCompaniesWithSameTaxRef(vcolEmployees, gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef.Trim)
                            End If
                        End If
                    End If

                    ' frmProgress is non-null here because the same flag created it above.
                    If vblnGlobalRTI = False Then
                        With frmProgress.prgProgress
                            .Maximum = vcolEmployees.Count
                        End With
                    End If
                    ' The period bounds are saved because the loop rewrites them per employee, and
                    ' each iteration starts by restoring them.
                    lngFPSPeriodStart = vlngPeriodStart
                    lngFPSPeriodEnd = vlngPeriodEnd
                    For Each objEmployee In vcolEmployees.CollectionObj

                        vlngPeriodStart = lngFPSPeriodStart
                        vlngPeriodEnd = lngFPSPeriodEnd
                        liStart = vlngPeriodStart
                        liEnd = vlngPeriodEnd

                        ' This is reset for each employee before being passed to
                        ' CreateFPSEmployment.
                        blnLastSubForEmployee = False

                        ' Subcontractors are counted but never receive an Employee element.
                        If objEmployee.Subcontractor = True Then
                            If objEmployee.Subcontractor = True Then
                                intSubcontractorCount = intSubcontractorCount + 1
                            End If
                        Else
                            'Original code called Validate_RTI_FPS - No need to do for the FPS

                            'check that there are no errors before adding the employee to the FPS
                            If Validate_RTI_FPS_Employee(objEmployee, rintValidationCount) = True Then

                                ' An employee qualifies only if still employed (the sentinel leave
                                ' date) or leaving on or after the cutoff, and only if the tax
                                ' code is none of the listed codes. The code comparison is exact
                                ' and case-sensitive.
                                If ((objEmployee.LeaveDate >= dtPaydate) Or (objEmployee.LeaveDate = #1/1/1800#)) And objEmployee.Subcontractor = False _
                                    And (objEmployee.CurTaxCode <> "CT") And (objEmployee.CurTaxCode <> "CT0") And (objEmployee.CurTaxCode <> "CT1") And (objEmployee.CurTaxCode <> "LTD") Then

                                    ' New objects per employee keep one employee's pays and NI
                                    ' rows from being reused for the next.
                                    objPay = New clsPay
                                    objPays = New clsPays
                                    objPayNI = New clsPayNI
                                    objPayNIs = New clsPayNIs

                                    ' On a first FPS the window collapses to the employee's
                                    ' LastTaxWM. For example, LastTaxWM 7 gives start 7 and end 7.
                                    If vblnFirstFPS = True Then
                                        liStart = objEmployee.LastTaxWM
                                        vlngPeriodStart = liStart
                                        vlngPeriodEnd = liStart
                                    End If

                                    blnChangingEmploymentStartDate = False

                                    ' This is the leaver handling, skipped on a resubmission.
                                    If objEmployee.LeaveDate <> #1/1/1800# And gobjGlobalData.ResubmitFPS = False Then
                                        ' A leaver whose P451Status is not "S" is excluded if
                                        ' already submitted and this is not a nil return.
                                        ' Otherwise the leaver is re-marked with this RTI log key,
                                        ' has its status cleared, is saved, and is flagged for the
                                        ' start-date recalculation below.
                                        If objEmployee.P451Status <> "S" Then
                                            If objEmployee.FPSSubmitted = True And gobjGlobalData.FPSNilReturn = False Then
                                                booNotOnFPS = True
                                                strLateEmployee = "Leaver has already been submitted."
                                            Else
                                                blnChangingEmploymentStartDate = True
                                                booNotOnFPS = False
                                                objEmployee.P451CorrelationID = vlngPKRTILog
                                                objEmployee.P451Status = ""
                                                ' The save result is not acted on.
                                                If gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee) = True Then
                                                End If
                                                liStart = vlngPeriodStart
                                            End If
                                        Else
                                            ' For a leaver with status "S" on a later FPS, the
                                            ' pays from LastTaxWM onward are loaded. A final
                                            ' payment in the first row, or an employee not yet
                                            ' submitted, brings the leaver back with the window
                                            ' starting at LastTaxWM.
                                            If vblnFirstFPS = False Then
                                                objLeaverPays = New clsPays
                                                If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(objEmployee.PKEmployee, objEmployee.LastTaxWM, objLeaverPays) = True Then
                                                    If objLeaverPays(1).FinalPayment = True Then
                                                        booNotOnFPS = False
                                                        liStart = objEmployee.LastTaxWM
                                                    Else
                                                        If objEmployee.FPSSubmitted = True Then
                                                            booNotOnFPS = True
                                                            strLateEmployee = "Leaver has already been submitted."
                                                        Else
                                                            booNotOnFPS = False
                                                            liStart = objEmployee.LastTaxWM
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' Non-leavers, and every employee on a resubmission, are
                                        ' included from the period start.
                                        booNotOnFPS = False
                                        liStart = vlngPeriodStart
                                    End If

                                    ' On a first FPS or a leaver re-mark, the start moves to the
                                    ' employee's highest pay period for its own frequency,
                                    ' excluding status 4. For a leaver re-mark the end collapses
                                    ' too: a maximum of 9 gives start 9 and end 9. A NULL maximum
                                    ' leaves the start unchanged.
                                    If vblnFirstFPS = True Or blnChangingEmploymentStartDate = True Then

                                        'Select max paywm with a non late submission status.
                                        rsPayWM = New ADODB.Recordset
                                        ' The query is built by concatenating the employee's
                                        ' numeric key and frequency fields.
                                        strSQL = "select max(lngPaywm) as lngPayWM from tblpay where lngfkemployee = " & objEmployee.PKEmployee _
                                            & " and lngpaystatus <> 4" _
                                            & " and tblPay.lngFKLUpayFrequency = " & objEmployee.FKLUPayFrequency

                                        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rsPayWM, ADODB.CommandTypeConstants.adCmdText) = True Then
                                            If Not (rsPayWM.BOF And rsPayWM.EOF) Then
                                                rsPayWM.MoveFirst()
                                                If Not IsDBNull(rsPayWM!lngPayWM.Value) Then
                                                    liStart = rsPayWM!lngPayWM.Value
                                                End If
                                                If blnChangingEmploymentStartDate = True Then
                                                    liEnd = liStart
                                                End If
                                            End If
                                        End If
                                        ' State is a bit mask, so the open bit is tested with And
                                        ' before closing.
                                        If rsPayWM IsNot Nothing AndAlso (rsPayWM.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                                            rsPayWM.Close()
                                        End If
                                        rsPayWM = Nothing
                                    End If

                                    ' Pays are processed when the load succeeds or on any first
                                    ' FPS, provided the employee is not excluded and this is not a
                                    ' nil return. On a first FPS the collection may be empty.
                                    If (gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(objEmployee.PKEmployee, liStart, objPays) = True Or vblnFirstFPS = True) And booNotOnFPS = False And gobjGlobalData.FPSNilReturn = False Then
                                        For Each objPay In objPays.CollectionObj

                                            ' This loads the NI rows for this pay into objPayNIs,
                                            ' which the employment validator and builder then
                                            ' receive.
                                            gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", objPay.PKPay, objPayNIs, "")

                                            ' blnReportablePay True marks a pay already carried by
                                            ' an RTI log with status "S". Such pays fail the test
                                            ' below unless this is a first FPS. Pays with no log
                                            ' key, or belonging to a never-submitted employee,
                                            ' count as not yet reported.
                                            If objPay.FKRTILog < 1 Or objEmployee.FPSSubmitted = False Then
                                                blnReportablePay = False
                                            ElseIf GetRTIStatus(objPay.FKRTILog) = "S" Then
                                                If blnChangingEmploymentStartDate = True Then
                                                    blnReportablePay = False
                                                Else
                                                    blnReportablePay = True
                                                End If
                                            Else
                                                blnReportablePay = False
                                            End If

                                            ' For monthly-style runs, a pay of any of the four
                                            ' monthly-style frequencies qualifies. For any other
                                            ' frequency, only an exact match does. For example, a
                                            ' quarterly run accepts a monthly pay.
                                            Select Case vlngFKLUPayFrequency
                                                Case gobjGlobalData.PayFrequencyMonthlyPK _
                                                        , gobjGlobalData.PayFrequencyQuarterlyPK _
                                                        , gobjGlobalData.PayFrequencyHalfYearlyPK _
                                                        , gobjGlobalData.PayFrequencyAnnualPK
                                                    intTestPeriodMonthly = gobjGlobalData.PayFrequencyMonthlyPK
                                                    intTestPeriodQuarterly = gobjGlobalData.PayFrequencyQuarterlyPK
                                                    intTestPeriodHalfYearly = gobjGlobalData.PayFrequencyHalfYearlyPK
                                                    intTestPeriodAnnual = gobjGlobalData.PayFrequencyAnnualPK
                                                Case Else
                                                    intTestPeriodMonthly = vlngFKLUPayFrequency
                                                    intTestPeriodQuarterly = vlngFKLUPayFrequency
                                                    intTestPeriodHalfYearly = vlngFKLUPayFrequency
                                                    intTestPeriodAnnual = vlngFKLUPayFrequency
                                            End Select

                                            ' On a resubmission every pay is treated as
                                            ' unreported, so previously submitted pays can be sent
                                            ' again.
                                            If gobjGlobalData.ResubmitFPS = True Then
                                                '13/04/09 - need to allow already submitted pays as this is for a resubmission of the full previous tax year
                                                blnReportablePay = False
                                            End If

                                            ' If the window start has moved past the period end,
                                            ' the end is pulled up to the start. For example, end
                                            ' 5 and start 8 give end 8.
                                            If vlngPeriodEnd < liStart Then
                                                liEnd = liStart
                                            End If

                                            ' And binds tighter than Or, so when vblnFirstFPS is
                                            ' True every loaded pay passes. Otherwise a pay needs
                                            ' to be inside the window, of an accepted frequency,
                                            ' not already reported, and with status 3.
                                            If (objPay.PayWM >= liStart And objPay.PayWM <= liEnd) _
                                                    And (objPay.FKLUPayFrequency = intTestPeriodMonthly _
                                                      Or objPay.FKLUPayFrequency = intTestPeriodQuarterly _
                                                      Or objPay.FKLUPayFrequency = intTestPeriodHalfYearly _
                                                      Or objPay.FKLUPayFrequency = intTestPeriodAnnual) _
                                                        And blnReportablePay = False _
                                                        And objPay.PayStatus = 3 Or vblnFirstFPS = True Then

                                                'Will create employement only once for employee but EIs need to be created for every pay at the PeriodStart

                                                If Validate_RTI_FPS_Employment(objEmployee, rintValidationCount, objPay, objPayNIs, vblnFirstFPS) = True Then

                                                    eleEmployee = rxdocGovTalk.createElement("Employee")
                                                    elePayrollPSRSubmissionStatus.appendChild(eleEmployee)

                                                    CreateEmployeeDetails(rxdocGovTalk, eleEmployee, objEmployee, True, objPay, vlngPKRTILog)

                                                    ' A pay without status 3 reaches here only through
                                                    ' the first-FPS branch. It is replaced by a blank
                                                    ' pay that keeps its TaxWM, together with an empty
                                                    ' NI collection, before the employment is built.
                                                    If objPay.PayStatus <> 3 Then
                                                        lngTaxWeek = objPay.TaxWM
                                                        objPay = New clsPay
                                                        objPay.TaxWM = lngTaxWeek
                                                        objPayNIs = New clsPayNIs
                                                    End If

                                                    CreateFPSEmployment(rxdocGovTalk, eleEmployee, objEmployee, vlngFKLUPayFrequency, liStart, liEnd _
                                                                        , vblnFirstFPS, objPay, objPayNIs, vlngPKRTILog, blnLastSubForEmployee)
                                                    ' The employee key is recorded as sent only for the
                                                    ' pay whose TaxWM equals the period end.
                                                    ' Collection.Add without a key accepts repeated
                                                    ' values.
                                                    If objPay.TaxWM = vlngPeriodEnd Then
                                                        rcolSentEmployees.Add(objEmployee.PKEmployee)
                                                    End If
                                                    booValidCreateFPS = True

                                                End If

                                            End If
                                        Next objPay
                                    End If

                                    ' On a first FPS or a leaver re-mark where no pays were found,
                                    ' or a nil return emptied them, one Employee element is still
                                    ' written. It uses a blank pay spanning the start to the
                                    ' period end, and the employee is always recorded as sent.
                                    If vblnFirstFPS = True Or blnChangingEmploymentStartDate = True Then
                                        If gobjGlobalData.FPSNilReturn = True Then
                                            objPays = New clsPays
                                        End If
                                        If objPays.Count = 0 Then
                                            eleEmployee = rxdocGovTalk.createElement("Employee")
                                            elePayrollPSRSubmissionStatus.appendChild(eleEmployee)
                                            CreateEmployeeDetails(rxdocGovTalk, eleEmployee, objEmployee, True, objPay, vlngPKRTILog)
                                            objPay = New clsPay
                                            objPayNIs = New clsPayNIs
                                            CreateFPSEmployment(rxdocGovTalk, eleEmployee, objEmployee, vlngFKLUPayFrequency, liStart, vlngPeriodEnd _
                                                        , vblnFirstFPS, objPay, objPayNIs, vlngPKRTILog, False)
                                            rcolSentEmployees.Add(objEmployee.PKEmployee)
                                            booValidCreateFPS = True
                                        End If
                                    End If

                                End If


                            End If
                        End If

                        ' Every employee, including subcontractors and skipped ones, advances the
                        ' count, so the bar reaches Maximum.
                        intCount = intCount + 1

                        If vblnGlobalRTI = False Then
                            frmProgress.prgProgress.Value = intCount
                        End If
                        ' This lets the UI repaint and respond during a long loop.
                        Application.DoEvents()

                    Next objEmployee
                    ' The form is set to Nothing after disposal, so the check in Finally does not
                    ' dispose it again.
                    If vblnGlobalRTI = False Then
                        frmProgress.Dispose()
                        frmProgress = Nothing
                    End If
                End If

                ' A final-submission element is added when the company has a cessation date past
                ' the threshold, or either global flag asks for it. This happens even if no
                ' employees were written and does not affect the return value.
                If gobjGlobalData.CurrentCompany.CessationDate > CDate("01/01/1900") Or gobjGlobalData.FinalSubmission = True Or gobjGlobalData.GlobalEPSYearEndDeclarations = True Then

                    ' The global flag is set before the call, so CreateFinalSubmission always
                    ' receives True, and the flag stays set for later code.
                    gobjGlobalData.FinalSubmission = True

                    CreateFinalSubmission(rxdocGovTalk, elePayrollPSRSubmissionStatus, vlngPKCompany, gobjGlobalData.FinalSubmission)

                End If

            Else
                ' Company validation failed, so the function returns False without writing
                ' employees.
                booValidCreateFPS = False
                booSubsnotonFPS = True
            End If

        Catch ex As Exception
            ' The error is shown, not rethrown. The caller gets False.
            booValidCreateFPS = False
            ' Inside Catch the Err object reflects the caught exception. Its Source is replaced
            ' with this module and method name only when it equals NORSAVEL, case-insensitively.
            Dim objErr As ErrObject = Err()
            If UCase(objErr.Source) = "NORSAVEL" Then
                objErr.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If
            DisplayErrorMessage(Err())
            objErr = Nothing
        Finally
            'this is to catch leavers for whom none of their PaysHaveBeenSubmitted for the relevant nominal year
            If booValidCreateFPS = False Then
                ' These rows are logged only when returning False. For a first FPS with no
                ' employees, or only subcontractors, a global run records one validation row
                ' unless company validation failed. For a single-employee run, a row is recorded
                ' instead.
                If vblnFirstFPS = True And (vcolEmployees.Count = 0 Or vcolEmployees.Count = intSubcontractorCount) Then
                    If vblnGlobalRTI = True Then
                        If booSubsnotonFPS = False Then
                            strLateEmployee = "No employees in First FPS"
                            rintValidationCount = rintValidationCount + 1
                            ' A new empty clsEmployee is passed rather than any employee from the
                            ' loop.
                            objEmployee = New clsEmployee
                            InsertEOYValidation(objEmployee, gobjGlobalData.CurrentCompany.PKCompany, strLateEmployee)
                        End If
                    End If
                    booValidCreateFPS = False
                ElseIf vblnSubmitCurrentEmployeeOnly = True Then
                    ' objEmployee still holds the last employee the loop visited, so its tax code
                    ' chooses the message.
                    If objEmployee IsNot Nothing Then
                        If objEmployee.CurTaxCode.ToUpper = "LTD" Then
                            strLateEmployee = "This employee has a tax code of 'LTD' and will not be included in an FPS submission."
                        End If
                    End If
                    rintValidationCount = rintValidationCount + 1
                    objEmployee = New clsEmployee
                    InsertEOYValidation(objEmployee, gobjGlobalData.CurrentCompany.PKCompany, strLateEmployee)
                End If
            End If

            ' On the exception path the form was not disposed inside Try, so it is released here.
            If frmProgress IsNot Nothing Then
                frmProgress.Dispose()
                frmProgress = Nothing
            End If

            ' Assigning to the function name inside Finally sets the return value on every path,
            ' including after Catch.
            CreateFPS = booValidCreateFPS

        End Try


    End Function
End Module
