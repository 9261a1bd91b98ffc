' Renders a stream of markup fragments, passed in one call at a time, as labelled plain text that
' is appended to a string the caller holds. Nothing is written until some fragment contains
' "EndOfYearReturn" and sets the caller's header flag. After that, each fragment is matched either
' against the pending state in rstrCurrentField or against the tag name read from its second
' character on. An opening tag appends a label and sets the state, and the next fragment then
' supplies the value: its text before the first "<", followed by a new line. Some states lead
' straight into other states, which gives runs of sub-elements fixed labels in a fixed order. The
' caller must therefore pass fragments in document order and keep the same string, flag and state
' variables across calls.
Imports NORSAVEL.modGeneric

Partial Friend Class frmFBIP35
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call handles one fragment, and at most one branch acts on it, because every branch ends
    ''' in Exit Function. Exit Function leaves the Boolean result at its default, False, so a
    ''' fragment that was handled returns False. All output and all state travel back through the
    ''' ByRef arguments. That includes vblnHeaderCutOut despite its prefix, so the caller's own
    ''' variables carry the progress of the conversion from one call to the next.
    ''' </summary>
    Public Function BuildTxtString(ByRef rstrTxtString As String, ByVal vstrField As String, ByRef vblnHeaderCutOut As Boolean, ByRef rstrCurrentField As String) As Boolean

        ' Any runtime error in the chain of tests jumps to the handler at the end, which passes
        ' the error on to the caller instead of swallowing it. Text appended before the error
        ' stays in the caller's string, because rstrTxtString is ByRef.
        On Error GoTo BuildTxtStringErr
        ' This is a substring search, so any fragment whose text contains the word turns the flag
        ' on, not only a bare tag. The flag is set here and never cleared in this method, so once
        ' the caller's variable is True every later call is processed. The fragment that set the
        ' flag also goes through the tests below in the same call.
        If InStr(vstrField, "EndOfYearReturn") > 0 Then
            vblnHeaderCutOut = True
        End If

        ' While the flag is off, the whole chain is skipped and nothing is appended, so every
        ' fragment ahead of the root element is dropped. From here on the tests run top to bottom
        ' and the first match wins. A state test placed above a tag test therefore takes priority
        ' when both could claim the same fragment.
        If vblnHeaderCutOut = True Then
            ' This is the pattern for most fields below. If the state names this field, the
            ' current fragment is its value: its text before the first "<" is appended with a new
            ' line and the state is cleared. Otherwise, if the fragment is this field's opening
            ' tag, only the label is appended and the state is set, so the value lands on the same
            ' line in the next call. Example: "<ReturnType" then "Annual</ReturnType" produce
            ' "Return Type : Annual" and a new line.
            If rstrCurrentField = "ReturnType" Then 'End Field
                ' InStr returns the 1-based position of the first "<", so subtracting one gives
                ' the number of characters in front of it. For "Annual</ReturnType" the "<" is at
                ' position 7, and the first six characters are kept.
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                ' Mid from position 2 skips the leading "<". When the length given equals the
                ' length of the tag name, as with 10 for "ReturnType", this is a prefix test, so
                ' "<ReturnTypeX" would match as well. When the length is larger than the name, Mid
                ' returns the shorter remainder, so only a fragment ending right after the name
                ' matches.
                If Mid(vstrField, 2, 10) = "ReturnType" Then
                    rstrTxtString = rstrTxtString & "Return Type : "
                    rstrCurrentField = "ReturnType"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "SubmissionType" Then 'End Field
                ' If the fragment after a label starts with "<", InStr returns 1 and zero
                ' characters are kept. The label line then ends with no value, which is how an
                ' element with empty content comes out.
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                ' The length 15 is one more than the 14 letters of "SubmissionType". Only a
                ' fragment that ends immediately after the name matches, and no trailing character
                ' is allowed.
                If Mid(vstrField, 2, 15) = "SubmissionType" Then
                    rstrTxtString = rstrTxtString & "Submission Type : "
                    rstrCurrentField = "SubmissionType"
                    Exit Function
                End If
            End If

            ' Section headings such as this one print a title line and leave the state untouched,
            ' so they do not consume the next fragment. A length of 3 makes this a prefix test on
            ' "P35".
            If Mid(vstrField, 2, 3) = "P35" Then
                rstrTxtString = rstrTxtString & "P35" & vbNewLine
                Exit Function
            End If

            If Mid(vstrField, 2, 15) = "EmployerDetails" Then
                rstrTxtString = rstrTxtString & "Employer Details " & vbNewLine
                Exit Function
            End If

            If rstrCurrentField = "EmployerName" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 12) = "EmployerName" Then
                    rstrTxtString = rstrTxtString & "Employer Name :"
                    rstrCurrentField = "EmployerName"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "EmployerAddressCountry" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If

            ' Each field from here through the CIS totals repeats the two-call pattern. The value
            ' test sits before the tag test, so a pending value is always taken from the fragment
            ' in hand, even when that fragment happens to look like a tag.
            If rstrCurrentField = "CompletedEndOfYearSummary" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 25) = "CompletedEndOfYearSummary" Then
                    rstrTxtString = rstrTxtString & "Completed End Of Year Summary : "
                    rstrCurrentField = "CompletedEndOfYearSummary"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "FreeOfTaxPayments" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 17) = "FreeOfTaxPayments" Then
                    rstrTxtString = rstrTxtString & "Free Of Tax Payments : "
                    rstrCurrentField = "FreeOfTaxPayments"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "ExpensesOrBenefits" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 18) = "ExpensesOrBenefits" Then
                    rstrTxtString = rstrTxtString & "Expenses Or Benefits : "
                    rstrCurrentField = "ExpensesOrBenefits"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "EmployeesOutOfUK" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 16) = "EmployeesOutOfUK" Then
                    rstrTxtString = rstrTxtString & "Employees Out Of UK : "
                    rstrCurrentField = "EmployeesOutOfUK"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "EmployeesPayToThirdParty" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 24) = "EmployeesPayToThirdParty" Then
                    rstrTxtString = rstrTxtString & "Employees Pay To Third Party : "
                    rstrCurrentField = "EmployeesPayToThirdParty"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "ServicePayments" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "ServicePayments" Then
                    rstrTxtString = rstrTxtString & "Service Payments : "
                    rstrCurrentField = "ServicePayments"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "P14Declaration" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 14) = "P14Declaration" Then
                    rstrTxtString = rstrTxtString & "P14 Declaration : "
                    rstrCurrentField = "P14Declaration"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "P38Adeclaration" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "P38Adeclaration" Then
                    rstrTxtString = rstrTxtString & "P38A declaration : "
                    rstrCurrentField = "P38Adeclaration"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "P11Ddeclaration" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "P11Ddeclaration" Then
                    rstrTxtString = rstrTxtString & "P11D declaration : "
                    rstrCurrentField = "P11Ddeclaration"
                    Exit Function
                End If
            End If

            ' A length of 5 on the three letters "NIC" makes this an exact test. "<NICs" (Mid
            ' gives "NICs") and fragments starting "<NICs Table" fall through to the later NICs
            ' tests instead of printing this heading.
            If Mid(vstrField, 2, 5) = "NIC" Then
                rstrTxtString = rstrTxtString & "NIC" & vbNewLine
                Exit Function
            End If


            If rstrCurrentField = "TotalNIC" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                ' "TotalNIC" has 8 letters against a length of 10, so only "<TotalNIC" itself
                ' matches. "<TotalNICsTaxAndStudentLoan" gives "TotalNICsT" here and is left for
                ' its own test further down.
                If Mid(vstrField, 2, 10) = "TotalNIC" Then
                    rstrTxtString = rstrTxtString & "Total NIC : "
                    rstrCurrentField = "TotalNIC"
                    Exit Function
                End If
            End If

            ' In the funding block the value does not clear the state. It moves the state to the
            ' first of several label states, so the following fragments are labelled SSP and SMP
            ' in that fixed order without their tag names being checked.
            If rstrCurrentField = "SSPSMPSPPandSAPfunding" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                ' The state set here is picked up on the next call by the SSP label test below,
                ' which labels whatever fragment arrives then.
                rstrCurrentField = "SSPSMPSPPandSAPfundingSSP"
                Exit Function
            Else
                If Mid(vstrField, 2, 22) = "SSPSMPSPPandSAPfunding" Then
                    rstrTxtString = rstrTxtString & "SSP SMP SPP and SAP funding : "
                    rstrCurrentField = "SSPSMPSPPandSAPfunding"
                    Exit Function
                End If
            End If

            ' This is the value for the SSP entry. Instead of clearing the state, it hands on to
            ' the SMP label state, so the SSP and SMP amounts are always read as a pair after the
            ' funding total.
            If rstrCurrentField = "SSPValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "SSPSMPSPPandSAPfundingSMP"
                Exit Function
            End If

            ' This label state checks nothing about the fragment in hand. It writes "SSP : " and
            ' defers the value to the following fragment, so exactly one fragment is consumed here
            ' whatever its name.
            If rstrCurrentField = "SSPSMPSPPandSAPfundingSSP" Then
                rstrTxtString = rstrTxtString & "SSP : "
                rstrCurrentField = "SSPValue"
                Exit Function
            End If

            ' After the SMP value the state is cleared. The SPP and SAP label states are reached
            ' only through the SMPcompensation and SPPcompensation values further down.
            If rstrCurrentField = "SMPValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If

            If rstrCurrentField = "SSPSMPSPPandSAPfundingSMP" Then
                rstrTxtString = rstrTxtString & "SMP : "
                rstrCurrentField = "SMPValue"
                Exit Function
            End If

            ' The full chain runs: funding value, SSP label, SSP value, SMP label, SMP value, then
            ' cleared. This compensation tag and its value come next and lead to the SPP label,
            ' the SPP value, then cleared. SPPcompensation and its value then lead to the SAP
            ' label, the SAP value, then cleared, and SAPcompensation ends the block.
            If rstrCurrentField = "SMPcompensation" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "SSPSMPSPPandSAPfundingSPP"
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "SMPcompensation" Then
                    rstrTxtString = rstrTxtString & "SMP Compensation : "
                    rstrCurrentField = "SMPcompensation"
                    Exit Function
                End If
            End If

            ' This value clears the state, so the SAP label state is only entered from the
            ' SPPcompensation value that follows.
            If rstrCurrentField = "SPPValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If

            If rstrCurrentField = "SSPSMPSPPandSAPfundingSPP" Then
                rstrTxtString = rstrTxtString & "SPP : "
                rstrCurrentField = "SPPValue"
                Exit Function
            End If

            ' Like SMPcompensation, this value does not clear the state but points at the SAP
            ' label state, so the next fragment is labelled "SAP : " without its name being
            ' checked.
            If rstrCurrentField = "SPPcompensation" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "SSPSMPSPPandSAPfundingSAP"
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "SPPcompensation" Then
                    rstrTxtString = rstrTxtString & "SPP Compensation : "
                    rstrCurrentField = "SPPcompensation"
                    Exit Function
                End If
            End If

            ' The SAP value ends the chained labels of the funding block, and the state goes back
            ' to empty.
            If rstrCurrentField = "SAPValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If

            If rstrCurrentField = "SSPSMPSPPandSAPfundingSAP" Then
                rstrTxtString = rstrTxtString & "SAP : "
                rstrCurrentField = "SAPValue"
                Exit Function
            End If

            If rstrCurrentField = "SAPcompensation" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "SAPcompensation" Then
                    rstrTxtString = rstrTxtString & "SAP Compensation : "
                    rstrCurrentField = "SAPcompensation"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "P14Tax" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                ' A length of 15 on the six letters "P14Tax" means an exact match. The same holds
                ' for the other short names compared with 15 below, such as TaxAdvance, TotalTax,
                ' StudentLoan, NetTaxCredits and TotalPaid.
                If Mid(vstrField, 2, 15) = "P14Tax" Then
                    rstrTxtString = rstrTxtString & "P14 Tax : "
                    rstrCurrentField = "P14Tax"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "TaxAdvance" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "TaxAdvance" Then
                    rstrTxtString = rstrTxtString & "Tax Advance : "
                    rstrCurrentField = "TaxAdvance"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "SubcontractorTax" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 16) = "SubcontractorTax" Then
                    rstrTxtString = rstrTxtString & "Sub Contractor Tax : "
                    rstrCurrentField = "SubcontractorTax"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "TotalTax" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                ' Because the length is 15, "<TotalTaxAndNIC" gives Mid "TotalTaxAndNIC", which
                ' differs from "TotalTax". That fragment is not labelled Total Tax here and
                ' reaches its own test next.
                If Mid(vstrField, 2, 15) = "TotalTax" Then
                    rstrTxtString = rstrTxtString & "Total Tax : "
                    rstrCurrentField = "TotalTax"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "TotalTaxAndNIC" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "TotalTaxAndNIC" Then
                    rstrTxtString = rstrTxtString & "Total Tax And NIC : "
                    rstrCurrentField = "TotalTaxAndNIC"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "StudentLoan" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "StudentLoan" Then
                    rstrTxtString = rstrTxtString & "Student Loan : "
                    rstrCurrentField = "StudentLoan"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "TotalNICsTaxAndStudentLoan" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 26) = "TotalNICsTaxAndStudentLoan" Then
                    rstrTxtString = rstrTxtString & "Total NICs Tax And Student Loan : "
                    rstrCurrentField = "TotalNICsTaxAndStudentLoan"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "NetStatutoryPaymentsRecovered" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 29) = "NetStatutoryPaymentsRecovered" Then
                    rstrTxtString = rstrTxtString & "Net Statutory Payments Recovered : "
                    rstrCurrentField = "NetStatutoryPaymentsRecovered"
                    Exit Function
                End If
            End If

            ' The funding value hands the state to "TaxCreditTotal". The next fragment is labelled
            ' "Tax Credit: ", and the one after it supplies that value before the state is
            ' cleared.
            If rstrCurrentField = "TaxCreditFunding" Then 'End Field
                'add a crlf just to pretty it up no end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "TaxCreditTotal"
                Exit Function
            Else
                If Mid(vstrField, 2, 16) = "TaxCreditFunding" Then
                    rstrTxtString = rstrTxtString & "Tax Credit Funding : "
                    rstrCurrentField = "TaxCreditFunding"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "TaxCreditValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If

            ' This label state is reached only from the TaxCreditFunding value above. It ignores
            ' the fragment's name and writes only the label.
            If rstrCurrentField = "TaxCreditTotal" Then
                rstrTxtString = rstrTxtString & "Tax Credit: "
                rstrCurrentField = "TaxCreditValue"
                Exit Function
            End If

            If rstrCurrentField = "NetTaxCredits" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "NetTaxCredits" Then
                    rstrTxtString = rstrTxtString & "Net Tax Credits : "
                    rstrCurrentField = "NetTaxCredits"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "NetDeductions" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "NetDeductions" Then
                    rstrTxtString = rstrTxtString & "Net Deductions : "
                    rstrCurrentField = "NetDeductions"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "TotalPayable" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "TotalPayable" Then
                    rstrTxtString = rstrTxtString & "Total Payable : "
                    rstrCurrentField = "TotalPayable"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "TotalPaid" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                ' "TotalPaid" and "TotalPayable" share the start "TotalPa", but both tests use a
                ' length of 15. Each needs the whole name, so neither can capture the other's tag.
                If Mid(vstrField, 2, 15) = "TotalPaid" Then
                    rstrTxtString = rstrTxtString & "Total Paid : "
                    rstrCurrentField = "TotalPaid"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "IncentivePayment" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 16) = "IncentivePayment" Then
                    rstrTxtString = rstrTxtString & "Incentive Payment : "
                    rstrCurrentField = "IncentivePayment"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "TotalRemainingToPay" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 19) = "TotalRemainingToPay" Then
                    rstrTxtString = rstrTxtString & "Total Remaining To Pay : "
                    rstrCurrentField = "TotalRemainingToPay"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "CISdeductions" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "CISdeductions" Then
                    rstrTxtString = rstrTxtString & "CIS Deductions : "
                    rstrCurrentField = "CISdeductions"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "TotalAfterCISdeductions" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 23) = "TotalAfterCISdeductions" Then
                    rstrTxtString = rstrTxtString & "Total After CIS Deductions : "
                    rstrCurrentField = "TotalAfterCISdeductions"
                    Exit Function
                End If
            End If


            ' This starts an employee record. A length of 5 on "P14" keeps the test exact, so
            ' "<P14Declaration", "<P14Tax" and "<P14Count" are never taken as a new record. The
            ' state set here begins the name sequence below.
            If Mid(vstrField, 2, 5) = "P14" Then
                rstrTxtString = rstrTxtString & "P14 " & vbNewLine
                rstrCurrentField = "P14Name"
                Exit Function
            End If


            ' The fragment after the record tag is passed over without output. The state moves on
            ' so that the fragment after it gets the "Forename : " label, and the tags of this
            ' step are never inspected.
            If rstrCurrentField = "P14Name" Then     'start of person notes
                rstrCurrentField = "P14Fore"
                Exit Function
            End If

            ' A forename value does not clear the state. It moves to "P14Sur", which decides on
            ' the next call whether another forename or the surname follows.
            If rstrCurrentField = "P14ForeValue" Then   'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "P14Sur"
                Exit Function
            End If

            If rstrCurrentField = "P14Fore" Then
                rstrTxtString = rstrTxtString & "Forename : "
                rstrCurrentField = "P14ForeValue"
                Exit Function
            End If

            ' The surname value closes the name sequence and clears the state. Later tags such as
            ' the address, DOB and NINO are then matched by their names.
            If rstrCurrentField = "P14SurValue" Then 'end Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If

            ' A fragment that is exactly "<Fore" starts another forename and loops back to the
            ' value state, so each forename gets its own line. Any other fragment is taken as the
            ' surname tag. Example: "<Fore", "X</Fore", "<Fore", "Y</Fore", "<Sur", "Z</Sur" give
            ' two Forename lines and one Surname line.
            If rstrCurrentField = "P14Sur" Then
                If vstrField = "<Fore" Then
                    rstrTxtString = rstrTxtString & "Forename : "
                    rstrCurrentField = "P14ForeValue"
                    Exit Function
                Else
                    rstrTxtString = rstrTxtString & "Surname : "
                    rstrCurrentField = "P14SurValue"
                    Exit Function
                End If
            End If

            ' Inside an address the state stays "EmployeeAddress" between lines. A fragment
            ' starting "<Line" switches to "AddressLine", and one starting "<PostCode" switches to
            ' "EmployeePostCode", both without output. Any other fragment drops through to the
            ' tests below while the state is kept.
            If rstrCurrentField = "EmployeeAddress" Then
                If Mid(vstrField, 2, 4) = "Line" Then
                    rstrCurrentField = "AddressLine"
                    Exit Function
                End If
                If Mid(vstrField, 2, 8) = "PostCode" Then
                    rstrCurrentField = "EmployeePostCode"
                    Exit Function
                End If
            End If

            ' Here the label and the value are written in the same call, because the PostCode tag
            ' was consumed silently above.
            If rstrCurrentField = "EmployeePostCode" Then
                rstrTxtString = rstrTxtString & "Postcode : " & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If

            ' After each line the state returns to "EmployeeAddress". Any number of address lines
            ' is accepted, and each is printed as its own "Address : " line.
            If rstrCurrentField = "AddressLine" Then
                rstrTxtString = rstrTxtString & "Address : " & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "EmployeeAddress"
                Exit Function
            End If

            ' This is a prefix test on "Address", placed after the address states so that it only
            ' opens the block. It prints nothing and waits for the Line and PostCode tags.
            If Mid(vstrField, 2, 7) = "Address" Then
                rstrCurrentField = "EmployeeAddress"
                Exit Function
            End If

            If rstrCurrentField = "DOB" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                ' DOB, Sex, NINO, WkNo and the earnings and NI fields below all use a length of 15
                ' on short names, so each needs the bare tag with nothing after the name.
                If Mid(vstrField, 2, 15) = "DOB" Then
                    rstrTxtString = rstrTxtString & "DOB : "
                    rstrCurrentField = "DOB"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "Sex" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "Sex" Then
                    rstrTxtString = rstrTxtString & "Sex : "
                    rstrCurrentField = "Sex"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "NINO" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "NINO" Then
                    rstrTxtString = rstrTxtString & "NINO : "
                    rstrCurrentField = "NINO"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "WkNo" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "WkNo" Then
                    rstrTxtString = rstrTxtString & "Staff Number : "
                    rstrCurrentField = "WkNo"
                    Exit Function
                End If
            End If


            ' This is a prefix test on the eight characters "NICs Tab". The letter printed is the
            ' single character at position 12, directly after the eleven characters "<NICs Table".
            ' For "<NICs TableA" that is "A". The label and value come from this one fragment, and
            ' the state is cleared.
            If Mid(vstrField, 2, 8) = "NICs Tab" Then
                rstrTxtString = rstrTxtString & "NICs Table Letter : " & Mid(vstrField, 12, 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If


            ' The five earnings bands, from AtLEL to AboveUEL, each take one label and one value
            ' and then clear the state. Their tests do not depend on one another.
            If rstrCurrentField = "AtLEL" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "AtLEL" Then
                    rstrTxtString = rstrTxtString & "At LEL Earnings : "
                    rstrCurrentField = "AtLEL"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "LELtoET" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "LELtoET" Then
                    rstrTxtString = rstrTxtString & "LEL to ET Earnings : "
                    rstrCurrentField = "LELtoET"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "ETtoUAP" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "ETtoUAP" Then
                    rstrTxtString = rstrTxtString & "ET to UAP Earnings : "
                    rstrCurrentField = "ETtoUAP"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "UAPtoUEL" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "UAPtoUEL" Then
                    rstrTxtString = rstrTxtString & "UAP to UEL Earnings : "
                    rstrCurrentField = "UAPtoUEL"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "AboveUEL" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "AboveUEL" Then
                    rstrTxtString = rstrTxtString & "Above UEL Earnings : "
                    rstrCurrentField = "AboveUEL"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "Both" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "Both" Then
                    rstrTxtString = rstrTxtString & "Employee and Employer NI : "
                    rstrCurrentField = "Both"
                    Exit Function
                End If
            End If

            ' "Emp" is compared with a length of 15, so only "<Emp" matches. Longer tags that
            ' merely start with Emp are not caught here.
            If rstrCurrentField = "Emp" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 15) = "Emp" Then
                    rstrTxtString = rstrTxtString & "Employee NI : "
                    rstrCurrentField = "Emp"
                    Exit Function
                End If
            End If


            ' This is an exact test on "<NICs" (length 10 against four letters), which the earlier
            ' "NIC" and "NICs Tab" tests do not match. It opens a four-step chain like the funding
            ' block: label and value for SSP, SMP, SPP and SAP in turn, and the names of those
            ' sub-element tags are never checked.
            If Mid(vstrField, 2, 10) = "NICs" Then
                rstrCurrentField = "EmpSSP"
                Exit Function
            End If

            ' Each value state in this chain points at the next label state instead of clearing.
            ' All four amounts must arrive in order, and only the SAP value clears the state.
            If rstrCurrentField = "EmpSSPValue" Then     'end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "EmpSMP"
                Exit Function
            End If

            If rstrCurrentField = "EmpSSP" Then
                rstrTxtString = rstrTxtString & "SSP : "
                rstrCurrentField = "EmpSSPValue"
                Exit Function
            End If

            If rstrCurrentField = "EmpSMPValue" Then     'end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "EmpSPP"
                Exit Function
            End If

            If rstrCurrentField = "EmpSMP" Then
                rstrTxtString = rstrTxtString & "SMP : "
                rstrCurrentField = "EmpSMPValue"
                Exit Function
            End If

            If rstrCurrentField = "EmpSPPValue" Then     'end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "EmpSAP"
                Exit Function
            End If

            If rstrCurrentField = "EmpSPP" Then
                rstrTxtString = rstrTxtString & "SPP : "
                rstrCurrentField = "EmpSPPValue"
                Exit Function
            End If

            If rstrCurrentField = "EmpSAPValue" Then     'end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If

            If rstrCurrentField = "EmpSAP" Then
                rstrTxtString = rstrTxtString & "SAP : "
                rstrCurrentField = "EmpSAPValue"
                Exit Function
            End If

            ' This opens the previous-employment block. The heading line is written, and the state
            ' sets up the two labelled values that follow, taxable pay and then tax, which are
            ' read without checking their tag names.
            If Mid(vstrField, 2, 15) = "PrevEmp" Then
                rstrTxtString = rstrTxtString & "Previous Employment " & vbNewLine
                rstrCurrentField = "PrevEmpTaxablePay"
                Exit Function
            End If

            ' The taxable pay value leads to the "PreviousTax" label state, so the next fragment
            ' is labelled "Tax : " whatever its name.
            If rstrCurrentField = "PrevEmpTaxablePayValue" Then     'end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "PreviousTax"
                Exit Function
            End If

            If rstrCurrentField = "PrevEmpTaxablePay" Then
                rstrTxtString = rstrTxtString & "Taxable Pay : "
                rstrCurrentField = "PrevEmpTaxablePayValue"
                Exit Function
            End If

            If rstrCurrentField = "PreviousTaxValue" Then     'end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If

            If rstrCurrentField = "PreviousTax" Then
                rstrTxtString = rstrTxtString & "Tax : "
                rstrCurrentField = "PreviousTaxValue"
                Exit Function
            End If

            ' This opens the current employment. Taxable pay, tax, student loan, tax credit, tax
            ' code and widow orphan follow as a fixed chain of label and value states, and each
            ' value state points to the next label.
            If Mid(vstrField, 2, 15) = "ThisEmp" Then
                rstrTxtString = rstrTxtString & "This Employment " & vbNewLine
                rstrCurrentField = "ThisEmpTaxablePay"
                Exit Function
            End If


            If rstrCurrentField = "ThisEmpTaxablePayValue" Then     'end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "ThisEmpTax"
                Exit Function
            End If

            If rstrCurrentField = "ThisEmpTaxablePay" Then
                rstrTxtString = rstrTxtString & "Taxable Pay : "
                rstrCurrentField = "ThisEmpTaxablePayValue"
                Exit Function
            End If

            If rstrCurrentField = "ThisEmpTaxValue" Then     'end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "ThisEmpStLoan"
                Exit Function
            End If

            If rstrCurrentField = "ThisEmpTax" Then
                rstrTxtString = rstrTxtString & "Tax : "
                rstrCurrentField = "ThisEmpTaxValue"
                Exit Function
            End If

            ' Join and leave dates may appear while the state is "ThisEmpStLoan". The date tests
            ' sit above the Student Loan label test, so a date tag is taken as a date rather than
            ' labelled Student Loan. After the date's value the state returns to "ThisEmpStLoan"
            ' and the chain resumes.
            If rstrCurrentField = "JoinDate" Then
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "ThisEmpStLoan"
                Exit Function
            End If

            ' This compares the whole fragment with =, so a tag carrying anything after "Start" is
            ' not recognised as a join date.
            If vstrField = "<Start" Then
                rstrTxtString = rstrTxtString & "Join Date : "
                rstrCurrentField = "JoinDate"
                Exit Function
            End If

            If rstrCurrentField = "LeaveDate" Then
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "ThisEmpStLoan"
                Exit Function
            End If

            If vstrField = "<EndDate" Then
                rstrTxtString = rstrTxtString & "Leave Date : "
                rstrCurrentField = "LeaveDate"
                Exit Function
            End If

            If rstrCurrentField = "ThisEmpStLoanValue" Then     'end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "ThisEmpTaxCredit"
                Exit Function
            End If


            ' This is reached once no date tag comes in between. Whatever fragment arrives is
            ' labelled Student Loan, and the next one supplies the amount.
            If rstrCurrentField = "ThisEmpStLoan" Then
                rstrTxtString = rstrTxtString & "Student Loan : "
                rstrCurrentField = "ThisEmpStLoanValue"
                Exit Function
            End If

            If rstrCurrentField = "ThisEmpTaxCreditValue" Then     'end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "ThisEmpCode"
                Exit Function
            End If

            If rstrCurrentField = "ThisEmpTaxCredit" Then
                rstrTxtString = rstrTxtString & "Tax Credit : "
                rstrCurrentField = "ThisEmpTaxCreditValue"
                Exit Function
            End If

            If rstrCurrentField = "ThisEmpCodeValue" Then     'end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "ThisEmpWidOrph"
                Exit Function
            End If

            If rstrCurrentField = "ThisEmpCode" Then
                rstrTxtString = rstrTxtString & "Tax Code : "
                rstrCurrentField = "ThisEmpCodeValue"
                Exit Function
            End If

            ' The widow orphan value ends the current-employment chain and clears the state.
            If rstrCurrentField = "ThisEmpWidOrphValue" Then     'end field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If

            If rstrCurrentField = "ThisEmpWidOrph" Then
                rstrTxtString = rstrTxtString & "Widow Orphan : "
                rstrCurrentField = "ThisEmpWidOrphValue"
                Exit Function
            End If

            ' This is a prefix test of length 10 on the ten letters "PartTotals". It writes the
            ' heading only and clears the state, so no pending label is carried into the totals.
            If Mid(vstrField, 2, 10) = "PartTotals" Then
                rstrTxtString = rstrTxtString & "Part Totals " & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If


            If rstrCurrentField = "P14CountValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 8) = "P14Count" Then
                    rstrTxtString = rstrTxtString & "P14 Count : "
                    rstrCurrentField = "P14CountValue"
                    Exit Function
                End If
            End If


            ' The contributions value moves the state to "TotalTaxTitle". The fragment after it is
            ' labelled "Total Tax : " without its name being checked, and the next one supplies
            ' the value.
            If rstrCurrentField = "TotalContributionsValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "TotalTaxTitle"
                Exit Function
            Else
                If Mid(vstrField, 2, 18) = "TotalContributions" Then
                    rstrTxtString = rstrTxtString & "Total Contributions : "
                    rstrCurrentField = "TotalContributionsValue"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "TotalTaxValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If

            If rstrCurrentField = "TotalTaxTitle" Then
                rstrTxtString = rstrTxtString & "Total Tax : "
                rstrCurrentField = "TotalTaxValue"
                Exit Function
            End If

            If rstrCurrentField = "TotalSSPValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                ' A length of 8 matches the eight letters of "TotalSSP", so this is a prefix test.
                ' The SMP, SPP and SAP totals below work the same way.
                If Mid(vstrField, 2, 8) = "TotalSSP" Then
                    rstrTxtString = rstrTxtString & "Total SSP : "
                    rstrCurrentField = "TotalSSPValue"
                    Exit Function
                End If
            End If


            If rstrCurrentField = "TotalSMPValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 8) = "TotalSMP" Then
                    rstrTxtString = rstrTxtString & "Total SMP : "
                    rstrCurrentField = "TotalSMPValue"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "TotalSPPValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 8) = "TotalSPP" Then
                    rstrTxtString = rstrTxtString & "Total SPP : "
                    rstrCurrentField = "TotalSPPValue"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "TotalSAPValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 8) = "TotalSAP" Then
                    rstrTxtString = rstrTxtString & "Total SAP : "
                    rstrCurrentField = "TotalSAPValue"
                    Exit Function
                End If
            End If


            ' As with contributions, this value leads straight into the Total Tax Credits label
            ' state, so the tax credits total is read from the fragments that come next.
            If rstrCurrentField = "TotalStudentLoanDeductionsValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = "TotalTaxCreditsTitle"
                Exit Function
            Else
                If Mid(vstrField, 2, 26) = "TotalStudentLoanDeductions" Then
                    rstrTxtString = rstrTxtString & "Total Student Loan Deductions : "
                    rstrCurrentField = "TotalStudentLoanDeductionsValue"
                    Exit Function
                End If
            End If

            If rstrCurrentField = "TotalTaxCreditsValue" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            End If


            ' This label state is reached only from the student loan deductions value, and the
            ' fragment after this one supplies the amount.
            If rstrCurrentField = "TotalTaxCreditsTitle" Then
                rstrTxtString = rstrTxtString & "Total Tax Credits : "
                rstrCurrentField = "TotalTaxCreditsValue"
                Exit Function
            End If


            If rstrCurrentField = "UniqueID" Then 'End Field
                rstrTxtString = rstrTxtString & LeftString(vstrField, InStr(vstrField, "<") - 1) & vbNewLine
                rstrCurrentField = ""
                Exit Function
            Else
                If Mid(vstrField, 2, 8) = "UniqueID" Then
                    rstrTxtString = rstrTxtString & "Unique ID : "
                    rstrCurrentField = "UniqueID"
                    Exit Function
                End If
            End If
        End If

        ' Unmatched fragments such as closing tags or unknown elements also end up here. Nothing
        ' is appended and rstrCurrentField keeps its value.
        Return True
BuildTxtStringErr:
        ' This runs only after an error, because Return True above ends the normal path.
        Dim objError As ErrObject
        objError = Err
        With objError
            ' The source is rewritten only when it still names this assembly, so errors that carry
            ' another component's source keep their own text. The name written is
            ' "frmFBI.BuildTxtString" as it stands.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmFBI.BuildTxtString"
            End If
            ' Raise passes on the original number and description, so callers see the same error
            ' code with the method-specific source. No value is returned on this path.
            .Raise(Err.Number, .Source, Err.Description)

        End With
        objError = Nothing
    End Function
End Class
