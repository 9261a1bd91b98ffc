' Builds one Employment element of an end-of-year update for a single employee inside a GovTalk
' XML document held in MSXML2 DOM objects, and stamps the related database records with the RTI
' log key. CreateEYUEmployment1516 works in two passes. It first gathers data and creates detached
' elements and text nodes for starter details (from the employee's P46 and expatriate
' declarations), payroll ID, leaving date and year figures. It then attaches, in a fixed order
' under Employment, the ones whose text was produced. Year figures come either from a stored EYU
' record, when vlngPKEYU is positive, or from the passed Pay object, optionally summed with
' brought-forward values; NI letters and values are added by a separate module routine. The ByRef
' flag rblnStarterDetailsAlreadySet lets a caller that passes the same variable across calls get
' the Starter block at most once.
Option Strict Off
Option Explicit On

Imports QTACBLL
Imports QTACBLL.clsQTACBL
Imports QTACBLL.clsGenericBL
Imports QTACBLL.clsCommonBL
Imports TelreNia
Imports TelreNia.clsGenericCommonBL
Imports TALMEVIKPayslipBLL
Imports TALMEVIKPayslipBLL.clsGenericPayslipBL

Imports VELRERIX
Imports VELRERIX.clsGenericPayslip1718BL
Imports VELRERIX.clsVELRERIX


Imports TALMEVIKPayroll

Partial Module modRTI


