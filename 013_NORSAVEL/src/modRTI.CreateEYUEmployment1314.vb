' Builds one Employment element for an employee inside a GovTalk XML document and attaches it
' under the given employee element. The payment figures come either from a stored EYU record or
' from a pay record. Work runs in two phases: first every element and text node is created and
' held in locals, then they are appended in a fixed order, so the XML order is decided only by the
' append phase. New starters get a Starter block drawn from their P46 and P46 expat declarations,
' whose correlation IDs are stamped with the current RTI log key. NI figures are then delegated to
' a helper, and the pay and EYU records are stamped with that log key.
Imports System.DateTime
Imports System.Math
Imports System.Reflection
Imports MSXML2
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports VELRERIX

Partial Module modRTI

    ''' <summary>
    ''' Returns the outcome of the last insert or update it made, or True if none ran; errors are
    ''' displayed, not thrown. rxeleEmployee receives the new Employment element.
    ''' rblnStarterDetailsAlreadySet is shared with the caller, so the Starter block is written at
    ''' most once across calls that pass the same flag. When vlngPKEYU is positive, the EYU record
    ''' supplies the payment figures and vobjPay is only stamped. Otherwise vobjPay supplies them,
    ''' summed with brought-forward amounts when vblnCalculateEYUYTDFigures is set.
    ''' </summary>
    Public Function CreateEYUEmployment1314(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleEmployee As IXMLDOMElement, ByVal vobjEmployee As clsEmployee, ByVal vlngPKLUPayFrequency As Long,
                             ByVal vlngPeriodStart As Long, ByVal vlngPeriodEnd As Long, ByVal vblnFirstFPS As Boolean, ByVal vobjPay As clsPay, vcolPayNIs As clsPayNIs,
                             ByVal vlngPKRTILog As Long, ByRef rblnStarterDetailsAlreadySet As Boolean, ByVal vblnCalculateEYUYTDFigures As Boolean, ByVal vlngPKEYU As Integer) As Boolean


        Dim mblnExcludeStarterAndOccPension As Boolean
        ' True while the employee needs starter details. It is set when the join date falls inside
        ' the tax year and cleared when a declaration is already linked to a successful RTI log.
        ' It decides both the declaration handling and whether the Starter block is appended.
        Dim mblnOutOfScopeFor1TimeOnly As Boolean
        Dim mstrFirstPartOfTheTaxCode As String
        Dim mstrSecondPartOfTheTaxCode As String
        Dim mblnBasisNonCumulative As Boolean
        Dim mstrNICategory As String
        ' Gates whether StartDec is appended. It is set when the P46 declaration supplies the
        ' starter declaration, or when the employee has no P46 expat record.
        Dim mblnInoutUK As Boolean
        ' Set only on the expat declaration path, where it gates appending of the Seconded group
        ' and its children.
        Dim mblnSeconded As Boolean
        Dim mblnGiveStarterDeclaration As Boolean
        Dim mcolRTILogs As clsRTILogs
        ' Log key parsed from a declaration's correlation ID, used to look up the RTI log that the
        ' declaration was last sent in.
        Dim mlngRTILogPK As Integer
        Dim mcolP46Declarations As clsP46Declarations
        Dim mobjP46Declaration As clsP46Declaration
        Dim mcolP46ExPatDeclarations As clsP46ExPatDeclarations
        Dim mobjP46ExPatDeclaration As clsP46ExPatDeclaration
        Dim mcurTotalSE_Ees_NICs As Double
        Dim mcurTotalEE_Ees_NICs As Double
        Dim mcurTotalSENICsAmount As Double
        Dim mcurTotalEENICsAmount As Double
        Dim mcurStudentLoan As Double
        Dim mcurSMP As Double
        Dim mcurOSPP As Double
        Dim mstrYear1 As String
        Dim mstrYear2 As String
        Dim mcurTax As Double
        Dim mobjPayNI As clsPayNI
        Dim mcurEmployerNIsOncurEE_PT_ST_LELContributions As Double

        'NEW EYU VARIABLES
        Dim mobjEEYU As clsEYU
        ' mobjEEYU starts as a fresh object and is replaced by the loaded record only when the EYU
        ' select succeeds, so the stamping at the end always has an object to update.
        Dim mcolEEYUs As clsEYUs
        Dim mcurTaxablePay As Double
        Dim mcurStudentLoanRecovered As Double
        Dim mcurTaxPaid As Double
        Dim mcurSSP As Double
        Dim mcurSAP As Double
        Dim mcurOSPPAmount As Double
        Dim mstrTaxCodeWithoutMonth1 As String
        Dim mblnOutOfScopeForRemainingYear As Boolean


        ' Root of this method's output. It is created early but attached to rxeleEmployee only
        ' once all the child nodes have been prepared.
        Dim mL_eleEmployment As IXMLDOMElement
        Dim mL_eleStarterDetails As IXMLDOMElement
        ' Each element below is paired with a text node. A pair is appended only if its text node,
        ' or for grouping elements the element itself, is not Nothing, so a Nothing text node
        ' means that field is left out of the XML.
        Dim mL_eleStarter As IXMLDOMElement
        Dim mL_eleStartDate As IXMLDOMElement
        Dim mL_txtstartdate As IXMLDOMText
        Dim mL_eleStartDec As IXMLDOMElement
        Dim mL_txtStartDec As IXMLDOMText
        Dim mL_eleStudentLoan As IXMLDOMElement
        Dim mL_txtStudentLoan As IXMLDOMText
        Dim mL_eleSeconded As IXMLDOMElement
        Dim mL_eleStayOver6Months As IXMLDOMElement
        Dim mL_txtStayOver6Months As IXMLDOMText
        Dim mL_eleStayLessThan6Months As IXMLDOMElement
        Dim mL_txtStayLessThan6Months As IXMLDOMText
        Dim mL_eleInOut As IXMLDOMElement
        Dim mL_txtInOutUK As IXMLDOMText
        Dim mL_eleNonResPattReturn As IXMLDOMElement

        Dim mL_eleEEACommCit As IXMLDOMElement
        Dim mL_txtEEACommCit As IXMLDOMText
        Dim mL_eleEPM6 As IXMLDOMElement
        Dim mL_txtEPM6 As IXMLDOMText
        Dim mL_eleIrregularEmployment As IXMLDOMElement
        Dim mL_txtIrregularEmployment As IXMLDOMText

        Dim mL_eleOccPension As IXMLDOMElement
        Dim mL_eleWidowOrCivilPartnerDeathDate As IXMLDOMElement
        Dim mL_txtWidowOrCivilPartnerDeathDate As IXMLDOMText
        Dim mL_eleOccupationalPensionAmount As IXMLDOMElement
        Dim mL_txtOccupationalPensionAmount As IXMLDOMText


        Dim mL_elePayId As IXMLDOMElement
        Dim mL_txtPayId As IXMLDOMText
        Dim mL_eleDateOfBirth As IXMLDOMElement
        Dim mL_txtDateOfBirth As IXMLDOMText
        Dim mL_elePayIdChgdInd As IXMLDOMElement
        Dim mL_PayrollIdChangedIndicator As IXMLDOMElement
        Dim mL_txtPayrollIdChangedIndicator As IXMLDOMText
        Dim mL_eleOldPayrollId As IXMLDOMElement
        Dim mL_txtOldPayrollId As IXMLDOMText
        Dim mL_eleIrrEmp As IXMLDOMElement
        Dim mL_txtIrrEmp As IXMLDOMText

        Dim mL_eleLeavingDate As IXMLDOMElement
        Dim mL_txtLeavingDate As IXMLDOMText

        Dim mL_elePayFreq As IXMLDOMElement
        Dim mL_txtPayFreq As IXMLDOMText
        Dim mL_eleTaxCode As IXMLDOMElement
        Dim mL_txtTaxCode As IXMLDOMText
        Dim mL_eleNICAreas As IXMLDOMElement
        Dim mL_eleNIC As IXMLDOMElement
        Dim mL_eleNICCat As IXMLDOMElement
        Dim mL_txtNICCat As IXMLDOMText
        Dim mL_txtNICCatNumeric As IXMLDOMText
        Dim mL_eleBNC As IXMLDOMElement
        Dim mL_eleTaxablePay As IXMLDOMElement
        Dim mL_txtTaxablePay As IXMLDOMText
        Dim mL_eleNonTaxPay As IXMLDOMElement
        Dim mL_txtNonTaxPay As IXMLDOMText
        Dim mL_eleNICableEarnings As IXMLDOMElement
        Dim mL_txtNICableEarnings As IXMLDOMText
        Dim mL_eleSREarnings As IXMLDOMElement
        Dim mL_txtSREarnings As IXMLDOMText
        Dim mL_Tax As IXMLDOMElement
        Dim mL_txtTax As IXMLDOMText
        Dim mL_eleEENI As IXMLDOMElement
        Dim mL_txtEENI As IXMLDOMText
        Dim mL_eleSENI As IXMLDOMElement
        Dim mL_txtSENI As IXMLDOMText
        Dim mL_eleStudLoanPGLoanRecovered As IXMLDOMElement
        Dim mL_txtStudLoanPGLoanRecovered As IXMLDOMText
        ' Groups the payment fields. It is always created, so it is always appended, even when no
        ' payment field qualifies.
        Dim mL_elePayment As IXMLDOMElement
        Dim mL_SSPnonRecoverable As IXMLDOMElement
        Dim mL_txtSSPnonRecoverable As IXMLDOMText
        Dim mL_SMPnonRecoverable As IXMLDOMElement
        Dim mL_txtSMPnonRecoverable As IXMLDOMText
        Dim mL_OSPP As IXMLDOMElement
        Dim mL_txtOSPP As IXMLDOMText
        Dim mL_SAP As IXMLDOMElement
        Dim mL_txtSAP As IXMLDOMText
        Dim mL_ASPP As IXMLDOMElement
        Dim mL_txtASPP As IXMLDOMText


        ' Every flag and amount is reset explicitly before use, so starter handling and the
        ' non-zero tests below start from a known state.
        mblnOutOfScopeFor1TimeOnly = False
        mstrYear1 = ""
        mstrYear2 = ""
        mstrSecondPartOfTheTaxCode = ""
        mstrFirstPartOfTheTaxCode = ""
        mblnBasisNonCumulative = False
        mcurEmployerNIsOncurEE_PT_ST_LELContributions = 0
        mcurTotalSENICsAmount = 0
        mcurTotalEENICsAmount = 0
        mcurStudentLoan = 0
        mstrNICategory = ""
        mblnGiveStarterDeclaration = False
        mblnExcludeStarterAndOccPension = False
        mblnOutOfScopeForRemainingYear = False
        mcurTaxablePay = 0
        mcurStudentLoanRecovered = 0
        mcurTaxPaid = 0
        mcurSSP = 0
        mcurSMP = 0
        mcurOSPP = 0
        mcurSAP = 0
        mcurTax = 0
        mcurTotalSE_Ees_NICs = 0
        mcurTotalEE_Ees_NICs = 0
        mstrTaxCodeWithoutMonth1 = ""

        'FOR EMPLOYMENTS ANY ERRORS NORMALLY RESULT IN THE EMPLOYMENT
        'BEING EXCLUDED AND THE PROCESS CONTINUING
        Try

            ' The result starts True and is overwritten by each later insert or update, so a False
            ' from an earlier store call is replaced by the outcome of any later one.
            CreateEYUEmployment1314 = True

            mobjEEYU = New clsEYU
            mcolEEYUs = New clsEYUs

            With vobjEmployee

                mobjPayNI = New clsPayNI

                ' Created now but attached to rxeleEmployee only after the starter and payment
                ' nodes exist.
                mL_eleEmployment = rxdocGovTalk.createElement("Employment")

                ' Splits the tax year string by position: the first four characters, and the four
                ' starting at index five. For example, a value shaped like yyyy-yyyy gives both
                ' years. A string shorter than nine characters makes Substring throw, and the
                ' Catch below reports it.
                mstrYear1 = gobjGlobalData.TaxYear.Substring(0, 4)
                mstrYear2 = gobjGlobalData.TaxYear.Substring(5, 4)
                'IF AN EMPLOYEE'S JOINING DATE IS WITHIN THE YEAR THEN THEY ARE
                'A NEW STARTER AND SO MAY BE ENTITLED TO CERTAIN DETAILS BEING
                'INCLUDED IN THE FPS
                If .JoinDate >= CDate("06/04/" & mstrYear1) And _
                        .JoinDate <= CDate("05/04/" & mstrYear2) Then

                    mblnOutOfScopeFor1TimeOnly = True

                End If

                ' Both flags start False and are set only by the declaration handling below.
                ' Together they decide which parts of the Starter block are appended later.
                mblnInoutUK = False
                mblnSeconded = False

                If mblnOutOfScopeFor1TimeOnly = True Then

                    ' A join date equal to the 1/1/1800 value is treated as no date, and no
                    ' starter nodes are built for it.
                    If Not .JoinDate = #1/1/1800# Then

                        ' Starter and StartDate are built for every in-window starter, but they
                        ' are appended only if the starter flag is still set at the append phase.
                        mL_eleStarter = rxdocGovTalk.createElement("Starter")
                        mL_eleStartDate = rxdocGovTalk.createElement("StartDate")
                        mL_txtstartdate = rxdocGovTalk.createTextNode(modGeneric.ConvertDateToXMLDateString(.JoinDate))

                        'Lets decide how to process this Ee

                        mcolP46Declarations = New clsP46Declarations
                        ' Loads the employee's P46 declarations by foreign key and uses only the
                        ' first one. When none exist, the Else branch inserts a new declaration
                        ' instead.
                        If gobjVELRERIX.TorteTecSelectEntityByFK("P46Declaration", "Employee", vobjEmployee.PKEmployee, mcolP46Declarations, "") Then
                            mobjP46Declaration = mcolP46Declarations(1) 'FirstAndOnly
                            'Now lets see if there is a value in the p46's communication log numeric field
                            If mobjP46Declaration.P46CorrelationID.Trim <> "" Then

                                'OK then this P46Declaration may be being used for multiple Ees
                                'Lets see if the Communication ID represents a last successful RTILog
                                'Or is being used by more than one Ee
                                If IsNumeric(mobjP46Declaration.P46CorrelationID.Trim) Then
                                    mcolRTILogs = New clsRTILogs
                                    mlngRTILogPK = CInt(mobjP46Declaration.P46CorrelationID.Trim)
                                    If gobjVELRERIX.TorteTecSelectEntity("RTILog", mlngRTILogPK, mcolRTILogs) Then
                                        ' Status S on that log means the declaration already went
                                        ' out in a successful submission, so starter details are
                                        ' not repeated. For example, an ID pointing at a log with
                                        ' status S clears the flag and skips the rest of this
                                        ' branch; any other status keeps the flag.
                                        If mcolRTILogs(1).Status = "S" Then
                                            mblnOutOfScopeFor1TimeOnly = False
                                        End If
                                    End If
                                End If
                            End If

                            ' Still in scope: the first declaration flag that is set, checked in
                            ' order 1 to 4, picks the StartDec letter, and mblnInoutUK is set so
                            ' that StartDec is appended later. If none of the four flags is set,
                            ' no text node is made and StartDec is left out.
                            If mblnOutOfScopeFor1TimeOnly = True Then
                                'This will only ever be a single declaration but TALMEVIK V2 can have multiple
                                'Declarations stored against one person
                                mblnInoutUK = True
                                mL_eleStartDec = rxdocGovTalk.createElement("StartDec")
                                If mobjP46Declaration.Declaration1 = True Then
                                    mL_txtStartDec = rxdocGovTalk.createTextNode("A")
                                ElseIf mobjP46Declaration.Declaration2 = True Then
                                    mL_txtStartDec = rxdocGovTalk.createTextNode("B")
                                ElseIf mobjP46Declaration.Declaration3 = True Then
                                    mL_txtStartDec = rxdocGovTalk.createTextNode("C")
                                ElseIf mobjP46Declaration.Declaration4 = True Then
                                    mL_txtStartDec = rxdocGovTalk.createTextNode("C")
                                End If
                                ' StudentLoan yes is prepared only when the declaration's SLoan
                                ' flag is set. It is appended under Starter whenever its text node
                                ' exists.
                                If mobjP46Declaration.SLoan = True Then
                                    mL_eleStudentLoan = rxdocGovTalk.createElement("StudentLoan")
                                    mL_txtStudentLoan = rxdocGovTalk.createTextNode("yes")
                                End If
                                mblnGiveStarterDeclaration = True
                                'Now lets update the P46Declaration's correlation ID for RTILog Successful purposes
                                mobjP46Declaration.P46CorrelationID = vlngPKRTILog.ToString
                                ' Stamps the declaration with this run's RTI log key. Once that
                                ' log has status S, later runs find it through the check above and
                                ' treat the starter as already reported.
                                CreateEYUEmployment1314 = gobjVELRERIX.TorteTecUpdateEntity("P46Declaration", mobjP46Declaration)

                            End If

                        Else 'if there is no P46Declaration yet then we had better do a P46Declaration
                            ' With no declaration on file, one is inserted with declaration 1 and
                            ' the current log key, and StartDec A is prepared to match.
                            ' mblnInoutUK is not set here, so whether A is appended depends on the
                            ' expat check below.
                            mobjP46Declaration = New clsP46Declaration
                            With mobjP46Declaration
                                .FKEmployee = vobjEmployee.PKEmployee
                                .P46CorrelationID = vlngPKRTILog.ToString
                                .Declaration1 = True
                            End With
                            CreateEYUEmployment1314 = gobjVELRERIX.TorteTecInsertEntity("P46Declaration", mobjP46Declaration, -1)
                            mL_eleStartDec = rxdocGovTalk.createElement("StartDec")
                            mL_txtStartDec = rxdocGovTalk.createTextNode("A")
                        End If

                        'NOW DO WHAT WE CAN WITH REGARDS TO A P46ExPat Declaration
                        'Again these are one row per employee, but the TALMEVIK system may allow more than one to be
                        'entered
                        mcolP46ExPatDeclarations = New clsP46ExPatDeclarations
                        ' Expat declarations go through the same correlation check. Passing it
                        ' clears the same starter flag that governs the whole Starter block, so it
                        ' also drops the P46 details prepared above.
                        If gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", vobjEmployee.PKEmployee, mcolP46ExPatDeclarations, "") Then
                            'Again assume there is only one active one (TALMEVIK V2 may allow more than one though)
                            mobjP46ExPatDeclaration = mcolP46ExPatDeclarations(1)
                            'Now lets see if there is a value in the p46's communication log numeric field
                            If mobjP46ExPatDeclaration.P46ExPatCorrelationID.Trim <> "" Then

                                'OK then this P46ExPatDeclaration may be being used for multiple Ees
                                'Lets see if the Communication ID represents a last successful RTILog
                                'Of is being used by more than one Ee
                                If IsNumeric(mobjP46ExPatDeclaration.P46ExPatCorrelationID.Trim) Then
                                    mcolRTILogs = New clsRTILogs
                                    mlngRTILogPK = CInt(mobjP46ExPatDeclaration.P46ExPatCorrelationID.Trim)
                                    If gobjVELRERIX.TorteTecSelectEntity("RTILog", mlngRTILogPK, mcolRTILogs) Then
                                        If mcolRTILogs(1).Status = "S" Then
                                            mblnOutOfScopeFor1TimeOnly = False
                                        End If
                                    End If
                                End If
                            End If
                            'If a starter declaration from the P46Declaration is already in place
                            'then that one is used instead
                            If mblnOutOfScopeFor1TimeOnly = True And mblnInoutUK = False Then
                                mL_eleStartDec = rxdocGovTalk.createElement("StartDec")
                                mL_txtStartDec = rxdocGovTalk.createTextNode(mobjP46ExPatDeclaration.Statement)

                                mblnSeconded = True
                                mL_eleSeconded = rxdocGovTalk.createElement("Seconded")

                                ' Statement A gives StayOver6Months, B gives StayLessThan6Months
                                ' and C gives InOutUK. Any other value adds none of the three.
                                If mobjP46ExPatDeclaration.Statement = "A" Then
                                    mL_eleStayOver6Months = rxdocGovTalk.createElement("StayOver6Months")
                                    mL_txtStayOver6Months = rxdocGovTalk.createTextNode("yes")
                                ElseIf mobjP46ExPatDeclaration.Statement = "B" Then
                                    mL_eleStayLessThan6Months = rxdocGovTalk.createElement("StayLessThan6Months")
                                    mL_txtStayLessThan6Months = rxdocGovTalk.createTextNode("yes")
                                ElseIf mobjP46ExPatDeclaration.Statement = "C" Then
                                    mL_eleInOut = rxdocGovTalk.createElement("InOutUK")
                                    mL_txtInOutUK = rxdocGovTalk.createTextNode("yes")
                                End If

                                ' EEACommCit and EPM6 are independent yes flags, each added only
                                ' when its field on the expat record is set.
                                If mobjP46ExPatDeclaration.EUCommonWealthCitizen = True Then
                                    mL_eleEEACommCit = rxdocGovTalk.createElement("EEACommCit")
                                    mL_txtEEACommCit = rxdocGovTalk.createTextNode("yes")
                                End If
                                If mobjP46ExPatDeclaration.EPM6Scheme = True Then
                                    mL_eleEPM6 = rxdocGovTalk.createElement("EPM6")
                                    mL_txtEPM6 = rxdocGovTalk.createTextNode("yes")
                                End If
                                'Now lets update the P46ExPatDeclaration's correlation ID for RTILog Successful purposes
                                mobjP46ExPatDeclaration.P46ExPatCorrelationID = vlngPKRTILog.ToString
                                ' Stamps the expat record with the current log key, so it passes
                                ' the successful-log check on a later run once that log has status
                                ' S.
                                CreateEYUEmployment1314 = gobjVELRERIX.TorteTecUpdateEntity("P46ExPatDeclaration", mobjP46ExPatDeclaration)

                            End If
                        Else
                            ' With no expat record, mblnInoutUK is set so that any StartDec
                            ' prepared on the P46 path, including the default A, is appended.
                            mblnInoutUK = True

                        End If 'If gobjVELRERIX.TorteTecSelectEntityByFK("P46ExPatDeclaration", "Employee", vobjEmployee.PKEmployee, mcolP46ExPatDeclarations)


                        'OCCUPATIONAL PENSION DETAILS - ONLY GO UNDER STARTER ELEMENT IF A NEW STARTER
                        'START OF 1314 Modifications
                        If gobjGlobalData.CurrentCompany.SchemeType = modEnums.qgSchemeTypeEnum.qgSchemeTypePensionOnly Then

                            mL_eleOccPension = rxdocGovTalk.createElement("OccPension")
                            If .SpouseBereaved = True Then
                                mL_eleWidowOrCivilPartnerDeathDate = rxdocGovTalk.createElement("Bereaved")
                                mL_txtWidowOrCivilPartnerDeathDate = rxdocGovTalk.createTextNode("yes")
                            End If
                            mL_eleOccupationalPensionAmount = rxdocGovTalk.createElement("Amount")
                            ' The amount comes from GetOccupationalPensionAmount. The Amount
                            ' element is always created on this path, even for a zero amount, and
                            ' uses the same format pattern as every money field here.
                            mcurOSPPAmount = GetOccupationalPensionAmount(vobjEmployee)
                            mL_txtOccupationalPensionAmount = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurOSPPAmount), "################0.00"))
                            'END OF 1314 Modifications

                        End If

                    End If

                End If 'If mblnOutOfScopeFor1TimeOnly = True Then

                'START OF 2 ADDITIONAL FIELDS REQUIRED FOR EMPLOYEE AND EMPLOYER
                'NWE DETAILS TO BE INCLUDED IN FPS
                If Len(.IRPRNumber) > 0 Then
                    ' Len returns 0 for Nothing as well as for an empty string, so either one
                    ' leaves PayId out.
                    mL_elePayId = rxdocGovTalk.createElement("PayId")
                    mL_txtPayId = rxdocGovTalk.createTextNode(.IRPRNumber)
                End If

                If Len(.OldIRPRNo) > 0 Then
                    mL_elePayIdChgdInd = rxdocGovTalk.createElement("PayIdChgd")
                    mL_PayrollIdChangedIndicator = rxdocGovTalk.createElement("PayrollIdChangedIndicator")
                    mL_txtPayrollIdChangedIndicator = rxdocGovTalk.createTextNode("yes")
                    mL_eleOldPayrollId = rxdocGovTalk.createElement("OldPayrollId")
                    mL_txtOldPayrollId = rxdocGovTalk.createTextNode(.OldIRPRNo)
                End If

                If .IrregularPayment = True Then
                    mL_eleIrrEmp = rxdocGovTalk.createElement("IrrEmp")
                    mL_txtIrrEmp = rxdocGovTalk.createTextNode("yes")
                End If

                '23/06/2009 LEAVING DATE DOES NOT APPEAR TO BE DESCOPED FROM HMRC
                'RTI DOCUMENTATION SO WE SHOULD CARRY ON WITH THIS

                'NOW TO COVER ANY LEAVERS, WE WILL NEED TO INCLUDE A LEAVING
                'LEAVING DATE ELEMENT
                If Not .LeaveDate = #1/1/1800# Then
                    If gobjGlobalData.BulkEYU = True Then
                        If .LeaveDate < CDate("06/04/2017") Then
                            mL_eleLeavingDate = rxdocGovTalk.createElement("LeavingDate")
                            mL_txtLeavingDate = rxdocGovTalk.createTextNode(modGeneric.ConvertDateToXMLDateString(.LeaveDate))
                        End If
                    Else
                        mL_eleLeavingDate = rxdocGovTalk.createElement("LeavingDate")
                        mL_txtLeavingDate = rxdocGovTalk.createTextNode(modGeneric.ConvertDateToXMLDateString(.LeaveDate))
                    End If
                End If

                '17/02/2011 added, EPaymentDetails removed - eg. immediately follows from the EEmpDetails
                'so just add the payment fields immediately
                'Adding the EPayment element at this point with all associated fields after it
                mL_elePayment = rxdocGovTalk.createElement("Payment")

                'Take the figures from the EYU record where one is given
                If vlngPKEYU > 0 Then
                    ' A positive vlngPKEYU takes every payment figure from that EYU record. If the
                    ' select fails, no payment fields are prepared and Payment stays empty.
                    If gobjVELRERIX.TorteTecSelectEntity("EYU", CInt(vlngPKEYU), mcolEEYUs) Then
                        'LOAD EMPLOYMENT FOR EEYU
                        mobjEEYU = mcolEEYUs(1) 'First And Only

                        ' An empty EYU tax code leaves the TaxCode element out.
                        If mobjEEYU.TaxCode.Length > 0 Then
                            'A MONTH 1 TAX CODE IS SENT WITHOUT THE M1 AND MARKED AS BASIS NON CUMULATIVE
                            If Right(mobjEEYU.TaxCode, 2).ToUpper = "M1" Then
                                ' Example: 1000LM1 becomes 1000L with BasisNonCumulative yes. The
                                ' suffix test is case-insensitive, so m1 is also stripped.
                                mstrTaxCodeWithoutMonth1 = mobjEEYU.TaxCode.Substring(0, mobjEEYU.TaxCode.Length - 2)
                                mL_eleTaxCode = rxdocGovTalk.createElement("TaxCode")
                                mL_txtTaxCode = rxdocGovTalk.createTextNode(mstrTaxCodeWithoutMonth1)
                                'SET BASIS NON CUMULATIVE
                                mL_eleTaxCode.setAttribute("BasisNonCumulative", "yes")

                            Else
                                mL_eleTaxCode = rxdocGovTalk.createElement("TaxCode")
                                mL_txtTaxCode = rxdocGovTalk.createTextNode(mobjEEYU.TaxCode)
                            End If
                        End If

                        ' Each EYU amount is written only when it is non-zero. A zero amount omits
                        ' its element rather than writing a zero value.
                        mcurTaxablePay = mobjEEYU.TaxableGross
                        If mcurTaxablePay <> 0 Then
                            mL_eleTaxablePay = rxdocGovTalk.createElement("TaxablePay")
                            mL_txtTaxablePay = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurTaxablePay), "################0.00"))
                        End If

                        ' The student loan amount follows the same non-zero rule.
                        mcurStudentLoanRecovered = mobjEEYU.StudentLoan
                        If mcurStudentLoanRecovered <> 0 Then
                            mL_eleStudLoanPGLoanRecovered = rxdocGovTalk.createElement("StudentLoanRecovered")
                            mL_txtStudLoanPGLoanRecovered = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurStudentLoanRecovered), "################0.00"))
                        End If

                        ' Tax paid follows the same non-zero rule.
                        mcurTaxPaid = mobjEEYU.TaxPaid
                        If mcurTaxPaid <> 0 Then
                            mL_Tax = rxdocGovTalk.createElement("Tax")
                            mL_txtTax = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurTaxPaid), "################0.00"))
                        End If

                        ' SSP, SMP, OSPP and SAP from the EYU record each follow the same non-zero
                        ' rule.
                        mcurSSP = mobjEEYU.SSP
                        If mcurSSP <> 0 Then
                            mL_SSPnonRecoverable = rxdocGovTalk.createElement("SSP")
                            mL_txtSSPnonRecoverable = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurSSP), "################0.00"))
                        End If

                        'SMP
                        mcurSMP = mobjEEYU.SMP
                        If mcurSMP <> 0 Then
                            mL_SMPnonRecoverable = rxdocGovTalk.createElement("SMP")
                            mL_txtSMPnonRecoverable = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurSMP), "################0.00"))
                        End If


                        'OSPP
                        mcurOSPP = mobjEEYU.OSPP
                        If mcurOSPP <> 0 Then
                            mL_OSPP = rxdocGovTalk.createElement("OSPP")
                            mL_txtOSPP = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurOSPP), "################0.00"))
                        End If

                        'SAP
                        mcurSAP = mobjEEYU.SAP
                        If mcurSAP <> 0 Then
                            mL_SAP = rxdocGovTalk.createElement("SAP")
                            mL_txtSAP = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurSAP), "################0.00"))
                        End If

                    End If

                Else
                    'IF THE PAY STRUCT IS ON HOLD OR NOT SET UP CORRECTLY THEN WE WILL
                    'HAVE NO TAX CODE ON THE PAY, SO THE EMPLOYEE'S CURRENT TAX CODE IS USED

                    If Not vobjPay.TaxCode Is Nothing AndAlso vobjPay.TaxCode.Length > 0 Then
                        ' The pay record's tax code is used first, then the employee's current
                        ' code. If neither is present, TaxCode is left out.
                        mL_eleTaxCode = rxdocGovTalk.createElement("TaxCode")
                        mL_txtTaxCode = rxdocGovTalk.createTextNode(vobjPay.TaxCode)
                    ElseIf vobjEmployee.CurTaxCode.Length > 0 Then
                        mL_eleTaxCode = rxdocGovTalk.createElement("TaxCode")
                        mL_txtTaxCode = rxdocGovTalk.createTextNode(vobjEmployee.CurTaxCode)
                    End If

                    ' The employee's cumulative flag, not anything on the pay record, decides
                    ' BasisNonCumulative, and only when a TaxCode element exists.
                    If vobjEmployee.CumulativeTaxBasis = False AndAlso Not mL_eleTaxCode Is Nothing Then
                        mL_eleTaxCode.setAttribute("BasisNonCumulative", "yes")
                    End If

                    ' With year-to-date figures on, a brought-forward amount alone also produces
                    ' TaxablePay.
                    If Not vobjPay.TaxGrs = 0 OrElse (vblnCalculateEYUYTDFigures = True AndAlso Not vobjPay.BFTaxGrs + vobjPay.TaxGrs = 0) Then

                        ' Example: BFTaxGrs 5000 and TaxGrs 1000 give 6000 with year-to-date on,
                        ' and 1000 with it off. With TaxGrs 0 and year-to-date off, the element is
                        ' omitted even if BFTaxGrs is non-zero.
                        If vblnCalculateEYUYTDFigures = True Then
                            mcurTaxablePay = vobjPay.BFTaxGrs + vobjPay.TaxGrs
                        Else
                            mcurTaxablePay = vobjPay.TaxGrs
                        End If

                        mL_eleTaxablePay = rxdocGovTalk.createElement("TaxablePay")
                        mL_txtTaxablePay = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurTaxablePay), "################0.00"))

                    End If

                    If Not vobjPay.SLoanDedn = 0 OrElse (vblnCalculateEYUYTDFigures = True AndAlso Not vobjPay.BFSLoan + vobjPay.SLoanDedn = 0) Then

                        If vblnCalculateEYUYTDFigures = True Then
                            ' Same rule as taxable pay. Example: BFSLoan 300 and SLoanDedn 0 give
                            ' 300 with year-to-date on, and no element with it off.
                            mcurStudentLoanRecovered = vobjPay.BFSLoan + vobjPay.SLoanDedn
                        Else
                            mcurStudentLoanRecovered = vobjPay.SLoanDedn
                        End If

                        mL_eleStudLoanPGLoanRecovered = rxdocGovTalk.createElement("StudentLoanRecovered")
                        mL_txtStudLoanPGLoanRecovered = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurStudentLoanRecovered), "################0.00"))

                    End If

                    'Income Tax Paid This Employment
                    If Not vobjPay.Tax = 0 OrElse (vblnCalculateEYUYTDFigures = True AndAlso Not vobjPay.BFTax + vobjPay.Tax = 0) Then

                        If vblnCalculateEYUYTDFigures = True Then
                            ' Same rule as taxable pay, summing BFTax and Tax only when
                            ' year-to-date is on.
                            mcurTaxPaid = vobjPay.BFTax + vobjPay.Tax
                        Else
                            mcurTaxPaid = vobjPay.Tax
                        End If

                        mL_Tax = rxdocGovTalk.createElement("Tax")
                        mL_txtTax = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurTaxPaid), "################0.00"))

                    End If

                    'SSP
                    If Not vobjPay.BFSSP + vobjPay.SSP = 0 Then

                        ' For the statutory payments, the test is always brought-forward plus
                        ' current, whatever the year-to-date flag says. With the flag off, a
                        ' brought-forward amount alone still creates the element, holding the
                        ' current amount. Example: BFSSP 40 and SSP 0 with the flag off writes SSP
                        ' with a zero amount.
                        If vblnCalculateEYUYTDFigures = True Then
                            mcurSSP = vobjPay.BFSSP + vobjPay.SSP
                        Else
                            mcurSSP = vobjPay.SSP
                        End If

                        mL_SSPnonRecoverable = rxdocGovTalk.createElement("SSP")
                        mL_txtSSPnonRecoverable = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurSSP), "################0.00"))

                    End If

                    'SMP
                    If Not vobjPay.BFSMP + vobjPay.SMP = 0 Then

                        If vblnCalculateEYUYTDFigures = True Then
                            ' SMP uses the same test as SSP: the combined total decides whether
                            ' the element exists, and the flag decides its value.
                            mcurSMP = vobjPay.BFSMP + vobjPay.SMP
                        Else
                            mcurSMP = vobjPay.SMP
                        End If

                        mL_SMPnonRecoverable = rxdocGovTalk.createElement("SMP")
                        mL_txtSMPnonRecoverable = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurSMP), "################0.00"))

                    End If


                    'OSPP
                    If Not vobjPay.BFOSPP + vobjPay.OSPP = 0 Then

                        If vblnCalculateEYUYTDFigures = True Then
                            ' OSPP uses the same test as SSP.
                            mcurOSPP = vobjPay.BFOSPP + vobjPay.OSPP
                        Else
                            mcurOSPP = vobjPay.OSPP
                        End If

                        mL_OSPP = rxdocGovTalk.createElement("OSPP")
                        mL_txtOSPP = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurOSPP), "################0.00"))

                    End If

                    'SAP
                    If Not vobjPay.BFSAP + vobjPay.SAP = 0 Then

                        If vblnCalculateEYUYTDFigures = True Then
                            ' SAP uses the same test as SSP.
                            mcurSAP = vobjPay.BFSAP + vobjPay.SAP
                        Else
                            mcurSAP = vobjPay.SAP
                        End If

                        mL_SAP = rxdocGovTalk.createElement("SAP")
                        mL_txtSAP = rxdocGovTalk.createTextNode(modGeneric.FormatString(CStr(mcurSAP), "################0.00"))

                    End If

                End If

                ' Employment is attached here. From this point on, the order of the appendChild
                ' calls is the order of the XML.
                rxeleEmployee.appendChild(mL_eleEmployment)

                'NOW THE RELEVANT FIELDS RELATING TO NEW STARTERS MAY BE ADDED TO THE
                'REPORT BUT NEED TO BE BROUGHT IN ON THIS PLACE BECAUSE HMRC
                'WANT THEM BEFORE PAYMENT DETAILS FOR THIS EMPLOYMENT
                If mblnOutOfScopeFor1TimeOnly = True And rblnStarterDetailsAlreadySet = False Then
                    ' The shared ByRef flag is set before appending, so later calls that share it
                    ' skip the Starter block. The helper calls below receive it too. Starter is
                    ' appended first so that it comes before PayId, LeavingDate and Payment.
                    rblnStarterDetailsAlreadySet = True
                    mL_eleEmployment.appendChild(mL_eleStarter)

                    If mL_txtstartdate Is Nothing Then

                    Else
                        ' StartDate is appended only when its text node exists.
                        mL_eleStartDate.appendChild(mL_txtstartdate)
                        mL_eleStarter.appendChild(mL_eleStartDate)

                    End If

                    ' StartDec is appended only when mblnInoutUK was set on the P46 path or by the
                    ' missing expat record.
                    If mblnInoutUK = True Then

                        If Not mL_txtStartDec Is Nothing Then
                            mL_eleStartDec.appendChild(mL_txtStartDec)
                            mL_eleStarter.appendChild(mL_eleStartDec)
                        End If

                    End If


                    If Not mL_txtStudentLoan Is Nothing Then
                        ' StudentLoan follows StartDec under Starter.
                        mL_eleStudentLoan.appendChild(mL_txtStudentLoan)
                        mL_eleStarter.appendChild(mL_eleStudentLoan)
                    End If

                    ' Seconded is attached to Starter first and its children afterwards. Their
                    ' order inside Seconded follows the checks below.
                    If mblnSeconded = True Then

                        If Not mL_eleSeconded Is Nothing Then
                            mL_eleStarter.appendChild(mL_eleSeconded)
                        End If

                        If Not mL_txtStayOver6Months Is Nothing Then
                            mL_eleStayOver6Months.appendChild(mL_txtStayOver6Months)
                            mL_eleSeconded.appendChild(mL_eleStayOver6Months)
                        End If

                        If Not mL_txtStayLessThan6Months Is Nothing Then
                            mL_eleStayLessThan6Months.appendChild(mL_txtStayLessThan6Months)
                            mL_eleSeconded.appendChild(mL_eleStayLessThan6Months)
                        End If

                        If Not mL_txtInOutUK Is Nothing Then
                            mL_eleInOut.appendChild(mL_txtInOutUK)
                            mL_eleSeconded.appendChild(mL_eleInOut)
                        End If

                        If Not mL_txtEEACommCit Is Nothing Then
                            mL_eleEEACommCit.appendChild(mL_txtEEACommCit)
                            mL_eleSeconded.appendChild(mL_eleEEACommCit)
                        End If

                        If Not mL_txtEPM6 Is Nothing Then
                            mL_eleEPM6.appendChild(mL_txtEPM6)
                            mL_eleSeconded.appendChild(mL_eleEPM6)
                        End If

                    End If

                    ' OccPension is attached before its Bereaved and Amount children. The child
                    ' checks test the text nodes, which exist only when OccPension was created.
                    If Not mL_eleOccPension Is Nothing Then
                        mL_eleStarter.appendChild(mL_eleOccPension)
                    End If


                    If Not mL_txtWidowOrCivilPartnerDeathDate Is Nothing Then
                        mL_eleWidowOrCivilPartnerDeathDate.appendChild(mL_txtWidowOrCivilPartnerDeathDate)
                        mL_eleOccPension.appendChild(mL_eleWidowOrCivilPartnerDeathDate)
                    End If

                    If Not mL_txtOccupationalPensionAmount Is Nothing Then
                        mL_eleOccupationalPensionAmount.appendChild(mL_txtOccupationalPensionAmount)
                        mL_eleOccPension.appendChild(mL_eleOccupationalPensionAmount)
                    End If

                End If

                ' PayId follows the Starter block and comes before LeavingDate.
                If Not mL_txtPayId Is Nothing Then
                    mL_elePayId.appendChild(mL_txtPayId)
                    mL_eleEmployment.appendChild(mL_elePayId)
                End If

                ' LeavingDate comes before Payment.
                If Not mL_txtLeavingDate Is Nothing Then
                    mL_eleLeavingDate.appendChild(mL_txtLeavingDate)
                    mL_eleEmployment.appendChild(mL_eleLeavingDate)
                End If

                ' Payment is always created above, so this always appends it, possibly empty.
                If Not mL_elePayment Is Nothing Then mL_eleEmployment.appendChild(mL_elePayment)

                ' Payment children are appended in a fixed order: TaxCode, TaxablePay,
                ' StudentLoanRecovered, Tax, SSP, SMP, OSPP, SAP.
                If Not mL_txtTaxCode Is Nothing Then
                    mL_eleTaxCode.appendChild(mL_txtTaxCode)
                    mL_elePayment.appendChild(mL_eleTaxCode)
                End If

                If Not mL_txtTaxablePay Is Nothing Then
                    mL_eleTaxablePay.appendChild(mL_txtTaxablePay)
                    mL_elePayment.appendChild(mL_eleTaxablePay)
                End If


                If Not mL_txtStudLoanPGLoanRecovered Is Nothing Then
                    mL_eleStudLoanPGLoanRecovered.appendChild(mL_txtStudLoanPGLoanRecovered)
                    mL_elePayment.appendChild(mL_eleStudLoanPGLoanRecovered)
                End If

                If Not mL_txtTax Is Nothing Then
                    mL_Tax.appendChild(mL_txtTax)
                    mL_elePayment.appendChild(mL_Tax)
                End If

                If Not mL_txtSSPnonRecoverable Is Nothing Then
                    mL_SSPnonRecoverable.appendChild(mL_txtSSPnonRecoverable)
                    mL_elePayment.appendChild(mL_SSPnonRecoverable)
                End If

                If Not mL_txtSMPnonRecoverable Is Nothing Then
                    mL_SMPnonRecoverable.appendChild(mL_txtSMPnonRecoverable)
                    mL_elePayment.appendChild(mL_SMPnonRecoverable)
                End If

                If Not mL_txtOSPP Is Nothing Then
                    mL_OSPP.appendChild(mL_txtOSPP)
                    mL_elePayment.appendChild(mL_OSPP)
                End If

                If Not mL_txtSAP Is Nothing Then
                    mL_SAP.appendChild(mL_txtSAP)
                    mL_elePayment.appendChild(mL_SAP)
                End If

                If Not mL_txtASPP Is Nothing Then
                    mL_ASPP.appendChild(mL_txtASPP)
                    mL_elePayment.appendChild(mL_ASPP)
                End If

                ' vlngPeriodStart is ByVal, so forcing period 1 for year-to-date figures only
                ' changes the range passed to the NI helper.
                If vblnCalculateEYUYTDFigures = True Then vlngPeriodStart = 1

                ' NI letters and values come from the EYU variant when a key is given. Otherwise
                ' the pay-based variant runs only outside bulk EYU mode, so bulk runs without an
                ' EYU key get no NI data. Both helpers receive the Employment element and the
                ' shared starter flag.
                If vlngPKEYU > 0 Then
                    CreateEYUEmploymentNILettersAndValuesFor1Ee(rxdocGovTalk, mL_eleEmployment,
                       vobjEmployee, vlngPKLUPayFrequency,
                            vlngPeriodStart, vlngPeriodEnd, vblnFirstFPS, vobjPay, vcolPayNIs, vlngPKRTILog, rblnStarterDetailsAlreadySet, vblnCalculateEYUYTDFigures, vlngPKEYU)

                ElseIf gobjGlobalData.BulkEYU = False Then
                    CreateEYUEmploymentNILettersAndValues(rxdocGovTalk, mL_eleEmployment,
                        vobjEmployee, vlngPKLUPayFrequency,
                             vlngPeriodStart, vlngPeriodEnd, vblnFirstFPS, vobjPay, vcolPayNIs, vlngPKRTILog, rblnStarterDetailsAlreadySet, vblnCalculateEYUYTDFigures)
                End If

                'Mark the pay record with the RTI log it was sent in
                If vobjPay.PKPay > 0 Then
                    ' Only pay records with a positive key are stamped with the log key and saved.
                    vobjPay.FKRTILog = vlngPKRTILog
                    CreateEYUEmployment1314 = gobjVELRERIX.TorteTecUpdateEntity("Pay", vobjPay)
                End If

                'Mark the EYU record with the RTI log it was sent in
                If vlngPKEYU > 0 Then
                    ' mobjEEYU is the loaded record when the select above succeeded; otherwise it
                    ' is the blank object created at the start.
                    mobjEEYU.FKRTILog = vlngPKRTILog
                    CreateEYUEmployment1314 = gobjVELRERIX.TorteTecUpdateEntity("EYU", mobjEEYU)
                End If

            End With

        Catch ex As Exception

            With Err
                ' Only errors whose source is "NORSAVEL" are relabelled with this method's name,
                ' and other sources are left as they are. The error is shown and not rethrown, so
                ' the caller carries on with the next employee.
                If UCase(.Source) = "NORSAVEL" Then .Source = "modRTI." & MethodBase.GetCurrentMethod.Name
                DisplayErrorMessage(Err)
            End With

        End Try

    End Function

End Module
