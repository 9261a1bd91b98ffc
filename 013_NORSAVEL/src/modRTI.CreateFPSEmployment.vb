' Builds the Employment element of a full payment submission for one employee and one pay inside
' an MSXML DOM, and records what the submission changes in the database. Values flow from the
' employee, the pay, lookup records and helper routines into locally created elements. Every
' element is created first and attached later in one fixed section, so output order follows the
' append calls rather than creation order. Shared state lives in gobjGlobalData (tax year, company
' scheme type, nil-return settings and RTILogTotals); this function adds to those totals and
' writes them onto the RTILog record vlngPKRTILog in its Finally block. The caller passes
' rblnStarterDetailsAlreadySet by reference, so calls that share the flag write the Starter block
' at most once, and the same flag is handed on to CreateFPSEmploymentNILettersAndValues.
Option Strict Off
Option Explicit On

Imports MSXML2
Imports NORSAVEL.modEnums
Imports VELRERIX.modEnums
Imports PensionsBL.modEnums

Partial Module modRTI

    ''' <summary>
    ''' Builds one Employment element under rxeleEmployee for one pay. As side effects, P46 and
    ''' expat declarations may be inserted or stamped with vlngPKRTILog, the pay is linked to that
    ''' log, and the shared RTI totals are added to and saved on the log record. Returns False if
    ''' the build or any database call made fails.
    ''' </summary>
    Public Function CreateFPSEmployment(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleEmployee As IXMLDOMElement, ByVal vobjEmployee As VELRERIX.clsEmployee, _
                                        ByVal vlngPKLUPayFrequency As Long, ByVal vlngPeriodStart As Long, ByVal vlngPeriodEnd As Long, _
                                        ByVal vblnFirstFPS As Boolean, ByVal vobjPay As VELRERIX.clsPay, ByVal vcolPayNIs As VELRERIX.clsPayNIs, _
                                        ByVal vlngPKRTILog As Long, ByRef rblnStarterDetailsAlreadySet As Boolean) As Boolean

        '**********************************************************************************
        'Description: Create the XML nodes for a FPS employment tag
        'Returns: Boolean success
        '**********************************************************************************

        Dim objEmployee As VELRERIX.clsEmployee
        Dim objPayNI As VELRERIX.clsPayNI
        Dim objLUPayrollStatus As VELRERIX.clsLUPayrollStatuss
        Dim objP46Declarations As VELRERIX.clsP46Declarations
        Dim objP46Declaration As VELRERIX.clsP46Declaration
        Dim objP46ExPatDeclarations As VELRERIX.clsP46ExPatDeclarations
        Dim objP46ExPatDeclaration As VELRERIX.clsP46ExPatDeclaration
        Dim objRTILogs As VELRERIX.clsRTILogs
        Dim objRTILog As VELRERIX.clsRTILog
        Dim objLUNICodes As VELRERIX.clsLUNICodes
        ' Key of the NI code record that IdentifyLUNICodeRecord finds for the letter "X"; it is
        ' compared with the employee's FKLUNICode just before the NI letters call near the end.
        Dim lngNICodeMaritime As Long
        ' Holds a log key parsed from a declaration's correlation ID, for the P46 check and then
        ' the expat check. It is separate from vlngPKRTILog, the log this submission is written
        ' to.
        Dim lngPKRTILog As Integer
        Dim strLateSubmissionReason As String
        Dim strTaxRegime As String
        Dim strTaxCode As String
        Dim dtPeriodStart As Date
        Dim strPayFrequency As String
        Dim lngTaxWeekMonth As Integer
        Dim lngNoPeriods As Integer
        Dim lngPeriodNo As Integer
        Dim strHoursWorked As String
        Dim blnStarter As Boolean
        Dim blnStarterDeclaration As Boolean
        Dim blnExPatFound As Boolean
        Dim blnP46StarterFound As Boolean
        Dim blnTypeOfCalculation As Boolean
        Dim strEmployeeStatus As String
        Dim strAmount As String
        Dim strType As String
        Dim strCurrentTaxYear1 As String
        Dim strCurrentTaxYear2 As String
        Dim strTypeOfCalculation As String
        Dim CommutationWording As String
        ' Both collections go to GetRTIPayAdditionDeductionDetails and are read in step by index:
        ' item n of PassingEmployeesNoArray is formatted as the amount and item n of
        ' PassingAmountsArray becomes the type attribute of the nth TrivialCommutationPayment.
        Dim PassingEmployeesNoArray As Collection
        Dim PassingAmountsArray As Collection
        Dim clngBACSHashCode As String

        Dim dblTaxPaid As Double
        Dim dblEENICsNotRecoveredFromPay As Double
        Dim dblEENICsForOccPenCalc As Double
        Dim dblEENICsForOccPenCalcTotal As Double
        Dim dblEenicCalcsType34NotPaid As Double
        Dim dblEENIType34NotPaid As Double
        Dim dblNIEeRebate As Double
        Dim dblAmount As Double
        Dim dblPayAfterStatDedns As Double

        Dim eleEmployment As IXMLDOMElement
        Dim eleOccPenInd As IXMLDOMElement
        Dim eleOccPenIndText As IXMLDOMText
        Dim eleStartDetails As IXMLDOMElement
        Dim eleStartDate As IXMLDOMElement
        Dim eleStartDateText As IXMLDOMText
        Dim eleDeclaration As IXMLDOMElement
        Dim eleStartDecText As IXMLDOMText
        Dim eleStudentLoan As IXMLDOMElement
        Dim eleStudentLoanText As IXMLDOMText
        Dim eleSeconded As IXMLDOMElement
        Dim eleStay183DaysOrMore As IXMLDOMElement
        Dim eleStay183DaysOrMoreText As IXMLDOMText
        Dim eleStayLessThan183Days As IXMLDOMElement
        Dim eleStayLessThan183DaysText As IXMLDOMText
        Dim eleInOutUK As IXMLDOMElement
        Dim eleInOutUKText As IXMLDOMText
        Dim eleEEACitizen As IXMLDOMElement
        Dim eleEEACitizenText As IXMLDOMText
        Dim eleEPM6 As IXMLDOMElement
        Dim eleEPM6Text As IXMLDOMText
        Dim eleOccupationalPension As IXMLDOMElement
        Dim eleBereaved As IXMLDOMElement
        Dim eleBereavedText As IXMLDOMText
        Dim eleAmount As IXMLDOMElement
        Dim eleAmountText As IXMLDOMText
        Dim elePayId As IXMLDOMElement
        Dim eleIRStaffNoText As IXMLDOMText
        Dim elePayIdChanged As IXMLDOMElement
        Dim eleIRStaffNoChange As IXMLDOMElement
        Dim eleIRStaffNoChangeText As IXMLDOMText
        Dim eleOldPayrollId As IXMLDOMElement
        Dim eleOldPayrollIdText As IXMLDOMText
        Dim eleIrregularEmployment As IXMLDOMElement
        Dim eleIrregularEmploymentText As IXMLDOMText
        Dim eleLeavingDate As IXMLDOMElement
        Dim eleLeavingDateText As IXMLDOMText
        Dim eleFiguresToDate As IXMLDOMElement
        Dim eleTaxablePay As IXMLDOMElement
        Dim eleTaxablePayText As IXMLDOMText
        Dim eleTaxDeducted As IXMLDOMElement
        Dim eleTaxDeducted2Text As IXMLDOMText
        Dim eleStudentLoansTD As IXMLDOMElement
        Dim eleStudentLoansTDText As IXMLDOMText
        Dim eleBenefitsTaxedViaPayrollYTD As IXMLDOMElement
        Dim eleBenefitsTaxedViaPayrollYTDText As IXMLDOMText
        Dim eleEmpeePenContribnsPaid As IXMLDOMElement
        Dim eleEmpeePenContribnsPaidText As IXMLDOMText
        Dim eleEmpeePenContribnsNotPaid As IXMLDOMElement
        Dim eleEmpeePenContribnsNotPaidText As IXMLDOMText
        Dim eleEventElement As IXMLDOMElement
        Dim eleBacsHashCode As IXMLDOMElement
        Dim eleBacsHashCodeText As IXMLDOMText
        Dim elePayFreq As IXMLDOMElement
        Dim elePayFreqText As IXMLDOMText
        Dim eleLatePaymentReason As IXMLDOMElement
        Dim eleLatePaymentReasonText As IXMLDOMText
        Dim elePaymentDate As IXMLDOMElement
        Dim elePaymentDateText As IXMLDOMText
        Dim eleWeekNo As IXMLDOMElement
        Dim eleWeekNoText As IXMLDOMText
        Dim eleMonthNo As IXMLDOMElement
        Dim eleMonthNoText As IXMLDOMText
        Dim elePeriodsCovered As IXMLDOMElement
        Dim elePeriodsCoveredText As IXMLDOMText
        Dim elePaymentAfterLeaving As IXMLDOMElement
        Dim elePaymentAfterLeavingText As IXMLDOMText
        Dim eleHoursWorked As IXMLDOMElement
        Dim eleHoursWorkedText As IXMLDOMText
        Dim eleTaxCode As IXMLDOMElement
        Dim eleTaxCodeText As IXMLDOMText
        Dim eleTaxablePay2 As IXMLDOMElement
        Dim eleTaxablePayText2 As IXMLDOMText
        Dim eleNonTaxOrNICPayment As IXMLDOMElement
        Dim eleNonTaxOrNICPaymentText As IXMLDOMText
        Dim eleDeductionsFromNetPay As IXMLDOMElement
        Dim eleotherDeductionsFromNetPayText As IXMLDOMText
        Dim elePayAfterStatutoryDeductions As IXMLDOMElement
        Dim elePayAfterStatutoryDeductionsText As IXMLDOMText
        Dim eleBenefitsTaxedViaPayroll As IXMLDOMElement
        Dim eleBenefitsTaxedViaPayrollText As IXMLDOMText
        Dim eleBenefitInKind As IXMLDOMElement
        Dim eleEmployeePensionContAmount As IXMLDOMElement
        Dim eleEmployeePensionContAmountText As IXMLDOMText
        Dim eleEEClass1NICsNotRecoveredFromPay As IXMLDOMElement
        Dim eleEEClass1NICsNotRecoveredFromPayText As IXMLDOMText
        Dim eleEEClass1NICsForType34NotPaid As IXMLDOMElement
        Dim eleEEClass1NICsForType34NotPaidText As IXMLDOMText
        Dim eleStudentLoanRecovered As IXMLDOMElement
        Dim eleStudentLoanRecoveredText As IXMLDOMText
        Dim eleTaxDeductedOrRefunded As IXMLDOMElement
        Dim eleTaxPaid As IXMLDOMText
        Dim eleOnStrike As IXMLDOMElement
        Dim eleOnStrikeText As IXMLDOMText
        Dim eleSSPYTD As IXMLDOMElement
        Dim eleSSPYTDText As IXMLDOMText
        Dim ePrePaySSPYTD As IXMLDOMElement
        Dim ePrePaySSPYTDText As IXMLDOMText
        Dim eleSMP As IXMLDOMElement
        Dim eleSMPText As IXMLDOMText
        Dim eleShPPYTD As IXMLDOMElement
        Dim eleSharedParentalPaymentText As IXMLDOMText
        Dim eleTrivialCommutationPayment As IXMLDOMElement
        Dim eleTrivialCommutationPaymentText As IXMLDOMText
        Dim eleTrivialCommutationPayment2 As IXMLDOMElement
        Dim eleTrivialCommutationPaymentText2 As IXMLDOMText
        Dim eleTrivialCommutationPayment3 As IXMLDOMElement
        Dim eleTrivialCommutationPaymentText3 As IXMLDOMText
        Dim eleDirectorsNIC As IXMLDOMElement
        Dim eleDirectorsNICText As IXMLDOMText
        Dim eleTaxWkOfApptOfDirector As IXMLDOMElement
        Dim eleTaxWkOfApptOfDirectorText As IXMLDOMText

        ' Flags, amounts and strings are reset here, and every element variable starts as Nothing.
        ' The append section relies on this, because it skips any element whose text node is still
        ' Nothing.
        blnStarter = False
        strCurrentTaxYear1 = ""
        strCurrentTaxYear2 = ""
        blnTypeOfCalculation = False
        dblTaxPaid = 0.0
        dblEENICsNotRecoveredFromPay = 0.0
        dblEENICsForOccPenCalc = 0.0
        dblEENICsForOccPenCalcTotal = 0.0
        dblEenicCalcsType34NotPaid = 0.0
        dblEENIType34NotPaid = 0.0
        strHoursWorked = ""
        strPayFrequency = ""
        blnP46StarterFound = False
        strTypeOfCalculation = ""
        strLateSubmissionReason = ""
        CommutationWording = ""
        strAmount = ""
        strType = ""
        strTaxCode = ""
        strTaxRegime = ""
        strEmployeeStatus = ""

        ' The NI code list is loaded and the "X" record looked up before the Try, so the Catch
        ' below does not handle a failure in these calls and the Finally does not run for it.
        objLUNICodes = New VELRERIX.clsLUNICodes
        Call SelectLUNICodeRecords(objLUNICodes)
        Call IdentifyLUNICodeRecord("X", objLUNICodes, lngNICodeMaritime)

        Try

            ' Starts True. A failed declaration, pay or log update, or an exception caught below,
            ' sets it to False, and later calls do not set it back.
            CreateFPSEmployment = True

            PassingEmployeesNoArray = New Collection
            PassingAmountsArray = New Collection

            objEmployee = vobjEmployee
            objPayNI = New VELRERIX.clsPayNI

            objLUPayrollStatus = New VELRERIX.clsLUPayrollStatuss
            ' strEmployeeStatus stays empty if the payroll status lookup finds nothing. Later it
            ' decides LeavingDate ("Left" or "Deceased") and OnStrike ("trade dispute").
            If gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", vobjEmployee.FKLUPayrollStatus, objLUPayrollStatus) Then
                strEmployeeStatus = objLUPayrollStatus.Item(1).PayrollStatus
            End If

            ' The Employment element is created here but is attached to rxeleEmployee only once
            ' the append section starts.
            eleEmployment = rxdocGovTalk.createElement("Employment")

            ' Under SchemeType 2 the OccPenInd flag is always prepared with "yes". The same scheme
            ' type later adds an OccPension block to Starter and leaves StartDec out.
            If gobjGlobalData.CurrentCompany.SchemeType = 2 Then

                eleOccPenInd = rxdocGovTalk.createElement("OccPenInd")
                eleOccPenIndText = rxdocGovTalk.createTextNode("yes")

            End If

            ' The tax year string is cut by position. Characters 1 to 4 give the first year and
            ' characters 6 to 9 the second, so a four-digit year, a separator and a second
            ' four-digit year are expected. A shorter string makes Substring throw, and the Catch
            ' then returns False.
            strCurrentTaxYear1 = gobjGlobalData.TaxYear.Substring(0, 4)
            strCurrentTaxYear2 = gobjGlobalData.TaxYear.Substring(5, 4)

            ' An employee is a starter when JoinDate falls between the dates CDate builds from
            ' "06/04/" with the first year and "05/04/" with the second. Both ends of the range
            ' count.
            If objEmployee.JoinDate >= CDate("06/04/" & strCurrentTaxYear1) And objEmployee.JoinDate <= CDate("05/04/" & strCurrentTaxYear2) Then
                blnStarter = True
            End If
            ' blnStarterDeclaration decides whether a StartDec is appended later, and
            ' blnExPatFound whether the Seconded block is. Both start False on every call.
            blnStarterDeclaration = False
            blnExPatFound = False

            If blnStarter Then

                ' The sentinel date literal marks an unset JoinDate, so no Starter elements are
                ' built for it.
                If objEmployee.JoinDate <> #12/30/1899# Then
                    eleStartDetails = rxdocGovTalk.createElement("Starter")
                    eleStartDate = rxdocGovTalk.createElement("StartDate")
                    eleStartDateText = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(objEmployee.JoinDate))

                    objP46Declarations = New VELRERIX.clsP46Declarations
                    ' When the employee has P46 declarations, only the first item is used. If its
                    ' correlation ID is numeric and names an RTILog whose Status is "S",
                    ' blnStarter is cleared, so the starter details are not sent again.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", vobjEmployee.PKEmployee, objP46Declarations, "") Then
                        objP46Declaration = objP46Declarations.Item(1)
                        If objP46Declaration.P46CorrelationID.Trim <> "" Then
                            If IsNumeric(objP46Declaration.P46CorrelationID.Trim) Then
                                objRTILogs = New VELRERIX.clsRTILogs
                                lngPKRTILog = CInt(objP46Declaration.P46CorrelationID.Trim)
                                If gobjVELRERIX.TorteTecSelectEntity("RTILog", lngPKRTILog, objRTILogs) Then
                                    If objRTILogs.Item(1).Status = "S" Then
                                        blnStarter = False
                                    End If
                                End If
                            End If
                        End If
                        ' The declaration flags are tested in order from 1 to 4, and the first
                        ' True one picks the letter. Flags 3 and 4 both give "C". With no flag
                        ' set, eleStartDecText stays Nothing and no StartDec is appended.
                        If blnStarter Then
                            blnStarterDeclaration = True
                            eleDeclaration = rxdocGovTalk.createElement("StartDec")
                            If objP46Declaration.Declaration1 Then
                                eleStartDecText = rxdocGovTalk.createTextNode("A")
                            ElseIf objP46Declaration.Declaration2 Then
                                eleStartDecText = rxdocGovTalk.createTextNode("B")
                            ElseIf objP46Declaration.Declaration3 Then
                                eleStartDecText = rxdocGovTalk.createTextNode("C")
                            ElseIf objP46Declaration.Declaration4 Then
                                eleStartDecText = rxdocGovTalk.createTextNode("C")
                            End If

                            ' On the P46 path the StudentLoan element follows the employee's
                            ' StudentLoan flag.
                            If vobjEmployee.StudentLoan Then
                                eleStudentLoan = rxdocGovTalk.createElement("StudentLoan")
                                eleStudentLoanText = rxdocGovTalk.createTextNode("yes")
                            End If
                            blnP46StarterFound = True

                            ' The declaration is stamped with the current log key, so the next
                            ' submission checks this log's status. The update result becomes the
                            ' return value so far.
                            objP46Declaration.P46CorrelationID = vlngPKRTILog.ToString
                            CreateFPSEmployment = gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", objP46Declaration)

                        End If
                    Else
                        ' When there is neither a P46 nor an expat declaration, a P46 record is
                        ' inserted with Declaration1 set and stamped with the current log, and
                        ' StartDec "A" is prepared. When an expat declaration exists, the expat
                        ' branch below supplies the starter details instead.
                        objP46ExPatDeclarations = New VELRERIX.clsP46ExPatDeclarations
                        If Not gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", vobjEmployee.PKEmployee, objP46ExPatDeclarations, "") Then
                            objP46Declaration = New VELRERIX.clsP46Declaration
                            With objP46Declaration
                                .FKEmployee = vobjEmployee.PKEmployee
                                .P46CorrelationID = vlngPKRTILog.ToString
                                .Declaration1 = True
                            End With
                            ' The insert result becomes the return value so far. If the insert
                            ' fails, the function returns False, but the XML is still built.
                            CreateFPSEmployment = gobjVELRERIX.TorteTecInsertEntity("P46Declaration", objP46Declaration, -1)

                            eleDeclaration = rxdocGovTalk.createElement("StartDec")
                            eleStartDecText = rxdocGovTalk.createTextNode("A")
                        End If
                    End If

                    ' The expat declaration is checked even when a P46 declaration was found. The
                    ' same numeric-ID and Status "S" test can clear blnStarter. Its details are
                    ' used only if the employee is still a starter and no P46 declaration supplied
                    ' a StartDec.
                    objP46ExPatDeclarations = New VELRERIX.clsP46ExPatDeclarations
                    If gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", vobjEmployee.PKEmployee, objP46ExPatDeclarations, "") Then
                        objP46ExPatDeclaration = objP46ExPatDeclarations.Item(1)
                        If objP46ExPatDeclaration.P46ExPatCorrelationID.Trim <> "" Then
                            If IsNumeric(objP46ExPatDeclaration.P46ExPatCorrelationID.Trim) Then
                                objRTILogs = New VELRERIX.clsRTILogs
                                lngPKRTILog = CInt(objP46ExPatDeclaration.P46ExPatCorrelationID.Trim)
                                If gobjVELRERIX.TorteTecSelectEntity("RTILog", lngPKRTILog, objRTILogs) Then
                                    If objRTILogs.Item(1).Status = "S" Then
                                        blnStarter = False
                                    End If
                                End If
                            End If
                        End If
                        If blnStarter = True And blnStarterDeclaration = False Then

                            eleDeclaration = rxdocGovTalk.createElement("StartDec")
                            ' For expat starters the StartDec text is the Statement value itself,
                            ' and StudentLoan comes from the declaration's SLoan flag rather than
                            ' from the employee record.
                            eleStartDecText = rxdocGovTalk.createTextNode(objP46ExPatDeclaration.Statement)

                            If objP46ExPatDeclaration.SLoan Then
                                eleStudentLoan = rxdocGovTalk.createElement("StudentLoan")
                                eleStudentLoanText = rxdocGovTalk.createTextNode("yes")
                            End If
                            blnExPatFound = True
                            eleSeconded = rxdocGovTalk.createElement("Seconded")
                            ' Statement chooses one child of Seconded: "A" gives
                            ' Stay183DaysOrMore, "B" gives StayLessThan183Days, and "C" or "2"
                            ' gives InOutUK. Any other value gives none of the three.
                            If objP46ExPatDeclaration.Statement = "A" Then
                                eleStay183DaysOrMore = rxdocGovTalk.createElement("Stay183DaysOrMore")
                                eleStay183DaysOrMoreText = rxdocGovTalk.createTextNode("yes")
                            ElseIf objP46ExPatDeclaration.Statement = "B" Then
                                eleStayLessThan183Days = rxdocGovTalk.createElement("StayLessThan183Days")
                                eleStayLessThan183DaysText = rxdocGovTalk.createTextNode("yes")
                            ElseIf objP46ExPatDeclaration.Statement = "C" Or objP46ExPatDeclaration.Statement = "2" Then
                                eleInOutUK = rxdocGovTalk.createElement("InOutUK")
                                eleInOutUKText = rxdocGovTalk.createTextNode("yes")
                            End If

                            ' EEACitizen and EPM6 are each prepared only when their flag on the
                            ' expat declaration is set.
                            If objP46ExPatDeclaration.EUCommonWealthCitizen Then
                                eleEEACitizen = rxdocGovTalk.createElement("EEACitizen")
                                eleEEACitizenText = rxdocGovTalk.createTextNode("yes")
                            End If

                            If objP46ExPatDeclaration.EPM6Scheme Then
                                eleEPM6 = rxdocGovTalk.createElement("EPM6")
                                eleEPM6Text = rxdocGovTalk.createTextNode("yes")
                            End If
                            ' As on the P46 path, the expat record is stamped with vlngPKRTILog
                            ' and saved, and the update result becomes the return value so far.
                            objP46ExPatDeclaration.P46ExPatCorrelationID = vlngPKRTILog.ToString
                            CreateFPSEmployment = gobjVELRERIX.TorteTecUpdateEntity("P46ExPatDeclaration", objP46ExPatDeclaration)
                        End If
                    Else
                        ' With no expat record, blnStarterDeclaration is set. That lets a StartDec
                        ' prepared on the P46 path, including the inserted default "A", be
                        ' appended later.
                        blnStarterDeclaration = True
                    End If

                    If gobjGlobalData.CurrentCompany.SchemeType = 2 Then

                        eleOccupationalPension = rxdocGovTalk.createElement("OccPension")

                        ' Bereaved is prepared only for an employee with SpouseBereaved set.
                        If objEmployee.SpouseBereaved Then
                            eleBereaved = rxdocGovTalk.createElement("Bereaved")
                            eleBereavedText = rxdocGovTalk.createTextNode("yes")
                        End If

                        eleAmount = rxdocGovTalk.createElement("Amount")
                        ' The Amount text is always created under this scheme type, so it is sent
                        ' with the Starter block even when GetOccupationalPensionAmount gives
                        ' zero.
                        dblAmount = GetOccupationalPensionAmount(vobjEmployee)
                        eleAmountText = rxdocGovTalk.createTextNode(FormatString(dblAmount, "################0.00"))

                    End If

                End If
            End If

            ' PayId is sent only for a non-empty IRPRNumber. Len returns 0 for Nothing, so a
            ' Nothing value is treated like an empty one.
            If Len(objEmployee.IRPRNumber) > 0 Then
                elePayId = rxdocGovTalk.createElement("PayId")
                eleIRStaffNoText = rxdocGovTalk.createTextNode(objEmployee.IRPRNumber)

            End If

            ' The change indicator is sent for any non-empty old payroll ID. The marker
            ' "NewToTALMEVIK" here and "BLANK" at the append step both keep OldPayrollId out.
            If Len(objEmployee.OldIRPRNo) > 0 Then
                elePayIdChanged = rxdocGovTalk.createElement("PayIdChgd")
                eleIRStaffNoChange = rxdocGovTalk.createElement("PayrollIdChangedIndicator")
                eleIRStaffNoChangeText = rxdocGovTalk.createTextNode("yes")
                If objEmployee.OldIRPRNo <> "NewToTALMEVIK" Then
                    eleOldPayrollId = rxdocGovTalk.createElement("OldPayrollId")
                    eleOldPayrollIdText = rxdocGovTalk.createTextNode(objEmployee.OldIRPRNo)
                End If
            End If

            ' IrrEmp is prepared only for an employee with no leave date whose IrregularPayment
            ' flag is set.
            If objEmployee.LeaveDate = #12/30/1899# Then
                If objEmployee.IrregularPayment Then
                    eleIrregularEmployment = rxdocGovTalk.createElement("IrrEmp")
                    eleIrregularEmploymentText = rxdocGovTalk.createTextNode("yes")
                End If
            End If

            ' On a nil return, the LeavingDate is the nil-return submission date. Otherwise it
            ' needs both a set LeaveDate and a trimmed status of exactly "Left" or "Deceased".
            ' Whether it is actually appended is decided again in the append section.
            If gobjGlobalData.FPSNilReturn Then
                eleLeavingDate = rxdocGovTalk.createElement("LeavingDate")
                eleLeavingDateText = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(gobjGlobalData.FPSNilReturnSubmissionDate))
            ElseIf objEmployee.LeaveDate <> #12/30/1899# And (strEmployeeStatus.Trim = "Left" Or strEmployeeStatus.Trim = "Deceased") Then
                eleLeavingDate = rxdocGovTalk.createElement("LeavingDate")
                eleLeavingDateText = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(objEmployee.LeaveDate))
            End If

            ' These two calls receive the pay key, the employee, and the zeroed totals and empty
            ' collections before anything reads them. What those variables hold afterwards decides
            ' NonTaxOrNICPmt, ItemsSubjectToClass1NIC, the pension contribution elements and the
            ' TrivialCommutationPayment entries.
            Call GetRTIPayAdditionDeductionDetails(vobjPay.PKPay, dblTaxPaid, dblEENICsNotRecoveredFromPay, PassingEmployeesNoArray, PassingAmountsArray)

            Call GetRTIPayPensionFundDetails(vobjEmployee, vobjPay.PKPay, dblEENICsForOccPenCalc, dblEENICsForOccPenCalcTotal, _
                                             dblEenicCalcsType34NotPaid, dblEENIType34NotPaid)

            ' Amounts under FiguresToDate are the brought-forward figure plus this pay. For
            ' example, BFTaxGrs 10000.00 and TaxGrs 2000.00 give TaxablePay 12000.00, formatted
            ' with the same pattern used for every amount here.
            eleFiguresToDate = rxdocGovTalk.createElement("FiguresToDate")
            eleTaxablePay = rxdocGovTalk.createElement("TaxablePay")
            eleTaxablePayText = rxdocGovTalk.createTextNode(FormatString(vobjPay.BFTaxGrs + vobjPay.TaxGrs, "################0.00"))

            ' With ForiegnTaxDeduction set, both TotalTax and the running FPSYTDTax use the
            ' UK-less-foreign fields instead of Tax, so the XML and the log total take the same
            ' pair of figures.
            If vobjPay.ForiegnTaxDeduction Then
                eleTaxDeducted = rxdocGovTalk.createElement("TotalTax")
                eleTaxDeducted2Text = rxdocGovTalk.createTextNode(FormatString(vobjPay.BFUKlessForiegnTaxDeduction + vobjPay.UKlessForiegnTaxDeduction, "################0.00"))
            Else
                eleTaxDeducted = rxdocGovTalk.createElement("TotalTax")
                eleTaxDeducted2Text = rxdocGovTalk.createTextNode(FormatString(vobjPay.BFTax + vobjPay.Tax, "################0.00"))
            End If
            If vobjPay.ForiegnTaxDeduction Then
                ' RTILogTotals is shared across calls and may be Nothing, so each addition is
                ' guarded. Each total is replaced by the formatted sum of its old value and this
                ' pay's figure.
                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.FPSYTDTax = FormatString(gobjGlobalData.RTILogTotals.FPSYTDTax + vobjPay.BFUKlessForiegnTaxDeduction + vobjPay.UKlessForiegnTaxDeduction, "################0.00")
                End If
            Else
                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.FPSYTDTax = FormatString(gobjGlobalData.RTILogTotals.FPSYTDTax + vobjPay.BFTax + vobjPay.Tax, "################0.00")
                End If
            End If
            ' StudentLoansTD uses >= 0, so unlike the other year-to-date figures it is sent even
            ' when zero. Only a negative total leaves it out.
            If vobjPay.BFSLoan + vobjPay.SLoanDedn >= 0 Then
                eleStudentLoansTD = rxdocGovTalk.createElement("StudentLoansTD")
                eleStudentLoansTDText = rxdocGovTalk.createTextNode(FormatString(vobjPay.BFSLoan + vobjPay.SLoanDedn, "################0.00"))
            End If
            If vobjPay.BFTaxableBenefit + vobjPay.TaxableBenefitTP > 0 Then
                eleBenefitsTaxedViaPayrollYTD = rxdocGovTalk.createElement("BenefitsTaxedViaPayrollYTD")
                eleBenefitsTaxedViaPayrollYTDText = rxdocGovTalk.createTextNode(FormatString(vobjPay.BFTaxableBenefit + vobjPay.TaxableBenefitTP, "################0.00"))
            End If
            ' The year-to-date student loan is added to the shared total whatever its sign, unlike
            ' the element above.
            If Not gobjGlobalData.RTILogTotals Is Nothing Then
                gobjGlobalData.RTILogTotals.FPSYTDStudentLoan = FormatString(gobjGlobalData.RTILogTotals.FPSYTDStudentLoan + vobjPay.BFSLoan + vobjPay.SLoanDedn, "################0.00")
            End If
            ' dblEenicCalcsType34NotPaid feeds EmpeePenContribnsPaidYTD and dblEENIType34NotPaid
            ' feeds EmpeePenContribnsNotPaidYTD. Each is sent only when above zero.
            If dblEenicCalcsType34NotPaid > 0 Then
                eleEmpeePenContribnsPaid = rxdocGovTalk.createElement("EmpeePenContribnsPaidYTD")
                eleEmpeePenContribnsPaidText = rxdocGovTalk.createTextNode(FormatString(dblEenicCalcsType34NotPaid, "################0.00"))
            End If
            If dblEENIType34NotPaid > 0 Then
                eleEmpeePenContribnsNotPaid = rxdocGovTalk.createElement("EmpeePenContribnsNotPaidYTD")
                eleEmpeePenContribnsNotPaidText = rxdocGovTalk.createTextNode(FormatString(dblEENIType34NotPaid, "################0.00"))
            End If

            ' The Payment element is always created, so it is always appended. Its children follow
            ' in the fixed order of the append section further down.
            eleEventElement = rxdocGovTalk.createElement("Payment")
            If Not vobjPay.BACSReference Is Nothing Then
                ' A BACS hash is generated only for a reference that is not blank and not "-1".
                ' The Nothing check sits in an outer If because VB's And evaluates both sides.
                If vobjPay.BACSReference.Trim.Length > 0 And vobjPay.BACSReference <> "-1" Then
                    clngBACSHashCode = ""
                    clngBACSHashCode = GenerateBACSHashCode(vobjPay.BACSReference, gobjGlobalData.CurrentCompany.FKBankAccount, vobjEmployee.FKBankAccount, vobjPay.NetPay)
                    eleBacsHashCode = rxdocGovTalk.createElement("BacsHashCode")
                    eleBacsHashCodeText = rxdocGovTalk.createTextNode(clngBACSHashCode)
                End If
            End If
            elePayFreq = rxdocGovTalk.createElement("PayFreq")
            ' Pay frequency comes from the nil-return setting first, then from a saved pay (PKPay
            ' above zero), then from the employee. GetRTIPayFrequency is also given
            ' blnTypeOfCalculation and lngNoPeriods, which later choose between WeekNo and MonthNo
            ' and fill PeriodsCovered.
            If gobjGlobalData.FPSNilReturn Then
                strPayFrequency = GetRTIPayFrequency(gobjGlobalData.FPSNilReturnPKLUPayFrequency, blnTypeOfCalculation, lngNoPeriods)
            ElseIf vobjPay.PKPay > 0 Then
                strPayFrequency = GetRTIPayFrequency(vobjPay.FKLUPayFrequency, blnTypeOfCalculation, lngNoPeriods)
            Else
                strPayFrequency = GetRTIPayFrequency(vobjEmployee.FKLUPayFrequency, blnTypeOfCalculation, lngNoPeriods)
            End If
            elePayFreqText = rxdocGovTalk.createTextNode(strPayFrequency)

            ' LateReason is prepared when the pay or the global setting holds a reason code, when
            ' the employee is flagged as impractical to report, or when the pay date is earlier
            ' than the global TimeStamp. The letter follows a fixed priority: pay code, then
            ' global code, then correction, then impractical. For example, a pay with no codes,
            ' dated before TimeStamp, for an impractical employee gets the correction letter.
            If vobjPay.LateSubmissionReason > 0 Or gobjGlobalData.LateReason > 0 Or vobjEmployee.ImpracticalToReportWork Or vobjPay.PayDate < CDate(gobjGlobalData.TimeStamp) Then
                eleLatePaymentReason = rxdocGovTalk.createElement("LateReason")
                If vobjPay.LateSubmissionReason > 0 Then
                    strLateSubmissionReason = GetLateReasonLetter(CType(vobjPay.LateSubmissionReason, qgLateReasonForSubmission))
                ElseIf gobjGlobalData.LateReason > 0 Then
                    strLateSubmissionReason = GetLateReasonLetter(CType(gobjGlobalData.LateReason, qgLateReasonForSubmission))
                ElseIf vobjPay.PayDate < CDate(gobjGlobalData.TimeStamp) Then
                    strLateSubmissionReason = GetLateReasonLetter(qgLateReasonForSubmission.qgCorrectionToEarlierSubmission)
                ElseIf vobjEmployee.ImpracticalToReportWork Then
                    strLateSubmissionReason = GetLateReasonLetter(qgLateReasonForSubmission.qgImpracticalToReportWorkDoneOnTheDay)

                End If

                eleLatePaymentReasonText = rxdocGovTalk.createTextNode(strLateSubmissionReason)
            End If

            elePaymentDate = rxdocGovTalk.createElement("PmtDate")
            ' PmtDate follows the same three-way choice. With no saved pay it falls back to the
            ' date CDate builds from "06/04/" and the first year of the tax year.
            If gobjGlobalData.FPSNilReturn Then
                elePaymentDateText = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(gobjGlobalData.FPSNilReturnSubmissionDate))
            ElseIf vobjPay.PKPay > 0 Then
                elePaymentDateText = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(vobjPay.PayDate))
            Else
                dtPeriodStart = CDate("06/04/" & gobjGlobalData.TaxYear.Substring(0, 4))
                elePaymentDateText = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(dtPeriodStart))
            End If

            ' blnTypeOfCalculation picks WeekNo over MonthNo. The period is the nil-return period,
            ' the pay's TaxWM, or "1" when there is no saved pay.
            If blnTypeOfCalculation Then
                eleWeekNo = rxdocGovTalk.createElement("WeekNo")

                If gobjGlobalData.FPSNilReturn Then
                    eleWeekNoText = rxdocGovTalk.createTextNode(gobjGlobalData.FPSNilReturnPayPeriod)
                ElseIf vobjPay.PKPay > 0 Then
                    eleWeekNoText = rxdocGovTalk.createTextNode(vobjPay.TaxWM)
                Else
                    eleWeekNoText = rxdocGovTalk.createTextNode("1")
                End If

            Else
                eleMonthNo = rxdocGovTalk.createElement("MonthNo")

                If gobjGlobalData.FPSNilReturn Then
                    eleMonthNoText = rxdocGovTalk.createTextNode(gobjGlobalData.FPSNilReturnPayPeriod)
                ElseIf vobjPay.PKPay > 0 Then
                    eleMonthNoText = rxdocGovTalk.createTextNode(vobjPay.TaxWM)
                Else
                    eleMonthNoText = rxdocGovTalk.createTextNode("1")
                End If

            End If

            elePeriodsCovered = rxdocGovTalk.createElement("PeriodsCovered")
            ' For week-based pay, a positive NoWksPay replaces the period count. For example,
            ' NoWksPay 2 gives PeriodsCovered 2, while 0 keeps the value held in lngNoPeriods
            ' after GetRTIPayFrequency.
            If blnTypeOfCalculation = True Then
                If vobjPay.NoWksPay > 0 Then
                    lngNoPeriods = vobjPay.NoWksPay
                End If
            End If
            elePeriodsCoveredText = rxdocGovTalk.createTextNode(lngNoPeriods)

            ' PmtAfterLeaving is sent for a final payment. The same flag also lets LeavingDate
            ' through in the append section.
            If vobjPay.FinalPayment Then
                elePaymentAfterLeaving = rxdocGovTalk.createElement("PmtAfterLeaving")
                elePaymentAfterLeavingText = rxdocGovTalk.createTextNode("yes")

            End If

            eleHoursWorked = rxdocGovTalk.createElement("HoursWorked")

            ' Only "A" to "D" pass through unchanged. Any other value, including an empty one, is
            ' reported as "E".
            Select Case vobjEmployee.NormalHoursWorked
                Case "A"
                    strHoursWorked = "A"
                Case "B"
                    strHoursWorked = "B"
                Case "C"
                    strHoursWorked = "C"

                Case "D"
                    strHoursWorked = "D"
                Case Else
                    strHoursWorked = "E"
            End Select

            eleHoursWorkedText = rxdocGovTalk.createTextNode(strHoursWorked)

            ' The pay's tax code is used whenever it is not Nothing. An empty pay code is still
            ' used: it leaves TaxCode out and does not fall back to the employee's code.
            If Not vobjPay.TaxCode Is Nothing Then
                strTaxCode = vobjPay.TaxCode
            Else
                strTaxCode = vobjEmployee.CurTaxCode
            End If

            ' With an empty code no TaxCode element is created, and the later attribute steps skip
            ' it because eleTaxCode stays Nothing.
            If strTaxCode.Length > 0 Then
                eleTaxCode = rxdocGovTalk.createElement("TaxCode")

                'Check if the tax code is scottish
                If strTaxCode.Substring(0, 1) = "S" Then
                    eleTaxCodeText = rxdocGovTalk.createTextNode(strTaxCode.Substring(1))
                    strTaxRegime = "S"
                Else
                    eleTaxCodeText = rxdocGovTalk.createTextNode(strTaxCode)
                End If
            End If

            ' VB gives Is priority over Not, so this reads "not cumulative and eleTaxCode exists".
            ' The attribute is set only on a TaxCode element that was actually created.
            If Not vobjEmployee.CumulativeTaxBasis And Not eleTaxCode Is Nothing Then
                eleTaxCode.setAttribute("BasisNonCumulative", "yes")
            End If

            ' This TaxablePay is the current pay's TaxGrs only, unlike the year-to-date TaxablePay
            ' under FiguresToDate.
            eleTaxablePay2 = rxdocGovTalk.createElement("TaxablePay")
            eleTaxablePayText2 = rxdocGovTalk.createTextNode(FormatString(vobjPay.TaxGrs, "################0.00"))

            ' NonTaxOrNICPmt and DednsFromNetPay are sent only when positive. DednsFromNetPay is
            ' DedNoTaxNIC plus DedNoTaxNoNIC.
            If dblTaxPaid > 0 Then
                eleNonTaxOrNICPayment = rxdocGovTalk.createElement("NonTaxOrNICPmt")
                eleNonTaxOrNICPaymentText = rxdocGovTalk.createTextNode(FormatString(dblTaxPaid, "################0.00"))
            End If

            If vobjPay.DedNoTaxNIC + vobjPay.DedNoTaxNoNIC > 0 Then
                eleDeductionsFromNetPay = rxdocGovTalk.createElement("DednsFromNetPay")
                eleotherDeductionsFromNetPayText = rxdocGovTalk.createTextNode(FormatString(vobjPay.DedNoTaxNIC + vobjPay.DedNoTaxNoNIC, "################0.00"))
            End If

            ' The employee NI figure used below is NIEE less NIEeRebate, floored at zero. For
            ' example, NIEE 20.00 with a rebate of 30.00 counts as 0.
            dblNIEeRebate = vobjPay.NIEE - vobjPay.NIEeRebate
            If dblNIEeRebate < 0 Then
                dblNIEeRebate = 0
            End If

            ' Without foreign tax, the result is TaxGrs less DedTaxNIC and DedTaxNoNIC, Tax, the
            ' NI figure and SLoanDedn; for example 2000 - (100 + 50) - 300 - 150 - 40 = 1360. With
            ' foreign tax, OtherDeductions and UKlessForiegnTaxDeduction take the place of the
            ' deductions and Tax. A result of zero or less sends no PayAfterStatDedns.
            If vobjPay.ForiegnTaxDeduction = False Then
                dblPayAfterStatDedns = vobjPay.TaxGrs - (vobjPay.DedTaxNIC + vobjPay.DedTaxNoNIC) - vobjPay.Tax - dblNIEeRebate - vobjPay.SLoanDedn
            Else
                dblPayAfterStatDedns = vobjPay.TaxGrs - vobjPay.OtherDeductions - vobjPay.UKlessForiegnTaxDeduction - dblNIEeRebate - vobjPay.SLoanDedn
            End If

            If (0 < dblPayAfterStatDedns) Then
                elePayAfterStatutoryDeductions = rxdocGovTalk.createElement("PayAfterStatDedns")
                elePayAfterStatutoryDeductionsText = rxdocGovTalk.createTextNode(FormatString(dblPayAfterStatDedns, "################0.00"))
            End If

            ' BenefitsTaxedViaPayroll for this period uses TaxableBenefitTP alone and is sent only
            ' when positive.
            If vobjPay.TaxableBenefitTP > 0 Then
                eleBenefitsTaxedViaPayroll = rxdocGovTalk.createElement("BenefitsTaxedViaPayroll")
                eleBenefitsTaxedViaPayrollText = rxdocGovTalk.createTextNode(FormatString(vobjPay.TaxableBenefitTP, "################0.00"))
            End If

            ' The pension figures map to elements as follows: dblEENICsForOccPenCalc to
            ' EmpeePenContribnsPaid, dblEENICsNotRecoveredFromPay to ItemsSubjectToClass1NIC, and
            ' dblEENICsForOccPenCalcTotal to EmpeePenContribnsNotPaid. Each is sent only when
            ' above zero.
            If dblEENICsForOccPenCalc > 0 Then
                eleEmployeePensionContAmount = rxdocGovTalk.createElement("EmpeePenContribnsPaid")
                eleEmployeePensionContAmountText = rxdocGovTalk.createTextNode(FormatString(dblEENICsForOccPenCalc, "################0.00"))
            End If

            If dblEENICsNotRecoveredFromPay > 0 Then
                eleEEClass1NICsNotRecoveredFromPay = rxdocGovTalk.createElement("ItemsSubjectToClass1NIC")
                eleEEClass1NICsNotRecoveredFromPayText = rxdocGovTalk.createTextNode(FormatString(dblEENICsNotRecoveredFromPay, "################0.00"))
            End If

            If dblEENICsForOccPenCalcTotal > 0 Then
                eleEEClass1NICsForType34NotPaid = rxdocGovTalk.createElement("EmpeePenContribnsNotPaid")
                eleEEClass1NICsForType34NotPaidText = rxdocGovTalk.createTextNode(FormatString(dblEENICsForOccPenCalcTotal, "################0.00"))
            End If

            ' StudentLoanRecovered is sent for any non-zero deduction, so a negative amount is
            ' reported too.
            If vobjPay.SLoanDedn <> 0 Then

                eleStudentLoanRecovered = rxdocGovTalk.createElement("StudentLoanRecovered")
                eleStudentLoanRecoveredText = rxdocGovTalk.createTextNode(FormatString(vobjPay.SLoanDedn, "################0.00"))
            End If

            ' The shared period student loan total takes SLoanDedn for every pay, including zero
            ' or negative amounts.
            If Not gobjGlobalData.RTILogTotals Is Nothing Then
                gobjGlobalData.RTILogTotals.FPSTPStudentLoan = FormatString(gobjGlobalData.RTILogTotals.FPSTPStudentLoan + vobjPay.SLoanDedn, "################0.00")
            End If

            eleTaxDeductedOrRefunded = rxdocGovTalk.createElement("TaxDeductedOrRefunded")

            ' With foreign tax, a negative Tax is reported as it stands, and otherwise
            ' UKlessForiegnTaxDeduction is reported. Without foreign tax, Tax is reported.
            If vobjPay.ForiegnTaxDeduction Then
                If vobjPay.Tax < 0 Then
                    eleTaxPaid = rxdocGovTalk.createTextNode(FormatString(vobjPay.Tax, "################0.00"))
                Else
                    eleTaxPaid = rxdocGovTalk.createTextNode(FormatString(vobjPay.UKlessForiegnTaxDeduction, "################0.00"))
                End If
            Else
                eleTaxPaid = rxdocGovTalk.createTextNode(FormatString(vobjPay.Tax, "################0.00"))

            End If

            ' The period tax total uses UKlessForiegnTaxDeduction in every foreign-tax case and
            ' Tax otherwise.
            If vobjPay.ForiegnTaxDeduction Then
                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.FPSTPTax = FormatString(gobjGlobalData.RTILogTotals.FPSTPTax + vobjPay.UKlessForiegnTaxDeduction, "################0.00")
                End If
            Else
                If Not gobjGlobalData.RTILogTotals Is Nothing Then
                    gobjGlobalData.RTILogTotals.FPSTPTax = FormatString(gobjGlobalData.RTILogTotals.FPSTPTax + vobjPay.Tax, "################0.00")
                End If
            End If
            ' The status is lower-cased but not trimmed here, so "Trade Dispute" matches but a
            ' value with surrounding spaces does not. The Left and Deceased test, by contrast,
            ' trims.
            If strEmployeeStatus.ToLower = "trade dispute" Then
                eleOnStrike = rxdocGovTalk.createElement("OnStrike")
                eleOnStrikeText = rxdocGovTalk.createTextNode("yes")
            End If

            ' Each statutory payment year-to-date element (SMPYTD, SPPYTD, SAPYTD, ShPPYTD) is the
            ' brought-forward figure plus this pay, sent only when positive. The tag created
            ' decides what is sent, not the variable name: eleSSPYTD carries SMPYTD and eleSMP
            ' carries SAPYTD.
            If vobjPay.BFSMP + vobjPay.SMP > 0 Then
                eleSSPYTD = rxdocGovTalk.createElement("SMPYTD")
                eleSSPYTDText = rxdocGovTalk.createTextNode(FormatString(vobjPay.BFSMP + vobjPay.SMP, "################0.00"))
            End If

            If vobjPay.BFOSPP + vobjPay.OSPP > 0 Then
                ePrePaySSPYTD = rxdocGovTalk.createElement("SPPYTD")
                ePrePaySSPYTDText = rxdocGovTalk.createTextNode(FormatString(vobjPay.BFOSPP + vobjPay.OSPP, "################0.00"))
            End If

            If vobjPay.BFSAP + vobjPay.SAP > 0 Then

                eleSMP = rxdocGovTalk.createElement("SAPYTD")
                eleSMPText = rxdocGovTalk.createTextNode(FormatString(vobjPay.BFSAP + vobjPay.SAP, "################0.00"))

            End If

            If vobjPay.BFSharedPL + vobjPay.SharedPL > 0 Then
                eleShPPYTD = rxdocGovTalk.createElement("ShPPYTD")
                eleSharedParentalPaymentText = rxdocGovTalk.createTextNode(FormatString(vobjPay.BFSharedPL + vobjPay.SharedPL, "################0.00"))
            End If
            ' At most three TrivialCommutationPayment elements are built, from items 1 to 3 of the
            ' 1-based collections; further items are ignored. Both collections are read at the
            ' same index, so they must hold the same number of items.
            If PassingEmployeesNoArray.Count >= 1 Then
                eleTrivialCommutationPayment = rxdocGovTalk.createElement("TrivialCommutationPayment")
                strAmount = FormatString(PassingEmployeesNoArray.Item(1), "################0.00")
                strType = CStr(PassingAmountsArray.Item(1))
                CommutationWording = strAmount
                eleTrivialCommutationPayment.setAttribute("type", strType)
                eleTrivialCommutationPaymentText = rxdocGovTalk.createTextNode(CommutationWording)

                If PassingEmployeesNoArray.Count >= 2 Then
                    eleTrivialCommutationPayment2 = rxdocGovTalk.createElement("TrivialCommutationPayment")
                    strAmount = FormatString(PassingEmployeesNoArray.Item(2), "################0.00")
                    strType = CStr(PassingAmountsArray.Item(2))
                    CommutationWording = strAmount
                    eleTrivialCommutationPayment2.setAttribute("type", strType)
                    eleTrivialCommutationPaymentText2 = rxdocGovTalk.createTextNode(CommutationWording)
                End If

                If PassingEmployeesNoArray.Count >= 3 Then
                    eleTrivialCommutationPayment3 = rxdocGovTalk.createElement("TrivialCommutationPayment")
                    strAmount = FormatString(PassingEmployeesNoArray.Item(3), "################0.00")
                    strType = CStr(PassingAmountsArray.Item(3))
                    CommutationWording = strAmount
                    eleTrivialCommutationPayment3.setAttribute("type", strType)
                    eleTrivialCommutationPaymentText3 = rxdocGovTalk.createTextNode(CommutationWording)
                End If

            End If

            ' Director pays get DirectorsNIC "AN" when ApplyDirectorNIRules is set and "AL"
            ' otherwise. TaxWkOfApptOfDirector is added only for a set DirectorDate, using
            ' lngTaxWeekMonth after ReturnTaxWeekMonthFromDate.
            If vobjPay.Director Then
                If objEmployee.ApplyDirectorNIRules Then
                    eleDirectorsNIC = rxdocGovTalk.createElement("DirectorsNIC")
                    eleDirectorsNICText = rxdocGovTalk.createTextNode("AN")
                Else
                    eleDirectorsNIC = rxdocGovTalk.createElement("DirectorsNIC")
                    eleDirectorsNICText = rxdocGovTalk.createTextNode("AL")
                End If
                If vobjPay.DirectorDate <> #12/30/1899# Then
                    eleTaxWkOfApptOfDirector = rxdocGovTalk.createElement("TaxWkOfApptOfDirector")
                    Call ReturnTaxWeekMonthFromDate(vobjPay.DirectorDate, lngTaxWeekMonth, lngPeriodNo, strTypeOfCalculation)

                    eleTaxWkOfApptOfDirectorText = rxdocGovTalk.createTextNode(CStr(lngTaxWeekMonth))

                End If

            End If

            ' From here elements are attached in the order they appear in the output. The DOM is
            ' live, so children added to eleEmployment after it joins rxeleEmployee still show in
            ' the document.
            rxeleEmployee.appendChild(eleEmployment)

            If Not eleOccPenIndText Is Nothing Then
                eleOccPenInd.appendChild(eleOccPenIndText)
                eleEmployment.appendChild(eleOccPenInd)
            End If

            If vobjPay.Director Then
                If Not eleDirectorsNICText Is Nothing Then
                    eleDirectorsNIC.appendChild(eleDirectorsNICText)
                    eleEmployment.appendChild(eleDirectorsNIC)
                End If
                If Not eleTaxWkOfApptOfDirector Is Nothing Then
                    eleTaxWkOfApptOfDirector.appendChild(eleTaxWkOfApptOfDirectorText)
                    eleEmployment.appendChild(eleTaxWkOfApptOfDirector)
                End If
            End If

            ' The Starter block is written only by the first call that reaches here with the
            ' shared flag False. Setting the flag first means later employments sharing it get no
            ' Starter block.
            If blnStarter And Not rblnStarterDetailsAlreadySet Then

                rblnStarterDetailsAlreadySet = True
                eleEmployment.appendChild(eleStartDetails)
                If Not eleStartDateText Is Nothing Then
                    eleStartDate.appendChild(eleStartDateText)
                    eleStartDetails.appendChild(eleStartDate)
                End If

                ' Under SchemeType 2 no StartDec is sent. For other schemes it also needs
                ' blnStarterDeclaration, which is set when a P46 declaration supplied the letter
                ' or when no expat declaration exists.
                If gobjGlobalData.CurrentCompany.SchemeType = 2 Then

                Else
                    If blnStarterDeclaration Then
                        If Not eleStartDecText Is Nothing Then
                            eleDeclaration.appendChild(eleStartDecText)
                            eleStartDetails.appendChild(eleDeclaration)
                        End If
                    End If
                End If
                If Not eleStudentLoanText Is Nothing Then
                    eleStudentLoan.appendChild(eleStudentLoanText)
                    eleStartDetails.appendChild(eleStudentLoan)
                End If
                ' Seconded is appended before its children, and only the children whose text was
                ' prepared from the expat statement and flags are added to it.
                If blnExPatFound Then

                    If Not eleSeconded Is Nothing Then
                        eleStartDetails.appendChild(eleSeconded)
                    End If
                    If Not eleStay183DaysOrMoreText Is Nothing Then
                        eleStay183DaysOrMore.appendChild(eleStay183DaysOrMoreText)
                        eleSeconded.appendChild(eleStay183DaysOrMore)
                    End If
                    If Not eleStayLessThan183DaysText Is Nothing Then
                        eleStayLessThan183Days.appendChild(eleStayLessThan183DaysText)
                        eleSeconded.appendChild(eleStayLessThan183Days)
                    End If
                    If Not eleInOutUKText Is Nothing Then
                        eleInOutUK.appendChild(eleInOutUKText)
                        eleSeconded.appendChild(eleInOutUK)
                    End If
                    If Not eleEEACitizenText Is Nothing Then
                        eleEEACitizen.appendChild(eleEEACitizenText)
                        eleSeconded.appendChild(eleEEACitizen)
                    End If
                    If Not eleEPM6Text Is Nothing Then
                        eleEPM6.appendChild(eleEPM6Text)
                        eleSeconded.appendChild(eleEPM6)
                    End If
                End If
                ' OccPension exists only under SchemeType 2. The Bereaved and Amount text nodes
                ' are only ever created together with it, so they always have a parent here.
                If Not eleOccupationalPension Is Nothing Then
                    eleStartDetails.appendChild(eleOccupationalPension)
                End If

                If Not eleBereavedText Is Nothing Then
                    eleBereaved.appendChild(eleBereavedText)
                    eleOccupationalPension.appendChild(eleBereaved)
                End If

                If Not eleAmountText Is Nothing Then
                    eleAmount.appendChild(eleAmountText)
                    eleOccupationalPension.appendChild(eleAmount)
                End If

            End If

            If Not eleIRStaffNoText Is Nothing Then
                elePayId.appendChild(eleIRStaffNoText)
                eleEmployment.appendChild(elePayId)
            End If

            If Not elePayIdChanged Is Nothing Then
                eleEmployment.appendChild(elePayIdChanged)
                If Not eleIRStaffNoChangeText Is Nothing Then
                    eleIRStaffNoChange.appendChild(eleIRStaffNoChangeText)
                    elePayIdChanged.appendChild(eleIRStaffNoChange)
                End If
                If Not objEmployee.OldIRPRNo = "BLANK" Then
                    If Not eleOldPayrollIdText Is Nothing Then
                        eleOldPayrollId.appendChild(eleOldPayrollIdText)
                        elePayIdChanged.appendChild(eleOldPayrollId)
                    End If
                End If
            End If

            If Not eleIrregularEmploymentText Is Nothing Then
                eleIrregularEmployment.appendChild(eleIrregularEmploymentText)
                eleEmployment.appendChild(eleIrregularEmployment)
            End If

            If Not eleLeavingDateText Is Nothing Then
                ' A prepared LeavingDate is attached when the run covers one period
                ' (vlngPeriodStart equals vlngPeriodEnd), when the pay's TaxWM is 0, or on a final
                ' payment. For example, periods 3 to 5 with TaxWM 4 and no final payment leave it
                ' out.
                If vlngPeriodStart = vlngPeriodEnd Or vobjPay.TaxWM = 0 Then
                    eleLeavingDate.appendChild(eleLeavingDateText)
                    eleEmployment.appendChild(eleLeavingDate)
                ElseIf vobjPay.FinalPayment Then
                    eleLeavingDate.appendChild(eleLeavingDateText)
                    eleEmployment.appendChild(eleLeavingDate)
                End If
            End If

            ' FiguresToDate is always appended. Inside it the order is TaxablePay, TotalTax,
            ' StudentLoansTD, BenefitsTaxedViaPayrollYTD, then the two pension year-to-date
            ' figures.
            eleEmployment.appendChild(eleFiguresToDate)
            If Not eleTaxablePayText Is Nothing Then
                eleTaxablePay.appendChild(eleTaxablePayText)
                eleFiguresToDate.appendChild(eleTaxablePay)
            End If
            If Not eleTaxDeducted2Text Is Nothing Then
                eleTaxDeducted.appendChild(eleTaxDeducted2Text)
                eleFiguresToDate.appendChild(eleTaxDeducted)
            End If
            If Not eleStudentLoansTDText Is Nothing Then
                eleStudentLoansTD.appendChild(eleStudentLoansTDText)
                eleFiguresToDate.appendChild(eleStudentLoansTD)
            End If
            If Not eleBenefitsTaxedViaPayrollYTDText Is Nothing Then
                eleBenefitsTaxedViaPayrollYTD.appendChild(eleBenefitsTaxedViaPayrollYTDText)
                eleFiguresToDate.appendChild(eleBenefitsTaxedViaPayrollYTD)
            End If
            If Not eleEmpeePenContribnsPaidText Is Nothing Then
                eleEmpeePenContribnsPaid.appendChild(eleEmpeePenContribnsPaidText)
                eleFiguresToDate.appendChild(eleEmpeePenContribnsPaid)
            End If
            If Not eleEmpeePenContribnsNotPaidText Is Nothing Then
                eleEmpeePenContribnsNotPaid.appendChild(eleEmpeePenContribnsNotPaidText)
                eleFiguresToDate.appendChild(eleEmpeePenContribnsNotPaid)
            End If

            If Not eleEventElement Is Nothing Then
                eleEmployment.appendChild(eleEventElement)
            End If
            If Not eleBacsHashCodeText Is Nothing Then
                eleBacsHashCode.appendChild(eleBacsHashCodeText)
                eleEventElement.appendChild(eleBacsHashCode)
            End If

            If Not elePayFreqText Is Nothing Then
                elePayFreq.appendChild(elePayFreqText)
                eleEventElement.appendChild(elePayFreq)
            End If

            If Not elePaymentDateText Is Nothing Then
                elePaymentDate.appendChild(elePaymentDateText)
                eleEventElement.appendChild(elePaymentDate)
            End If
            If Not eleLatePaymentReasonText Is Nothing Then
                eleLatePaymentReason.appendChild(eleLatePaymentReasonText)
                eleEventElement.appendChild(eleLatePaymentReason)
            End If
            If Not eleWeekNoText Is Nothing Then
                eleWeekNo.appendChild(eleWeekNoText)
                eleEventElement.appendChild(eleWeekNo)
            End If
            If Not eleMonthNoText Is Nothing Then
                eleMonthNo.appendChild(eleMonthNoText)
                eleEventElement.appendChild(eleMonthNo)
            End If
            If Not elePeriodsCoveredText Is Nothing Then
                elePeriodsCovered.appendChild(elePeriodsCoveredText)
                eleEventElement.appendChild(elePeriodsCovered)
            End If

            If Not elePaymentAfterLeavingText Is Nothing Then
                elePaymentAfterLeaving.appendChild(elePaymentAfterLeavingText)
                eleEventElement.appendChild(elePaymentAfterLeaving)
            End If
            If Not eleHoursWorkedText Is Nothing Then
                eleHoursWorked.appendChild(eleHoursWorkedText)
                eleEventElement.appendChild(eleHoursWorked)
            End If

            If Not eleTaxCodeText Is Nothing Then
                eleTaxCode.appendChild(eleTaxCodeText)
                eleEventElement.appendChild(eleTaxCode)
            End If

            If Not vobjEmployee.CumulativeTaxBasis And Not eleTaxCode Is Nothing Then
                eleTaxCode.setAttribute("BasisNonCumulative", "yes")
            End If
            ' strTaxRegime is set only inside the branch that creates eleTaxCode, so this
            ' attribute call always has an element to act on.
            If strTaxRegime.Trim.Length > 0 Then
                eleTaxCode.setAttribute("TaxRegime", "S")
            End If

            If Not eleTaxablePayText2 Is Nothing Then
                eleTaxablePay2.appendChild(eleTaxablePayText2)
                eleEventElement.appendChild(eleTaxablePay2)
            End If
            If Not eleNonTaxOrNICPaymentText Is Nothing Then
                eleNonTaxOrNICPayment.appendChild(eleNonTaxOrNICPaymentText)
                eleEventElement.appendChild(eleNonTaxOrNICPayment)
            End If

            If Not eleotherDeductionsFromNetPayText Is Nothing Then
                eleDeductionsFromNetPay.appendChild(eleotherDeductionsFromNetPayText)
                eleEventElement.appendChild(eleDeductionsFromNetPay)
            End If
            If Not elePayAfterStatutoryDeductionsText Is Nothing Then
                elePayAfterStatutoryDeductions.appendChild(elePayAfterStatutoryDeductionsText)
                eleEventElement.appendChild(elePayAfterStatutoryDeductions)
            End If
            If Not eleBenefitsTaxedViaPayrollText Is Nothing Then
                eleBenefitsTaxedViaPayroll.appendChild(eleBenefitsTaxedViaPayrollText)
                eleEventElement.appendChild(eleBenefitsTaxedViaPayroll)
            End If
            ' Benefits is appended only when BenefitsExist returns True for the pay key.
            ' CreateFPSCar then fills it in place, so it sits between BenefitsTaxedViaPayroll and
            ' EmpeePenContribnsPaid.
            If BenefitsExist(vobjPay.PKPay) Then
                eleBenefitInKind = rxdocGovTalk.createElement("Benefits")
                eleEventElement.appendChild(eleBenefitInKind)
                Call CreateFPSCar(rxdocGovTalk, eleBenefitInKind, vobjPay.PKPay, vlngPKRTILog)
            End If
            If Not eleEmployeePensionContAmountText Is Nothing Then
                eleEmployeePensionContAmount.appendChild(eleEmployeePensionContAmountText)
                eleEventElement.appendChild(eleEmployeePensionContAmount)
            End If
            If Not eleEEClass1NICsNotRecoveredFromPayText Is Nothing Then
                eleEEClass1NICsNotRecoveredFromPay.appendChild(eleEEClass1NICsNotRecoveredFromPayText)
                eleEventElement.appendChild(eleEEClass1NICsNotRecoveredFromPay)
            End If

            If Not eleEEClass1NICsForType34NotPaidText Is Nothing Then
                eleEEClass1NICsForType34NotPaid.appendChild(eleEEClass1NICsForType34NotPaidText)
                eleEventElement.appendChild(eleEEClass1NICsForType34NotPaid)
            End If
            If Not eleStudentLoanRecoveredText Is Nothing Then
                eleStudentLoanRecovered.appendChild(eleStudentLoanRecoveredText)
                eleEventElement.appendChild(eleStudentLoanRecovered)
            End If
            If Not eleTaxPaid Is Nothing Then
                eleTaxDeductedOrRefunded.appendChild(eleTaxPaid)
                eleEventElement.appendChild(eleTaxDeductedOrRefunded)
            End If
            If Not eleOnStrikeText Is Nothing Then
                eleOnStrike.appendChild(eleOnStrikeText)
                eleEventElement.appendChild(eleOnStrike)
            End If

            If Not eleSSPYTDText Is Nothing Then
                eleSSPYTD.appendChild(eleSSPYTDText)
                eleEventElement.appendChild(eleSSPYTD)
            End If
            If Not ePrePaySSPYTDText Is Nothing Then
                ePrePaySSPYTD.appendChild(ePrePaySSPYTDText)
                eleEventElement.appendChild(ePrePaySSPYTD)
            End If

            If Not eleSMPText Is Nothing Then

                eleSMP.appendChild(eleSMPText)
                eleEventElement.appendChild(eleSMP)
            End If
            If Not eleSharedParentalPaymentText Is Nothing Then
                eleShPPYTD.appendChild(eleSharedParentalPaymentText)
                eleEventElement.appendChild(eleShPPYTD)
            End If

            If Not eleTrivialCommutationPaymentText Is Nothing Then
                eleTrivialCommutationPayment.appendChild(eleTrivialCommutationPaymentText)
                eleEventElement.appendChild(eleTrivialCommutationPayment)
            End If
            If Not eleTrivialCommutationPaymentText2 Is Nothing Then
                eleTrivialCommutationPayment2.appendChild(eleTrivialCommutationPaymentText2)
                eleEventElement.appendChild(eleTrivialCommutationPayment2)
            End If

            If Not eleTrivialCommutationPaymentText3 Is Nothing Then
                eleTrivialCommutationPayment3.appendChild(eleTrivialCommutationPaymentText3)
                eleEventElement.appendChild(eleTrivialCommutationPayment3)
            End If

            ' VB gives And priority over Or, so this reads (NI code is not the "X" record And not
            ' a director) Or a director. Directors always get the NI letters call; other employees
            ' get it only when their NI code is not the "X" record. The call receives the same
            ' Employment element, log key and starter flag.
            If Not (vobjEmployee.FKLUNICode = lngNICodeMaritime) And Not vobjEmployee.Director Or vobjEmployee.Director Then
                Call CreateFPSEmploymentNILettersAndValues(rxdocGovTalk, eleEmployment, vobjEmployee, vlngPKLUPayFrequency, vlngPeriodStart, _
                                                           vlngPeriodEnd, vblnFirstFPS, vobjPay, vcolPayNIs, vlngPKRTILog, rblnStarterDetailsAlreadySet)
            End If

            ' Only a saved pay (PKPay above zero) is linked to the log. A failed update returns
            ' False, but the XML already built stays in place.
            If vobjPay.PKPay > 0 Then
                vobjPay.FKRTILog = vlngPKRTILog
                If Not gobjVELRERIX.TorteTecUpdateEntity("Pay", vobjPay) Then
                    CreateFPSEmployment = False
                End If
            End If

            objEmployee = Nothing

        Catch excError As Exception

            CreateFPSEmployment = False

            ' The Source is renamed only when it reads "NORSAVEL" in any case, so the message
            ' names this function. Execution then continues to Finally and the function returns
            ' normally.
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If

                Call DisplayErrorMessage(Err)
            End With
        Finally

            ' The Finally runs after success or a caught exception, so the log totals are saved
            ' even when building failed. Each liability is the sum of its four totals: for
            ' example, tax 500.00, student loan 40.00, employer NI 120.00 and employee NI 90.00
            ' give 750.00. This function reads the ErNI and EeNI totals as they stand and does not
            ' add to them.
            If Not gobjGlobalData.RTILogTotals Is Nothing Then
                gobjGlobalData.RTILogTotals.FPSYTDLiability = FormatString(gobjGlobalData.RTILogTotals.FPSYTDTax + gobjGlobalData.RTILogTotals.FPSYTDStudentLoan + _
                                                            gobjGlobalData.RTILogTotals.FPSYTDErNI + gobjGlobalData.RTILogTotals.FPSYTDEeNI, "################0.00")
                gobjGlobalData.RTILogTotals.FPSTPLiability = FormatString(gobjGlobalData.RTILogTotals.FPSTPTax + gobjGlobalData.RTILogTotals.FPSTPStudentLoan + _
                                                           gobjGlobalData.RTILogTotals.FPSTPErNI + gobjGlobalData.RTILogTotals.FPSTPEeNI, "################0.00")
                objRTILogs = New VELRERIX.clsRTILogs
                ' Every total is copied onto the RTILog record vlngPKRTILog and saved. If that
                ' record cannot be read, nothing is saved and the return value is unchanged; a
                ' failed save returns False.
                If gobjVELRERIX.TorteTecSelectEntity("RTILog", vlngPKRTILog, objRTILogs) Then
                    objRTILog = objRTILogs.Item(1)
                    With objRTILog
                        .FPSYTDTax = FormatString(gobjGlobalData.RTILogTotals.FPSYTDTax, "################0.00")
                        .FPSYTDStudentLoan = FormatString(gobjGlobalData.RTILogTotals.FPSYTDStudentLoan, "################0.00")
                        .FPSYTDErNI = FormatString(gobjGlobalData.RTILogTotals.FPSYTDErNI, "################0.00")
                        .FPSYTDEeNI = FormatString(gobjGlobalData.RTILogTotals.FPSYTDEeNI, "################0.00")
                        .FPSYTDLiability = FormatString(gobjGlobalData.RTILogTotals.FPSYTDLiability, "################0.00")
                        .FPSTPTax = FormatString(gobjGlobalData.RTILogTotals.FPSTPTax, "################0.00")
                        .FPSTPStudentLoan = FormatString(gobjGlobalData.RTILogTotals.FPSTPStudentLoan, "################0.00")
                        .FPSTPErNI = FormatString(gobjGlobalData.RTILogTotals.FPSTPErNI, "################0.00")
                        .FPSTPEeNI = FormatString(gobjGlobalData.RTILogTotals.FPSTPEeNI, "################0.00")
                        .FPSTPLiability = FormatString(gobjGlobalData.RTILogTotals.FPSTPLiability, "################0.00")
                    End With
                    If Not gobjVELRERIX.TorteTecUpdateEntity("RTILog", objRTILog) Then
                        CreateFPSEmployment = False
                    End If

                End If
            End If
        End Try

    End Function


End Module
