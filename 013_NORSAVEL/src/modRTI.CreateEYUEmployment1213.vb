' Builds one Employment element for an employee inside a GovTalk XML document and adds it under
' the supplied employee element. The element holds starter details, a payroll identifier, a
' leaving date and a Payment group of figures. When vlngPKEYU is positive, the Payment figures
' come from a stored EYU record; otherwise they come from the supplied pay record, and
' vblnCalculateEYUYTDFigures chooses between current-period amounts and
' brought-forward-plus-current amounts. Every element is first created into a local and attached
' in a fixed order near the end, so the XML child order follows the append sequence, not the
' creation sequence. Along the way the code stamps vlngPKRTILog onto the P46 declarations, the pay
' record and the EYU record, then passes the work on to one of two NI helpers.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports VELRERIX.clsQTACBL
Imports GalneRen1718.HelperFunctions
Imports GalneRen1718.GlobalConstants
Imports ADODB
Imports System.Security.Cryptography
Imports NORMEVEX.modPayrollFunctions
Imports NORMEVEX.modPayrollGlobals

Partial Module modRTI

    ''' <summary>
    ''' Returns True unless an exception is caught or the last save call it makes reports failure.
    ''' The caller shares rblnStarterDetailsAlreadySet, which this function sets once it writes a
    ''' Starter group, so later calls for the same employee leave Starter out. vlngPeriodStart is
    ''' passed ByVal, so the reset to 1 in year-to-date mode does not reach the caller.
    ''' </summary>
    Public Function CreateEYUEmployment1213(ByRef rxdocGovTalk As MSXML2.DOMDocument30,
                                                       ByRef rxeleEmployee As MSXML2.IXMLDOMElement,
                                                       ByVal vobjEmployee As clsEmployee,
                                                       ByVal vlngPKLUPayFrequency As Long,
                                                       ByVal vlngPeriodStart As Long,
                                                       ByVal vlngPeriodEnd As Long,
                                                       ByVal vblnFirstFPS As Boolean,
                                                       ByVal vobjPay As clsPay,
                                                       ByVal vcolPayNIs As clsPayNIs,
                                                       ByVal vlngPKRTILog As Long,
                                                       ByRef rblnStarterDetailsAlreadySet As Boolean,
                                                       ByVal vblnCalculateEYUYTDFigures As Boolean,
                                                       ByVal vlngPKEYU As Integer) As Boolean

        Try
            ' The result starts as True and is changed by the save calls. If an exception is
            ' caught, the function returns False.
            CreateEYUEmployment1213 = True

            ' Holds a fresh instance until the EYU lookup below succeeds and replaces it with the
            ' loaded record. The EYU update at the end saves whatever this variable holds at that
            ' point.
            Dim objEYU As New clsEYU
            Dim colEYUs As New clsEYUs

            Dim lclsEmployee As clsEmployee = vobjEmployee

            Dim objPayNI As New clsPayNI
            Dim eleEmployment As MSXML2.IXMLDOMElement = rxdocGovTalk.createElement("Employment")

            ' Each element declared here is paired with a text node declared further down. Both
            ' stay Nothing unless their condition fires, and the append phase tests the text node,
            ' or for container elements the element itself, to decide whether to attach it.
            Dim eleStarter As MSXML2.IXMLDOMElement
            Dim eleStartDate As MSXML2.IXMLDOMElement
            Dim eleStartDec As MSXML2.IXMLDOMElement
            Dim eleStudentLoan As MSXML2.IXMLDOMElement
            Dim eleSeconded As MSXML2.IXMLDOMElement
            Dim eleStayOver6Months As MSXML2.IXMLDOMElement
            Dim eleStayLessThan6Months As MSXML2.IXMLDOMElement
            Dim eleInOutUK As MSXML2.IXMLDOMElement
            Dim eleEEACommCit As MSXML2.IXMLDOMElement
            Dim eleEPM6 As MSXML2.IXMLDOMElement
            Dim eleOccPension As MSXML2.IXMLDOMElement
            Dim eleBereaved As MSXML2.IXMLDOMElement
            Dim eleAmount As MSXML2.IXMLDOMElement
            Dim elePayId As MSXML2.IXMLDOMElement
            Dim elePayIdChgd As MSXML2.IXMLDOMElement
            Dim elePayrollIdChanged As MSXML2.IXMLDOMElement
            Dim eleOldPayrollId As MSXML2.IXMLDOMElement
            Dim eleIrrEmp As MSXML2.IXMLDOMElement
            Dim eleLeavingDate As MSXML2.IXMLDOMElement
            Dim elePayment As MSXML2.IXMLDOMElement
            Dim eleTaxCode As MSXML2.IXMLDOMElement
            Dim eleTaxablePay As MSXML2.IXMLDOMElement
            Dim eleStudentLoanRecovered As MSXML2.IXMLDOMElement
            Dim eleTax As MSXML2.IXMLDOMElement
            Dim eleSSP As MSXML2.IXMLDOMElement
            Dim eleSMP As MSXML2.IXMLDOMElement
            Dim eleOSPP As MSXML2.IXMLDOMElement
            Dim eleSAP As MSXML2.IXMLDOMElement
            Dim eleASPP As MSXML2.IXMLDOMElement

            Dim eletxtStartDate As MSXML2.IXMLDOMText
            Dim eletxtStartDec As MSXML2.IXMLDOMText
            Dim eletxtStudentLoan As MSXML2.IXMLDOMText
            Dim eletxtStayOver6Months As MSXML2.IXMLDOMText
            Dim eletxtStayLessThan6Months As MSXML2.IXMLDOMText
            Dim eletxtInOutUK As MSXML2.IXMLDOMText
            Dim eletxtEEACommCit As MSXML2.IXMLDOMText
            Dim eletxtEPM6 As MSXML2.IXMLDOMText
            Dim eletxtBereaved As MSXML2.IXMLDOMText
            Dim eletxtAmount As MSXML2.IXMLDOMText
            Dim eletxtPayId As MSXML2.IXMLDOMText
            Dim eletxtPayIdChgd As MSXML2.IXMLDOMText
            Dim eletxtPayrollIdChanged As MSXML2.IXMLDOMText
            Dim eletxtOldPayrollId As MSXML2.IXMLDOMText
            Dim eletxtIrrEmp As MSXML2.IXMLDOMText
            Dim eletxtLeavingDate As MSXML2.IXMLDOMText
            Dim eletxtTaxCode As MSXML2.IXMLDOMText
            Dim eletxtTaxablePay As MSXML2.IXMLDOMText
            Dim eletxtStudentLoanRecovered As MSXML2.IXMLDOMText
            Dim eletxtTax As MSXML2.IXMLDOMText
            Dim eletxtSSP As MSXML2.IXMLDOMText
            Dim eletxtSMP As MSXML2.IXMLDOMText
            Dim eletxtOSPP As MSXML2.IXMLDOMText
            Dim eletxtSAP As MSXML2.IXMLDOMText
            Dim eletxtASPP As MSXML2.IXMLDOMText

            ' True when the employee joined within the current tax year held in global data. The
            ' log-status checks below can clear it again, and it gates the whole Starter group at
            ' append time.
            Dim lblnYear1213 As Boolean = False

            Dim lstrTaxYearStart As String = "", lstrTaxYearEnd As String = "", lstrTaxYearStartNextYear As String = "", lstrTaxYearEndNextYear As String = ""

            Dim lblnSameNICategory As Boolean = False
            Dim lblnStarterRecordAdded As Boolean
            Dim lblnOccPensionRecordAdded As Boolean

            Dim ldblOccPensionAmount As Double = 0
            Dim ldblPayPeriodTaxableGross As Double = 0
            Dim ldblTaxIncomeAdjustmentReason1 As Double = 0
            Dim ldblTaxIncomeAdjustmentReason2 As Double = 0
            Dim lstrTaxCode As String = ""
            Dim lblnFinalSubmission As Boolean = False
            Dim lblnStudentLoan As Boolean = False
            Dim lblnStayOver6Months As Boolean = False
            Dim lblnEEACommCit As Boolean = False
            Dim ldblAPSPP As Double = 0
            Dim ldblTaxPeriod As Double = 0
            Dim ldblTotalTaxPeriod As Double = 0
            Dim ldblStudentLoanPeriod As Double = 0
            Dim ldblTotalStudentLoanPeriod As Double = 0
            Dim ldblSSPPeriod As Double = 0
            Dim ldblTotalSSPPeriod As Double = 0
            Dim ldblSMPPeriod As Double = 0
            Dim ldblTotalSMPPeriod As Double = 0
            Dim ldblOSPPPeriod As Double = 0
            Dim ldblTotalOSPPPeriod As Double = 0
            Dim ldblSAPPeriod As Double = 0
            Dim ldblTotalSAPPeriod As Double = 0
            Dim ldblASPPPeriod As Double = 0
            Dim ldblTotalASPPPeriod As Double = 0
            ' TaxYear is read by position: characters 0 to 3 give the start year and characters 5
            ' to 8 give the end year, skipping the separator at index 4. A TaxYear shorter than
            ' nine characters makes Substring throw, which ends in the Catch and returns False.
            lstrTaxYearStart = gobjGlobalData.TaxYear.Substring(0, 4)
            lstrTaxYearEnd = gobjGlobalData.TaxYear.Substring(5, 4)

            ' Both bounds are inclusive. Each is built by putting fixed day-and-month text in
            ' front of a year string, and CDate then parses the result.
            If vobjEmployee.JoinDate >= CDate("06/04/" & lstrTaxYearStart) And vobjEmployee.JoinDate <= CDate("05/04/" & lstrTaxYearEnd) Then lblnYear1213 = True

            ' Set True when an existing P46 declaration supplies StartDec, or when no expat
            ' declaration exists. StartDec is attached only while this flag is True.
            lblnStarterRecordAdded = False
            ' Only the expat branch sets this flag, and only this flag lets the Seconded group be
            ' attached later.
            lblnOccPensionRecordAdded = False


            If lblnYear1213 = True Then
                ' A JoinDate equal to this sentinel literal counts as unset, so no Starter content
                ' is built even when the year flag is True.
                If vobjEmployee.JoinDate <> #1/1/1800# Then
                    eleStarter = rxdocGovTalk.createElement("Starter")
                    eleStartDate = rxdocGovTalk.createElement("StartDate")
                    eletxtStartDate = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(vobjEmployee.JoinDate))

                    Dim lobjP46Declarations As New clsP46Declarations
                    ' Uses the first P46 declaration found for the employee. When its correlation
                    ' ID is numeric, the ID is read as an RTILog key, and a log whose Status is
                    ' "S" clears the year flag, which suppresses the whole Starter group.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", vobjEmployee.PKEmployee, lobjP46Declarations, "") = True Then
                        Dim lobjP46Declaration As clsP46Declaration = lobjP46Declarations.Item(1)
                        If lobjP46Declaration.P46CorrelationID.Trim <> "" Then
                            If IsNumeric(lobjP46Declaration.P46CorrelationID.Trim) = True Then
                                Dim lobjRTILogs As New clsRTILogs
                                ' Option Strict Off lets the trimmed string convert to Integer
                                ' implicitly. The IsNumeric test guards this conversion, but a
                                ' numeric value outside Integer range still throws into the Catch.
                                Dim lintPKRTILog As Integer = lobjP46Declaration.P46CorrelationID.Trim
                                If gobjVELRERIX.TorteTecSelectEntity("RTILog", lintPKRTILog, lobjRTILogs) = True Then
                                    If lobjRTILogs.Item(1).Status = "S" Then lblnYear1213 = False
                                End If
                            End If
                        End If
                        ' The declaration letter comes from the first flag that is True, checked
                        ' from Declaration1 to Declaration4: "A", "B", "C", with Declaration4 also
                        ' giving "C". If no flag is set, eletxtStartDec stays Nothing and StartDec
                        ' is left out at append time.
                        If lblnYear1213 = True Then
                            lblnStarterRecordAdded = True
                            eleStartDec = rxdocGovTalk.createElement("StartDec")
                            If lobjP46Declaration.Declaration1 = True Then
                                eletxtStartDec = rxdocGovTalk.createTextNode("A")
                            ElseIf lobjP46Declaration.Declaration2 = True Then
                                eletxtStartDec = rxdocGovTalk.createTextNode("B")
                            ElseIf lobjP46Declaration.Declaration3 = True Then
                                eletxtStartDec = rxdocGovTalk.createTextNode("C")
                            ElseIf lobjP46Declaration.Declaration4 = True Then
                                eletxtStartDec = rxdocGovTalk.createTextNode("C")
                            End If
                            ' The StudentLoan "yes" marker is only ever attached inside the
                            ' Starter group, so it disappears whenever the Starter group is
                            ' suppressed.
                            If lobjP46Declaration.SLoan = True Then
                                eleStudentLoan = rxdocGovTalk.createElement("StudentLoan")
                                eletxtStudentLoan = rxdocGovTalk.createTextNode("yes")
                            End If
                            lblnFinalSubmission = True
                            ' Overwrites the correlation ID with the current log key and saves it,
                            ' so a later run checks this log's status before writing starter
                            ' details again. The save result replaces the function result.
                            lobjP46Declaration.P46CorrelationID = vlngPKRTILog.ToString
                            CreateEYUEmployment1213 = gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", lobjP46Declaration)
                        End If
                    Else
                        ' With no declaration on file, this inserts a new one that defaults to
                        ' Declaration1, linked to the current log, and prepares StartDec "A". The
                        ' "A" is attached only if lblnStarterRecordAdded later becomes True, which
                        ' on this path happens only when no expat declaration is found.
                        Dim lobjP46Declaration As New clsP46Declaration
                        With lobjP46Declaration
                            .FKEmployee = vobjEmployee.PKEmployee
                            .P46CorrelationID = vlngPKRTILog.ToString
                            .Declaration1 = True
                        End With
                        CreateEYUEmployment1213 = gobjVELRERIX.TorteTecInsertEntity("P46Declaration", lobjP46Declaration, -1)
                        eleStartDec = rxdocGovTalk.createElement("StartDec")
                        eletxtStartDec = rxdocGovTalk.createTextNode("A")
                    End If

                    Dim lobjP46ExPatDeclarations As New clsP46ExPatDeclarations
                    ' The expat declaration goes through the same log-status check. A status of
                    ' "S" here also clears the year flag, so it drops the whole Starter group,
                    ' including any P46 details prepared above.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", vobjEmployee.PKEmployee, lobjP46ExPatDeclarations, "") = True Then
                        Dim lobjP46ExPatDeclaration As clsP46ExPatDeclaration = lobjP46ExPatDeclarations.Item(1)
                        If lobjP46ExPatDeclaration.P46ExPatCorrelationID.Trim <> "" Then
                            If IsNumeric(lobjP46ExPatDeclaration.P46ExPatCorrelationID.Trim) = True Then
                                Dim lobjRTILogs As New clsRTILogs
                                Dim lintPKRTILog As Integer = lobjP46ExPatDeclaration.P46ExPatCorrelationID.Trim
                                If gobjVELRERIX.TorteTecSelectEntity("RTILog", lintPKRTILog, lobjRTILogs) = True Then
                                    If lobjRTILogs.Item(1).Status = "S" Then lblnYear1213 = False
                                End If
                            End If
                        End If
                        ' Runs only when the year flag survives and no P46 declaration has set
                        ' lblnStarterRecordAdded. eletxtStartDec is replaced with the Statement
                        ' text, and Statement "A", "B" or "C" picks one Seconded child; any other
                        ' value creates none of those three.
                        If lblnYear1213 = True And lblnStarterRecordAdded = False Then
                            eleStartDec = rxdocGovTalk.createElement("StartDec")
                            eletxtStartDec = rxdocGovTalk.createTextNode(lobjP46ExPatDeclaration.Statement)
                            lblnOccPensionRecordAdded = True
                            eleSeconded = rxdocGovTalk.createElement("Seconded")
                            If lobjP46ExPatDeclaration.Statement = "A" Then
                                eleStayOver6Months = rxdocGovTalk.createElement("StayOver6Months")
                                eletxtStayOver6Months = rxdocGovTalk.createTextNode("yes")
                            ElseIf lobjP46ExPatDeclaration.Statement = "B" Then
                                eleStayLessThan6Months = rxdocGovTalk.createElement("StayLessThan6Months")
                                eletxtStayLessThan6Months = rxdocGovTalk.createTextNode("yes")
                            ElseIf lobjP46ExPatDeclaration.Statement = "C" Then
                                eleInOutUK = rxdocGovTalk.createElement("InOutUK")
                                eletxtInOutUK = rxdocGovTalk.createTextNode("yes")
                            End If
                            If lobjP46ExPatDeclaration.EUCommonWealthCitizen = True Then
                                eleEEACommCit = rxdocGovTalk.createElement("EEACommCit")
                                eletxtEEACommCit = rxdocGovTalk.createTextNode("yes")
                            End If
                            If lobjP46ExPatDeclaration.EPM6Scheme = True Then
                                eleEPM6 = rxdocGovTalk.createElement("EPM6")
                                eletxtEPM6 = rxdocGovTalk.createTextNode("yes")
                            End If
                            ' Stamps the expat declaration with the current log key, as for the
                            ' P46 declaration, so the next run can read this log's status. The
                            ' save result replaces the function result.
                            lobjP46ExPatDeclaration.P46ExPatCorrelationID = vlngPKRTILog.ToString
                            CreateEYUEmployment1213 = gobjVELRERIX.TorteTecUpdateEntity("P46ExPatDeclaration", lobjP46ExPatDeclaration)
                        End If
                    Else
                        ' With no expat declaration on file, this lets the StartDec prepared in
                        ' the P46 branch be attached, including the default "A" from a newly
                        ' inserted declaration.
                        lblnStarterRecordAdded = True
                    End If

                    ' Only a company SchemeType of 2 produces OccPension. Bereaved is added only
                    ' for a bereaved spouse, while Amount is always prepared in this branch.
                    If gobjGlobalData.CurrentCompany.SchemeType = 2 Then
                        eleOccPension = rxdocGovTalk.createElement("OccPension")
                        If vobjEmployee.SpouseBereaved = True Then
                            eleBereaved = rxdocGovTalk.createElement("Bereaved")
                            eletxtBereaved = rxdocGovTalk.createTextNode("yes")
                        End If
                        eleAmount = rxdocGovTalk.createElement("Amount")
                        ldblOccPensionAmount = GetOccupationalPensionAmount(vobjEmployee)
                        ' The format pads to at least one integer digit and exactly two decimals.
                        ' For example, 1234.5 becomes "1234.50" and 0 becomes "0.00".
                        eletxtAmount = rxdocGovTalk.createTextNode(FormatString(ldblOccPensionAmount, "################0.00"))
                    End If

                End If
            End If

            ' Len returns 0 for Nothing as well as for an empty string, so both leave PayId out.
            If Len(vobjEmployee.IRPRNumber) > 0 Then
                elePayId = rxdocGovTalk.createElement("PayId")
                eletxtPayId = rxdocGovTalk.createTextNode(vobjEmployee.IRPRNumber)
            End If

            If Len(vobjEmployee.OldIRPRNo) > 0 Then
                elePayIdChgd = rxdocGovTalk.createElement("PayIdChgd")
                elePayrollIdChanged = rxdocGovTalk.createElement("PayrollIdChangedIndicator")
                eletxtPayrollIdChanged = rxdocGovTalk.createTextNode("yes")
                eleOldPayrollId = rxdocGovTalk.createElement("OldPayrollId")
                eletxtOldPayrollId = rxdocGovTalk.createTextNode(vobjEmployee.OldIRPRNo)
            End If

            If vobjEmployee.IrregularPayment = True Then
                eleIrrEmp = rxdocGovTalk.createElement("IrrEmp")
                eletxtIrrEmp = rxdocGovTalk.createTextNode("yes")
            End If

            ' A sentinel LeaveDate means no leaving date. In bulk mode, only leaving dates earlier
            ' than the fixed cut-off parsed below are written; outside bulk mode, any set leaving
            ' date is written.
            If vobjEmployee.LeaveDate <> #1/1/1800# Then
                If gobjGlobalData.BulkEYU = True Then
                    If vobjEmployee.LeaveDate < CDate("06/04/2017") Then
                        eleLeavingDate = rxdocGovTalk.createElement("LeavingDate")
                        eletxtLeavingDate = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(vobjEmployee.LeaveDate))
                    End If
                Else
                    eleLeavingDate = rxdocGovTalk.createElement("LeavingDate")
                    eletxtLeavingDate = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(vobjEmployee.LeaveDate))
                End If
            End If

            ' Payment is always created, so Employment always gets a Payment child. It can be
            ' empty when every figure is zero or the EYU lookup fails.
            elePayment = rxdocGovTalk.createElement("Payment")

            ' With an EYU key, figures are copied from the stored EYU record as they are, with no
            ' brought-forward arithmetic. Each figure is written only when it is non-zero, so a
            ' zero TaxPaid gives no Tax element rather than "0.00".
            If vlngPKEYU > 0 Then
                If gobjVELRERIX.TorteTecSelectEntity("EYU", vlngPKEYU, colEYUs) = True Then
                    objEYU = colEYUs.Item(1)
                    If objEYU.TaxCode.Length > 0 Then
                        eleTaxCode = rxdocGovTalk.createElement("TaxCode")
                        eletxtTaxCode = rxdocGovTalk.createTextNode(objEYU.TaxCode)
                    End If
                    ldblPayPeriodTaxableGross = objEYU.TaxableGross
                    If ldblPayPeriodTaxableGross <> 0 Then
                        eleTaxablePay = rxdocGovTalk.createElement("TaxablePay")
                        eletxtTaxablePay = rxdocGovTalk.createTextNode(FormatString(ldblPayPeriodTaxableGross, "################0.00"))
                    End If
                    ldblStudentLoanPeriod = objEYU.StudentLoan
                    If ldblStudentLoanPeriod <> 0 Then
                        eleStudentLoanRecovered = rxdocGovTalk.createElement("StudentLoanRecovered")
                        eletxtStudentLoanRecovered = rxdocGovTalk.createTextNode(FormatString(ldblStudentLoanPeriod, "################0.00"))
                    End If
                    ldblTaxPeriod = objEYU.TaxPaid
                    If ldblTaxPeriod <> 0 Then
                        eleTax = rxdocGovTalk.createElement("Tax")
                        eletxtTax = rxdocGovTalk.createTextNode(FormatString(ldblTaxPeriod, "################0.00"))
                    End If
                    ldblSSPPeriod = objEYU.SSP
                    If ldblSSPPeriod <> 0 Then
                        eleSSP = rxdocGovTalk.createElement("SSP")
                        eletxtSSP = rxdocGovTalk.createTextNode(FormatString(ldblSSPPeriod, "################0.00"))
                    End If
                    ldblSMPPeriod = objEYU.SMP
                    If ldblSMPPeriod <> 0 Then
                        eleSMP = rxdocGovTalk.createElement("SMP")
                        eletxtSMP = rxdocGovTalk.createTextNode(FormatString(ldblSMPPeriod, "################0.00"))
                    End If
                    ldblOSPPPeriod = objEYU.OSPP
                    If ldblOSPPPeriod <> 0 Then
                        eleOSPP = rxdocGovTalk.createElement("OSPP")
                        eletxtOSPP = rxdocGovTalk.createTextNode(FormatString(ldblOSPPPeriod, "################0.00"))
                    End If
                    ldblSAPPeriod = objEYU.SAP
                    If ldblSAPPeriod <> 0 Then
                        eleSAP = rxdocGovTalk.createElement("SAP")
                        eletxtSAP = rxdocGovTalk.createTextNode(FormatString(ldblSAPPeriod, "################0.00"))
                    End If
                    ldblAPSPP = objEYU.ASPP
                    If ldblAPSPP <> 0 Then
                        eleASPP = rxdocGovTalk.createElement("ASPP")
                        eletxtASPP = rxdocGovTalk.createTextNode(FormatString(ldblAPSPP, "################0.00"))
                    End If
                End If
            Else
                ' The pay record's tax code is used whenever it is not Nothing. An empty string
                ' there gives no TaxCode at all, because the employee's CurTaxCode is used only
                ' when the pay's code is Nothing.
                If vobjPay.TaxCode IsNot Nothing Then
                    If vobjPay.TaxCode.Length > 0 Then
                        eleTaxCode = rxdocGovTalk.createElement("TaxCode")
                        eletxtTaxCode = rxdocGovTalk.createTextNode(vobjPay.TaxCode)
                    End If
                Else
                    If vobjEmployee.CurTaxCode.Length > 0 Then
                        eleTaxCode = rxdocGovTalk.createElement("TaxCode")
                        eletxtTaxCode = rxdocGovTalk.createTextNode(vobjEmployee.CurTaxCode)
                    End If
                End If

                ' In year-to-date mode the figure is brought-forward plus current. For example,
                ' BFTaxGrs 1000 and TaxGrs 250 give 1250. Outside year-to-date mode the element is
                ' only written when the current-period TaxGrs is non-zero; in year-to-date mode a
                ' non-zero brought-forward value also writes it.
                If vobjPay.TaxGrs <> 0 Or (vblnCalculateEYUYTDFigures = True And vobjPay.BFTaxGrs <> 0) Then
                    If vblnCalculateEYUYTDFigures = True Then
                        ldblPayPeriodTaxableGross = vobjPay.BFTaxGrs + vobjPay.TaxGrs
                    Else
                        ldblPayPeriodTaxableGross = vobjPay.TaxGrs
                    End If
                    eleTaxablePay = rxdocGovTalk.createElement("TaxablePay")
                    eletxtTaxablePay = rxdocGovTalk.createTextNode(FormatString(ldblPayPeriodTaxableGross, "################0.00"))
                End If

                ' Follows the same rule as TaxablePay. For example, BFSLoan 40 and SLoanDedn 10
                ' give "50.00" in year-to-date mode and "10.00" otherwise, while SLoanDedn 0 with
                ' BFSLoan 40 writes nothing outside year-to-date mode.
                If vobjPay.SLoanDedn <> 0 Or (vblnCalculateEYUYTDFigures = True And vobjPay.BFSLoan <> 0) Then
                    If vblnCalculateEYUYTDFigures = True Then
                        ldblStudentLoanPeriod = vobjPay.BFSLoan + vobjPay.SLoanDedn
                    Else
                        ldblStudentLoanPeriod = vobjPay.SLoanDedn
                    End If
                    eleStudentLoanRecovered = rxdocGovTalk.createElement("StudentLoanRecovered")
                    eletxtStudentLoanRecovered = rxdocGovTalk.createTextNode(FormatString(ldblStudentLoanPeriod, "################0.00"))
                End If

                ' For example, BFTax 300 and Tax 75 give "375.00" in year-to-date mode and "75.00"
                ' otherwise. A negative amount is non-zero, so it is still written.
                If vobjPay.Tax <> 0 Or (vblnCalculateEYUYTDFigures = True And vobjPay.BFTax <> 0) Then
                    If vblnCalculateEYUYTDFigures = True Then
                        ldblTaxPeriod = vobjPay.BFTax + vobjPay.Tax
                    Else
                        ldblTaxPeriod = vobjPay.Tax
                    End If
                    eleTax = rxdocGovTalk.createElement("Tax")
                    eletxtTax = rxdocGovTalk.createTextNode(FormatString(ldblTaxPeriod, "################0.00"))
                End If

                ' This test includes the brought-forward amount in both modes, unlike TaxablePay,
                ' StudentLoanRecovered and Tax above, which include it only in year-to-date mode. With a
                ' zero current SSP and a non-zero brought-forward SSP, the element is still
                ' written, and its value is 0.00 when year-to-date figures are off. The same holds
                ' for SMP, OSPP and SAP below.
                If vobjPay.BFSSP + vobjPay.SSP <> 0 Then
                    If vblnCalculateEYUYTDFigures = True Then
                        ldblSSPPeriod = vobjPay.BFSSP + vobjPay.SSP
                    Else
                        ldblSSPPeriod = vobjPay.SSP
                    End If
                    eleSSP = rxdocGovTalk.createElement("SSP")
                    eletxtSSP = rxdocGovTalk.createTextNode(FormatString(ldblSSPPeriod, "################0.00"))
                End If

                If vobjPay.BFSMP + vobjPay.SMP <> 0 Then
                    If vblnCalculateEYUYTDFigures = True Then
                        ldblSMPPeriod = vobjPay.BFSMP + vobjPay.SMP
                    Else
                        ldblSMPPeriod = vobjPay.SMP
                    End If
                    eleSMP = rxdocGovTalk.createElement("SMP")
                    eletxtSMP = rxdocGovTalk.createTextNode(FormatString(ldblSMPPeriod, "################0.00"))
                End If

                If vobjPay.BFOSPP + vobjPay.OSPP <> 0 Then
                    If vblnCalculateEYUYTDFigures = True Then
                        ldblOSPPPeriod = vobjPay.BFOSPP + vobjPay.OSPP
                    Else
                        ldblOSPPPeriod = vobjPay.OSPP
                    End If
                    eleOSPP = rxdocGovTalk.createElement("OSPP")
                    eletxtOSPP = rxdocGovTalk.createTextNode(FormatString(ldblOSPPPeriod, "################0.00"))
                End If

                If vobjPay.BFSAP + vobjPay.SAP <> 0 Then
                    If vblnCalculateEYUYTDFigures = True Then
                        ldblSAPPeriod = vobjPay.BFSAP + vobjPay.SAP
                    Else
                        ldblSAPPeriod = vobjPay.SAP
                    End If
                    eleSAP = rxdocGovTalk.createElement("SAP")
                    eletxtSAP = rxdocGovTalk.createTextNode(FormatString(ldblSAPPeriod, "################0.00"))
                End If
            End If

            ' The Employment element is attached before its children. This works because DOM
            ' appends are live: children appended later still appear under it in the output.
            rxeleEmployee.appendChild(eleEmployment)

            ' The Starter group needs the year flag to still be True and the caller not to have
            ' written one already. Setting the shared flag here makes any further call for the
            ' same employee skip the group.
            If lblnYear1213 = True And rblnStarterDetailsAlreadySet = False Then
                rblnStarterDetailsAlreadySet = True
                eleEmployment.appendChild(eleStarter)
                If eletxtStartDate IsNot Nothing Then
                    eleStartDate.appendChild(eletxtStartDate)
                    eleStarter.appendChild(eleStartDate)
                End If
                ' StartDec is attached only when the flag is set and a text node was prepared, so
                ' a P46 declaration with no declaration flag set gives a Starter without StartDec.
                If lblnStarterRecordAdded = True Then
                    If eletxtStartDec IsNot Nothing Then
                        eleStartDec.appendChild(eletxtStartDec)
                        eleStarter.appendChild(eleStartDec)
                    End If
                End If
                If eletxtStudentLoan IsNot Nothing Then
                    eleStudentLoan.appendChild(eletxtStudentLoan)
                    eleStarter.appendChild(eleStudentLoan)
                End If
                ' eleSeconded is created in the same branch that sets this flag, so the child
                ' appends below can rely on it existing when their text nodes are set.
                If lblnOccPensionRecordAdded = True Then
                    If eleSeconded IsNot Nothing Then
                        eleStarter.appendChild(eleSeconded)
                    End If
                    If eletxtStayOver6Months IsNot Nothing Then
                        eleStayOver6Months.appendChild(eletxtStayOver6Months)
                        eleSeconded.appendChild(eleStayOver6Months)
                    End If
                    If eletxtStayLessThan6Months IsNot Nothing Then
                        eleStayLessThan6Months.appendChild(eletxtStayLessThan6Months)
                        eleSeconded.appendChild(eleStayLessThan6Months)
                    End If
                    If eletxtInOutUK IsNot Nothing Then
                        eleInOutUK.appendChild(eletxtInOutUK)
                        eleSeconded.appendChild(eleInOutUK)
                    End If
                    If eletxtEEACommCit IsNot Nothing Then
                        eleEEACommCit.appendChild(eletxtEEACommCit)
                        eleSeconded.appendChild(eleEEACommCit)
                    End If
                    If eletxtEPM6 IsNot Nothing Then
                        eleEPM6.appendChild(eletxtEPM6)
                        eleSeconded.appendChild(eleEPM6)
                    End If
                End If
                ' Bereaved and Amount are nested in OccPension, and they exist only when the
                ' SchemeType branch created OccPension, so the nested appends have a parent.
                If eleOccPension IsNot Nothing Then
                    eleStarter.appendChild(eleOccPension)
                End If
                If eletxtBereaved IsNot Nothing Then
                    eleBereaved.appendChild(eletxtBereaved)
                    eleOccPension.appendChild(eleBereaved)
                End If
                If eletxtAmount IsNot Nothing Then
                    eleAmount.appendChild(eletxtAmount)
                    eleOccPension.appendChild(eleAmount)
                End If
            End If

            ' The order of appends here fixes the element order under Employment: Starter, then
            ' PayId, LeavingDate and Payment, then whatever the NI helper adds.
            If eletxtPayId IsNot Nothing Then
                elePayId.appendChild(eletxtPayId)
                eleEmployment.appendChild(elePayId)
            End If

            If eletxtLeavingDate IsNot Nothing Then
                eleLeavingDate.appendChild(eletxtLeavingDate)
                eleEmployment.appendChild(eleLeavingDate)
            End If

            If elePayment IsNot Nothing Then
                eleEmployment.appendChild(elePayment)
            End If
            ' Payment children are appended in a fixed order: TaxCode, TaxablePay,
            ' StudentLoanRecovered, Tax, SSP, SMP, OSPP, SAP, ASPP. Each one is attached only if
            ' its text node was prepared.
            If eletxtTaxCode IsNot Nothing Then
                eleTaxCode.appendChild(eletxtTaxCode)
                elePayment.appendChild(eleTaxCode)
            End If
            If eletxtTaxablePay IsNot Nothing Then
                eleTaxablePay.appendChild(eletxtTaxablePay)
                elePayment.appendChild(eleTaxablePay)
            End If
            If eletxtStudentLoanRecovered IsNot Nothing Then
                eleStudentLoanRecovered.appendChild(eletxtStudentLoanRecovered)
                elePayment.appendChild(eleStudentLoanRecovered)
            End If
            If eletxtTax IsNot Nothing Then
                eleTax.appendChild(eletxtTax)
                elePayment.appendChild(eleTax)
            End If
            If eletxtSSP IsNot Nothing Then
                eleSSP.appendChild(eletxtSSP)
                elePayment.appendChild(eleSSP)
            End If
            If eletxtSMP IsNot Nothing Then
                eleSMP.appendChild(eletxtSMP)
                elePayment.appendChild(eleSMP)
            End If
            If eletxtOSPP IsNot Nothing Then
                eleOSPP.appendChild(eletxtOSPP)
                elePayment.appendChild(eleOSPP)
            End If
            If eletxtSAP IsNot Nothing Then
                eleSAP.appendChild(eletxtSAP)
                elePayment.appendChild(eleSAP)
            End If
            If eletxtASPP IsNot Nothing Then
                eleASPP.appendChild(eletxtASPP)
                elePayment.appendChild(eleASPP)
            End If

            ' In year-to-date mode the NI helpers receive a period range starting at 1, so they
            ' cover every period from the first up to vlngPeriodEnd.
            If vblnCalculateEYUYTDFigures = True Then vlngPeriodStart = 1
            ' With an EYU key, the single-employee NI helper is called and also receives the key.
            ' Otherwise the general helper runs only outside bulk mode, so a bulk run without an
            ' EYU key adds no NI content here. The helpers' return values are not used, so they
            ' never change this function's result.
            If vlngPKEYU > 0 Then
                CreateEYUEmploymentNILettersAndValuesFor1Ee(rxdocGovTalk, eleEmployment,
                                            vobjEmployee,
                                            vlngPKLUPayFrequency,
                                            vlngPeriodStart,
                                            vlngPeriodEnd,
                                            vblnFirstFPS,
                                            vobjPay,
                                            vcolPayNIs,
                                            vlngPKRTILog,
                                            rblnStarterDetailsAlreadySet,
                                            vblnCalculateEYUYTDFigures,
                                            vlngPKEYU)
            Else
                If gobjGlobalData.BulkEYU = False Then
                    CreateEYUEmploymentNILettersAndValues(rxdocGovTalk, eleEmployment,
                                            vobjEmployee,
                                            vlngPKLUPayFrequency,
                                            vlngPeriodStart,
                                            vlngPeriodEnd,
                                            vblnFirstFPS,
                                            vobjPay,
                                            vcolPayNIs,
                                            vlngPKRTILog,
                                            rblnStarterDetailsAlreadySet,
                                            vblnCalculateEYUYTDFigures)
                End If
            End If

            '***** Now mark the pay records sent as sent *****
            If vobjPay.PKPay > 0 Then
                ' Only a pay record with a positive key is stamped with the log key and saved.
                ' This save result replaces any earlier result from the declaration saves.
                vobjPay.FKRTILog = vlngPKRTILog
                CreateEYUEmployment1213 = gobjVELRERIX.TorteTecUpdateEntity("Pay", vobjPay)
            End If

            '***** Now mark the EYU records sent as sent *****
            If vlngPKEYU > 0 Then
                ' When both the pay save and the EYU save run, the EYU save comes last, so its
                ' outcome is the value the function returns.
                objEYU.FKRTILog = vlngPKRTILog
                CreateEYUEmployment1213 = gobjVELRERIX.TorteTecUpdateEntity("EYU", objEYU)
            End If
            lclsEmployee = Nothing

        Catch ex As Exception
            ' Inside a Visual Basic Catch, the Err object reflects the caught exception, so its
            ' Source can be read and changed here.
            Dim lerrException As ErrObject
            lerrException = Err

            ' Errors raised with source "NORSAVEL" are relabelled with this module and method name
            ' before display. Exceptions are shown to the user and are not rethrown.
            If UCase(lerrException.Source) = "NORSAVEL" Then
                ' Uses reflection to build the new source name, which gives
                ' "modRTI.CreateEYUEmployment1213" for this method.
                lerrException.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            End If

            ' The message is shown to the user, the function returns False, and the caller
            ' continues without an exception.
            DisplayErrorMessage(Err)
            CreateEYUEmployment1213 = False

            lerrException = Nothing

        End Try

    End Function
End Module
