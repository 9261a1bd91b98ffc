' Decides what RTI message a company needs, counts its non-subcontractor employees, and builds the
' EarlierYearUpdate section of a GovTalk XML envelope. RTILogForEPS returns a status text from the
' company's end-of-year totals, the RTI log they point to, and counts of paid or unpaid employees.
' CreateEYU1213 appends an EarlierYearUpdate element and validates the company. It then adds
' employer references and tax year and walks the employees, writing Employee nodes through
' CreateEmployeeDetails and CreateEYUEmployment1213. The first two functions raise errors again
' with a module-qualified source, while the EYU builder shows the error and returns False.
Imports MSXML2
Imports VELRERIX
Imports BRASAVEL
Imports DORVAVO
Imports GalneRen1718
Imports NORMEVEX
Imports System.Security.Cryptography
Imports System.Xml
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports VELRERIX.clsQTACBL

Partial Module modRTI

    ''' <summary>
    ''' Returns a text telling the caller whether an EPS is needed for the given tax month, or
    ''' whether a P32 report must be run first. It returns the empty string when no branch sets a
    ''' message.
    ''' </summary>
    Public Function RTILogForEPS(vlngFKCompany As Integer, _
                                 vintPreviousCompleteTaxMonth As Integer) As String

        ' Filled by the totals lookup. Element 1 is read in several branches, so those branches
        ' assume at least one row was loaded.
        Dim objeoytotals As New clsEoytotals
        Dim colRTILogs As clsRTILogs
        Dim rsData, rsData2 As ADODB.Recordset
        Dim blnSuccess As Boolean
        ' Start value kept when the P32 report has already been run in the zero-returns branch
        ' below, so callers can get an empty string.
        RTILogForEPS = ""
        On Error GoTo ErrHand

        colRTILogs = New clsRTILogs
        ' AndAlso means the RTI log is looked up only when the totals lookup succeeds. A failure
        ' of either call falls to the Else branch.
        If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(vlngFKCompany, vintPreviousCompleteTaxMonth, objeoytotals) AndAlso
            gobjVELRERIX.TorteTecSelectEntity("RTILog", objeoytotals(1).FKRTILog, colRTILogs) Then
                ' A log with status S or P covering exactly this month means nothing more is due.
                ' A log with any other status, or one ending on another period, gives the
                ' EPS-required text.
                If colRTILogs(1).Status = "S" Or colRTILogs(1).Status = "P" Then
                    If colRTILogs(1).EndPeriod = vintPreviousCompleteTaxMonth Then
                        RTILogForEPS = "EPS not required"
                    Else
                        RTILogForEPS = "EPS required for month " & vintPreviousCompleteTaxMonth & " inactivity"
                    End If
                Else
                    RTILogForEPS = "EPS required for month " & vintPreviousCompleteTaxMonth & " inactivity"
                End If
        Else
                ' No totals rows at all. The answer depends on whether some employees were not
                ' paid and whether any were paid for the month.
                If objeoytotals.Count < 1 Then
                    rsData = New ADODB.Recordset
                    rsData.LockType = ADODB.LockTypeEnum.adLockReadOnly
                    ' The return value of these lookups is kept but not tested; only the record
                    ' counts decide the message.
                    blnSuccess = gobjVELRERIX.TorteTecSelectEmployeesNotPaid(1, vintPreviousCompleteTaxMonth, vlngFKCompany,
                                                                rsData)
                    If rsData.RecordCount > 0 Then
                        rsData2 = New ADODB.Recordset
                        rsData2.LockType = ADODB.LockTypeEnum.adLockReadOnly
                        blnSuccess = gobjVELRERIX.TorteTecSelectEmployeesPaidCount(1, vintPreviousCompleteTaxMonth, vlngFKCompany, rsData2)
                        ' Unpaid employees exist and nobody was paid, so the month counts as
                        ' inactive. If someone was paid, a P32 run is asked for instead.
                        If rsData2.RecordCount = 0 Then
                            RTILogForEPS = "EPS required for month " & vintPreviousCompleteTaxMonth & " inactivity"
                        Else
                            RTILogForEPS = "A P32 report needs to be run"
                        End If
                    Else
                        RTILogForEPS = "A P32 report needs to be run"
                    End If
                Else
                    ' Totals exist, but either the log lookup failed or no log was found. With
                    ' zero calculated returns, the day of the month also decides the answer.
                    If objeoytotals(1).CalculatedIRReturns = 0 Then
                        rsData2 = New ADODB.Recordset
                        rsData2.LockType = ADODB.LockTypeEnum.adLockReadOnly
                        blnSuccess = gobjVELRERIX.TorteTecSelectEmployeesPaidCount(3, vintPreviousCompleteTaxMonth, vlngFKCompany, rsData2)
                        ' The inactivity text is only given from day 6 to day 19 of the current
                        ' month. For example, on day 5 or day 20 the code falls through to the P32
                        ' check.
                        If rsData2.RecordCount = 0 And _
                        Now.Day > 5 And Now.Day < 20 Then
                            RTILogForEPS = "Inactivity submission for M" & vintPreviousCompleteTaxMonth & " required"
                        Else
                            If Not objeoytotals(1).P32ReportRun Then
                                RTILogForEPS = "A P32 report needs to be run"
                            End If
                        End If
                    Else
                        ' Any non-zero statutory recovery amount makes an EPS necessary. When
                        ' every listed recovery is zero, the not-required text is returned.
                        If objeoytotals(1).ASPPRecovery = 0 And _
                        objeoytotals(1).OSPPRecovery = 0 And _
                        objeoytotals(1).SAPRecovery = 0 And _
                        objeoytotals(1).SPPRecovery = 0 And _
                        objeoytotals(1).SSPRecovery = 0 And _
                        objeoytotals(1).SMPRecovery = 0 And _
                        objeoytotals(1).ShPPRecovery = 0 And _
                        objeoytotals(1).ShPPRecovery = 0 Then
                            RTILogForEPS = "EPS not required for month " & vintPreviousCompleteTaxMonth
                        Else
                            RTILogForEPS = "EPS required for month " & vintPreviousCompleteTaxMonth & " inactivity"
                        End If
                    End If
                End If
            End If

        ' Leaves before the handler so a normal run does not raise again.
        Exit Function

ErrHand:
        ' The source is renamed only when it is "NORSAVEL" in any case. Number and description are
        ' raised again unchanged.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.RTILogForEPS"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Counts the company's employees whose subcontractor flag is 0, using one SQL count query. It
    ''' gives 0 when the query fails or returns no row.
    ''' </summary>
    Public Function CountOfNonSubcontractorEmployees(vlngFKCompany As Integer) As Long

        Dim strSQL As String = ""
        Dim rsData As ADODB.Recordset
        Dim nRows As Integer

        On Error GoTo ErrHand

        strSQL = "select count(lngpkemployee) as RecordCount from tblemployee where lngfkcompany = " & _
        vlngFKCompany & " and blnsubcontractor = 0"

        rsData = New ADODB.Recordset
        ' The count arrives as a single-row recordset. The BOF/EOF test guards against an empty
        ' result before MoveFirst.
        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rsData) Then
            If Not (rsData.BOF And rsData.EOF) Then
                rsData.MoveFirst()
                nRows = rsData.Fields("RecordCount").Value
            End If
        End If

        rsData = Nothing

        ' Return leaves before ErrHand, so the handler runs only on an error.
        Return nRows

ErrHand:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.CountOfNonSubcontractorEmployees"
            End If
            ' Raises the same error again so the caller sees it, now with the module and function
            ' name as source when it was NORSAVEL.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds the EarlierYearUpdate XML for one EYU record, a bulk run, the current employee, or a
    ''' company-wide employee list. It returns True only when at least one Employee node was
    ''' written. rintValidationCount and rcolSentEmployees are updated for the caller.
    ''' </summary>
    Public Function CreateEYU1213(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
               ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, _
               vlngPKCompany As Long, _
               vlngFKLUPayFrequency As Long, _
               vlngPeriodStart As Long, _
               vlngPeriodEnd As Long, _
               vblnCompanyOnBoarded As Boolean, _
               vlngPKRTILog As Long, _
               vblnSubmitCurrentEmployeeOnly As Boolean, _
               vcolEmployees As clsEmployees, _
               ByRef rintValidationCount As Integer, _
               ByRef rcolSentEmployees As Collection, _
               vblnGlobalRTI As Boolean, _
               vblnCalculateEYUYTDFigures As Boolean, _
               vlngPKEYU As Integer) As Boolean

        Dim blnSuccess As Boolean = True
        Dim blnSendEmployee As Boolean
        Dim blnLateSubmission As Boolean
        Dim blnNullSubmission As Boolean
        Dim blnEmployeeOnBoarded As Boolean
        Dim ddtChangeDateToJan As Date
        Dim intRows As Integer = 0
        Dim vintPayFrequencyMonthly As Integer
        Dim vintPayFrequencyQuarterly As Integer
        Dim vintPayFrequencyAnnual As Integer
        Dim vintPayFrequencyHalfYearly As Integer
        Dim intSubcontractorRows As Integer
        Dim objEmployee As VELRERIX.clsEmployee
        Dim frmProgress As frmProgress
        Dim objPay As VELRERIX.clsPay
        Dim colPayNIs As clsPayNIs
        Dim colPays As clsPays
        Dim objPayNI As VELRERIX.clsPayNI
        Dim strSQL As String = ""
        Dim strFromDate As String = ""
        Dim strToDate As String = ""
        Dim strEmployeeName As String = ""
        Dim strEmployeeNumber As String = ""
        Dim strPayReference As String = ""
        Dim blnOnBoardMidCurrentPeriod As Boolean = False
        Dim lngPayWM As Long
        Dim strResult As String = ""
        Dim strError As String = ""
        Dim blnValidEmploymentData As Boolean
        Dim blnProcessEmployee As Boolean = True

        Try
            ' The employee onboarded flag is the opposite of the company flag. It is passed to
            ' both the employment validation and the employment XML builder.
            blnEmployeeOnBoarded = Not vblnCompanyOnBoarded
            objEmployee = Nothing
            intSubcontractorRows = 0
            frmProgress = Nothing
            ' The progress form exists only outside a global RTI run. Every later use of
            ' frmProgress checks the same flag or tests it for Nothing.
            If Not vblnGlobalRTI Then
                frmProgress = New frmProgress
                With frmProgress.prgProgress
                    .Minimum = 0
                    .Maximum = 1
                    .Value = 0
                    .Visible = True
                End With
                frmProgress.lblInfo.Text = "Creating EYU XML"
                frmProgress.Show()
            End If

            Dim xeleCurrentNode As IXMLDOMElement

            Dim xeleEYU As IXMLDOMElement

            ' The element is appended before the company is validated. It stays in the envelope,
            ' with no children, when validation fails.
            xeleEYU = rxdocGovTalk.createElement("EarlierYearUpdate")
            rxeleIRenvelope.appendChild(xeleEYU)


            ' A failed company validation skips all employee work and goes to the Else branch,
            ' which sets the result to False.
            If Validate_RTI_Company_Related_Info(vlngPKCompany, _
                                                  rintValidationCount) Then
                CreateEmpRefs(rxdocGovTalk, _
                              xeleEYU, _
                              vlngPKCompany)
                CreateRelatedTaxYear(rxdocGovTalk,
                                     xeleEYU,
                                     vlngPKCompany)
                ' A positive EYU key loads that EYU record and then its single employee. If the
                ' EYU lookup fails, blnSuccess keeps its starting True and the supplied collection
                ' is used as it stands.
                If vlngPKEYU > 0 Then
                    Dim colEYUs As New clsEYUs
                    Dim colEmployees2 As New clsEmployees
                    If gobjVELRERIX.TorteTecSelectEntity("EYU",
                                                              vlngPKEYU,
                                                              colEYUs) Then

                        blnSuccess = gobjVELRERIX.TorteTecSelectEntity("Employee",
                                                              colEYUs(1).FKEmployee,
                                                              vcolEmployees)
                    End If
                Else
                    'vcolEmployee count = 0 means that global RTI is running
                    If vcolEmployees.Count = 0 Then
                        vcolEmployees = New clsEmployees
                        If vblnSubmitCurrentEmployeeOnly Then

                            blnSuccess = gobjVELRERIX.TorteTecSelectEntity("Employee",
                                                              gobjGlobalData.CurrentEmployee.PKEmployee,
                                                              vcolEmployees)

                        Else
                            GetEmployeesForCompanyOrDivDepLocCombination(vlngPKCompany,
                                                                     vcolEmployees)

                        End If
                    Else
                        blnSuccess = True
                    End If

                End If

                If blnSuccess Then

                    ' A TaxYear starting "2017" gives 6 April 2012.
                    ddtChangeDateToJan =
                    New Date(CInt(gobjGlobalData.TaxYear.Substring(0, 4)) - 5, 4, 6)

                    ' Reset so the result turns True only when an Employee node is actually
                    ' appended below.
                    blnSuccess = False
                    If Not vblnGlobalRTI Then
                        With frmProgress.prgProgress
                            ' The bar's maximum becomes the employee count, matching intRows,
                            ' which rises once per employee.
                            .Maximum = vcolEmployees.Count
                        End With
                    End If

                    For Each objEmployee In vcolEmployees.CollectionObj
                        ' In a bulk run, each employee's own pay frequency replaces the parameter
                        ' before the frequency filter further down.
                        If gobjGlobalData.BulkEYU Then
                            vlngFKLUPayFrequency = objEmployee.FKLUPayFrequency
                        End If
                        'objEmployee uses the globalEmployee if not current employee only
                        'vcolEmployee uses the Collection set up in the GetEmployeesForCompanyOrDivDepLocCombination
                        blnNullSubmission = False
                        ' Subcontractors are only counted and produce no XML.
                        If objEmployee.Subcontractor Then
                            intSubcontractorRows += 1
                        Else
                            If Validate_RTI_FPS_Employee(objEmployee,
                                    rintValidationCount) Then
                                ' An employee is kept if they left on or after the cut-off date or
                                ' have the 1/1/1800 leave date, which the code treats as not left.
                                ' Employees with tax code CT, CT0, CT1 or LTD are always excluded.
                                blnProcessEmployee = ((objEmployee.LeaveDate >= ddtChangeDateToJan Or
                                       objEmployee.LeaveDate = #1/1/1800#) And
                                       objEmployee.Subcontractor = False) And
                                       (objEmployee.CurTaxCode <> "CT" And
                                       objEmployee.CurTaxCode <> "CT0" And
                                       objEmployee.CurTaxCode <> "CT1" And
                                       objEmployee.CurTaxCode <> "LTD")

                                If blnProcessEmployee Then

                                    objPay = New VELRERIX.clsPay
                                    colPays = New clsPays
                                    objPayNI = New VELRERIX.clsPayNI
                                    colPayNIs = New clsPayNIs
                                    ' Selecting employees to be sent
                                    If Not vblnCompanyOnBoarded Then
                                        lngPayWM = objEmployee.LastTaxWM
                                        vlngPeriodEnd = lngPayWM
                                    End If
                                    blnSendEmployee = False
                                    ' A leaver whose P451 status is not S is linked to this RTI
                                    ' log, has the status cleared and is saved. Their start period
                                    ' becomes the last tax week or month.
                                    If objEmployee.LeaveDate <> #1/1/1800# Then
                                        If objEmployee.P451Status <> "S" Then
                                            'employee leave company: he was not submitted before
                                            blnSendEmployee = True
                                            blnLateSubmission = False
                                            objEmployee.P451CorrelationID = vlngPKRTILog
                                            objEmployee.P451Status = ""
                                            If gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee) Then
                                            End If
                                            lngPayWM = objEmployee.LastTaxWM
                                        Else
                                            If vblnCompanyOnBoarded Then
                                            End If
                                        End If
                                    Else
                                        blnLateSubmission = False
                                        ' A current employee starts from the requested period
                                        ' start, unless the query below finds a later pay.
                                        lngPayWM = vlngPeriodStart
                                    End If

                                    Dim rsData As New ADODB.Recordset
                                    ' Overrides the start period with the highest tax week or
                                    ' month among the employee's pays whose status is not 4. For
                                    ' example, pays at 3, 7 and 9 give a start of 9, so only pays
                                    ' from 9 onward can qualify. With no such pays the value is
                                    ' NULL and the earlier start stands.
                                    strSQL = "select max(lngtaxwm) as lngTaxWM from tblpay " & _
                                    "where lngfkemployee = " & objEmployee.PKEmployee & " and lngpaystatus <> 4"

                                    If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rsData) Then
                                        If Not (rsData.BOF And rsData.EOF) Then
                                            rsData.MoveFirst()
                                            If Not IsDBNull(rsData.Fields("lngTaxWM").Value) Then
                                                lngPayWM = rsData.Fields("lngTaxWM").Value
                                            End If
                                        End If

                                        If rsData.State = ADODB.ObjectStateEnum.adStateOpen Then rsData.Close()
                                        rsData = Nothing
                                    End If

                                    ' Or and And here are not short-circuit, so
                                    ' TorteTecSelectPayForSelectedPeriodandLater always runs and
                                    ' fills colPays. The test reads as ((pays found Or not
                                    ' onboarded) And not late) Or single EYU Or bulk EYU.
                                    If (gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(objEmployee.PKEmployee,
                                                lngPayWM,
                                                colPays) Or Not vblnCompanyOnBoarded) And
                                                (Not blnLateSubmission) Or
                                                vlngPKEYU > 0 Or
                                                gobjGlobalData.BulkEYU Then

                                        ' Each pay loads its own NI rows into colPayNIs before it
                                        ' is validated and written.
                                        For Each objPay In colPays.CollectionObj
                                            gobjVELRERIX.TorteTecSelectEntityByFK("PayNI",
                                                                                 "Pay",
                                                                                 objPay.PKPay,
                                                                                 colPayNIs)
                                            blnValidEmploymentData = False
                                            ' For monthly, quarterly, half-yearly or annual runs,
                                            ' a pay of any of those four frequencies passes the
                                            ' filter. Any other frequency must match exactly; a
                                            ' weekly run sets all four to the weekly key.
                                            Select Case vlngFKLUPayFrequency
                                                Case gobjGlobalData.PayFrequencyMonthlyPK, gobjGlobalData.PayFrequencyQuarterlyPK, _
                                                gobjGlobalData.PayFrequencyHalfYearlyPK, gobjGlobalData.PayFrequencyAnnualPK
                                                    vintPayFrequencyMonthly = gobjGlobalData.PayFrequencyMonthlyPK
                                                    vintPayFrequencyQuarterly = gobjGlobalData.PayFrequencyQuarterlyPK
                                                    vintPayFrequencyHalfYearly = gobjGlobalData.PayFrequencyHalfYearlyPK
                                                    vintPayFrequencyAnnual = gobjGlobalData.PayFrequencyAnnualPK
                                                Case Else
                                                    vintPayFrequencyMonthly = vlngFKLUPayFrequency
                                                    vintPayFrequencyQuarterly = vlngFKLUPayFrequency
                                                    vintPayFrequencyHalfYearly = vlngFKLUPayFrequency
                                                    vintPayFrequencyAnnual = vlngFKLUPayFrequency
                                            End Select
                                            ' And binds tighter than Or. So a pay qualifies if it
                                            ' is in range, of a matching frequency and has
                                            ' PayStatus 3, or in every case when the company is
                                            ' not onboarded or for a single or bulk EYU. For
                                            ' example, start 9, end 12 and a monthly pay at 10
                                            ' with status 3 qualifies.
                                            If objPay.TaxWM >= lngPayWM And _
                                            objPay.TaxWM <= vlngPeriodEnd And _
                                            (objPay.FKLUPayFrequency = vintPayFrequencyMonthly Or _
                                            objPay.FKLUPayFrequency = vintPayFrequencyQuarterly Or _
                                            objPay.FKLUPayFrequency = vintPayFrequencyHalfYearly Or _
                                            objPay.FKLUPayFrequency = vintPayFrequencyAnnual) And _
                                            objPay.PayStatus = 3 Or _
                                            Not vblnCompanyOnBoarded Or _
                                            vlngPKEYU > 0 Or _
                                            gobjGlobalData.BulkEYU Then
                                                blnValidEmploymentData = Validate_RTI_FPS_Employment(objEmployee,
                                                                                              rintValidationCount,
                                                                                              objPay,
                                                                                              colPayNIs,
                                                                                              blnEmployeeOnBoarded)

                                                If blnValidEmploymentData Then
                                                    ' Creating Employee Node

                                                    xeleCurrentNode = rxdocGovTalk.createElement("Employee")
                                                    xeleEYU.appendChild(xeleCurrentNode)
                                                    CreateEmployeeDetails(rxdocGovTalk,
                                                                             xeleCurrentNode,
                                                                             objEmployee,
                                                                             False,
                                                                             objPay,
                                                                             vlngPKRTILog)

                                                    CreateEYUEmployment1213(rxdocGovTalk,
                                                                           xeleCurrentNode,
                                                                           objEmployee,
                                                                           vlngFKLUPayFrequency,
                                                                           lngPayWM,
                                                                           vlngPeriodEnd,
                                                                           blnEmployeeOnBoarded,
                                                                           objPay,
                                                                           colPayNIs,
                                                                           vlngPKRTILog,
                                                                           blnNullSubmission,
                                                                           vblnCalculateEYUYTDFigures,
                                                                           vlngPKEYU)
                                                    ' The employee key is added once for each written
                                                    ' pay whose period equals the period end. Several
                                                    ' pays in that period add the key again.
                                                    If objPay.TaxWM = vlngPeriodEnd Then
                                                        rcolSentEmployees.Add(objEmployee.PKEmployee)
                                                    End If

                                                    blnSuccess = True

                                                End If

                                            End If

                                        Next

                                        ' With no pays, a single or bulk EYU still writes the
                                        ' employee. objPay is then the empty pay created above,
                                        ' since the loop did not run, and colPayNIs is empty.
                                        If (colPays.Count = 0) And
                                            (vlngPKEYU > 0 Or
                                             gobjGlobalData.BulkEYU) Then
                                            xeleCurrentNode = rxdocGovTalk.createElement("Employee")
                                            xeleEYU.appendChild(xeleCurrentNode)
                                            CreateEmployeeDetails(rxdocGovTalk,
                                                                     xeleCurrentNode,
                                                                     objEmployee,
                                                                     False,
                                                                     objPay,
                                                                     vlngPKRTILog)

                                            CreateEYUEmployment1213(rxdocGovTalk,
                                                                   xeleCurrentNode,
                                                                   objEmployee,
                                                                   vlngFKLUPayFrequency,
                                                                   lngPayWM,
                                                                   vlngPeriodEnd,
                                                                   blnEmployeeOnBoarded,
                                                                   objPay,
                                                                   colPayNIs,
                                                                   vlngPKRTILog,
                                                                   blnNullSubmission,
                                                                   vblnCalculateEYUYTDFigures,
                                                                   vlngPKEYU)

                                            blnSuccess = True
                                        End If

                                    End If


                                End If

                            End If

                        End If
                        ' Counted for every employee, including subcontractors and skipped ones,
                        ' so the bar ends at its maximum.
                        intRows = intRows + 1
                        If Not vblnGlobalRTI Then
                            frmProgress.prgProgress.Value = intRows

                        End If
                        ' Lets the form repaint and stay responsive during a long employee loop.
                        Application.DoEvents()

                    Next

                    If Not vblnGlobalRTI Then
                        ' Set to Nothing after disposal so the Finally block does not dispose it a
                        ' second time.
                        frmProgress.Dispose()
                        frmProgress = Nothing
                    End If


                End If
            Else
                blnSuccess = False
                blnOnBoardMidCurrentPeriod = True

            End If


            ' Exit Function inside Try still runs Finally, which assigns the return value.
            Exit Function

        Catch ex As Exception
            ' Errors are shown to the user rather than raised again, and the function returns
            ' False.
            blnSuccess = False
            With Err
                If UCase(.Source) = "NORSAVEL" Then
                    ' Uses the running method's name, giving the source modRTI.CreateEYU1213.
                    .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
                End If

                DisplayErrorMessage(Err)
            End With
        Finally
            ' On failure in current-employee mode, the validation count rises by one and a
            ' validation row is recorded. objEmployee is the last employee reached, or Nothing if
            ' the loop never ran.
            If Not blnSuccess Then
                If vblnSubmitCurrentEmployeeOnly Then
                    rintValidationCount = rintValidationCount + 1
                    InsertEOYValidation(objEmployee,
                                gobjGlobalData.CurrentCompany.PKCompany,
                                    strError)
                End If
            End If
            If frmProgress IsNot Nothing Then
                frmProgress.Dispose()
            End If
            ' Runs on every path, normal exit or caught error, so the result always mirrors
            ' blnSuccess.
            CreateEYU1213 = blnSuccess

        End Try

    End Function


End Module