#Region "Create XML: EYU Type"

    ''' <summary>
    ''' Returns True unless a later database update or insert reports failure, because each
    ''' persistence call below overwrites the return value and the last one to run decides it. On an
    ''' exception the error is shown and the function returns whatever value it held at that moment.
    ''' </summary>
    Public Function CreateEYUEmployment1516(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleEmployee As MSXML2.IXMLDOMElement, _
                                  ByVal vobjEmployee As VELRERIX.clsEmployee, _
                                  ByVal vlngPKLUPayFrequency As Long, _
                                  ByVal vlngPeriodStart As Long, _
                                  ByVal vlngPeriodEnd As Long, _
                                  ByVal vblnFirstFPS As Boolean, _
                              ByVal vobjPay As VELRERIX.clsPay, _
                                ByVal vcolPayNIs As VELRERIX.clsPayNIs, _
                                  ByVal vlngPKRTILog As Long, _
                                  ByRef rblnStarterDetailsAlreadySet As Boolean, _
                                  ByVal vblnCalculateEYUYTDFigures As Boolean, _
                                  ByVal vlngPKEYU As Integer _
                                  ) As Boolean

        ' Each output element is paired with a text node. Elements are created during the
        ' gathering pass and attached only in the assembly pass further down, where a non-Nothing
        ' text node is the test for whether the element is written.
        Dim eleEmployment As MSXML2.IXMLDOMElement = Nothing
        Dim eleStarter As MSXML2.IXMLDOMElement = Nothing
        Dim eleStartDate As MSXML2.IXMLDOMElement = Nothing
        Dim txtStartDate As MSXML2.IXMLDOMText = Nothing
        Dim eleStartDec As MSXML2.IXMLDOMElement = Nothing
        Dim txtStartDec As MSXML2.IXMLDOMText = Nothing
        Dim eleStudentLoan As MSXML2.IXMLDOMElement = Nothing
        Dim txtStudentLoan As MSXML2.IXMLDOMText = Nothing
        Dim eleSeconded As MSXML2.IXMLDOMElement = Nothing
        Dim eleStayOver6Months As MSXML2.IXMLDOMElement = Nothing
        Dim txtStayOver6Months As MSXML2.IXMLDOMText = Nothing
        Dim eleStayLessThan6Months As MSXML2.IXMLDOMElement = Nothing
        Dim txtStayLessThan6Months As MSXML2.IXMLDOMText = Nothing
        Dim eleInOutUK As MSXML2.IXMLDOMElement = Nothing
        Dim txtInOutUK As MSXML2.IXMLDOMText = Nothing
        Dim eleEEACommCit As MSXML2.IXMLDOMElement = Nothing
        Dim txtEEACommCit As MSXML2.IXMLDOMText = Nothing
        Dim eleEPM6 As MSXML2.IXMLDOMElement = Nothing
        Dim txtEPM6 As MSXML2.IXMLDOMText = Nothing
        Dim eleOccPension As MSXML2.IXMLDOMElement = Nothing
        Dim eleBereaved As MSXML2.IXMLDOMElement = Nothing
        Dim txtBereaved As MSXML2.IXMLDOMText = Nothing
        Dim eleAmount As MSXML2.IXMLDOMElement = Nothing
        Dim txtAmount As MSXML2.IXMLDOMText = Nothing
        Dim elePayId As MSXML2.IXMLDOMElement = Nothing
        Dim txtPayId As MSXML2.IXMLDOMText = Nothing
        Dim elePayIdChgd As MSXML2.IXMLDOMElement = Nothing
        Dim elePayrollIdChangedIndicator As MSXML2.IXMLDOMElement = Nothing
        Dim txtPayrollIdChangedIndicator As MSXML2.IXMLDOMText = Nothing
        Dim eleOldPayrollId As MSXML2.IXMLDOMElement = Nothing
        Dim txtOldPayrollId As MSXML2.IXMLDOMText = Nothing
        Dim eleIrrEmp As MSXML2.IXMLDOMElement = Nothing
        Dim txtIrrEmp As MSXML2.IXMLDOMText = Nothing
        Dim eleLeavingDate As MSXML2.IXMLDOMElement = Nothing
        Dim txtLeavingDate As MSXML2.IXMLDOMText = Nothing
        Dim elePayment As MSXML2.IXMLDOMElement = Nothing
        Dim eleTaxCode As MSXML2.IXMLDOMElement = Nothing
        Dim txtTaxCode As MSXML2.IXMLDOMText = Nothing
        Dim eleTaxablePay As MSXML2.IXMLDOMElement = Nothing
        Dim txtTaxablePay As MSXML2.IXMLDOMText = Nothing
        Dim eleEmpeePenContribnsPaid As MSXML2.IXMLDOMElement = Nothing
        Dim txtEmpeePenContribnsPaid As MSXML2.IXMLDOMText = Nothing
        Dim eleEmpeePenContribnsNotPaid As MSXML2.IXMLDOMElement = Nothing
        Dim txtEmpeePenContribnsNotPaid As MSXML2.IXMLDOMText = Nothing
        Dim eleStudentLoanRecovered As MSXML2.IXMLDOMElement = Nothing
        Dim txtStudentLoanRecovered As MSXML2.IXMLDOMText = Nothing
        Dim eleTax As MSXML2.IXMLDOMElement = Nothing
        Dim txtTax As MSXML2.IXMLDOMText = Nothing
        Dim eleSSP As MSXML2.IXMLDOMElement = Nothing
        Dim txtSSP As MSXML2.IXMLDOMText = Nothing
        Dim eleSMP As MSXML2.IXMLDOMElement = Nothing
        Dim txtSMP As MSXML2.IXMLDOMText = Nothing
        Dim eleSAP As MSXML2.IXMLDOMElement = Nothing
        Dim txtSAP As MSXML2.IXMLDOMText = Nothing
        Dim eleSPP As MSXML2.IXMLDOMElement = Nothing
        Dim txtSPP As MSXML2.IXMLDOMText = Nothing
        Dim eleShPP As MSXML2.IXMLDOMElement = Nothing
        Dim txtShPP As MSXML2.IXMLDOMText = Nothing

        'Is starter?
        Dim vblnStarter As Boolean = False
        ' These hold the two four-character years cut from the global tax-year string; they bound
        ' the window used to decide whether the employee joined in the current year.
        Dim strCTaxYear As String = ""
        Dim strNTaxYear As String = ""
        Dim vblnStatementSet As Boolean = False
        Dim strTaxCode As String = ""

        ' Year figures are copied into these doubles before formatting so each can be tested for
        ' zero once and then written.
        Dim dblEmployeePenContrAmountPaidTaxYear As Double = 0
        Dim dblEmployeePenContrAmountDueTaxYear As Double = 0
        Dim dblSLoanRecovered As Double = 0
        Dim dblTaxPaidTaxYear As Double = 0
        Dim dblTaxablePayTaxYear As Double = 0
        Dim dblSSPPaidTotal As Double = 0
        Dim dblSMPPaidTotal As Double = 0
        Dim dblSAPPaidTotal As Double = 0
        Dim dblSPPPaidTotal As Double = 0
        Dim dblSharedPLPaidTotal As Double = 0
        ' Receives the occupational pension amount from GetOccupationalPensionAmount, not an NI
        ' value.
        Dim dblNILettersValue As Double

        Try

            ' Defaults to True so that a run which makes no database calls still reports success.
            CreateEYUEmployment1516 = True
            Dim objEYU As New VELRERIX.clsEYU
            Dim vcolEYUs As New VELRERIX.clsEYUs
            ' objEmployee and vobjEmployee refer to the same object, and both names are used
            ' below.
            Dim objEmployee As clsEmployee = vobjEmployee
            Dim objPayNI As New VELRERIX.clsPayNI

            ' Created up front but attached to rxeleEmployee only after all its possible children
            ' have been prepared.
            eleEmployment = rxdocGovTalk.createElement("Employment")

            ' The tax-year string is read by position: the first year is characters 0 to 3 and the
            ' second starts at index 5, so the value must be at least nine characters long or
            ' Substring throws.
            strCTaxYear = gobjGlobalData.TaxYear.Substring(0, 4)
            strNTaxYear = gobjGlobalData.TaxYear.Substring(5, 4)
            ' A join date inside the current tax-year window makes the employee a starter
            ' candidate; the declaration checks below can still clear this flag.
            If objEmployee.JoinDate >= CDate("06/04/" & strCTaxYear) _
            And objEmployee.JoinDate <= CDate("05/04/" & strNTaxYear) Then
                vblnStarter = True
            End If

            ' blnSOutput permits StartDec to be written in the assembly pass; blnSEPM6Done permits
            ' the Seconded block.
            Dim blnSOutput As Boolean = False
            Dim blnSEPM6Done As Boolean = False

            Dim objP46Declarations As VELRERIX.clsP46Declarations
            Dim objP46Declaration As VELRERIX.clsP46Declaration
            Dim objP46ExPatDeclarations As VELRERIX.clsP46ExPatDeclarations
            Dim objP46ExPatDeclaration As VELRERIX.clsP46ExPatDeclaration
            Dim objRTILogs As VELRERIX.clsRTILogs

            If vblnStarter Then

                ' The sentinel join date means no date is held, so no Starter element, start date
                ' or declaration data is built.
                If objEmployee.JoinDate <> #1/1/1800# Then

                    eleStarter = rxdocGovTalk.createElement("Starter")
                    eleStartDate = rxdocGovTalk.createElement("StartDate")
                    txtStartDate = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(objEmployee.JoinDate))

                    'get P46
                    objP46Declarations = New VELRERIX.clsP46Declarations
                    ' Only the first P46 declaration returned for the employee is used.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", _
                                                            "Employee", _
                                                            CInt(vobjEmployee.PKEmployee), _
                                                            objP46Declarations, _
                                                            "") Then
                        objP46Declaration = objP46Declarations.Item(1)
                        ' A numeric correlation ID is read as the key of the RTI log that last
                        ' carried this declaration. An empty or non-numeric ID skips the log check
                        ' and keeps the employee as a starter.
                        If objP46Declaration.P46CorrelationID.Trim <> "" Then
                            If IsNumeric(objP46Declaration.P46CorrelationID.Trim) Then

                                'get PID
                                objRTILogs = New VELRERIX.clsRTILogs
                                Dim vintPKRTILog As Integer
                                vintPKRTILog = CInt(objP46Declaration.P46CorrelationID.Trim)
                                If gobjVELRERIX.TorteTecSelectEntity("RTILog", _
                                                          vintPKRTILog, _
                                                          objRTILogs) Then

                                    ' A status of "S" on that earlier log means the declaration
                                    ' was already sent, so the starter details are suppressed.
                                    If objRTILogs.Item(1).Status = "S" Then
                                        vblnStarter = False
                                    End If
                                End If

                            End If
                        End If
                        ' A declaration not yet sent supplies the StartDec letter and the student
                        ' loan flag.
                        If vblnStarter Then

                            blnSOutput = True

                            eleStartDec = rxdocGovTalk.createElement("StartDec")

                            ' Checked in order, so the first true flag wins; Declaration3 and
                            ' Declaration4 both give "C". If none is set, txtStartDec stays
                            ' Nothing and no StartDec is written.
                            If objP46Declaration.Declaration1 Then
                                txtStartDec = rxdocGovTalk.createTextNode("A")
                            ElseIf objP46Declaration.Declaration2 Then
                                txtStartDec = rxdocGovTalk.createTextNode("B")
                            ElseIf objP46Declaration.Declaration3 Then
                                txtStartDec = rxdocGovTalk.createTextNode("C")
                            ElseIf objP46Declaration.Declaration4 Then
                                txtStartDec = rxdocGovTalk.createTextNode("C")
                            End If
                            If objP46Declaration.SLoan Then
                                eleStudentLoan = rxdocGovTalk.createElement("StudentLoan")
                                txtStudentLoan = rxdocGovTalk.createTextNode("yes")
                            End If


                            vblnStatementSet = True

                            'Mark this P46 as linked
                            objP46Declaration.P46CorrelationID = vlngPKRTILog.ToString
                            ' Pointing the correlation ID at the current log means a later run
                            ' finds that log and, once its status is "S", stops resending these
                            ' starter details.
                            CreateEYUEmployment1516 = gobjVELRERIX.TorteTecUpdateEntity("P46Declaration",
                                                                    objP46Declaration)

                        End If
                    Else
                        ' With no P46 on file, a new one is inserted with Declaration1 set and
                        ' linked to this log, and StartDec "A" is prepared. It is written only if
                        ' blnSOutput becomes True in the expat step below.
                        objP46Declaration = New VELRERIX.clsP46Declaration
                        With objP46Declaration
                            .FKEmployee = CInt(vobjEmployee.PKEmployee)
                            .P46CorrelationID = vlngPKRTILog.ToString
                            .Declaration1 = True
                        End With
                        CreateEYUEmployment1516 = gobjVELRERIX.TorteTecInsertEntity("P46Declaration",
                                                                    objP46Declaration,
                                                                    -1)

                        eleStartDec = rxdocGovTalk.createElement("StartDec")

                        txtStartDec = rxdocGovTalk.createTextNode("A")

                    End If

                    'get P46ExPat
                    objP46ExPatDeclarations = New VELRERIX.clsP46ExPatDeclarations
                    ' The expatriate declaration is checked in the same way as the P46, and an "S"
                    ' log on it also clears vblnStarter, even when the P46 already produced
                    ' output.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", _
                                                            "Employee", _
                                                            CInt(vobjEmployee.PKEmployee), _
                                                            objP46ExPatDeclarations, _
                                                            "") Then
                        objP46ExPatDeclaration = objP46ExPatDeclarations.Item(1)

                        If objP46ExPatDeclaration.P46ExPatCorrelationID.Trim <> "" Then
                            If IsNumeric(objP46ExPatDeclaration.P46ExPatCorrelationID.Trim) Then

                                'get PID
                                objRTILogs = New VELRERIX.clsRTILogs
                                Dim vintPKRTILog As Integer
                                vintPKRTILog = CInt(objP46ExPatDeclaration.P46ExPatCorrelationID.Trim)
                                If gobjVELRERIX.TorteTecSelectEntity("RTILog",
                                                          vintPKRTILog,
                                                          objRTILogs) Then

                                    If objRTILogs.Item(1).Status = "S" Then
                                        vblnStarter = False
                                    End If
                                End If
                            End If
                        End If
                        ' Expat data is used only when the P46 step produced none. blnSOutput
                        ' stays False on this path, so the StartDec built here is not attached and
                        ' only the Seconded block is written.
                        If vblnStarter And Not blnSOutput Then
                            ' Output ExPat only data if there is no P46 for the present year
                            eleStartDec = rxdocGovTalk.createElement("StartDec")

                            ' The stored Statement text becomes the StartDec value directly, and
                            ' the same value selects which Seconded child is set.
                            txtStartDec = rxdocGovTalk.createTextNode(objP46ExPatDeclaration.Statement)

                            blnSEPM6Done = True
                            eleSeconded = rxdocGovTalk.createElement("Seconded")
                            ' Statement "A", "B" and "C" each select one stay indicator. Any other
                            ' value leaves Seconded with no stay child, though EEACommCit and EPM6
                            ' may still be added.
                            If objP46ExPatDeclaration.Statement = "A" Then
                                eleStayOver6Months = rxdocGovTalk.createElement("StayOver6Months")
                                txtStayOver6Months = rxdocGovTalk.createTextNode("yes")
                            ElseIf objP46ExPatDeclaration.Statement = "B" Then
                                eleStayLessThan6Months = rxdocGovTalk.createElement("StayLessThan6Months")
                                txtStayLessThan6Months = rxdocGovTalk.createTextNode("yes")
                            ElseIf objP46ExPatDeclaration.Statement = "C" Then
                                eleInOutUK = rxdocGovTalk.createElement("InOutUK")
                                txtInOutUK = rxdocGovTalk.createTextNode("yes")
                            End If

                            If objP46ExPatDeclaration.EUCommonWealthCitizen Then
                                eleEEACommCit = rxdocGovTalk.createElement("EEACommCit")
                                txtEEACommCit = rxdocGovTalk.createTextNode("yes")
                            End If

                            If objP46ExPatDeclaration.EPM6Scheme Then
                                eleEPM6 = rxdocGovTalk.createElement("EPM6")
                                txtEPM6 = rxdocGovTalk.createTextNode("yes")
                            End If

                            'Mark this P46ExPat as linked
                            objP46ExPatDeclaration.P46ExPatCorrelationID = vlngPKRTILog.ToString
                            ' Links the expat declaration to the current log so a later run can
                            ' detect that it has been sent.
                            CreateEYUEmployment1516 = gobjVELRERIX.TorteTecUpdateEntity("P46ExPatDeclaration",
                                                                    objP46ExPatDeclaration)

                        End If
                    Else
                        ' Without an expat declaration, the P46 StartDec (found or newly inserted)
                        ' is allowed out.
                        blnSOutput = True

                    End If

                    ' The OccPension block is prepared only when the current company's SchemeType
                    ' is 2.
                    If gobjGlobalData.CurrentCompany.SchemeType = 2 Then
                        eleOccPension = rxdocGovTalk.createElement("OccPension")

                        If objEmployee.SpouseBereaved Then
                            eleBereaved = rxdocGovTalk.createElement("Bereaved")
                            txtBereaved = rxdocGovTalk.createTextNode("yes")
                        End If

                        eleAmount = rxdocGovTalk.createElement("Amount")
                        ' The amount is formatted with at least one integer digit and two
                        ' decimals, the same pattern used for every money figure below.
                        dblNILettersValue = GetOccupationalPensionAmount(vobjEmployee)
                        txtAmount = rxdocGovTalk.createTextNode(FormatString(CStr(dblNILettersValue), "################0.00"))
                    End If

                End If
            End If

            ' Add IRPRNumber
            If Len(objEmployee.IRPRNumber) > 0 Then
                ' PayId is written only when the employee has a payroll ID; an empty string writes
                ' nothing.
                elePayId = rxdocGovTalk.createElement("PayId")
                txtPayId = rxdocGovTalk.createTextNode(objEmployee.IRPRNumber)
            End If

            ' The changed-payroll-ID elements are created here but are not attached in the
            ' assembly pass.
            If Len(objEmployee.OldIRPRNo) > 0 Then
                elePayIdChgd = rxdocGovTalk.createElement("PayIdChgd")
                elePayrollIdChangedIndicator = rxdocGovTalk.createElement("PayrollIdChangedIndicator")
                txtPayrollIdChangedIndicator = rxdocGovTalk.createTextNode("yes")
                eleOldPayrollId = rxdocGovTalk.createElement("OldPayrollId")
                txtOldPayrollId = rxdocGovTalk.createTextNode(objEmployee.OldIRPRNo)
            End If

            'irregular emp
            If objEmployee.IrregularPayment Then
                eleIrrEmp = rxdocGovTalk.createElement("IrrEmp")
                txtIrrEmp = rxdocGovTalk.createTextNode("yes")
            End If

            'leaver
            If objEmployee.LeaveDate <> #1/1/1800# Then
                ' In bulk EYU mode a leaving date is written only when it falls before the fixed
                ' cutoff in this test; otherwise any real leaving date is written.
                If gobjGlobalData.BulkEYU Then
                    If objEmployee.LeaveDate < CDate("06/04/2017") Then
                        eleLeavingDate = rxdocGovTalk.createElement("LeavingDate")
                        txtLeavingDate = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(objEmployee.LeaveDate))
                    End If
                Else
                    eleLeavingDate = rxdocGovTalk.createElement("LeavingDate")
                    txtLeavingDate = rxdocGovTalk.createTextNode(ConvertDateToXMLDateString(objEmployee.LeaveDate))
                End If

            End If

            ' Payment is always created, so Employment always gets a Payment child, even when no
            ' figure inside it is nonzero.
            elePayment = rxdocGovTalk.createElement("Payment")

            ' A positive EYU key takes the year figures from that stored record; otherwise they
            ' come from the Pay object.
            If vlngPKEYU > 0 Then
                ' If the EYU record cannot be loaded, no TaxCode or figure is prepared and Payment
                ' stays empty.
                If gobjVELRERIX.TorteTecSelectEntity("EYU", vlngPKEYU, vcolEYUs) Then
                    objEYU = vcolEYUs.Item(1)

                    If objEYU.TaxCode.Length > 0 Then
                        ' A tax code ending in "M1", in either case, is written without those two
                        ' characters and marked BasisNonCumulative. For example "1060Lm1" becomes
                        ' TaxCode "1060L" with the attribute, and a code of just "M1" writes an
                        ' empty TaxCode.
                        If Right(objEYU.TaxCode, 2).ToUpper = "M1" Then
                            strTaxCode = objEYU.TaxCode.Substring(0, objEYU.TaxCode.Length - 2)
                            eleTaxCode = rxdocGovTalk.createElement("TaxCode")
                            txtTaxCode = rxdocGovTalk.createTextNode(strTaxCode)
                            eleTaxCode.setAttribute("BasisNonCumulative", "yes")
                        Else
                            eleTaxCode = rxdocGovTalk.createElement("TaxCode")
                            txtTaxCode = rxdocGovTalk.createTextNode(objEYU.TaxCode)
                        End If
                    End If

                    ' Each EYU figure is written only when nonzero, so negative values are written
                    ' but zeros are left out. SSP is not taken from the EYU record.
                    dblTaxablePayTaxYear = objEYU.TaxableGross
                    If dblTaxablePayTaxYear <> 0 Then
                        eleTaxablePay = rxdocGovTalk.createElement("TaxablePay")
                        txtTaxablePay = rxdocGovTalk.createTextNode(FormatString(CStr(dblTaxablePayTaxYear), "################0.00"))
                    End If

                    dblEmployeePenContrAmountPaidTaxYear = objEYU.EePenContsPaidUnderNPA
                    If dblEmployeePenContrAmountPaidTaxYear <> 0 Then
                        eleEmpeePenContribnsPaid = rxdocGovTalk.createElement("EmpeePenContribnsPaid")
                        txtEmpeePenContribnsPaid = rxdocGovTalk.createTextNode(FormatString(CStr(dblEmployeePenContrAmountPaidTaxYear), "################0.00"))
                    End If

                    dblEmployeePenContrAmountDueTaxYear = objEYU.EePenContsNotPaidUnderNPA
                    If dblEmployeePenContrAmountDueTaxYear <> 0 Then
                        eleEmpeePenContribnsNotPaid = rxdocGovTalk.createElement("EmpeePenContribnsNotPaid")
                        txtEmpeePenContribnsNotPaid = rxdocGovTalk.createTextNode(FormatString(CStr(dblEmployeePenContrAmountDueTaxYear), "################0.00"))
                    End If

                    dblSLoanRecovered = objEYU.StudentLoan
                    If dblSLoanRecovered <> 0 Then
                        eleStudentLoanRecovered = rxdocGovTalk.createElement("StudentLoanRecovered")
                        txtStudentLoanRecovered = rxdocGovTalk.createTextNode(FormatString(CStr(dblSLoanRecovered), "################0.00"))
                    End If

                    dblTaxPaidTaxYear = objEYU.TaxPaid
                    If dblTaxPaidTaxYear <> 0 Then
                        eleTax = rxdocGovTalk.createElement("Tax")
                        txtTax = rxdocGovTalk.createTextNode(FormatString(CStr(dblTaxPaidTaxYear), "################0.00"))
                    End If

                    dblSMPPaidTotal = objEYU.SMP
                    If dblSMPPaidTotal <> 0 Then
                        eleSMP = rxdocGovTalk.createElement("SMP")
                        txtSMP = rxdocGovTalk.createTextNode(FormatString(CStr(dblSMPPaidTotal), "################0.00"))
                    End If

                    dblSAPPaidTotal = objEYU.SAP
                    If dblSAPPaidTotal <> 0 Then
                        eleSAP = rxdocGovTalk.createElement("SAP")
                        txtSAP = rxdocGovTalk.createTextNode(FormatString(CStr(dblSAPPaidTotal), "################0.00"))
                    End If

                    dblSPPPaidTotal = objEYU.SPP
                    If dblSPPPaidTotal <> 0 Then
                        eleSPP = rxdocGovTalk.createElement("SPP")
                        txtSPP = rxdocGovTalk.createTextNode(FormatString(CStr(dblSPPPaidTotal), "################0.00"))
                    End If

                    dblSharedPLPaidTotal = objEYU.ShPP
                    If dblSharedPLPaidTotal <> 0 Then
                        eleShPP = rxdocGovTalk.createElement("ShPP")
                        txtShPP = rxdocGovTalk.createTextNode(FormatString(CStr(dblSharedPLPaidTotal), "################0.00"))
                    End If

                End If
            Else
                ' A non-Nothing Pay tax code takes precedence even when it is empty, in which case
                ' no TaxCode is written. The employee's current code is used only when the Pay
                ' code is Nothing.
                If vobjPay.TaxCode IsNot Nothing Then
                    If vobjPay.TaxCode.Length > 0 Then
                        eleTaxCode = rxdocGovTalk.createElement("TaxCode")
                        txtTaxCode = rxdocGovTalk.createTextNode(vobjPay.TaxCode)
                    End If
                ElseIf vobjEmployee.CurTaxCode.Length > 0 Then '' If vobjPay.TaxCode Is Nothing Then
                    eleTaxCode = rxdocGovTalk.createElement("TaxCode")
                    txtTaxCode = rxdocGovTalk.createTextNode(vobjEmployee.CurTaxCode)
                End If

                ' On this path the non-cumulative marker comes from the employee's tax basis flag
                ' rather than from an "M1" suffix.
                If Not vobjEmployee.CumulativeTaxBasis AndAlso eleTaxCode IsNot Nothing Then
                    eleTaxCode.setAttribute("BasisNonCumulative", "yes")
                End If

                ' When vblnCalculateEYUYTDFigures is set, the brought-forward figure is added to
                ' get a year-to-date total. For example, BFTaxGrs 10000 + TaxGrs 2000 gives
                ' 12000.00. This element and the loan and tax elements below are written when the
                ' current-period value is nonzero or, in that mode, the brought-forward value is.
                If vobjPay.TaxGrs <> 0 OrElse (vblnCalculateEYUYTDFigures AndAlso vobjPay.BFTaxGrs <> 0) Then
                    ' The brought-forward plus current figure is used only in year-to-date mode;
                    ' otherwise the current-period value alone is written.
                    If vblnCalculateEYUYTDFigures Then ''For EYUs created against multiple payrolls.
                        dblTaxablePayTaxYear = vobjPay.BFTaxGrs + vobjPay.TaxGrs
                    Else ''If vblnCalculateEYUYTDFigures Then
                        dblTaxablePayTaxYear = vobjPay.TaxGrs
                    End If

                    eleTaxablePay = rxdocGovTalk.createElement("TaxablePay")
                    txtTaxablePay = rxdocGovTalk.createTextNode(FormatString(CStr(dblTaxablePayTaxYear), "################0.00"))
                End If

                If vobjPay.SLoanDedn <> 0 OrElse (vblnCalculateEYUYTDFigures AndAlso vobjPay.BFSLoan <> 0) Then
                    If vblnCalculateEYUYTDFigures Then ''For EYUs created against multiple payrolls.
                        dblSLoanRecovered = vobjPay.BFSLoan + vobjPay.SLoanDedn
                    Else ''If vblnCalculateEYUYTDFigures Then
                        dblSLoanRecovered = vobjPay.SLoanDedn
                    End If
                    eleStudentLoanRecovered = rxdocGovTalk.createElement("StudentLoanRecovered")
                    txtStudentLoanRecovered = rxdocGovTalk.createTextNode(FormatString(CStr(dblSLoanRecovered), "################0.00"))
                End If

                If vobjPay.Tax <> 0 OrElse (vblnCalculateEYUYTDFigures AndAlso vobjPay.BFTax <> 0) Then
                    If vblnCalculateEYUYTDFigures Then ''For EYUs created against multiple payrolls.
                        dblTaxPaidTaxYear = vobjPay.BFTax + vobjPay.Tax
                    Else ''If vblnCalculateEYUYTDFigures Then
                        dblTaxPaidTaxYear = vobjPay.Tax
                    End If
                    eleTax = rxdocGovTalk.createElement("Tax")
                    txtTax = rxdocGovTalk.createTextNode(FormatString(CStr(dblTaxPaidTaxYear), "################0.00"))
                End If

                ' For SSP, SMP, SAP, SPP and shared parental pay the test always uses the
                ' brought-forward plus current sum. Outside year-to-date mode, a nonzero
                ' brought-forward with a zero current value still writes the element, with the
                ' value 0.00.
                If vobjPay.BFSSP + vobjPay.SSP <> 0 Then
                    If vblnCalculateEYUYTDFigures Then ''For EYUs created against multiple payrolls.
                        dblSSPPaidTotal = vobjPay.BFSSP + vobjPay.SSP
                    Else ''If vblnCalculateEYUYTDFigures Then
                        dblSSPPaidTotal = vobjPay.SSP
                    End If
                    eleSSP = rxdocGovTalk.createElement("SSP")
                    txtSSP = rxdocGovTalk.createTextNode(FormatString(CStr(dblSSPPaidTotal), "################0.00"))
                End If

                If vobjPay.BFSMP + vobjPay.SMP <> 0 Then
                    If vblnCalculateEYUYTDFigures Then ''For EYUs created against multiple payrolls.
                        dblSMPPaidTotal = vobjPay.BFSMP + vobjPay.SMP
                    Else ''If vblnCalculateEYUYTDFigures Then
                        dblSMPPaidTotal = vobjPay.SMP
                    End If
                    eleSMP = rxdocGovTalk.createElement("SMP")
                    txtSMP = rxdocGovTalk.createTextNode(FormatString(CStr(dblSMPPaidTotal), "################0.00"))
                End If

                If vobjPay.BFSAP + vobjPay.SAP <> 0 Then
                    If vblnCalculateEYUYTDFigures Then ''For EYUs created against multiple payrolls.
                        dblSAPPaidTotal = vobjPay.BFSAP + vobjPay.SAP
                    Else ''If vblnCalculateEYUYTDFigures Then
                        dblSAPPaidTotal = vobjPay.SAP
                    End If
                    eleSAP = rxdocGovTalk.createElement("SAP")
                    txtSAP = rxdocGovTalk.createTextNode(FormatString(CStr(dblSAPPaidTotal), "################0.00"))
                End If

                If vobjPay.BFSPP + vobjPay.SPP <> 0 Then
                    If vblnCalculateEYUYTDFigures Then ''For EYUs created against multiple payrolls.
                        dblSPPPaidTotal = vobjPay.BFSPP + vobjPay.SPP
                    Else ''If vblnCalculateEYUYTDFigures Then
                        dblSPPPaidTotal = vobjPay.SPP
                    End If
                    eleSPP = rxdocGovTalk.createElement("SPP")
                    txtSPP = rxdocGovTalk.createTextNode(FormatString(CStr(dblSPPPaidTotal), "################0.00"))
                End If

                If vobjPay.BFSharedPL + vobjPay.SharedPL <> 0 Then
                    If vblnCalculateEYUYTDFigures Then ''For EYUs created against multiple payrolls.
                        dblSharedPLPaidTotal = vobjPay.BFSharedPL + vobjPay.SharedPL
                    Else ''If vblnCalculateEYUYTDFigures Then
                        dblSharedPLPaidTotal = vobjPay.SharedPL
                    End If
                    eleShPP = rxdocGovTalk.createElement("ShPP")
                    txtShPP = rxdocGovTalk.createTextNode(FormatString(CStr(dblSharedPLPaidTotal), "################0.00"))
                End If

            End If

            ' Employment is attached before its children; later appendChild calls on it still show
            ' up in the document because the element is the live node.
            rxeleEmployee.appendChild(eleEmployment)

            ' The ByRef flag is set at the first write so that later calls passing the same
            ' variable skip the Starter block.
            If vblnStarter And Not rblnStarterDetailsAlreadySet Then
                rblnStarterDetailsAlreadySet = True

                ' eleStarter exists here because vblnStarter can only be True when the join date
                ' falls in the window, which excludes the sentinel date.
                eleEmployment.appendChild(eleStarter)
                If txtStartDate IsNot Nothing Then
                    eleStartDate.appendChild(txtStartDate)
                    eleStarter.appendChild(eleStartDate)
                End If

                ' StartDec is attached only when the P46 path, or the absence of an expat record,
                ' allowed it.
                If blnSOutput Then
                    If txtStartDec IsNot Nothing Then
                        eleStartDec.appendChild(txtStartDec)
                        eleStarter.appendChild(eleStartDec)
                    End If
                End If

                If txtStudentLoan IsNot Nothing Then
                    eleStudentLoan.appendChild(txtStudentLoan)
                    eleStarter.appendChild(eleStudentLoan)
                End If

                ' The Seconded block and its children come only from the expat declaration path.
                If blnSEPM6Done Then
                    If eleSeconded IsNot Nothing Then
                        eleStarter.appendChild(eleSeconded)
                    End If
                    If txtStayOver6Months IsNot Nothing Then
                        eleStayOver6Months.appendChild(txtStayOver6Months)
                        eleSeconded.appendChild(eleStayOver6Months)
                    End If
                    If txtStayLessThan6Months IsNot Nothing Then
                        eleStayLessThan6Months.appendChild(txtStayLessThan6Months)
                        eleSeconded.appendChild(eleStayLessThan6Months)
                    End If
                    If txtInOutUK IsNot Nothing Then
                        eleInOutUK.appendChild(txtInOutUK)
                        eleSeconded.appendChild(eleInOutUK)
                    End If
                    If txtEEACommCit IsNot Nothing Then
                        eleEEACommCit.appendChild(txtEEACommCit)
                        eleSeconded.appendChild(eleEEACommCit)
                    End If
                    If txtEPM6 IsNot Nothing Then
                        eleEPM6.appendChild(txtEPM6)
                        eleSeconded.appendChild(eleEPM6)
                    End If
                End If

                ' OccPension and its children exist only when the scheme type test above passed.
                If eleOccPension IsNot Nothing Then
                    eleStarter.appendChild(eleOccPension)
                End If
                If txtBereaved IsNot Nothing Then
                    eleBereaved.appendChild(txtBereaved)
                    eleOccPension.appendChild(eleBereaved)
                End If
                If txtAmount IsNot Nothing Then
                    eleAmount.appendChild(txtAmount)
                    eleOccPension.appendChild(eleAmount)
                End If
            End If

            ' Employment children are attached in the order Starter, PayId, LeavingDate, Payment,
            ' which is the order they take in the output document.
            If txtPayId IsNot Nothing Then
                elePayId.appendChild(txtPayId)
                eleEmployment.appendChild(elePayId)
            End If

            If txtLeavingDate IsNot Nothing Then
                eleLeavingDate.appendChild(txtLeavingDate)
                eleEmployment.appendChild(eleLeavingDate)
            End If

            ' Always true here because Payment was created unconditionally above.
            If elePayment IsNot Nothing Then
                eleEmployment.appendChild(elePayment)
            End If

            ' Payment children follow this fixed sequence, so reordering these blocks changes the
            ' generated XML.
            If txtTaxCode IsNot Nothing Then
                eleTaxCode.appendChild(txtTaxCode)
                elePayment.appendChild(eleTaxCode)
            End If
            If txtTaxablePay IsNot Nothing Then
                eleTaxablePay.appendChild(txtTaxablePay)
                elePayment.appendChild(eleTaxablePay)
            End If
            If txtEmpeePenContribnsPaid IsNot Nothing Then
                eleEmpeePenContribnsPaid.appendChild(txtEmpeePenContribnsPaid)
                elePayment.appendChild(eleEmpeePenContribnsPaid)
            End If
            If txtEmpeePenContribnsNotPaid IsNot Nothing Then
                eleEmpeePenContribnsNotPaid.appendChild(txtEmpeePenContribnsNotPaid)
                elePayment.appendChild(eleEmpeePenContribnsNotPaid)
            End If
            If txtStudentLoanRecovered IsNot Nothing Then
                eleStudentLoanRecovered.appendChild(txtStudentLoanRecovered)
                elePayment.appendChild(eleStudentLoanRecovered)
            End If
            If txtTax IsNot Nothing Then
                eleTax.appendChild(txtTax)
                elePayment.appendChild(eleTax)
            End If
            If txtSMP IsNot Nothing Then
                eleSMP.appendChild(txtSMP)
                elePayment.appendChild(eleSMP)
            End If
            If txtSPP IsNot Nothing Then
                eleSPP.appendChild(txtSPP)
                elePayment.appendChild(eleSPP)
            End If
            If txtSAP IsNot Nothing Then
                eleSAP.appendChild(txtSAP)
                elePayment.appendChild(eleSAP)
            End If
            If txtShPP IsNot Nothing Then
                eleShPP.appendChild(txtShPP)
                elePayment.appendChild(eleShPP)
            End If

            ' vlngPeriodStart is passed ByVal, so this only makes the NI routine called next start
            ' from period 1 in year-to-date mode.
            If vblnCalculateEYUYTDFigures Then
                vlngPeriodStart = 1
            End If

            ' The NI part comes from the single-EYU routine when a record key is given; in bulk
            ' EYU mode without a key, no NI part is added.
            If vlngPKEYU > 0 Then
                CreateEYUEmploymentNILettersAndValuesFor1Ee(rxdocGovTalk, eleEmployment, vobjEmployee, vlngPKLUPayFrequency, vlngPeriodStart, vlngPeriodEnd, vblnFirstFPS, vobjPay, vcolPayNIs, vlngPKRTILog, rblnStarterDetailsAlreadySet, vblnCalculateEYUYTDFigures, vlngPKEYU)
            Else
                If Not gobjGlobalData.BulkEYU Then
                    CreateEYUEmploymentNILettersAndValues(rxdocGovTalk, eleEmployment, vobjEmployee, vlngPKLUPayFrequency, vlngPeriodStart, vlngPeriodEnd, vblnFirstFPS, vobjPay, vcolPayNIs, vlngPKRTILog, rblnStarterDetailsAlreadySet, vblnCalculateEYUYTDFigures)
                End If

            End If
            ' A saved Pay row is linked to this RTI log; an unsaved one (key zero or below) is
            ' left unchanged.
            If vobjPay.PKPay > 0 Then
                vobjPay.FKRTILog = vlngPKRTILog
                CreateEYUEmployment1516 = gobjVELRERIX.TorteTecUpdateEntity("Pay",
                                                                        vobjPay)
            End If
            ' The EYU record is linked to this log, and this update decides the return value when
            ' it runs.
            If vlngPKEYU > 0 Then
                objEYU.FKRTILog = vlngPKRTILog
                CreateEYUEmployment1516 = gobjVELRERIX.TorteTecUpdateEntity("EYU",
                                                                        objEYU)
            End If

            ' Only clears the local reference; the caller's employee object is unaffected.
            objEmployee = Nothing

        Catch excp As Exception
            ' Inside a Catch block, Err is filled from the caught exception, so its Source can be
            ' adjusted before display.
            Dim errCommon As Microsoft.VisualBasic.ErrObject = Err
            ' Errors with source "NORSAVEL" are re-sourced to this module and method so the
            ' displayed message points here.
            If UCase(errCommon.Source) = "NORSAVEL" Then
                errCommon.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod().Name
            End If
            ' The error is shown to the user and not rethrown, so the caller learns of the failure
            ' only through the return value.
            DisplayErrorMessage(Err)
            errCommon = Nothing

        End Try

    End Function

#End Region


End Module
