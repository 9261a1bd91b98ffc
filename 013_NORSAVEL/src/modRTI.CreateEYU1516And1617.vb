' Builds the EarlierYearUpdate section of a GovTalk XML document in two variants that share the
' same flow and differ mainly in which employment builder they call. Each function appends an
' EarlierYearUpdate element to the passed IRenvelope, checks company data, adds the employer
' reference and related tax year, and then settles the employee list: the employee of a given EYU
' record, the caller's collection, the current employee, or a company-wide query. For each
' eligible employee it loads pays from the latest unvoided tax period onward and filters them by
' period, frequency and status. Each pay that passes employment validation becomes one Employee
' element, written by CreateEmployeeDetails followed by the matching CreateEYUEmployment builder.
' The result is True only when at least one Employee element was written and no exception
' occurred; a progress form is shown unless the run is global.
Option Strict Off
Option Explicit On

Partial Module modRTI

	''' <summary>
	''' rintValidationCount is passed to each validator and is raised by one in the Finally block
	''' when a single-employee run fails. rcolSentEmployees gains an employee key for each written
	''' pay in the final period. A vlngPKEYU above 0 chooses the employee from that EYU record and
	''' lets every loaded pay through the filters. vlngFKLUPayFrequency and vlngPeriodEnd are ByVal,
	''' so the per-employee changes made to them below never reach the caller.
	''' </summary>
	Public Function CreateEYU1516(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, ByVal vlngPKCompany As Long, ByVal vlngFKLUPayFrequency As Long, ByVal vlngPeriodStart As Long, ByVal vlngPeriodEnd As Long, ByVal vblnCompanyOnBoarded As Boolean, ByVal vlngPKRTILog As Long, ByVal vblnSubmitCurrentEmployeeOnly As Boolean, ByVal vcolEmployees As VELRERIX.clsEmployees, ByRef rintValidationCount As Integer, ByRef rcolSentEmployees As Collection, ByVal vblnGlobalRTI As Boolean, ByVal vblnCalculateEYUYTDFigures As Boolean, ByVal vlngPKEYU As Integer) As Boolean

        Dim mblnErrorFound As Boolean = False
        Dim mblnAllOK As Boolean = True
        Dim mblnClaimingCIS As Boolean = False
        Dim mblnLeaverUpdated As Boolean
        Dim mblnPayMatched As Boolean
        Dim mcolEmployees As VELRERIX.clsEmployees
        Dim mcolEYUs As VELRERIX.clsEYUs
        Dim mcolPayNIs As VELRERIX.clsPayNIs
        Dim mcolPays As VELRERIX.clsPays
        Dim mdtCurrentTaxYear As Date
        Dim mintCount As Integer = 0
        Dim mintCISEmployees As Integer
        Dim mlngPeriodEnd As Long
        Dim mobjEmployee As VELRERIX.clsEmployee = Nothing
        Dim mobjProgress As frmProgress
        Dim mobjPay As VELRERIX.clsPay
        Dim mobjPayNI As VELRERIX.clsPayNI
        Dim mrecTemp As ADODB.Recordset
        Dim mstrTitle As String = ""
        Dim mblnOmitLowerEarningLimitEnabled As Boolean = False
        Dim mstrSQL As String = ""
        Dim mblnBreak As Boolean = False


        Try

            ' Lower Earnings Limit omission is switched on exactly when the company is not
            ' on-boarded. The same flag goes to both Validate_RTI_FPS_Employment and
            ' CreateEYUEmployment1516.
            mblnOmitLowerEarningLimitEnabled = Not vblnCompanyOnBoarded

            mintCISEmployees = 0

            mobjProgress = Nothing

            ' The form exists only for non-global runs, and every later use of mobjProgress sits
            ' under the same test. Maximum starts at 1 and is reset to the employee count once the
            ' list is known.
            If Not vblnGlobalRTI Then
                mobjProgress = New frmProgress
                With mobjProgress.prgProgress
                    .Minimum = 0
                    .Maximum = 1
                    .Value = 0
                    .Visible = True
                End With
                mobjProgress.lblInfo.Text = "Creating EYU XML"
                mobjProgress.Show()
            End If


            '--------------- Create EarlierYearUpdate Element - contains all other elements --------------

            Dim rxeleEarlierYearUpdate As MSXML2.IXMLDOMElement
            ' The element is appended before company validation runs, so a failed validation still
            ' leaves an empty EarlierYearUpdate element in the envelope.
            rxeleEarlierYearUpdate = rxdocGovTalk.createElement("EarlierYearUpdate")
            rxeleIRenvelope.appendChild(rxeleEarlierYearUpdate)

            ' When this returns False, no EmpRef, tax year or Employee content is written and the
            ' function returns False.
            mblnAllOK = Validate_RTI_Company_Related_Info(vlngPKCompany, rintValidationCount)

            If mblnAllOK Then

                ' Create EmpRef Element
                CreateEmpRefs(rxdocGovTalk, rxeleEarlierYearUpdate, CInt(vlngPKCompany))

                ' Create RelatedTaxYear Element
                CreateRelatedTaxYear(rxdocGovTalk, rxeleEarlierYearUpdate, CInt(vlngPKCompany))

                ' In the EYU path the employee is loaded into vcolEmployees, the collection object
                ' the caller passed. If the EYU lookup itself fails, mblnAllOK keeps the True from
                ' company validation and the loop runs over vcolEmployees as it was passed.
                If vlngPKEYU > 0 Then
                    ' select the employee of the passed EYU
                    mcolEYUs = New VELRERIX.clsEYUs
                    mcolEmployees = New VELRERIX.clsEmployees

                    If modDeclarations.gobjVELRERIX.TorteTecSelectEntity("EYU", vlngPKEYU, mcolEYUs) Then
                        ' Only the first EYU returned by the lookup is used; Item is indexed from
                        ' 1.
                        mblnAllOK = modDeclarations.gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(mcolEYUs.Item(1).FKEmployee), vcolEmployees)
                    End If
                Else
                    ' A collection passed in with entries is used unchanged. An empty one is
                    ' replaced by a new collection, and that replacement is not visible to the
                    ' caller. A Nothing collection makes Count raise an exception, which the Catch
                    ' turns into a False result.
                    If vcolEmployees.Count = 0 Then
                        vcolEmployees = New VELRERIX.clsEmployees
                        ' pick up the current employee unless this is a global change, in which case get the collection.
                        If vblnSubmitCurrentEmployeeOnly Then
                            mblnAllOK = modDeclarations.gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(modDeclarations.gobjGlobalData.CurrentEmployee.PKEmployee), vcolEmployees)
                        Else
                            ' This call's outcome is not checked, so mblnAllOK stays True. An
                            ' empty result simply makes the loop do nothing and the function
                            ' return False.
                            GetEmployeesForCompanyOrDivDepLocCombination(CInt(vlngPKCompany), vcolEmployees)
                        End If
                    Else
                        mblnAllOK = True
                    End If
                End If

                If mblnAllOK Then

                    ' Start of the tax year for the leaver test. The first four characters of
                    ' TaxYear are read as a year, 5 is subtracted, and 6 April of that year is
                    ' built. Example: a TaxYear beginning 2020 gives 6 April 2015, whatever the
                    ' current culture.
                    mdtCurrentTaxYear = DateSerial(CInt(modDeclarations.gobjGlobalData.TaxYear.Substring(0, 4)) - 5, 4, 6)

                    ' From here on mblnAllOK means "at least one Employee element written". Every
                    ' employee being skipped or failing validation therefore yields False.
                    mblnAllOK = False

                    If Not vblnGlobalRTI Then
                        ' Progress advances by one per employee, including skipped ones, so it
                        ' ends exactly at Maximum.
                        mobjProgress.prgProgress.Maximum = vcolEmployees.Count
                    End If

                    For Each mobjEmployee In vcolEmployees.CollectionObj

                        ' In bulk mode each employee's own pay frequency replaces the parameter
                        ' before the frequency matching below.
                        If modDeclarations.gobjGlobalData.BulkEYU Then
                            vlngFKLUPayFrequency = mobjEmployee.FKLUPayFrequency
                        End If

                        mblnClaimingCIS = False

                        ' Subcontractors are only counted; no XML is written for them and they are
                        ' not validated.
                        If mobjEmployee.Subcontractor = True Then
                            'Ignore any subcontractors
                            mintCISEmployees += 1
                        Else

                            ' Employees failing this check are skipped. Only the validator's own
                            ' counting reaches rintValidationCount.
                            If Validate_RTI_FPS_Employee(mobjEmployee, rintValidationCount) Then

                                'Include all employees who have: a leave date on or after the start of the tax year OR no leave date (current employees)
                                'AND are not subcontractors
                                'AND are not on a CIS tax code

                                If (mobjEmployee.LeaveDate >= mdtCurrentTaxYear Or mobjEmployee.LeaveDate = #1/1/1800#) _
                                And mobjEmployee.Subcontractor = False _
                                And (mobjEmployee.CurTaxCode <> "CT" _
                                And mobjEmployee.CurTaxCode <> "CT0" _
                                And mobjEmployee.CurTaxCode <> "CT1" _
                                And mobjEmployee.CurTaxCode <> "LTD") Then
                                    ' The filter above admits employees who left on or after
                                    ' mdtCurrentTaxYear or who carry the 1/1/1800 leave date used
                                    ' for current staff, excluding the listed CT, CT0, CT1 and LTD
                                    ' tax codes. Fresh Pay and PayNI objects are made per employee
                                    ' so no pay data from the previous employee is reused.
                                    mobjPay = New VELRERIX.clsPay
                                    mcolPays = New VELRERIX.clsPays
                                    mobjPayNI = New VELRERIX.clsPayNI
                                    mcolPayNIs = New VELRERIX.clsPayNIs

                                    ' For a company that is not on-boarded, both bounds start at
                                    ' the employee's LastTaxWM. Because vlngPeriodEnd is
                                    ' overwritten, the upper bound also changes for every later
                                    ' employee in the loop.
                                    If Not vblnCompanyOnBoarded Then
                                        mlngPeriodEnd = mobjEmployee.LastTaxWM
                                        vlngPeriodEnd = mlngPeriodEnd
                                    End If

                                    mblnLeaverUpdated = False

                                    ' A leaver whose P451Status is not "S" is stamped with this
                                    ' RTI log key as correlation ID and a cleared status, then
                                    ' saved; the save result is ignored. The lower bound becomes
                                    ' LastTaxWM. A leaver already at "S" leaves mlngPeriodEnd as
                                    ' it stood.
                                    If mobjEmployee.LeaveDate <> #1/1/1800# Then
                                        If mobjEmployee.P451Status <> "S" Then
                                            mblnLeaverUpdated = True
                                            mblnBreak = False
                                            mobjEmployee.P451CorrelationID = CStr(vlngPKRTILog)
                                            mobjEmployee.P451Status = ""
                                            If modDeclarations.gobjVELRERIX.TorteTecUpdateEntity("Employee", mobjEmployee) Then
                                            End If
                                            mlngPeriodEnd = mobjEmployee.LastTaxWM
                                        Else
                                            If vblnCompanyOnBoarded Then
                                            End If
                                        End If
                                    Else
                                        ' For a current employee, the lower bound starts at the
                                        ' run's first period.
                                        mblnBreak = False
                                        mlngPeriodEnd = vlngPeriodStart
                                    End If

                                    ' Find the most current tax week number
                                    mrecTemp = New ADODB.Recordset
                                    ' The result overrides the lower bound chosen above whenever
                                    ' the employee has any pay with a status other than 4.
                                    ' Example: pays in periods 3, 5 and 7 plus a status-4 pay in
                                    ' period 9 give 7, so the pay select below starts at period 7.
                                    mstrSQL = "select max(lngtaxwm) as lngTaxWM from tblpay where lngfkemployee = " & mobjEmployee.PKEmployee & " and lngpaystatus <> 4"

                                    If modDeclarations.gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, mrecTemp, 1) Then
                                        ' BOF and EOF both true means no row. A NULL maximum, when
                                        ' no pay matches, leaves the earlier lower bound in place.
                                        If Not (mrecTemp.BOF And mrecTemp.EOF) Then
                                            mrecTemp.MoveFirst()
                                            If Not IsDBNull(mrecTemp.Fields("lngTaxWM").Value) Then
                                                mlngPeriodEnd = CLng(mrecTemp.Fields("lngTaxWM").Value)
                                            End If
                                        End If
                                        ' The recordset is closed and released only on this
                                        ' branch, where the select succeeded.
                                        If mrecTemp.State = ADODB.ObjectStateEnum.adStateOpen Then mrecTemp.Close()
                                        mrecTemp = Nothing
                                    End If

                                    ' And binds tighter than Or, so this reads ((select succeeded
                                    ' Or not on-boarded) And Not mblnBreak) Or EYU given Or bulk.
                                    ' In EYU or bulk mode the pays are walked even when the select
                                    ' failed, and mcolPays then holds whatever that call left in
                                    ' it.
                                    If (modDeclarations.gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(CInt(mobjEmployee.PKEmployee), CInt(mlngPeriodEnd), mcolPays) Or Not vblnCompanyOnBoarded) _
                                    And mblnBreak = False _
                                    Or vlngPKEYU > 0 _
                                    Or modDeclarations.gobjGlobalData.BulkEYU Then

                                        ' Each pay loads its PayNI rows into the same mcolPayNIs
                                        ' object. That object then goes to both the employment
                                        ' validator and the builder for this pay.
                                        For Each mobjPay In mcolPays.CollectionObj

                                            modDeclarations.gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", CInt(mobjPay.PKPay), mcolPayNIs, "")

                                            mblnPayMatched = False

                                            Dim mintPayFrequencyMonthly As Integer
                                            Dim mintPayFrequencyQuarterly As Integer
                                            Dim mintPayFrequencyHalfYearly As Integer
                                            Dim mintPayFrequencyAnnual As Integer

                                            ' Monthly, quarterly, half-yearly and annual are
                                            ' treated as one group. A request for any of them
                                            ' accepts a pay with any of the four, so a quarterly
                                            ' request still matches a monthly pay. For any other
                                            ' key K, all four variables become K, so only pays
                                            ' with frequency K match.
                                            If vlngFKLUPayFrequency = modDeclarations.gobjGlobalData.PayFrequencyMonthlyPK _
                                            OrElse vlngFKLUPayFrequency = modDeclarations.gobjGlobalData.PayFrequencyQuarterlyPK _
                                            OrElse vlngFKLUPayFrequency = modDeclarations.gobjGlobalData.PayFrequencyHalfYearlyPK _
                                            OrElse vlngFKLUPayFrequency = modDeclarations.gobjGlobalData.PayFrequencyAnnualPK Then

                                                mintPayFrequencyMonthly = modDeclarations.gobjGlobalData.PayFrequencyMonthlyPK
                                                mintPayFrequencyQuarterly = modDeclarations.gobjGlobalData.PayFrequencyQuarterlyPK
                                                mintPayFrequencyHalfYearly = modDeclarations.gobjGlobalData.PayFrequencyHalfYearlyPK
                                                mintPayFrequencyAnnual = modDeclarations.gobjGlobalData.PayFrequencyAnnualPK

                                            Else

                                                mintPayFrequencyMonthly = CInt(vlngFKLUPayFrequency)
                                                mintPayFrequencyQuarterly = CInt(vlngFKLUPayFrequency)
                                                mintPayFrequencyHalfYearly = CInt(vlngFKLUPayFrequency)
                                                mintPayFrequencyAnnual = CInt(vlngFKLUPayFrequency)

                                            End If

                                            ' This reads (period in [mlngPeriodEnd, vlngPeriodEnd]
                                            ' And frequency matches And PayStatus = 3) Or EYU
                                            ' given Or bulk. Example: bounds 7 and 12 with a
                                            ' monthly request pass a monthly status-3 pay at 9 and
                                            ' reject one at 13. In EYU or bulk mode every loaded
                                            ' pay passes.
                                            If mobjPay.TaxWM >= mlngPeriodEnd _
                                            And mobjPay.TaxWM <= vlngPeriodEnd _
                                            And (mobjPay.FKLUPayFrequency = mintPayFrequencyMonthly _
                                            Or mobjPay.FKLUPayFrequency = mintPayFrequencyQuarterly _
                                            Or mobjPay.FKLUPayFrequency = mintPayFrequencyHalfYearly _
                                            Or mobjPay.FKLUPayFrequency = mintPayFrequencyAnnual) _
                                            And mobjPay.PayStatus = 3 _
                                            Or vlngPKEYU > 0 _
                                            Or modDeclarations.gobjGlobalData.BulkEYU Then

                                                ' Employment validation runs per pay. A failing pay
                                                ' writes nothing, and the employee's other pays are
                                                ' still tried.
                                                If Validate_RTI_FPS_Employment(mobjEmployee, rintValidationCount, mobjPay, mcolPayNIs, mblnOmitLowerEarningLimitEnabled) Then
                                                    Dim mrxeleEmployee As MSXML2.IXMLDOMElement
                                                    ' One Employee element is created per qualifying
                                                    ' pay, so an employee with several qualifying pays
                                                    ' appears several times under EarlierYearUpdate.
                                                    mrxeleEmployee = rxdocGovTalk.createElement("Employee")
                                                    rxeleEarlierYearUpdate.appendChild(mrxeleEmployee)

                                                    ' Details are written before employment data, which
                                                    ' fixes the order of the children inside the
                                                    ' Employee element.
                                                    CreateEmployeeDetails(rxdocGovTalk, mrxeleEmployee, mobjEmployee, False, mobjPay, CInt(vlngPKRTILog))
                                                    CreateEYUEmployment1516(rxdocGovTalk, mrxeleEmployee, mobjEmployee, vlngFKLUPayFrequency, mlngPeriodEnd, vlngPeriodEnd, mblnOmitLowerEarningLimitEnabled, mobjPay, mcolPayNIs, vlngPKRTILog, mblnClaimingCIS, vblnCalculateEYUYTDFigures, vlngPKEYU)

                                                    ' add employee to the collection of employees that have already been sent
                                                    ' for this period.

                                                    If mobjPay.TaxWM = vlngPeriodEnd Then
                                                        ' Only pays in the final period record the employee
                                                        ' key. Collection.Add is called without a key, so
                                                        ' two such pays for one employee add the key twice.
                                                        rcolSentEmployees.Add(mobjEmployee.PKEmployee)

                                                    End If

                                                    mblnAllOK = True
                                                End If

                                            End If

                                        Next  ' mcolPays
                                        ' This fallback applies when the employee has no pays at
                                        ' all and the run is for an EYU or in bulk mode.
                                        ' Employment validation is not run on this path.
                                        If mcolPays.Count = 0 And (vlngPKEYU > 0 Or modDeclarations.gobjGlobalData.BulkEYU = True) Then

                                            ' add an employee with the correct initial data and
                                            ' and all amounts set to zeros.

                                            Dim mrxeleEmployee As MSXML2.IXMLDOMElement
                                            mrxeleEmployee = rxdocGovTalk.createElement("Employee")
                                            rxeleEarlierYearUpdate.appendChild(mrxeleEmployee)

                                            ' The pay loop did not execute, so mobjPay is still
                                            ' the empty clsPay created for this employee, and
                                            ' mcolPayNIs is the fresh empty collection.
                                            CreateEmployeeDetails(rxdocGovTalk, mrxeleEmployee, mobjEmployee, False, mobjPay, CInt(vlngPKRTILog))
                                            CreateEYUEmployment1516(rxdocGovTalk, mrxeleEmployee, mobjEmployee, vlngFKLUPayFrequency, mlngPeriodEnd, vlngPeriodEnd, mblnOmitLowerEarningLimitEnabled, mobjPay, mcolPayNIs, vlngPKRTILog, mblnClaimingCIS, vblnCalculateEYUYTDFigures, vlngPKEYU)

                                            mblnAllOK = True
                                        End If


                                    End If  ' employee has pays in this period


                                End If
                            End If   ' end employee validation
                        End If ' end employee isSubContractor Validation
                        ' The count advances for every employee, whether written, skipped or
                        ' rejected.
                        mintCount += 1
                        If Not vblnGlobalRTI Then
                            mobjProgress.prgProgress.Value = mintCount
                        End If
                        ' DoEvents repaints the progress form, and it also lets other queued UI
                        ' events run while the XML is being built.
                        System.Windows.Forms.Application.DoEvents()

                    Next           'End of looping through employees

                    If Not vblnGlobalRTI Then
                        ' Setting the form to Nothing after disposal keeps the Finally block from
                        ' disposing it a second time.
                        mobjProgress.Dispose()
                        mobjProgress = Nothing
                    End If

                End If

            Else
                ' This branch is reached only when company validation failed.
                mblnAllOK = False
                mblnErrorFound = True
            End If


        Catch excep As Exception
            ' Only a source equal to "NORSAVEL", ignoring case, is replaced with the module and
            ' method name. The exception is not rethrown, and the function returns False even
            ' if an Employee element was already written.
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            ' The handler reports through the VB Err object, not through excep.
            DisplayErrorMessage(Err)
            mblnAllOK = False
        Finally

            ' This covers exits through the Catch or a failed selection, where the form is still
            ' open.
            If Not vblnGlobalRTI AndAlso mobjProgress IsNot Nothing Then
                mobjProgress.Dispose()
                mobjProgress = Nothing
            End If

            ' A failure record is written only for single-employee submissions. mobjEmployee is
            ' the last employee looped over, or Nothing if the loop never ran.
            If Not mblnAllOK Then
                If vblnSubmitCurrentEmployeeOnly Then
                    'need to record why file not created.
                    rintValidationCount = rintValidationCount + 1
                    InsertEOYValidation(mobjEmployee, CInt(modDeclarations.gobjGlobalData.CurrentCompany.PKCompany), mstrTitle)
                End If
            End If

            ' The result is assigned in Finally, so it is set on both the normal path and the
            ' exception path.
            CreateEYU1516 = mblnAllOK

        End Try

    End Function

    ''' <summary>
    ''' Has the same parameters, flow and result rules as CreateEYU1516, but writes employment data
    ''' through CreateEYUEmployment1617. It checks the passed collection for Nothing, and its
    ''' pay-select test has no exception for companies that are not on-boarded.
    ''' </summary>
    Public Function CreateEYU1617(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, ByVal vlngPKCompany As Long, ByVal vlngFKLUPayFrequency As Long, ByVal vlngPeriodStart As Long, ByVal vlngPeriodEnd As Long, ByVal vblnCompanyOnBoarded As Boolean, ByVal vlngPKRTILog As Long, ByVal vblnSubmitCurrentEmployeeOnly As Boolean, ByVal vcolEmployees As VELRERIX.clsEmployees, ByRef rintValidationCount As Integer, ByRef rcolSentEmployees As Collection, ByVal vblnGlobalRTI As Boolean, ByVal vblnCalculateEYUYTDFigures As Boolean, ByVal vlngPKEYU As Integer) As Boolean
        Dim mblnErrorFound As Boolean = False
        Dim mblnAllOK As Boolean = True
        Dim mblnClaimingCIS As Boolean = False
        Dim mblnLeaverUpdated As Boolean
        Dim mblnPayMatched As Boolean
        Dim mcolEmployees As VELRERIX.clsEmployees
        Dim mcolEYUs As VELRERIX.clsEYUs
        Dim mcolPayNIs As VELRERIX.clsPayNIs
        Dim mcolPays As VELRERIX.clsPays
        Dim mdtCurrentTaxYear As Date
        Dim mintCount As Integer = 0
        Dim mintCISEmployees As Integer
        Dim mintEmployeeIndex As Integer = 0
        Dim mlngPeriodEnd As Long
        Dim mobjEmployee As VELRERIX.clsEmployee = Nothing
        Dim mobjProgress As frmProgress
        Dim mobjPay As VELRERIX.clsPay
        Dim mobjPayNI As VELRERIX.clsPayNI
        Dim mrecTemp As ADODB.Recordset
        Dim mstrEERN As String = ""
        Dim mblnOmitLowerEarningLimitEnabled As Boolean = False
        Dim mstrSQL As String = ""
        Dim mblnBreak As Boolean = False

        Try

            ' The count is read once, up front, and a Nothing collection counts as 0. A Nothing
            ' argument therefore leads to the employee query below instead of an exception.
            If vcolEmployees IsNot Nothing Then
                mintEmployeeIndex = vcolEmployees.Count
            End If
            ' As in CreateEYU1516, Lower Earnings Limit omission applies exactly when the company
            ' is not on-boarded.
            mblnOmitLowerEarningLimitEnabled = Not vblnCompanyOnBoarded

            mintCISEmployees = 0

            mobjProgress = Nothing

            ' The form appears only for non-global runs; every later use of mobjProgress sits
            ' under the same test.
            If Not vblnGlobalRTI Then
                mobjProgress = New frmProgress
                With mobjProgress.prgProgress
                    .Minimum = 0
                    .Maximum = 1
                    .Value = 0
                    .Visible = True
                End With
                mobjProgress.lblInfo.Text = "Creating EYU XML"
                mobjProgress.Show()
            End If

            '--------------- Create EarlierYearUpdate Element - contains all other elements --------------

            Dim rxeleEarlierYearUpdate As MSXML2.IXMLDOMElement
            rxeleEarlierYearUpdate = rxdocGovTalk.createElement("EarlierYearUpdate")
            ' The element is appended before company validation, so a failed check still leaves it
            ' empty in the envelope.
            rxeleIRenvelope.appendChild(rxeleEarlierYearUpdate)

            mblnAllOK = Validate_RTI_Company_Related_Info(vlngPKCompany, rintValidationCount)

            If mblnAllOK Then

                ' Create EmpRef Element
                CreateEmpRefs(rxdocGovTalk, rxeleEarlierYearUpdate, CInt(vlngPKCompany))

                ' Create RelatedTaxYear Element
                CreateRelatedTaxYear(rxdocGovTalk, rxeleEarlierYearUpdate, CInt(vlngPKCompany))

                If vlngPKEYU > 0 Then
                    ' select the employee of the passed EYU
                    mcolEYUs = New VELRERIX.clsEYUs
                    mcolEmployees = New VELRERIX.clsEmployees

                    ' The first EYU's employee goes into vcolEmployees. A failed EYU lookup leaves
                    ' mblnAllOK True and the passed collection in use.
                    If modDeclarations.gobjVELRERIX.TorteTecSelectEntity("EYU", vlngPKEYU, mcolEYUs) Then
                        mblnAllOK = modDeclarations.gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(mcolEYUs.Item(1).FKEmployee), vcolEmployees)
                    End If
                Else

                    ' A count of 0 covers both an empty collection and Nothing. Either way a fresh
                    ' collection is filled here, which the caller does not see.
                    If mintEmployeeIndex = 0 Then

                        vcolEmployees = New VELRERIX.clsEmployees
                        ' pick up the current employee unless this is a global change, in which case get the collection.
                        If vblnSubmitCurrentEmployeeOnly Then
                            mblnAllOK = modDeclarations.gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(modDeclarations.gobjGlobalData.CurrentEmployee.PKEmployee), vcolEmployees)
                        Else
                            GetEmployeesForCompanyOrDivDepLocCombination(CInt(vlngPKCompany), vcolEmployees)
                        End If

                    Else

                        mblnAllOK = True

                    End If

                End If

                If mblnAllOK Then

                    ' Same date as in CreateEYU1516: a TaxYear beginning 2020 gives 6 April 2015.
                    mdtCurrentTaxYear = DateSerial(CInt(modDeclarations.gobjGlobalData.TaxYear.Substring(0, 4)) - 5, 4, 6)

                    ' The result becomes True only when an Employee element is written in the loop
                    ' below.
                    mblnAllOK = False

                    If Not vblnGlobalRTI Then
                        mobjProgress.prgProgress.Maximum = vcolEmployees.Count
                    End If

                    For Each mobjEmployee In vcolEmployees.CollectionObj

                        ' In bulk mode each employee's own pay frequency drives the frequency
                        ' grouping for that employee's pays.
                        If modDeclarations.gobjGlobalData.BulkEYU Then
                            vlngFKLUPayFrequency = mobjEmployee.FKLUPayFrequency
                        End If

                        mblnClaimingCIS = False

                        If mobjEmployee.Subcontractor = True Then
                            'Ignore any subcontractors
                            mintCISEmployees += 1
                        Else

                            ' Subcontractors and employees failing this validator produce no XML.
                            If Validate_RTI_FPS_Employee(mobjEmployee, rintValidationCount) Then

                                'Include all employees who have: a leave date on or after the start of the tax year OR no leave date (current employees)
                                'AND are not subcontractors
                                'AND are not on a CIS tax code

                                If (mobjEmployee.LeaveDate >= mdtCurrentTaxYear Or mobjEmployee.LeaveDate = #1/1/1800#) _
                                And mobjEmployee.Subcontractor = False _
                                And (mobjEmployee.CurTaxCode <> "CT" _
                                And mobjEmployee.CurTaxCode <> "CT0" _
                                And mobjEmployee.CurTaxCode <> "CT1" _
                                And mobjEmployee.CurTaxCode <> "LTD") Then

                                    ' Only employees who pass the leave-date and tax-code filter
                                    ' above reach this point. Fresh Pay and PayNI objects keep
                                    ' each employee's data separate.
                                    mobjPay = New VELRERIX.clsPay
                                    mcolPays = New VELRERIX.clsPays
                                    mobjPayNI = New VELRERIX.clsPayNI
                                    mcolPayNIs = New VELRERIX.clsPayNIs

                                    ' For a company that is not on-boarded, vlngPeriodEnd becomes
                                    ' the employee's LastTaxWM, and it stays that way for later
                                    ' employees.
                                    If Not vblnCompanyOnBoarded Then
                                        mlngPeriodEnd = mobjEmployee.LastTaxWM
                                        vlngPeriodEnd = mlngPeriodEnd
                                    End If

                                    mblnLeaverUpdated = False

                                    ' Leavers not yet at status "S" get this log key as
                                    ' correlation ID and an empty status before being saved. The
                                    ' save result is not checked.
                                    If mobjEmployee.LeaveDate <> #1/1/1800# Then
                                        If mobjEmployee.P451Status <> "S" Then
                                            mblnLeaverUpdated = True
                                            mblnBreak = False
                                            mobjEmployee.P451CorrelationID = CStr(vlngPKRTILog)
                                            mobjEmployee.P451Status = ""
                                            If modDeclarations.gobjVELRERIX.TorteTecUpdateEntity("Employee", mobjEmployee) Then
                                            End If
                                            mlngPeriodEnd = mobjEmployee.LastTaxWM
                                        Else
                                            If vblnCompanyOnBoarded Then
                                            End If
                                        End If
                                    Else
                                        mblnBreak = False
                                        mlngPeriodEnd = vlngPeriodStart
                                    End If

                                    ' Find the most current tax week number
                                    mrecTemp = New ADODB.Recordset
                                    ' The highest tax period among the employee's pays with a
                                    ' status other than 4 overrides the lower bound set above.
                                    ' When there is no such pay, the value is NULL and the bound
                                    ' is kept.
                                    mstrSQL = "select max(lngtaxwm) as lngTaxWM from tblpay where lngfkemployee = " & mobjEmployee.PKEmployee & " and lngpaystatus <> 4"

                                    ' The recordset is closed and released only when this select
                                    ' succeeds.
                                    If modDeclarations.gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, mrecTemp, 1) Then
                                        If Not (mrecTemp.BOF And mrecTemp.EOF) Then
                                            mrecTemp.MoveFirst()
                                            If Not IsDBNull(mrecTemp.Fields("lngTaxWM").Value) Then
                                                mlngPeriodEnd = CLng(mrecTemp.Fields("lngTaxWM").Value)
                                            End If
                                        End If
                                        If mrecTemp.State = ADODB.ObjectStateEnum.adStateOpen Then mrecTemp.Close()
                                        mrecTemp = Nothing
                                    End If

                                    ' And binds tighter than Or: (select succeeded And Not
                                    ' mblnBreak) Or EYU given Or bulk. Unlike CreateEYU1516, a
                                    ' company that is not on-boarded gets no pass here, so a
                                    ' failed select skips the employee unless the run is for an
                                    ' EYU or in bulk mode.
                                    If modDeclarations.gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(CInt(mobjEmployee.PKEmployee), CInt(mlngPeriodEnd), mcolPays) _
                                    And mblnBreak = False _
                                    Or vlngPKEYU > 0 _
                                    Or modDeclarations.gobjGlobalData.BulkEYU Then

                                        For Each mobjPay In mcolPays.CollectionObj

                                            modDeclarations.gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", CInt(mobjPay.PKPay), mcolPayNIs, "")

                                            mblnPayMatched = False

                                            Dim mintPayFrequencyMonthly As Integer
                                            Dim mintPayFrequencyQuarterly As Integer
                                            Dim mintPayFrequencyHalfYearly As Integer
                                            Dim mintPayFrequencyAnnual As Integer

                                            ' The same frequency grouping as in CreateEYU1516: a
                                            ' monthly, quarterly, half-yearly or annual request
                                            ' accepts any of those four. Any other key must match
                                            ' exactly.
                                            If vlngFKLUPayFrequency = modDeclarations.gobjGlobalData.PayFrequencyMonthlyPK _
                                            OrElse vlngFKLUPayFrequency = modDeclarations.gobjGlobalData.PayFrequencyQuarterlyPK _
                                            OrElse vlngFKLUPayFrequency = modDeclarations.gobjGlobalData.PayFrequencyHalfYearlyPK _
                                            OrElse vlngFKLUPayFrequency = modDeclarations.gobjGlobalData.PayFrequencyAnnualPK Then

                                                mintPayFrequencyMonthly = modDeclarations.gobjGlobalData.PayFrequencyMonthlyPK
                                                mintPayFrequencyQuarterly = modDeclarations.gobjGlobalData.PayFrequencyQuarterlyPK
                                                mintPayFrequencyHalfYearly = modDeclarations.gobjGlobalData.PayFrequencyHalfYearlyPK
                                                mintPayFrequencyAnnual = modDeclarations.gobjGlobalData.PayFrequencyAnnualPK

                                            Else

                                                mintPayFrequencyMonthly = CInt(vlngFKLUPayFrequency)
                                                mintPayFrequencyQuarterly = CInt(vlngFKLUPayFrequency)
                                                mintPayFrequencyHalfYearly = CInt(vlngFKLUPayFrequency)
                                                mintPayFrequencyAnnual = CInt(vlngFKLUPayFrequency)

                                            End If

                                            ' A pay passes when it is in range, has a matching
                                            ' frequency and has PayStatus 3, or when the run is
                                            ' for an EYU or in bulk mode. Example: bounds 7 and 12
                                            ' accept a matching status-3 pay at 10 but not one at
                                            ' 6.
                                            If mobjPay.TaxWM >= mlngPeriodEnd _
                                                And mobjPay.TaxWM <= vlngPeriodEnd _
                                                And (mobjPay.FKLUPayFrequency = mintPayFrequencyMonthly _
                                                        Or mobjPay.FKLUPayFrequency = mintPayFrequencyQuarterly _
                                                        Or mobjPay.FKLUPayFrequency = mintPayFrequencyHalfYearly _
                                                        Or mobjPay.FKLUPayFrequency = mintPayFrequencyAnnual) _
                                                And mobjPay.PayStatus = 3 _
                                                Or vlngPKEYU > 0 _
                                                Or modDeclarations.gobjGlobalData.BulkEYU Then

                                                If Validate_RTI_FPS_Employment(mobjEmployee, rintValidationCount, mobjPay, mcolPayNIs, mblnOmitLowerEarningLimitEnabled) Then
                                                    Dim mrxeleEmployee As MSXML2.IXMLDOMElement
                                                    ' Each qualifying pay yields its own Employee
                                                    ' element, so one employee can appear more than
                                                    ' once.
                                                    mrxeleEmployee = rxdocGovTalk.createElement("Employee")
                                                    rxeleEarlierYearUpdate.appendChild(mrxeleEmployee)

                                                    CreateEmployeeDetails(rxdocGovTalk, mrxeleEmployee, mobjEmployee, False, mobjPay, CInt(vlngPKRTILog))

                                                    ' The 1617 employment builder gets the same bounds,
                                                    ' flags and PayNI rows that the 1516 variant passes
                                                    ' to its own builder.
                                                    CreateEYUEmployment1617(rxdocGovTalk, mrxeleEmployee, mobjEmployee, vlngFKLUPayFrequency, mlngPeriodEnd, vlngPeriodEnd, mblnOmitLowerEarningLimitEnabled, mobjPay, mcolPayNIs, vlngPKRTILog, mblnClaimingCIS, vblnCalculateEYUYTDFigures, vlngPKEYU)

                                                    ' add employee to the collection of employees that have already been sent
                                                    ' for this period.
                                                    If mobjPay.TaxWM = vlngPeriodEnd Then
                                                        ' Only pays in the final period add the employee
                                                        ' key, and repeats are not filtered out.
                                                        rcolSentEmployees.Add(mobjEmployee.PKEmployee)
                                                    End If

                                                    mblnAllOK = True

                                                End If

                                            End If

                                        Next  ' mcolPays
                                        ' With no pays in EYU or bulk mode, one Employee element
                                        ' is still written. It is built from the empty clsPay made
                                        ' for this employee, without employment validation.
                                        If mcolPays.Count = 0 And (vlngPKEYU > 0 Or modDeclarations.gobjGlobalData.BulkEYU = True) Then

                                            ' add an employee with the correct initial data and
                                            ' and all amounts set to zeros.

                                            Dim mrxeleEmployee As MSXML2.IXMLDOMElement
                                            mrxeleEmployee = rxdocGovTalk.createElement("Employee")
                                            rxeleEarlierYearUpdate.appendChild(mrxeleEmployee)

                                            CreateEmployeeDetails(rxdocGovTalk, mrxeleEmployee, mobjEmployee, False, mobjPay, CInt(vlngPKRTILog))
                                            CreateEYUEmployment1617(rxdocGovTalk, mrxeleEmployee, mobjEmployee, vlngFKLUPayFrequency, mlngPeriodEnd, vlngPeriodEnd, mblnOmitLowerEarningLimitEnabled, mobjPay, mcolPayNIs, vlngPKRTILog, mblnClaimingCIS, vblnCalculateEYUYTDFigures, vlngPKEYU)

                                            mblnAllOK = True
                                        End If

                                    End If  ' employee has pays in this period
                                End If
                            End If   ' end employee validation
                        End If ' end employee isSubContractor Validation
                        ' The count advances for every employee, whether written or skipped, so
                        ' the progress bar ends at its Maximum.
                        mintCount += 1
                        If Not vblnGlobalRTI Then
                            mobjProgress.prgProgress.Value = mintCount
                        End If
                        ' DoEvents keeps the progress form painted and also lets other queued UI
                        ' events run mid-build.
                        System.Windows.Forms.Application.DoEvents()

                    Next           'End of looping through employees

                    If Not vblnGlobalRTI Then
                        ' The reference is cleared after disposal so the Finally block does not
                        ' dispose the form again.
                        mobjProgress.Dispose()
                        mobjProgress = Nothing
                    End If

                End If

            Else
                ' Company validation failed, so only the empty EarlierYearUpdate element was
                ' added.
                mblnAllOK = False
                mblnErrorFound = True
            End If


        Catch excep As Exception
            ' Same handling as CreateEYU1516: the source is renamed to this method, the error is
            ' shown, and no exception leaves the function.
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
            mblnAllOK = False
        Finally
            ' This disposes the form when an exception or early failure left it open.
            If Not vblnGlobalRTI AndAlso mobjProgress IsNot Nothing Then
                mobjProgress.Dispose()
                mobjProgress = Nothing
            End If
            ' The extra validation record is written only for single-employee submissions, with
            ' mobjEmployee being the last employee looped over, or Nothing.
            If Not mblnAllOK Then
                If vblnSubmitCurrentEmployeeOnly Then
                    'need to record why file not created.
                    rintValidationCount = rintValidationCount + 1
                    InsertEOYValidation(mobjEmployee, CInt(modDeclarations.gobjGlobalData.CurrentCompany.PKCompany), mstrEERN)
                End If
            End If

            ' Assigned in Finally, so even an exception produces a defined False.
            CreateEYU1617 = mblnAllOK

        End Try

    End Function

End Module
