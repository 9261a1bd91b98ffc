' Two matching functions build the EarlierYearUpdate section of a GovTalk XML document. Each
' appends that element to the passed envelope and adds the employer references and related tax
' year. It then works through a chosen set of employees and writes one Employee element for each
' pay that survives a chain of filters. Those filters cover subcontractor status, validation,
' leave date, tax code, a tax week/month window, pay frequency and pay status. All loads and saves
' go through gobjVELRERIX, and gobjGlobalData supplies the tax year, pay frequency keys, bulk flag
' and current employee and company. The two functions differ only in the employment builder called
' for matched pays and in one extra term of the pay filter.
Option Strict Off

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports System.Xml
Imports System.Convert
Imports MSXML2
Imports System.Security.Cryptography
Imports VELRERIX
Imports NORSAVEL.modCommon
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modEnums

Partial Module modRTI


#Region "EYU Returns"
    ''' <summary>
    ''' Writes the EYU body into rxeleIRenvelope, using rxdocGovTalk to create every element. The
    ''' employees come from one of three sources, checked in this order: the employee of EYU record
    ''' vlngPKEYU when that key is positive, the passed vcolEmployees when it is not empty, or a
    ''' fresh load of either the current employee or the whole company. rintValidationCount and
    ''' rcolSentEmployees are the outputs the caller reads afterwards. The function returns True
    ''' only when at least one Employee element was appended and no exception occurred.
    ''' </summary>
    Public Function CreateEYU1314(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                             ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, _
                             ByVal vlngPKCompany As Long, _
                             ByVal vlngFKLUPayFrequency As Long, _
                             ByVal vlngPeriodStart As Long, _
                             ByVal vlngPeriodEnd As Long, _
                             ByVal vblnCompanyOnBoarded As Boolean, _
                             ByVal vlngPKRTILog As Long, _
                             ByVal vblnSubmitCurrentEmployeeOnly As Boolean, _
                             ByVal vcolEmployees As clsEmployees, _
                             ByRef rintValidationCount As Integer, _
                             ByRef rcolSentEmployees As Collection, _
                             ByVal vblnGlobalRTI As Boolean, _
                             ByVal vblnCalculateEYUYTDFigures As Boolean, _
                             ByVal vlngPKEYU As Integer) As Boolean

        'Purpose : To create the XML for the EYU files 

        Dim eleEmployee As MSXML2.IXMLDOMElement
        Dim eleEmployees As MSXML2.IXMLDOMElement
        ' Starts True so that selection branches which never assign it still reach the employee
        ' loop. Those are an EYU record that fails to load, a whole-company load, and a
        ' caller-supplied collection. It is reset to False just before the loop.
        Dim blnOK As Boolean = True
        Dim blnSpecialProcessingRulesApply As Boolean

        Dim blnError As Boolean = False
        Dim dtmTYStart As Date
        Dim intEmployeeCount As Integer = 0
        ' Lower bound of the pay window for the current employee. It can be overwritten three
        ' times per employee: by LastTaxWM when the company is not onboarded, then by the leaver
        ' or non-leaver branch, and finally by the highest tax week/month found in tblpay.
        Dim lngEmployeeTaxWM As Long
        Dim intSubcontractors As Integer

        ' These four keys are the accepted pay frequencies in the pay filter. The Select Case
        ' inside the pay loop either fills them with the four monthly-or-longer keys or repeats
        ' the one requested key four times.
        Dim lngMonthlyPayPK As Integer
        Dim lngQuarterlyPayPK As Integer
        Dim lngHalfYearlyPayPK As Integer
        Dim lngAnnualPayPK As Integer

        Dim colEmployees As clsEmployees

        ' Every assignment to this flag sets it to False and it starts False, so the Not
        ' blnReportedLeavers term in the pay selection test always passes.
        Dim blnReportedLeavers As Boolean

        Dim strFieldNumbersInError As String = ""
        Dim strFieldCalculationMessage As String = ""
        Dim strMarkBuild As String = ""
        Dim strOffPayrollWorkers As String = ""
        Dim strIndexOffPayrollWorker As String = ""
        Dim strValidationMessageAdditional As String = ""
        Dim strValidationMessage As String = ""
        Dim blnEYUP38A As Boolean = False
        Dim strSQL As String = ""
        Dim blnEmployeeOnBoarded As Boolean = False
        Dim clsEmployee As clsEmployee = Nothing

        ' Stays Nothing in global runs. Both the post-loop cleanup and the Finally block test for
        ' that before disposing.
        Dim frmProgress As frmProgress = Nothing

        Try

            ' Inverse of the company onboarding flag. It is passed both to
            ' Validate_RTI_FPS_Employment and to the employment builders.
            blnEmployeeOnBoarded = Not vblnCompanyOnBoarded

            '--------------------------------

            intSubcontractors = 0

            Dim lvlprogress As ProgressBar

            ' The progress form appears only for interactive runs. Maximum is a placeholder of 1
            ' until the employee count is known.
            If Not vblnGlobalRTI Then
                frmProgress = New frmProgress
                lvlprogress = CType(frmProgress.prgProgress, System.Windows.Forms.ProgressBar)
                With lvlprogress
                    .Minimum = 0
                    .Maximum = 1
                    .Value = 0
                    .Visible = True
                End With
                frmProgress.lblInfo.Text = "Creating EYU XML"
                frmProgress.Show()
            End If

            ' The element is appended before company validation, so a failed validation still
            ' leaves an empty EarlierYearUpdate in the document. Its children appear in call
            ' order: employer references, related tax year, then the Employee elements.
            eleEmployees = rxdocGovTalk.createElement("EarlierYearUpdate")
            rxeleIRenvelope.appendChild(eleEmployees)

            ' A failed company check skips every employee, sets blnError and leaves blnOK False,
            ' so the function returns False.
            If Validate_RTI_Company_Related_Info(vlngPKCompany, rintValidationCount) Then

                'Add in the EMP earlier year update schema ref
                Call CreateEmpRefs(rxdocGovTalk, eleEmployees, vlngPKCompany)

                'Add in the RelatedTaxYear tag
                Call CreateRelatedTaxYear(rxdocGovTalk, eleEmployees, vlngPKCompany)

                ' EANs specified
                If vlngPKEYU > 0 Then

                    Dim clsEYUs As clsEYUs = New clsEYUs
                    colEmployees = New clsEmployees

                    ' Only the employee of the first EYU item is loaded. If the EYU record itself
                    ' does not load, blnOK stays True and vcolEmployees is used as the caller
                    ' passed it.
                    If gobjVELRERIX.TorteTecSelectEntity("EYU", vlngPKEYU, clsEYUs) Then
                        blnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", clsEYUs.Item(1).FKEmployee, vcolEmployees)
                    End If

                ElseIf vcolEmployees.Count = 0 Then
                    ' Reassigning the ByVal parameter gives this call its own collection and
                    ' leaves the caller's reference unchanged.
                    vcolEmployees = New clsEmployees
                    If vblnSubmitCurrentEmployeeOnly Then
                        blnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, vcolEmployees)
                    Else
                        ' blnOK is not assigned on this path, so the loop runs with whatever the
                        ' company query placed in the collection.
                        Call GetEmployeesForCompanyOrDivDepLocCombination(vlngPKCompany, vcolEmployees)
                    End If
                Else
                    blnOK = True
                End If

                If blnOK Then

                    ' The year is the first four characters of TaxYear less five. For example,
                    ' TaxYear "2019..." gives 6 April 2014, whatever the current culture.
                    dtmTYStart = DateSerial(CInt(gobjGlobalData.TaxYear.Substring(0, 4)) - 5, 4, 6)

                    ' From here blnOK becomes True only when an Employee element is appended. An
                    ' employee set that produces no elements therefore makes the function return
                    ' False.
                    blnOK = False

                    If Not vblnGlobalRTI Then
                        lvlprogress = frmProgress.prgProgress
                        ' The bar steps once per employee, including skipped ones. With 40
                        ' employees it runs from 0 to 40.
                        lvlprogress.Maximum = vcolEmployees.Count
                    End If

                    For Each clsEmployee In vcolEmployees.CollectionObj

                        If gobjGlobalData.BulkEYU Then
                            ' In bulk mode each employee's own frequency replaces the passed one.
                            ' That value is used by the Select Case filter and the employment
                            ' builder for this employee.
                            vlngFKLUPayFrequency = clsEmployee.FKLUPayFrequency
                        End If

                        ' Sets to true when the EAN schema type is EYU_39. Ensures only XX published withe EAN PAYE_39. Generates error EMP4004
                        blnEYUP38A = False

                        ' Subcontractors are counted and skipped without validation. Every other
                        ' employee must pass Validate_RTI_FPS_Employee, which takes the running
                        ' count by reference.
                        If clsEmployee.Subcontractor Then
                            intSubcontractors = intSubcontractors + 1

                        ElseIf (Validate_RTI_FPS_Employee(clsEmployee, rintValidationCount)) Then


                            'Only process Employees that have a LeaveDate greater than the tax year start or dont have a leave date 
                            'Do not send to HMRC where tax code = ‘CT’ for 1011 years (Construction Trades tax code with 0% tax)

                            If ((clsEmployee.LeaveDate >= dtmTYStart) Or (clsEmployee.LeaveDate = #1/1/1800#)) _
                            And (Not clsEmployee.Subcontractor) _
                            And ((clsEmployee.CurTaxCode <> "CT") And (clsEmployee.CurTaxCode <> "CT0") And (clsEmployee.CurTaxCode <> "CT1") And (clsEmployee.CurTaxCode <> "LTD")) Then

                                ' Reached only for an employee who left on or after dtmTYStart, or
                                ' who carries the 1/1/1800 no-leave-date value, and whose
                                ' CurTaxCode is not CT, CT0, CT1 or LTD. With a start of 6 April
                                ' 2014, a leaver of 1 March 2014 goes straight to the progress
                                ' step, while one of 1 May 2014 continues. New pay objects for
                                ' each employee keep one employee's pays out of another's.
                                Dim clsPay As New clsPay
                                Dim clsPays As New clsPays
                                Dim clsPayNI As New clsPayNI
                                Dim clsPayNIs As New clsPayNIs

                                ' The window's upper bound becomes this employee's LastTaxWM.
                                ' Because the parameter is ByVal, the change lasts only for the
                                ' rest of this call and is set again for each later employee.
                                If Not vblnCompanyOnBoarded Then
                                    lngEmployeeTaxWM = clsEmployee.LastTaxWM
                                    vlngPeriodEnd = lngEmployeeTaxWM
                                End If

                                'False means don't send End of year Update nil 
                                Dim blnSendEndOfYearUpdateFullTotals As Boolean = False
                                ' A leaver whose P451Status is anything other than "S" is stamped
                                ' with the RTI log key, has the status cleared and is saved, and
                                ' the window starts at LastTaxWM. A leaver with status "S" changes
                                ' nothing here and keeps the earlier start value until the tblpay
                                ' query below.
                                If clsEmployee.LeaveDate <> #1/1/1800# Then 'Leaver
                                    If clsEmployee.P451Status <> "S" Then

                                        blnSendEndOfYearUpdateFullTotals = True

                                        blnReportedLeavers = False

                                        clsEmployee.P451CorrelationID = vlngPKRTILog
                                        clsEmployee.P451Status = ""

                                        ' The outcome of the save does not alter the flow;
                                        ' processing continues either way.
                                        If gobjVELRERIX.TorteTecUpdateEntity("Employee", clsEmployee) Then
                                        End If

                                        lngEmployeeTaxWM = clsEmployee.LastTaxWM

                                    Else

                                        'If RTI Company Onboarding is selected then ALL Employees are reported
                                        'to HMRC regardless of P45 Status
                                        If vblnCompanyOnBoarded Then
                                        End If

                                    End If
                                Else
                                    blnReportedLeavers = False
                                    ' Non-leavers start the window at the passed period start.
                                    lngEmployeeTaxWM = vlngPeriodStart
                                End If

                                Dim rs2 As ADODB.Recordset
                                rs2 = New ADODB.Recordset

                                ' Finds the highest tax week/month across this employee's pays,
                                ' excluding pay status 4. For example, pays at 10, 11 and 12 give
                                ' 12, so only pays at 12 or later are considered. When the query
                                ' fails, returns no row or returns NULL, the earlier start value
                                ' is kept.
                                strSQL = "select max(lngtaxwm) as lngTaxWM from tblpay where lngfkemployee = " & clsEmployee.PKEmployee & " and lngpaystatus <> 4"
                                If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rs2, 1) Then

                                    If Not (rs2.BOF And rs2.EOF) Then
                                        rs2.MoveFirst()
                                        If Not IsDBNull(rs2("lngTaxWM").Value) Then
                                            lngEmployeeTaxWM = rs2("lngTaxWM").Value
                                        End If
                                    End If

                                    ' The recordset is closed only when the query succeeded.
                                    If rs2.State = ADODB.ObjectStateEnum.adStateOpen Then rs2.Close()
                                    rs2 = Nothing

                                End If

                                'In the first report for an onboard we need to report the LAST Pay
                                If (gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(clsEmployee.PKEmployee, lngEmployeeTaxWM, clsPays) And (Not blnReportedLeavers) Or vlngPKEYU > 0 Or gobjGlobalData.BulkEYU) Then
                                    'We have an employee leaving and so we want to generate an EOY on them.
                                    '--------------------------------
                                    For Each clsPay In clsPays.CollectionObj

                                        ' The PayNI rows of each pay are loaded into the same
                                        ' clsPayNIs object. That object is then handed to both
                                        ' validation and the builder for this pay.
                                        Call gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", clsPay.PKPay, clsPayNIs, "")
                                        blnSpecialProcessingRulesApply = False

                                        ' A monthly, quarterly, half-yearly or annual key accepts
                                        ' all four of those frequencies, so a quarterly pay
                                        ' matches a monthly run. Any other key, for example a
                                        ' weekly one, accepts only pays of exactly that frequency.
                                        Select Case vlngFKLUPayFrequency
                                            Case gobjGlobalData.PayFrequencyMonthlyPK _
                                            , gobjGlobalData.PayFrequencyQuarterlyPK _
                                            , gobjGlobalData.PayFrequencyHalfYearlyPK _
                                            , gobjGlobalData.PayFrequencyAnnualPK

                                                lngMonthlyPayPK = gobjGlobalData.PayFrequencyMonthlyPK
                                                lngQuarterlyPayPK = gobjGlobalData.PayFrequencyQuarterlyPK
                                                lngHalfYearlyPayPK = gobjGlobalData.PayFrequencyHalfYearlyPK
                                                lngAnnualPayPK = gobjGlobalData.PayFrequencyAnnualPK

                                            Case Else
                                                lngMonthlyPayPK = vlngFKLUPayFrequency
                                                lngQuarterlyPayPK = vlngFKLUPayFrequency
                                                lngHalfYearlyPayPK = vlngFKLUPayFrequency
                                                lngAnnualPayPK = vlngFKLUPayFrequency

                                        End Select

                                        ' This reads as (window And frequency And PayStatus = 3)
                                        ' Or EYU key Or bulk. With a start of 12 and an end of 12,
                                        ' a status-3 monthly pay at 12 passes, while a pay at 11
                                        ' passes only in EYU or bulk mode. In those two modes
                                        ' every selected pay goes to validation.
                                        If (clsPay.TaxWM >= lngEmployeeTaxWM) And (clsPay.TaxWM <= vlngPeriodEnd) _
                                                And (clsPay.FKLUPayFrequency = lngMonthlyPayPK Or clsPay.FKLUPayFrequency = lngQuarterlyPayPK Or clsPay.FKLUPayFrequency = lngHalfYearlyPayPK Or clsPay.FKLUPayFrequency = lngAnnualPayPK) _
                                                And clsPay.PayStatus = 3 Or (vlngPKEYU > 0) Or gobjGlobalData.BulkEYU Then

                                            'Validate employee to the requirements set in EPS XML SCHEMA
                                            'If FPS has been generated (validated in full) then add the element
                                            If Validate_RTI_FPS_Employment(clsEmployee, rintValidationCount, clsPay, clsPayNIs, blnEmployeeOnBoarded) Then
                                                ' One Employee element is written per validated pay,
                                                ' so an employee with several matching pays gets
                                                ' several elements.
                                                eleEmployee = rxdocGovTalk.createElement("Employee")
                                                eleEmployees.appendChild(eleEmployee)

                                                ' Employee details are written before the employment
                                                ' data, so they come first inside the element.
                                                Call CreateEmployeeDetails(rxdocGovTalk, eleEmployee, clsEmployee, False, clsPay, vlngPKRTILog)

                                                ' Pays that pass are built by
                                                ' CreateEYUEmployment1213 here, while the no-pay
                                                ' path below uses CreateEYUEmployment1314.
                                                Call CreateEYUEmployment1213(rxdocGovTalk, eleEmployee, clsEmployee, vlngFKLUPayFrequency, lngEmployeeTaxWM, vlngPeriodEnd, blnEmployeeOnBoarded, clsPay, clsPayNIs, vlngPKRTILog, blnEYUP38A, vblnCalculateEYUYTDFigures, vlngPKEYU)

                                                ' Only a pay that falls exactly on the period end
                                                ' records the employee as sent. Earlier pays in the
                                                ' window are written but not recorded, and each
                                                ' qualifying pay adds one entry.
                                                If clsPay.TaxWM = vlngPeriodEnd Then rcolSentEmployees.Add(clsEmployee.PKEmployee)

                                                blnOK = True

                                            End If

                                        End If

                                    Next

                                    ' With an EYU key or in bulk mode, an employee with no
                                    ' selected pays still gets an element. It is built from the
                                    ' untouched new clsPay and clsPayNIs, and
                                    ' Validate_RTI_FPS_Employment is not called.
                                    If (clsPays.Count = 0) And (vlngPKEYU > 0 Or gobjGlobalData.BulkEYU) Then

                                        eleEmployee = rxdocGovTalk.createElement("Employee")
                                        eleEmployees.appendChild(eleEmployee)

                                        Call CreateEmployeeDetails(rxdocGovTalk, eleEmployee, clsEmployee, False, clsPay, vlngPKRTILog)

                                        Call CreateEYUEmployment1314(rxdocGovTalk, eleEmployee, clsEmployee, vlngFKLUPayFrequency, lngEmployeeTaxWM, vlngPeriodEnd, blnEmployeeOnBoarded, clsPay, clsPayNIs, vlngPKRTILog, blnEYUP38A, vblnCalculateEYUYTDFigures, vlngPKEYU)
                                        blnOK = True

                                    End If
                                End If
                            End If
                        End If

                        ' The counter advances for every employee, whether written, skipped or
                        ' failed, so the bar reaches its maximum.
                        intEmployeeCount = intEmployeeCount + 1
                        If Not vblnGlobalRTI Then
                            frmProgress.prgProgress.Value = intEmployeeCount
                        End If

                        'Let things process so progress bar is updated smoothly
                        Application.DoEvents()

                    Next

                    'Free up the progress Object
                    If Not vblnGlobalRTI Then
                        ' Setting the variable to Nothing stops the Finally block from disposing
                        ' the form a second time.
                        frmProgress.Dispose()
                        frmProgress = Nothing
                    End If

                End If
            Else
                blnOK = False
                blnError = True
            End If

        Catch ex As Exception
            ' Errors raised from the NORSAVEL source are relabelled with this module and method
            ' name before display.
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            Call DisplayErrorMessage(Err)
            blnOK = False
        Finally

            ' Closes the progress form when an exception skipped the normal cleanup after the
            ' loop.
            If Not vblnGlobalRTI AndAlso frmProgress IsNot Nothing Then
                frmProgress.Dispose()
                frmProgress = Nothing
            End If

            If Not blnOK Then
                ' For a single-employee submission, a failure adds to the validation count and
                ' stores an EOY validation row. That row is tied to the current company and to the
                ' last employee the loop reached.
                If vblnSubmitCurrentEmployeeOnly Then
                    rintValidationCount = rintValidationCount + 1
                    Call InsertEOYValidation(clsEmployee, gobjGlobalData.CurrentCompany.PKCompany, strValidationMessage)
                End If
            End If

            ' Set in Finally so a result is returned even after an exception, which sets blnOK to
            ' False.
            CreateEYU1314 = blnOK

        End Try

    End Function
    ''' <summary>
    ''' Works the same way as CreateEYU1314, with two differences. Matched pays are built with
    ''' CreateEYUEmployment1314. The pay filter also admits every selected pay when the company is
    ''' not onboarded.
    ''' </summary>
    Public Function CreateEYU1415(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                             ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement, _
                             ByVal vlngPKCompany As Long, _
                             ByVal vlngFKLUPayFrequency As Long, _
                             ByVal vlngPeriodStart As Long, _
                             ByVal vlngPeriodEnd As Long, _
                             ByVal vblnCompanyOnBoarded As Boolean, _
                             ByVal vlngPKRTILog As Long, _
                             ByVal vblnSubmitCurrentEmployeeOnly As Boolean, _
                             ByVal vcolEmployees As clsEmployees, _
                             ByRef rintValidationCount As Integer, _
                             ByRef rcolSentEmployees As Collection, _
                             ByVal vblnGlobalRTI As Boolean, _
                             ByVal vblnCalculateEYUYTDFigures As Boolean, _
                             ByVal vlngPKEYU As Integer) As Boolean

        'Purpose : To create the XML for the EYU files 

        Dim eleEmployee As MSXML2.IXMLDOMElement
        Dim eleEmployees As MSXML2.IXMLDOMElement
        Dim blnOK As Boolean = True
        Dim blnSpecialProcessingRulesApply As Boolean

        Dim blnError As Boolean = False
        Dim dtmTYStart As Date
        Dim intEmployeeCount As Integer = 0
        Dim lngEmployeeTaxWM As Long
        Dim intSubcontractors As Integer

        Dim lngMonthlyPayPK As Integer
        Dim lngQuarterlyPayPK As Integer
        Dim lngHalfYearlyPayPK As Integer
        Dim lngAnnualPayPK As Integer

        Dim colEmployees As clsEmployees

        Dim blnReportedLeavers As Boolean

        Dim strFieldNumbersInError As String = ""
        Dim strFieldCalculationMessage As String = ""
        Dim strMarkBuild As String = ""
        Dim strOffPayrollWorkers As String = ""
        Dim strIndexOffPayrollWorker As String = ""
        Dim strValidationMessageAdditional As String = ""
        Dim strValidationMessage As String = ""
        Dim blnEYUP38A As Boolean = False
        Dim strSQL As String = ""
        Dim blnEmployeeOnBoarded As Boolean = False
        Dim clsEmployee As clsEmployee = Nothing

        Dim frmProgress As frmProgress = Nothing

        Try

            ' Inverse of the company onboarding flag. It is passed to validation and to the
            ' employment builder.
            blnEmployeeOnBoarded = Not vblnCompanyOnBoarded

            '--------------------------------

            intSubcontractors = 0

            Dim lvlprogress As ProgressBar

            ' The progress form is shown only outside global RTI runs. Its Maximum is reset to the
            ' employee count once the employees are loaded.
            If Not vblnGlobalRTI Then
                frmProgress = New frmProgress
                lvlprogress = CType(frmProgress.prgProgress, System.Windows.Forms.ProgressBar)
                With lvlprogress
                    .Minimum = 0
                    .Maximum = 1
                    .Value = 0
                    .Visible = True
                End With
                frmProgress.lblInfo.Text = "Creating EYU XML"
                frmProgress.Show()
            End If

            ' Appended before company validation, so a failed check still leaves an empty
            ' EarlierYearUpdate element. Child order follows call order.
            eleEmployees = rxdocGovTalk.createElement("EarlierYearUpdate")
            rxeleIRenvelope.appendChild(eleEmployees)

            ' If the company check fails, no employee is processed and the function returns False.
            If Validate_RTI_Company_Related_Info(vlngPKCompany, rintValidationCount) Then

                'Add in the EMP earlier year update schema ref
                Call CreateEmpRefs(rxdocGovTalk, eleEmployees, vlngPKCompany)

                'Add in the RelatedTaxYear tag
                Call CreateRelatedTaxYear(rxdocGovTalk, eleEmployees, vlngPKCompany)

                ' EANs specified
                If vlngPKEYU > 0 Then

                    Dim clsEYUs As clsEYUs = New clsEYUs
                    colEmployees = New clsEmployees

                    ' Only the first EYU item's employee is used. If the EYU record does not load,
                    ' blnOK remains True and the passed collection is processed.
                    If gobjVELRERIX.TorteTecSelectEntity("EYU", vlngPKEYU, clsEYUs) Then
                        blnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", clsEYUs.Item(1).FKEmployee, vcolEmployees)
                    End If

                ElseIf vcolEmployees.Count = 0 Then
                    ' The new collection replaces only this call's ByVal reference, not the
                    ' caller's.
                    vcolEmployees = New clsEmployees
                    If vblnSubmitCurrentEmployeeOnly Then
                        blnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, vcolEmployees)
                    Else
                        Call GetEmployeesForCompanyOrDivDepLocCombination(vlngPKCompany, vcolEmployees)
                    End If
                Else
                    blnOK = True
                End If

                If blnOK Then

                    ' The year is the first four characters of TaxYear less five, and the date is
                    ' 6 April of that year whatever the current culture.
                    dtmTYStart = DateSerial(CInt(gobjGlobalData.TaxYear.Substring(0, 4)) - 5, 4, 6)

                    ' Cleared so the result becomes True only after at least one Employee element
                    ' is appended.
                    blnOK = False

                    If Not vblnGlobalRTI Then
                        lvlprogress = frmProgress.prgProgress
                        lvlprogress.Maximum = vcolEmployees.Count
                    End If

                    For Each clsEmployee In vcolEmployees.CollectionObj

                        If gobjGlobalData.BulkEYU Then
                            ' Bulk mode takes each employee's own pay frequency for the filter and
                            ' the builder.
                            vlngFKLUPayFrequency = clsEmployee.FKLUPayFrequency
                        End If

                        ' Sets to true when the EAN schema type is EYU_39. Ensures only XX published withe EAN PAYE_39. Generates error EMP4004
                        blnEYUP38A = False

                        If clsEmployee.Subcontractor Then
                            ' Subcontractors are counted and skipped without validation.
                            intSubcontractors = intSubcontractors + 1

                        ElseIf (Validate_RTI_FPS_Employee(clsEmployee, rintValidationCount)) Then


                            'Only process Employees that have a LeaveDate greater than the tax year start or dont have a leave date 
                            'Do not send to HMRC where tax code = ‘CT’ for 1011 years (Construction Trades tax code with 0% tax)

                            If ((clsEmployee.LeaveDate >= dtmTYStart) Or (clsEmployee.LeaveDate = #1/1/1800#)) _
                            And (Not clsEmployee.Subcontractor) _
                            And ((clsEmployee.CurTaxCode <> "CT") And (clsEmployee.CurTaxCode <> "CT0") And (clsEmployee.CurTaxCode <> "CT1") And (clsEmployee.CurTaxCode <> "LTD")) Then

                                ' Only employees within the leave-date range, and without a CT,
                                ' CT0, CT1 or LTD code, reach here. New pay objects are created
                                ' for each employee.
                                Dim clsPay As New clsPay
                                Dim clsPays As New clsPays
                                Dim clsPayNI As New clsPayNI
                                Dim clsPayNIs As New clsPayNIs

                                If Not vblnCompanyOnBoarded Then
                                    ' When the company is not onboarded, both ends of the window
                                    ' start at the employee's LastTaxWM. The tblpay query below
                                    ' may then raise the start.
                                    lngEmployeeTaxWM = clsEmployee.LastTaxWM
                                    vlngPeriodEnd = lngEmployeeTaxWM
                                End If

                                'False means don't send End of year Update nil 
                                Dim blnSendEndOfYearUpdateFullTotals As Boolean = False
                                If clsEmployee.LeaveDate <> #1/1/1800# Then 'Leaver
                                    ' A leaver whose status is not "S" gets the RTI log key, a
                                    ' cleared status and a save. A leaver with status "S" leaves
                                    ' the start untouched until the query below.
                                    If clsEmployee.P451Status <> "S" Then

                                        blnSendEndOfYearUpdateFullTotals = True

                                        blnReportedLeavers = False

                                        clsEmployee.P451CorrelationID = vlngPKRTILog
                                        clsEmployee.P451Status = ""

                                        If gobjVELRERIX.TorteTecUpdateEntity("Employee", clsEmployee) Then
                                        End If

                                        lngEmployeeTaxWM = clsEmployee.LastTaxWM

                                    Else

                                        'If RTI Company Onboarding is selected then ALL Employees are reported
                                        'to HMRC regardless of P45 Status
                                        If vblnCompanyOnBoarded Then
                                        End If

                                    End If
                                Else
                                    blnReportedLeavers = False
                                    ' Non-leavers start from the passed period start.
                                    lngEmployeeTaxWM = vlngPeriodStart
                                End If

                                Dim rs2 As ADODB.Recordset
                                rs2 = New ADODB.Recordset

                                ' The highest non-status-4 tax week/month replaces the start when
                                ' a non-NULL value comes back. Pays at 5 and 9 give a start of 9.
                                strSQL = "select max(lngtaxwm) as lngTaxWM from tblpay where lngfkemployee = " & clsEmployee.PKEmployee & " and lngpaystatus <> 4"
                                If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rs2, 1) Then

                                    If Not (rs2.BOF And rs2.EOF) Then
                                        rs2.MoveFirst()
                                        If Not IsDBNull(rs2("lngTaxWM").Value) Then
                                            lngEmployeeTaxWM = rs2("lngTaxWM").Value
                                        End If
                                    End If

                                    If rs2.State = ADODB.ObjectStateEnum.adStateOpen Then rs2.Close()
                                    rs2 = Nothing

                                End If

                                'In the first report for an onboard we need to report the LAST Pay
                                If (gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(clsEmployee.PKEmployee, lngEmployeeTaxWM, clsPays) And (Not blnReportedLeavers) Or vlngPKEYU > 0 Or gobjGlobalData.BulkEYU) Then
                                    'We have an employee leaving and so we want to generate an EOY on them.
                                    '--------------------------------
                                    For Each clsPay In clsPays.CollectionObj

                                        Call gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", clsPay.PKPay, clsPayNIs, "")
                                        blnSpecialProcessingRulesApply = False

                                        ' Either all four monthly-or-longer keys are accepted, or
                                        ' only the one requested key.
                                        Select Case vlngFKLUPayFrequency
                                            Case gobjGlobalData.PayFrequencyMonthlyPK _
                                            , gobjGlobalData.PayFrequencyQuarterlyPK _
                                            , gobjGlobalData.PayFrequencyHalfYearlyPK _
                                            , gobjGlobalData.PayFrequencyAnnualPK

                                                lngMonthlyPayPK = gobjGlobalData.PayFrequencyMonthlyPK
                                                lngQuarterlyPayPK = gobjGlobalData.PayFrequencyQuarterlyPK
                                                lngHalfYearlyPayPK = gobjGlobalData.PayFrequencyHalfYearlyPK
                                                lngAnnualPayPK = gobjGlobalData.PayFrequencyAnnualPK

                                            Case Else
                                                lngMonthlyPayPK = vlngFKLUPayFrequency
                                                lngQuarterlyPayPK = vlngFKLUPayFrequency
                                                lngHalfYearlyPayPK = vlngFKLUPayFrequency
                                                lngAnnualPayPK = vlngFKLUPayFrequency

                                        End Select

                                        ' This reads as (window And frequency And PayStatus = 3)
                                        ' Or not onboarded Or EYU key Or bulk. For a company that
                                        ' is not onboarded, every selected pay goes to validation
                                        ' whatever its week, frequency or status.
                                        If (clsPay.TaxWM >= lngEmployeeTaxWM) And (clsPay.TaxWM <= vlngPeriodEnd) _
                                                And (clsPay.FKLUPayFrequency = lngMonthlyPayPK Or clsPay.FKLUPayFrequency = lngQuarterlyPayPK Or clsPay.FKLUPayFrequency = lngHalfYearlyPayPK Or clsPay.FKLUPayFrequency = lngAnnualPayPK) _
                                                And clsPay.PayStatus = 3 Or Not vblnCompanyOnBoarded Or vlngPKEYU > 0 Or gobjGlobalData.BulkEYU Then

                                            'Validate employee to the requirements set in EPS XML SCHEMA
                                            'If FPS has been generated (validated in full) then add the element
                                            If Validate_RTI_FPS_Employment(clsEmployee, rintValidationCount, clsPay, clsPayNIs, blnEmployeeOnBoarded) Then
                                                eleEmployee = rxdocGovTalk.createElement("Employee")
                                                eleEmployees.appendChild(eleEmployee)

                                                Call CreateEmployeeDetails(rxdocGovTalk, eleEmployee, clsEmployee, False, clsPay, vlngPKRTILog)

                                                ' Unlike CreateEYU1314, matched pays here are built
                                                ' with CreateEYUEmployment1314, the same builder
                                                ' used on the no-pay path.
                                                Call CreateEYUEmployment1314(rxdocGovTalk, eleEmployee, clsEmployee, vlngFKLUPayFrequency, lngEmployeeTaxWM, vlngPeriodEnd, blnEmployeeOnBoarded, clsPay, clsPayNIs, vlngPKRTILog, blnEYUP38A, vblnCalculateEYUYTDFigures, vlngPKEYU)

                                                ' The employee is added to the sent list once for
                                                ' each written pay whose TaxWM equals the period
                                                ' end.
                                                If clsPay.TaxWM = vlngPeriodEnd Then rcolSentEmployees.Add(clsEmployee.PKEmployee)

                                                blnOK = True

                                            End If

                                        End If

                                    Next

                                    ' An EYU key or bulk mode writes an element even when no pays
                                    ' were selected. It uses empty pay objects and skips
                                    ' employment validation.
                                    If (clsPays.Count = 0) And (vlngPKEYU > 0 Or gobjGlobalData.BulkEYU) Then

                                        eleEmployee = rxdocGovTalk.createElement("Employee")
                                        eleEmployees.appendChild(eleEmployee)

                                        Call CreateEmployeeDetails(rxdocGovTalk, eleEmployee, clsEmployee, False, clsPay, vlngPKRTILog)

                                        Call CreateEYUEmployment1314(rxdocGovTalk, eleEmployee, clsEmployee, vlngFKLUPayFrequency, lngEmployeeTaxWM, vlngPeriodEnd, blnEmployeeOnBoarded, clsPay, clsPayNIs, vlngPKRTILog, blnEYUP38A, vblnCalculateEYUYTDFigures, vlngPKEYU)
                                        blnOK = True

                                    End If
                                End If
                            End If
                        End If

                        ' Counts every employee, written or not, to drive the progress bar.
                        intEmployeeCount = intEmployeeCount + 1
                        If Not vblnGlobalRTI Then
                            frmProgress.prgProgress.Value = intEmployeeCount
                        End If

                        'Let things process so progress bar is updated smoothly
                        Application.DoEvents()

                    Next

                    'Free up the progress Object
                    If Not vblnGlobalRTI Then
                        ' Clearing the variable prevents a second dispose in Finally.
                        frmProgress.Dispose()
                        frmProgress = Nothing
                    End If

                End If
            Else
                blnOK = False
                blnError = True
            End If

        Catch ex As Exception
            ' Only NORSAVEL-sourced errors get the module and method name as their source.
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            Call DisplayErrorMessage(Err)
            blnOK = False
        Finally

            ' Covers the exception path, where the post-loop cleanup never ran.
            If Not vblnGlobalRTI AndAlso frmProgress IsNot Nothing Then
                frmProgress.Dispose()
                frmProgress = Nothing
            End If

            If Not blnOK Then
                ' A failed single-employee submission increments the count and writes an EOY
                ' validation row for the last employee reached.
                If vblnSubmitCurrentEmployeeOnly Then
                    rintValidationCount = rintValidationCount + 1
                    Call InsertEOYValidation(clsEmployee, gobjGlobalData.CurrentCompany.PKCompany, strValidationMessage)
                End If
            End If

            ' True means at least one Employee element was appended without an exception.
            CreateEYU1415 = blnOK

        End Try

    End Function
#End Region

End Module
