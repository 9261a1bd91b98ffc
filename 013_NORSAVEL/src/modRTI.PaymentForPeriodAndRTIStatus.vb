Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.Xml.XPath
Imports System.IO
Imports MSXML2
Imports Microsoft.VisualBasic.Compatibility
Imports System.Security.Cryptography
Imports System.Xml.Schema
Imports System.Reflection
Imports VELRERIX
Partial Module modRTI

    ''' <summary>
    ''' Builds the recoverable amounts part of the EPS from year-to-date figures and writes the
    ''' running totals to the RTI log. The return value is reassigned several times and the last
    ''' assignment to run wins. That is the apprenticeship levy result, or the log update result in
    ''' Finally when that update is attempted. On an exception it keeps the last value set before
    ''' the error.
    ''' </summary>
    Public Function CreatePaymentForPeriod(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleRTISubmissionType As MSXML2.IXMLDOMElement, ByVal vlngPKCompany As Integer, _
            ByVal vcolEOYTotals As VELRERIX.clsEoytotals, ByVal vintMonthNumber As Integer, ByVal vlngPKRTILog As Integer, ByRef rblnEmpAllowSet As Boolean, ByVal vintTaxYear As Integer, _
            ByRef rxeleEPS As MSXML2.IXMLDOMElement, ByRef rblnApprenticeLevySet As Boolean) As Boolean

        'Populate the payment for the period just ended.
        'Rather than using the EOYTotals collection (or an individual EOYTotal object), 
        '  I track the YTD figures and use those during the process (including marking the RTI Log as Submitted). 
        'Then I refresh the EOYTotals collection (not refresh from the database 
        '  but just build up the YTD figures again from the monthly records that have been used)
        'Then we again loop through the EOYTotals object and update the EOYTotal values.

        Dim objEOYTotal As clsEOYTotal
        Dim cslGross As Double = 0
        Dim dblSMPRecovery As Double = 0
        Dim eleRecoverableAmountsYTD As MSXML2.IXMLDOMElement = Nothing
        Dim eleNICCompensationOnSMP As MSXML2.IXMLDOMElement
        Dim txtSMPRecovered, txtOSPPRecovered, txtSAPRecovered, txtShPPRecovered, txtNICCompensationSMP, txtNICCompensationOSPP, txtNICCompensationSAP, txtNICCompensationShPP, txtCISDeductionsSuffered As MSXML2.IXMLDOMText
        Dim eleSMPRecovered As MSXML2.IXMLDOMElement
        Dim dblOSPPRecovery As Double = 0
        Dim eleOSPPRecovered As MSXML2.IXMLDOMElement
        Dim dblSAPRecovery As Double = 0
        Dim eleSAPRecovered As MSXML2.IXMLDOMElement
        Dim dblASPPRecovery As Double = 0
        Dim eleASPPRecovered As MSXML2.IXMLDOMElement
        Dim dblSMPNIComp As Double = 0
        Dim eleNICCompensationOnOSPP As MSXML2.IXMLDOMElement
        Dim dblOSPPCompensation As Double = 0
        Dim eleNICCompensationOnSAP As MSXML2.IXMLDOMElement
        Dim dblSAPNIComp As Double = 0
        Dim eleNICCompensationOnASPP As MSXML2.IXMLDOMElement
        Dim dblASPPCompensation As Double = 0
        Dim eleCISDeductionsSuffered As MSXML2.IXMLDOMElement
        Dim dblCISDeduction As Double = 0
        'Only include recoverable amounts if there are YTD figures to report 
        '  - see http://www.hmrc.gov.uk/paye/forms-dates/dates/monthly-dates.htm
        Dim blnValuesPopulated As Boolean = False
        Dim txtRecoverableAmountPeriodInstance As MSXML2.IXMLDOMText = Nothing
        Dim eleRecoverableAmountPeriodInstance As MSXML2.IXMLDOMElement

        Try
            CreatePaymentForPeriod = False

            'Determine the YTD Totals as of the month-end just ended.
            'Note that rather than using the EOYTotals collection (or an individual EOYTotal object),
            '  we track the YTD figures and use those during the process (including marking the RTI 
            '  Log as Submitted). Then we refresh the EOYTotals collection and again loop through 
            '  the EOYTotals object and update the EOYTotal values.
            For Each objEOYTotal In vcolEOYTotals.CollectionObj
                ' Months up to and including vintMonthNumber are summed, giving year-to-date
                ' totals. For example, month 3 sums months 1, 2 and 3.
                If objEOYTotal.MonthNumber <= vintMonthNumber Then
                    cslGross = cslGross + objEOYTotal.Incentive

                    dblSMPRecovery = dblSMPRecovery + objEOYTotal.SMPRecovery
                    dblOSPPRecovery = dblOSPPRecovery + objEOYTotal.OSPPRecovery
                    dblSAPRecovery = dblSAPRecovery + objEOYTotal.SAPRecovery
                    ' ASPP and ShPP are combined into one figure, written later as ShPPRecovered.
                    dblASPPRecovery = dblASPPRecovery + objEOYTotal.ASPPRecovery + objEOYTotal.ShPPRecovery
                    dblSMPNIComp = dblSMPNIComp + objEOYTotal.SMPNIComp
                    dblOSPPCompensation = dblOSPPCompensation + objEOYTotal.OSPPCompensation
                    dblSAPNIComp = dblSAPNIComp + objEOYTotal.SAPNIComp
                    ' ASPP and ShPP compensation are combined likewise, written later as
                    ' NICCompensationOnShPP.
                    dblASPPCompensation = dblASPPCompensation + objEOYTotal.ASPPCompensation + objEOYTotal.ShPPCompensation
                    dblCISDeduction = dblCISDeduction + objEOYTotal.CISDeductions
                End If
            Next objEOYTotal

            ' Nothing or an all-blank string skips the other companies entirely.
            If Not gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef Is Nothing Then
                If gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef.Trim.Length > 0 Then
                    ' Entries are company PKs separated by commas. A PK listed twice is added
                    ' twice.
                    Dim strPKArray As String() = gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef.Split(",")

                    For i As Integer = 0 To strPKArray.Length - 1
                        ' Option Strict Off converts the text implicitly. A blank or non-numeric
                        ' entry, such as one after a trailing comma, throws and ends the whole
                        ' function in the Catch with nothing appended.
                        Dim intCompanyPK As Integer = strPKArray(i)

                        ' Only the other companies are read from the database here; the current
                        ' company is skipped.
                        If intCompanyPK <> gobjGlobalData.CurrentCompany.PKCompany Then
                            Dim objEOYTotals As New VELRERIX.clsEoytotals

                            If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", intCompanyPK, objEOYTotals, "") Then
                                For Each objEOYTotal In objEOYTotals.CollectionObj
                                    If objEOYTotal.MonthNumber <= vintMonthNumber Then

                                        cslGross = cslGross + objEOYTotal.Incentive

                                        dblSMPRecovery = dblSMPRecovery + objEOYTotal.SMPRecovery
                                        dblOSPPRecovery = dblOSPPRecovery + objEOYTotal.OSPPRecovery
                                        dblSAPRecovery = dblSAPRecovery + objEOYTotal.SAPRecovery
                                        dblASPPRecovery = dblASPPRecovery + objEOYTotal.ASPPRecovery + objEOYTotal.ShPPRecovery
                                        dblSMPNIComp = dblSMPNIComp + objEOYTotal.SMPNIComp
                                        dblOSPPCompensation = dblOSPPCompensation + objEOYTotal.OSPPCompensation
                                        dblSAPNIComp = dblSAPNIComp + objEOYTotal.SAPNIComp
                                        dblASPPCompensation = dblASPPCompensation + objEOYTotal.ASPPCompensation + objEOYTotal.ShPPCompensation
                                        dblCISDeduction = dblCISDeduction + objEOYTotal.CISDeductions
                                    End If
                                Next objEOYTotal
                            End If
                        End If
                    Next i
                End If
            End If

            ' Called whatever the totals are; its result is overwritten further down.
            CreatePaymentForPeriod = SetEmploymentAllowanceIndicator(rxdocGovTalk, rxeleEPS, rblnEmpAllowSet, vintTaxYear)

            ' cslGross takes part only in this test; no element is written for it. Negative
            ' figures can offset positive ones. When the sum is not positive, no
            ' RecoverableAmountsYTD is appended and the log is not updated, yet the per-amount
            ' additions to RTILogTotals below still run.
            If cslGross + dblSMPRecovery + dblOSPPRecovery + dblSAPRecovery + dblASPPRecovery + _
                dblSMPNIComp + dblOSPPCompensation + dblSAPNIComp + dblASPPCompensation + _
                dblCISDeduction > 0 Then

                'Add Recoverable Amounts to the payment for period
                eleRecoverableAmountsYTD = rxdocGovTalk.createElement("RecoverableAmountsYTD")
                blnValuesPopulated = True

                'Only add the TaxMonth element if the submission is about to be sent during the 6th to the 19th of the month 
                '  following the month for which the submission relates.                
                Dim intCalendarMonth As Integer = GetTaxMonthFromCalendarMonth(Month(Now))
                ' The current calendar month is turned into a tax month and compared with the
                ' month after the one reported, on days 6 to 19 inclusive. For example, reporting
                ' tax month 3 on the 10th of tax month 4 adds TaxMonth 3, while the same
                ' submission made on the 20th omits it. The check reads the clock at run time, so
                ' resending later can change the output.
                If intCalendarMonth = vintMonthNumber + 1 And Microsoft.VisualBasic.Day(Now) >= 6 And Microsoft.VisualBasic.Day(Now) <= 19 Then

                    eleRecoverableAmountPeriodInstance = rxdocGovTalk.createElement("TaxMonth")
                    txtRecoverableAmountPeriodInstance = rxdocGovTalk.createTextNode(vintMonthNumber.ToString)
                End If
            End If

            'If Weeks of SMP are in the period then Recovery is allowed
            '  - might still be recovery even if no tax to repay
            If dblSMPRecovery > 0 Then
                eleSMPRecovered = rxdocGovTalk.createElement("SMPRecovered")
                txtSMPRecovered = rxdocGovTalk.createTextNode(FormatString(dblSMPRecovery, "################0.00"))

                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    ' RTILogTotals is added to and never reset here, so it carries whatever total
                    ' it held before this call. Each figure is added only when its own YTD total
                    ' is above zero.
                    gobjGlobalData.RTILogTotals.EPSTotalRecovery = FormatString(gobjGlobalData.RTILogTotals.EPSTotalRecovery + dblSMPRecovery, "################0.00")
                End If
            End If
            'If Weeks of SPP are in the period then Recovery is allowed
            '  - might still be recovery even if no tax to repay
            If dblOSPPRecovery > 0 Then
                eleOSPPRecovered = rxdocGovTalk.createElement("SPPRecovered")
                txtOSPPRecovered = rxdocGovTalk.createTextNode(FormatString(dblOSPPRecovery, "################0.00"))

                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.EPSTotalRecovery = FormatString(gobjGlobalData.RTILogTotals.EPSTotalRecovery + dblOSPPRecovery, "################0.00")
                End If
            End If
            'If Weeks of SAP are in the period then Recovery is allowed
            '  - might still be recovery even if no tax to repay
            If dblSAPRecovery > 0 Then
                eleSAPRecovered = rxdocGovTalk.createElement("SAPRecovered")
                txtSAPRecovered = rxdocGovTalk.createTextNode(FormatString(dblSAPRecovery, "################0.00"))

                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.EPSTotalRecovery = FormatString(gobjGlobalData.RTILogTotals.EPSTotalRecovery + dblSAPRecovery, "################0.00")
                End If
            End If
            'If Weeks of ShPP are in the period then Recovery is allowed
            '  - might still be recovery even if no tax to repay
            If dblASPPRecovery > 0 Then
                eleASPPRecovered = rxdocGovTalk.createElement("ShPPRecovered")
                txtShPPRecovered = rxdocGovTalk.createTextNode(FormatString(dblASPPRecovery, "################0.00"))

                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.EPSTotalRecovery = FormatString(gobjGlobalData.RTILogTotals.EPSTotalRecovery + dblASPPRecovery, "################0.00")
                End If
            End If

            'NIC Compensation
            '================
            'Only include NIC Compensation if there is any
            If dblSMPNIComp > 0 Then
                eleNICCompensationOnSMP = rxdocGovTalk.createElement("NICCompensationOnSMP")
                txtNICCompensationSMP = rxdocGovTalk.createTextNode(FormatString(dblSMPNIComp, "################0.00"))

                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.EPSTotalCompensation = FormatString(gobjGlobalData.RTILogTotals.EPSTotalCompensation + dblSMPNIComp, "################0.00")
                End If
            End If
            If dblOSPPCompensation > 0 Then
                eleNICCompensationOnOSPP = rxdocGovTalk.createElement("NICCompensationOnSPP")
                txtNICCompensationOSPP = rxdocGovTalk.createTextNode(FormatString(dblOSPPCompensation, "################0.00"))

                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.EPSTotalCompensation = FormatString(gobjGlobalData.RTILogTotals.EPSTotalCompensation + dblOSPPCompensation, "################0.00")
                End If
            End If
            If dblSAPNIComp > 0 Then
                eleNICCompensationOnSAP = rxdocGovTalk.createElement("NICCompensationOnSAP")
                txtNICCompensationSAP = rxdocGovTalk.createTextNode(FormatString(dblSAPNIComp, "################0.00"))

                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.EPSTotalCompensation = FormatString(gobjGlobalData.RTILogTotals.EPSTotalCompensation + dblSAPNIComp, "################0.00")
                End If
            End If
            If dblASPPCompensation > 0 Then
                eleNICCompensationOnASPP = rxdocGovTalk.createElement("NICCompensationOnShPP")
                txtNICCompensationShPP = rxdocGovTalk.createTextNode(FormatString(dblASPPCompensation, "################0.00"))

                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.EPSTotalCompensation = FormatString(gobjGlobalData.RTILogTotals.EPSTotalCompensation + dblASPPCompensation, "################0.00")
                End If
            End If

            'CIS Deductions
            'Only include CIS Deductions if there is any
            If dblCISDeduction > 0 Then
                eleCISDeductionsSuffered = rxdocGovTalk.createElement("CISDeductionsSuffered")
                txtCISDeductionsSuffered = rxdocGovTalk.createTextNode(FormatString(dblCISDeduction, "################0.00"))

                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.EPSCISDedn = FormatString(gobjGlobalData.RTILogTotals.EPSCISDedn + dblCISDeduction, "################0.00")
                End If
            End If

            'Create period instances for the recoverable amounts
            If blnValuesPopulated Then
                ' Overwritten by the apprenticeship levy result below, and possibly by the log
                ' update in Finally.
                CreatePaymentForPeriod = True
                'Clear the global indicators that say only the Employment Allowance / Apprenticeship Levy has been set
                gobjGlobalData.EmpAllIndOnlySet = False
                gobjGlobalData.ApprenticeLevyOnlySet = False

                ' Append order fixes the order of child elements in the output: TaxMonth, then
                ' recoveries, then NIC compensation, then CIS deductions. Keep this order when
                ' adding elements.
                If Not eleRecoverableAmountsYTD Is Nothing Then rxeleRTISubmissionType.appendChild(eleRecoverableAmountsYTD)
                If Not txtRecoverableAmountPeriodInstance Is Nothing Then
                    ' The text node exists only when the TaxMonth element was created alongside
                    ' it, so either both are set or neither is.
                    eleRecoverableAmountPeriodInstance.appendChild(txtRecoverableAmountPeriodInstance)
                    eleRecoverableAmountsYTD.appendChild(eleRecoverableAmountPeriodInstance)
                End If
                ' Each text node exists only when its amount is above zero, which is also when its
                ' element was created.
                If Not txtSMPRecovered Is Nothing Then
                    eleSMPRecovered.appendChild(txtSMPRecovered)
                    eleRecoverableAmountsYTD.appendChild(eleSMPRecovered)
                End If
                If Not txtOSPPRecovered Is Nothing Then
                    eleOSPPRecovered.appendChild(txtOSPPRecovered)
                    eleRecoverableAmountsYTD.appendChild(eleOSPPRecovered)
                End If
                If Not txtSAPRecovered Is Nothing Then
                    eleSAPRecovered.appendChild(txtSAPRecovered)
                    eleRecoverableAmountsYTD.appendChild(eleSAPRecovered)
                End If
                If Not txtShPPRecovered Is Nothing Then
                    eleASPPRecovered.appendChild(txtShPPRecovered)
                    eleRecoverableAmountsYTD.appendChild(eleASPPRecovered)
                End If
                If Not txtNICCompensationSMP Is Nothing Then
                    eleNICCompensationOnSMP.appendChild(txtNICCompensationSMP)
                    eleRecoverableAmountsYTD.appendChild(eleNICCompensationOnSMP)
                End If
                If Not txtNICCompensationOSPP Is Nothing Then
                    eleNICCompensationOnOSPP.appendChild(txtNICCompensationOSPP)
                    eleRecoverableAmountsYTD.appendChild(eleNICCompensationOnOSPP)
                End If
                If Not txtNICCompensationSAP Is Nothing Then
                    eleNICCompensationOnSAP.appendChild(txtNICCompensationSAP)
                    eleRecoverableAmountsYTD.appendChild(eleNICCompensationOnSAP)
                End If
                If Not txtNICCompensationShPP Is Nothing Then
                    eleNICCompensationOnASPP.appendChild(txtNICCompensationShPP)
                    eleRecoverableAmountsYTD.appendChild(eleNICCompensationOnASPP)
                End If
                If Not txtCISDeductionsSuffered Is Nothing Then
                    eleCISDeductionsSuffered.appendChild(txtCISDeductionsSuffered)
                    eleRecoverableAmountsYTD.appendChild(eleCISDeductionsSuffered)
                End If

            End If

            'Apprenticeship Levy 
            CreatePaymentForPeriod = CreateEPSApprenticeshipLevy(rxdocGovTalk, rxeleEPS, vlngPKCompany, vintMonthNumber, rblnApprenticeLevySet)

        Catch excError As Exception
            'Raise error to calling routine
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)

        Finally

            If blnValuesPopulated Then
                'Update the RTI Log with the totals for the tax month
                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    Dim objRTILogs As New clsRTILogs
                    If gobjVELRERIX.TorteTecSelectEntity("RTILog", vlngPKRTILog, objRTILogs) Then
                        ' The collection is indexed from 1; the first record loaded for the PK is
                        ' updated.
                        With objRTILogs(1)
                            .EPSCISDedn = FormatString(gobjGlobalData.RTILogTotals.EPSCISDedn, "################0.00")
                            .EPSNICHol = FormatString(gobjGlobalData.RTILogTotals.EPSNICHol, "################0.00")
                            .EPSTotalCompensation = FormatString(gobjGlobalData.RTILogTotals.EPSTotalCompensation, "################0.00")
                            .EPSTotalRecovery = FormatString(gobjGlobalData.RTILogTotals.EPSTotalRecovery, "################0.00")
                            ' The inactivity dates are copied as they are; only the money totals
                            ' are reformatted.
                            .InactivityFromDate = gobjGlobalData.RTILogTotals.InactivityFromDate
                            .InactivityToDate = gobjGlobalData.RTILogTotals.InactivityToDate
                        End With
                        CreatePaymentForPeriod = gobjVELRERIX.TorteTecUpdateEntity("RTILog", objRTILogs(1))
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Always reads from the start, whatever the stream's current position. An empty stream gives
    ''' an empty string.
    ''' </summary>
    Public Function GetStringFromMemoryStream(ByVal memStream As MemoryStream) As String
        'Constructs a String based on the contents of a MemoryStream.
        ' Input paramaters:
        '   memStream - A MemoryStream instance that contains the data to be converted to a String.
        ' Return value:
        '   A String object that contains the values from the Memory Stream provided.

        Dim emailString As String = System.String.Empty

        'Ensure starting reading at the front of the memory stream.
        memStream.Position = 0

        ' Use the Stream Reader class to read the contents of the Memory Stream
        Using memStreamReader As New StreamReader(memStream)
            ' Disposing the reader also closes memStream, so the caller cannot read or reposition
            ' it afterwards.
            emailString = memStreamReader.ReadToEnd()
        End Using

        Return emailString

    End Function

    ''' <summary>
    ''' Returns False if any check fails. Every check runs even after an earlier failure, so
    ''' rintValidationCount covers all of them. On an exception the result is blnValid as it stood
    ''' at that point.
    ''' </summary>
    Public Function Validate_RTI_Company_Related_Info(ByVal vlngPKCompany As Long, ByRef rintValidationCount As Integer) As Boolean
        'Perform Validation
        '==================
        'Simple tests (not requiring access to the Employee table) are performed in the class modules when properties loaded
        'More complex tests are performed when the xml is created
        'This section will check for attributes that are in the class modules but will not have had their validation status set so far

        'Do not perform validation of employee related data in this routine

        Dim blnValid As Boolean = True
        Dim blnReturn As Boolean
        Dim strEmploymentAllowance As String = ""

        Try

            'Employment Reference Checks
            'NB. Employment reference validation includes the tax reference checks (at individual company level)
            blnReturn = Validate_RTI_EmpRefs(vlngPKCompany, rintValidationCount)
            ' blnValid is only ever cleared, never set back, so one failure decides the result.
            If Not blnReturn Then blnValid = False

            'Related Tax Year (2011-12, 2012-13, etc)
            'Defaulted from the current Tax/Company Year
            strEmploymentAllowance = gobjGlobalData.TaxYear.Substring(2, 2) & "-" & gobjGlobalData.TaxYear.Substring(7, 2)
            ' strEmploymentAllowance is built from TaxYear, which needs at least nine characters.
            ' For example, "2012/2013" gives "12-13" from positions 2-3 and 7-8. A shorter value
            ' throws and ends validation in the Catch.
            blnReturn = Validate_RTI_Field_RelatedTaxYear(strEmploymentAllowance, "", rintValidationCount, True)
            If Not blnReturn Then blnValid = False

            'Final Submission - only validated when flagged as the final submission
            If FinalSubmission() Then
                blnReturn = Validate_RTI_FinalSubmission(vlngPKCompany, rintValidationCount)
                If Not blnReturn Then blnValid = False
            End If

        Catch excError As Exception
            'Raise error to calling routine
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            Validate_RTI_Company_Related_Info = blnValid
        End Try
    End Function

    Public Function BACSHashCode(ByVal vstrBACSRef As String, ByVal vstrEmployerSortCode As String, ByVal vstrEmployeeSortCode As String, _
                                ByVal vdblAmount As Double) As String
        'See process HMRC use to create the hash code in section 3.3.6 Hash (BACSHash) 
        '  within the IRheader v7 document supplied by HMRC

        Dim strHashCode As String = ""

        Try

        Catch excError As Exception
            'Raise error to calling routine
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)

        Finally
            BACSHashCode = strHashCode
        End Try
    End Function

    Public Function ScheduleRTISubmission() As Boolean

        Dim blnReturn As Boolean

        Try
            Dim objfrmSubmission As New frmSubmission
            ' ShowDialog blocks until the form is closed.
            objfrmSubmission.ShowDialog()
            objfrmSubmission = Nothing

        Catch excError As Exception
            'Raise error to calling routine
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)

        Finally
            ScheduleRTISubmission = blnReturn
        End Try

    End Function

    ''' <summary>
    ''' Parses text such as "Div12 Dep5 Loc7" into 12, 5 and 7. Each tag must be followed directly
    ''' by its number and then a space or the end of the text. A missing tag leaves its output at 0.
    ''' Tags are plain substring matches, so the first occurrence anywhere in the text counts.
    ''' </summary>
    Public Function GetDivDepLocPKForCompany(ByRef rlngFKDivision As Long, ByRef rlngFKDepartment As Long, ByRef rlngFKLocation As Long, ByVal vstrDivDepLoc As String) As Boolean

        Dim blnReturn As Boolean = False
        Dim intInstr As Integer
        Dim strPK As String = ""

        Try
            ' Outputs are zeroed first. On a parse failure, the ones parsed before it keep their
            ' values, the rest stay 0, and the function returns False.
            rlngFKDivision = 0
            rlngFKDepartment = 0
            rlngFKLocation = 0
            'Need to add a String onto the end of the passed String for this routine to be able to retrieve the PK for the integer at the end of the passed String
            vstrDivDepLoc = vstrDivDepLoc & " "
            intInstr = vstrDivDepLoc.IndexOf("Div")

            If intInstr >= 0 Then
                strPK = vstrDivDepLoc.Substring(intInstr + 3)
                intInstr = strPK.IndexOf(" ")
                strPK = strPK.Substring(0, intInstr)
                ' CInt limits each number to the Integer range even though the outputs are Long. A
                ' space after the tag, as in "Div 12", leaves an empty string and throws.
                rlngFKDivision = CInt(strPK)
            End If

            intInstr = vstrDivDepLoc.IndexOf("Dep")

            If intInstr >= 0 Then
                strPK = vstrDivDepLoc.Substring(intInstr + 3)
                intInstr = strPK.IndexOf(" ")
                strPK = strPK.Substring(0, intInstr)
                rlngFKDepartment = CInt(strPK)
            End If

            intInstr = vstrDivDepLoc.IndexOf("Loc")

            If intInstr >= 0 Then
                strPK = vstrDivDepLoc.Substring(intInstr + 3)
                intInstr = strPK.IndexOf(" ")
                strPK = strPK.Substring(0, intInstr)
                rlngFKLocation = CInt(strPK)
            End If

            blnReturn = True

        Catch excError As Exception
            'Raise error to calling routine
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)

        Finally
            GetDivDepLocPKForCompany = blnReturn
        End Try
    End Function

    ''' <summary>
    ''' Returns an empty string when no log is found or on any error. The PK is narrowed with CInt,
    ''' so a value beyond the Integer range throws and also gives an empty string.
    ''' </summary>
    Public Function GetRTIStatus(ByVal vlngFKRTILog As Long) As String

        Dim strStatus As String = ""
        Dim objRTILog As VELRERIX.clsRTILogs

        Try
            objRTILog = New VELRERIX.clsRTILogs

            If gobjVELRERIX.TorteTecSelectEntity("RTILog", CInt(vlngFKRTILog), objRTILog) Then
                ' The collection is indexed from 1; the first record's status is returned.
                strStatus = objRTILog(1).Status
            End If

        Catch excError As Exception
            'Raise error to calling routine
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)

        Finally
            'Set return value for the Function
            GetRTIStatus = strStatus

        End Try
    End Function

End Module
