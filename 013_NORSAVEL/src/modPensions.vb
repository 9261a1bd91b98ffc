' Builds a PAPDIS document object for one company and a range of tax periods, for upload to a
' pension provider. It loads the company's employees and keeps those on the requested pay
' frequency who hold a pension fund whose beneficiary has the requested type. For each in-range
' pay it fills that employee's name, identity, address, contact, exit, assessment, pay and
' contribution parts from records read through gobjVELRERIX. Each TorteTec call returns a success
' flag and fills a collection, and the code reads its first row with Item(1). The kept employees
' hang under one payroll period, one employer and one provider, and the document is returned
' through the ByRef argument.
Imports VELRERIX
Module modPensions
    ''' <summary>
    ''' Prefix for the function-name constant in the method below.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "modPensions"

    ''' <summary>
    ''' Returns True once the document is built and assigned to robjPapdisDocument. On any exception
    ''' the error is shown, the ByRef argument is left untouched and the function returns its
    ''' default of False. vlngPayPeriodStart and vlngPayPeriodEnd are tax periods compared
    ''' inclusively with each pay's TaxWM. vlngFKBeneficiaryType picks which fund qualifies an
    ''' employee.
    ''' </summary>
    Public Function GeneratePapdisObjectV1(vlngPKCompany As Integer, vlngenmPayFrequency As Integer, vlngPayPeriodStart As Integer, vlngPayPeriodEnd As Integer, vlngFKBeneficiaryType As Integer, ByRef robjPapdisDocument As PAPDISDocument) As Boolean
        Const strFunctionName As String = mstr_MODULE_NAME & ".GeneratePapdisObjectV1"
        Dim lobjEmployees As New clsEmployees
        Dim lobjEmployee As New clsEmployee
        Dim lobjLUTitles As New clsLUTitles
        Dim lobjPays As New clsPays
        Dim lobjClsPay As New clsPay
        Dim lobjPayPensionFunds As New clsPayPensionFunds
        Dim lobjPayPensionFund As New clsPayPensionFund
        Dim lengthObjectpayfunds As Integer
        Dim lintIndex As Integer
        Dim ldate As Date
        Dim strStartDate As String
        Dim strEndDate As String
        Dim blnExists As Boolean
        ' Starts True, and is set again for each employee that matches a fund, before that
        ' employee's pays are read. It decides whether the fund's scheme reference becomes the
        ' employer id.
        Dim lblnIncludePension As Boolean = True
        Dim lobjBeneficiarys As New clsBeneficiarys
        Dim lobjBeneficiary As New clsBeneficiary
        Dim lobjBeneficiaryTypes As New clsBeneficiaryTypes
        Dim lobjBeneficiaryType As New clsBeneficiaryType
        Dim lobjEmployeePensionFunds As clsEmployeePensionFunds
        Dim lobjEmployeePensionFund As clsEmployeePensionFund
        Dim lobjPensionFunds As clsPensionFunds
        Dim lobjPensionFund As clsPensionFund
        Dim lobjAEGroups As New clsAEGroups
        Dim lobjAutoEnrolHistorys As New clsAutoEnrolHistorys
        Dim lobjAutoEnrolHistory As New clsAutoEnrolHistory
        Dim lobjLUPayrollstatuss As New clsLUPayrollStatuss
        Dim lcolEmployees As List(Of Employee)
        Dim lcolEmployers As List(Of Employer)
        Dim ldatEndDate As Date
        Dim ldatStartDate As Date
        Dim lenmPayFreq As qgPayFrequencyEnum
        Dim strPayFreq As String = ""
        Dim intResult As Integer
        Dim intPayFreq As Integer
        Dim lintPayFreq As Integer
        Dim blnResult As Boolean
        Dim blnSendToPhaeton As Boolean
        Dim intIndex As Integer
        Dim strTempForename As String
        Dim lobjLUPayFrequencys As New clsLUPayFrequencys
        Dim strPayFreq2 As String = ""
        Dim strPayFreqCode As String = ""
        Dim lobjCompany As BRASAVEL.clsCompany
        Dim intCompLen As Integer

        Dim lobjPayPensionFund1 As clsPayPensionFund
        Dim strTerminateReason As String

        'Construct objects
        Dim pobjEmployer As Employer
        Dim pobjIdentity As Identity
        Dim pObjName As Name
        Dim pobjContact As Contact
        Dim pObjAddress As PostalAddress
        Dim pobjPay As Pay
        Dim pobjAssessment As Assessment
        Dim pobjContributions As Contribution
        Dim pobjEmployee As Employee
        Dim pobjPayrollPeriod As PayrollPeriod
        Dim pobjPensionProvider As PensionProvider
        Dim pobjStrExit As strExit
        Dim pobjPAPDISDocument As PAPDISDocument

        Dim lobjQTACBLLPay As BRASAVEL.clsPay

        ' These first instances are placeholders. The loop replaces every part except the payroll
        ' period for each employee, and the employer is created again inside the Try.
        pobjPAPDISDocument = New PAPDISDocument
        pObjName = New Name
        pobjIdentity = New Identity
        pobjContact = New Contact
        pObjAddress = New PostalAddress
        pobjPay = New Pay
        pobjAssessment = New Assessment
        pobjContributions = New Contribution
        pobjEmployee = New Employee
        pobjPayrollPeriod = New PayrollPeriod
        pobjEmployer = New Employer
        pobjPensionProvider = New PensionProvider
        pobjStrExit = New strExit

        'Initialise collection objects
        lcolEmployees = New List(Of Employee)
        lcolEmployers = New List(Of Employer)
        lobjQTACBLLPay = New BRASAVEL.clsPay
        lobjCompany = New BRASAVEL.clsCompany

        ' Turns the pay-frequency enum into its description in strPayFreq2. The next line maps
        ' that description to the lookup key that employee records store in FKLUPayFrequency.
        modLookUps.ReturnPayFreqFromEnum("", vlngenmPayFrequency, strPayFreq2)

        intPayFreq = ReturnPayFrequencyFKForDescription(strPayFreq2)
        ' The raw enum value is kept for the global pay frequency and the pay reference period
        ' calculation below.
        lintPayFreq = vlngenmPayFrequency

        Try
            ' One employer object is shared by all employees. Its Group and EmployerId are
            ' overwritten from each matching fund and pay, so the values set last are the ones
            ' that stay.
            pobjEmployer = New Employer
            lobjEmployees = New clsEmployees
            ' If the employee lookup fails, the loop is skipped and the document is still built,
            ' with an empty employee list.
            blnResult = gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", vlngPKCompany, lobjEmployees)
            If blnResult Then
                For Each lobjEmployee In lobjEmployees.CollectionObj
                    ' Each employee gets new parts so values from the previous employee don't
                    ' carry over. The provider is also renewed here; the payroll period is
                    ' shared by all employees of the document.
                    pObjName = New Name
                    pobjIdentity = New Identity
                    pobjContact = New Contact
                    pObjAddress = New PostalAddress
                    pobjPay = New Pay
                    pobjAssessment = New Assessment
                    pobjContributions = New Contribution
                    pobjEmployee = New Employee
                    pobjPensionProvider = New PensionProvider
                    pobjStrExit = New strExit
                    ' Reset for each employee. It becomes True only when one of the employee's
                    ' funds matches the requested beneficiary type, and it alone decides whether
                    ' the employee is added at the end.
                    blnSendToPhaeton = False
                    ' Employees on another pay frequency fall straight through with the flag still
                    ' False, so they are never added.
                    If lobjEmployee.FKLUPayFrequency = intPayFreq Then
                        lobjEmployeePensionFunds = New clsEmployeePensionFunds
                        blnResult = gobjVELRERIX.TorteTecSelectEmployeePensionFunds(lobjEmployee.PKEmployee, lobjEmployeePensionFunds)
                        If blnResult Then
                            ' Funds are walked in the order the lookup returns them. The first
                            ' whose beneficiary type matches ends the loop, which leaves
                            ' lobjEmployeePensionFund and lobjPensionFund on that fund for the pay
                            ' loop. A failed group, fund or beneficiary lookup only skips that
                            ' part for the current fund.
                            For Each lobjEmployeePensionFund In lobjEmployeePensionFunds.CollectionObj
                                lobjAEGroups = New clsAEGroups
                                blnResult = gobjVELRERIX.TorteTecSelectEntity("AEGroup", lobjEmployeePensionFund.FKAEGroup, lobjAEGroups)
                                If blnResult Then
                                    ' Only the first row of the group lookup is used. The group is
                                    ' written for every fund visited before a match, so the last
                                    ' fund visited sets it.
                                    pobjEmployer.Group = lobjAEGroups.Item(1).AEGroup
                                End If

                                lobjPensionFunds = New clsPensionFunds
                                blnResult = gobjVELRERIX.TorteTecSelectEntity("PensionFund", lobjEmployeePensionFund.FKPensionFund, lobjPensionFunds)
                                If blnResult Then
                                    lobjPensionFund = lobjPensionFunds.Item(1)
                                    lobjBeneficiarys = New clsBeneficiarys
                                    blnResult = gobjVELRERIX.TorteTecSelectEntity("Beneficiary", lobjPensionFund.FKBeneficiary, lobjBeneficiarys)
                                    If blnResult Then
                                        lobjBeneficiary = lobjBeneficiarys.Item(1)
                                        If lobjBeneficiary.FKBeneficiaryType = vlngFKBeneficiaryType Then
                                            blnSendToPhaeton = True
                                            ' An empty scheme reference stops the employer id
                                            ' being overwritten from this fund at the start of
                                            ' each pay.
                                            If lobjPensionFund.SchemeRef = "" Then
                                                lblnIncludePension = False
                                            Else
                                                lblnIncludePension = True
                                            End If
                                            ' Stopping here keeps the matched fund in the loop
                                            ' variables. Otherwise a later, non-matching fund
                                            ' would replace them.
                                            Exit For
                                        Else
                                            blnSendToPhaeton = False
                                        End If
                                    End If
                                End If
                            Next
                        Else
                            ' A failed fund lookup skips this employee only.
                            Continue For
                        End If
                        ' No fund matched, so the pays are not read and the employee is not added.
                        If blnSendToPhaeton = False Then
                            Continue For
                        End If
                        lobjPays = New clsPays
                        ' Fetches pays from the start period onward. The test below narrows them
                        ' to the inclusive range, so with start 3 and end 5, pays with TaxWM 3, 4
                        ' and 5 are used and 6 is skipped.
                        blnResult = gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(lobjEmployee.PKEmployee, vlngPayPeriodStart, lobjPays)
                        If blnResult Then
                            ' The same part objects serve every in-range pay of the employee, so
                            ' when several pays fall in the range, the values from the last pay
                            ' processed are the ones sent.
                            For Each lobjClsPay In lobjPays.CollectionObj
                                If lobjClsPay.TaxWM >= vlngPayPeriodStart And lobjClsPay.TaxWM <= vlngPayPeriodEnd Then
                                    If lblnIncludePension Then
                                        pobjEmployer.EmployerId = lobjPensionFund.SchemeRef
                                    End If
                                    ' An employer group of "(None)" leaves the pay loop before any
                                    ' part of this employee is filled or attached.
                                    If pobjEmployer.Group = "(None)" Then
                                        blnExists = True
                                        Exit For
                                    End If
                                    ' The global pay frequency is set here, ahead of the pay-date
                                    ' and reference-period calculations that follow.
                                    gobjGlobalData.PayFrequency = lintPayFreq
                                    ldate = GetPayDate(vlngPayPeriodStart)

                                    ' Gets the company's reference-period setting as a number in
                                    ' intCompLen. GetPayReferencePeriod then uses it with the pay
                                    ' date, frequency, tax period and employee to fill
                                    ' ldatStartDate and ldatEndDate.
                                    lobjCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(intCompLen, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
                                    lobjQTACBLLPay.GetPayReferencePeriod(ldate, ldatStartDate, ldatEndDate, lintPayFreq, lobjClsPay.TaxWM, lobjClsPay.FKEmployee, intCompLen, gobjGlobalData.CurrentCompany.PKCompany)

                                    strStartDate = ldatStartDate.ToString("yyyy-MM-dd")
                                    strEndDate = ldatEndDate.ToString("yyyy-MM-dd")

                                    ' Dates not after 1900-01-01, including an unset Date, are
                                    ' sent as empty strings, not as a placeholder date.
                                    If ldatStartDate > CDate("1900-01-01") Then
                                        pobjPayrollPeriod.PayPeriodStartDate = strStartDate
                                    Else
                                        pobjPayrollPeriod.PayPeriodStartDate = ""
                                    End If
                                    If ldatEndDate > CDate("1900-01-01") Then
                                        pobjPayrollPeriod.PayPeriodEndDate = strEndDate
                                    Else
                                        pobjPayrollPeriod.PayPeriodEndDate = ""
                                    End If

                                    ' The contribution deduction date is the pay's own pay date in
                                    ' ISO form.
                                    pobjPayrollPeriod.ContributionDeductionDate = lobjClsPay.PayDate.ToString("yyyy-MM-dd")
                                    ' Maps the pay's frequency description to a PAPDIS frequency
                                    ' code, for example "2-weekly" to "W2" and "Quarterly" to
                                    ' "M3". A description outside the seven listed leaves whatever
                                    ' code the shared payroll period already held.
                                    blnResult = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lobjClsPay.FKLUPayFrequency, lobjLUPayFrequencys)
                                    If blnResult Then
                                        strPayFreq = lobjLUPayFrequencys.Item(1).PayFrequency
                                        If strPayFreq = "Monthly" Then
                                            pobjPayrollPeriod.FrequencyCode = "M1"
                                        ElseIf strPayFreq = "Weekly" Then
                                            pobjPayrollPeriod.FrequencyCode = "W1"
                                        ElseIf strPayFreq = "2-weekly" Then
                                            pobjPayrollPeriod.FrequencyCode = "W2"
                                        ElseIf strPayFreq = "4-weekly" Then
                                            pobjPayrollPeriod.FrequencyCode = "W4"
                                        ElseIf strPayFreq = "Quarterly" Then
                                            pobjPayrollPeriod.FrequencyCode = "M3"
                                        ElseIf strPayFreq = "Half-Yearly" Then
                                            pobjPayrollPeriod.FrequencyCode = "M6"
                                        ElseIf strPayFreq = "Annual" Then
                                            pobjPayrollPeriod.FrequencyCode = "MA"

                                        End If
                                    End If

                                    ' The shared payroll period takes the tax period of the pay
                                    ' processed most recently.
                                    pobjPayrollPeriod.TaxPeriod = lobjClsPay.TaxWM

                                    lobjLUTitles = New clsLUTitles
                                    blnResult = gobjVELRERIX.TorteTecSelectEntity("LUTitle", lobjEmployee.FKLUTitle, lobjLUTitles)
                                    If blnResult Then
                                        pObjName.Title = lobjLUTitles.Item(1).Title
                                        ' A title outside the six accepted ones is replaced by
                                        ' gender: Gender 0 gives "Mr" and 1 gives "Ms". Any other
                                        ' gender value keeps the looked-up title, so "Prof" with
                                        ' Gender 1 becomes "Ms".
                                        If pObjName.Title <> "Mr" And pObjName.Title <> "Mrs" And pObjName.Title <> "Miss" And pObjName.Title <> "Ms" And pObjName.Title <> "Dr" And pObjName.Title <> "Sir" Then
                                            If lobjEmployee.Gender = 0 Then
                                                pObjName.Title = "Mr"
                                            ElseIf lobjEmployee.Gender = 1 Then
                                                pObjName.Title = "Ms"
                                            End If
                                        End If
                                    End If

                                    ' Splits forenames at spaces into at most two names. "John
                                    ' Paul Henry" gives Forename1 "John" and Forename2 "Paul", and
                                    ' "Henry" is dropped. A string with no space, or one starting
                                    ' with a space (IndexOf returns 0), goes whole into Forename1
                                    ' with an empty Forename2.
                                    intIndex = lobjEmployee.Forenames.IndexOf(" ")
                                    If intIndex > 0 Then
                                        pObjName.Forename1 = lobjEmployee.Forenames.Substring(0, intIndex)

                                        strTempForename = lobjEmployee.Forenames.Substring(intIndex + 1)
                                        intIndex = strTempForename.IndexOf(" ")
                                        If intIndex > 0 Then
                                            pObjName.Forename2 = strTempForename.Substring(0, intIndex)
                                        Else
                                            pObjName.Forename2 = strTempForename
                                        End If
                                    Else
                                        pObjName.Forename1 = lobjEmployee.Forenames
                                        pObjName.Forename2 = ""
                                    End If
                                    ' Each forename is cut to its first 30 characters when its
                                    ' trimmed length is over 30.
                                    If pObjName.Forename1.Trim().Length > 30 Then
                                        pObjName.Forename1 = pObjName.Forename1.Substring(0, 30)
                                    End If
                                    If pObjName.Forename2.Trim().Length > 30 Then
                                        pObjName.Forename2 = pObjName.Forename2.Substring(0, 30)
                                    End If



                                    pObjName.Surname = lobjEmployee.Surname
                                    pobjIdentity.EmployeeId = lobjEmployee.IRPRNumber
                                    pobjIdentity.BirthDate = (lobjEmployee.DOB).ToString("yyyy-MM-dd")
                                    ' Only Gender 0 maps to "M". Every other value, including
                                    ' unknown ones, is sent as "F".
                                    If lobjEmployee.Gender = 0 Then
                                        pobjIdentity.Gender = "M"
                                    Else
                                        pobjIdentity.Gender = "F"
                                    End If


                                    pobjIdentity.NationalInsuranceNumber = lobjEmployee.NINumber
                                    pObjAddress.Address1 = lobjEmployee.Address1
                                    ' An empty second address line is sent as "." so that line is
                                    ' never blank, while an empty third line stays empty.
                                    If lobjEmployee.Address2 = "" Then
                                        pObjAddress.Address2 = "."
                                    Else
                                        pObjAddress.Address2 = lobjEmployee.Address2
                                    End If

                                    If lobjEmployee.Address3 <> "" Then
                                        pObjAddress.Address3 = lobjEmployee.Address3
                                    Else
                                        pObjAddress.Address3 = ""
                                    End If

                                    pObjAddress.Postcode = lobjEmployee.Postcode
                                    ' Dates formatted as yyyy-MM-dd compare as text in the same
                                    ' order as the dates, so this is an "after 1900-01-01" test. A
                                    ' fund end date gives exit reason "2". Otherwise the payroll
                                    ' status decides: "Left" gives "1" and "Deceased" gives "3",
                                    ' both dated by the leave date, and any other status or a
                                    ' failed lookup leaves both exit fields empty.
                                    If lobjEmployeePensionFund.PensionEndDate.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                        pobjStrExit.ExitDate = lobjEmployeePensionFund.PensionEndDate.ToString("yyyy-MM-dd")
                                        pobjStrExit.ExitReasonCode = "2"
                                    Else
                                        blnResult = gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", lobjEmployee.FKLUPayrollStatus, lobjLUPayrollstatuss)
                                        If blnResult Then
                                            strTerminateReason = lobjLUPayrollstatuss.Item(1).PayrollStatus
                                            If strTerminateReason = "Left" Then
                                                pobjStrExit.ExitDate = lobjEmployee.LeaveDate.ToString("yyyy-MM-dd")
                                                pobjStrExit.ExitReasonCode = "1"
                                            ElseIf strTerminateReason = "Deceased" Then
                                                pobjStrExit.ExitDate = lobjEmployee.LeaveDate.ToString("yyyy-MM-dd")
                                                pobjStrExit.ExitReasonCode = "3"
                                            Else
                                                pobjStrExit.ExitDate = ""
                                                pobjStrExit.ExitReasonCode = ""
                                            End If
                                        Else
                                                pobjStrExit.ExitDate = ""
                                                pobjStrExit.ExitReasonCode = ""
                                        End If
                                    End If


                                    If lobjEmployee.EmailAddress <> "" Then
                                        pobjContact.EmailAddress = lobjEmployee.EmailAddress
                                    Else
                                        pobjContact.EmailAddress = ""
                                    End If

                                    ' The employment start date is sent only when a real join date
                                    ' is set, using the same text comparison against 1900-01-01.
                                    If lobjEmployee.JoinDate.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                        pobjIdentity.EmploymentStartDate = lobjEmployee.JoinDate.ToString("yyyy-MM-dd")
                                    Else
                                        pobjIdentity.EmploymentStartDate = ""
                                    End If

                                    ' An employee excluded from auto-enrolment gets assessment and
                                    ' event code "0" whatever the category.
                                    If lobjEmployee.ExludedFromAE = True Then

                                        pobjAssessment.AssessmentCode = "0"
                                        pobjAssessment.EventCode = "0"

                                    Else

                                        ' AECategory 3, 2 and 1 give assessment codes "1", "2" and
                                        ' "3". The event code comes from opt-in first ("2", or "3"
                                        ' for category 1), then contractual enrolment ("4"), else
                                        ' "1", or "0" for category 1. So category 2 with no opt-in
                                        ' and a contractual date gives "2" and "4". Categories 0
                                        ' and 5 give "0" and "0", and other values leave the new
                                        ' Assessment's defaults.
                                        If lobjEmployee.AECategory = 3 Then
                                            pobjAssessment.AssessmentCode = "1"
                                            If lobjEmployee.OptInEnrolment.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                pobjAssessment.EventCode = "2"
                                            Else
                                                If lobjEmployee.ContractualEnrolment.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                    pobjAssessment.EventCode = "4"
                                                Else
                                                    pobjAssessment.EventCode = "1"
                                                End If
                                            End If
                                        ElseIf lobjEmployee.AECategory = 2 Then
                                            pobjAssessment.AssessmentCode = "2"
                                            If lobjEmployee.OptInEnrolment.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                pobjAssessment.EventCode = "2"
                                            Else
                                                If lobjEmployee.ContractualEnrolment.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                    pobjAssessment.EventCode = "4"
                                                Else
                                                    pobjAssessment.EventCode = "1"
                                                End If
                                            End If

                                        ElseIf lobjEmployee.AECategory = 1 Then
                                            pobjAssessment.AssessmentCode = "3"
                                            If lobjEmployee.OptInEnrolment.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                pobjAssessment.EventCode = "3"
                                            Else
                                                If lobjEmployee.ContractualEnrolment.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                                    pobjAssessment.EventCode = "4"
                                                Else
                                                    pobjAssessment.EventCode = "0"
                                                End If
                                            End If
                                        ElseIf lobjEmployee.AECategory = 0 Or lobjEmployee.AECategory = 5 Then
                                            pobjAssessment.AssessmentCode = "0"
                                            pobjAssessment.EventCode = "0"
                                        End If

                                    End If


                                    ' Assessment code 0 carries no event date. Any other code is
                                    ' dated by this pay's pay date.
                                    If pobjAssessment.AssessmentCode = 0 Then
                                        pobjAssessment.EventDate = ""
                                    Else
                                        pobjAssessment.EventDate = lobjClsPay.PayDate.ToString("yyyy-MM-dd")
                                    End If

                                    ' A postponement date strictly inside the payroll period,
                                    ' compared as ISO text against the period's start and end
                                    ' strings, is sent as the day after it. Otherwise no deferral
                                    ' date is sent.
                                    If lobjEmployee.WorkerPostponeDate.ToString("yyyy-MM-dd") > pobjPayrollPeriod.PayPeriodStartDate.ToString() And lobjEmployee.WorkerPostponeDate.ToString("yyyy-MM-dd") < pobjPayrollPeriod.PayPeriodEndDate.ToString() Then
                                        pobjAssessment.DeferralDate = lobjEmployee.WorkerPostponeDate.AddDays(1).ToString("yyyy-MM-dd")
                                    Else
                                        pobjAssessment.DeferralDate = ""
                                    End If


                                    'Opt out =================================================
                                    If lobjEmployee.JobholderOptOut.ToString("yyyy-MM-dd") > "1900-01-01" Then
                                        pobjStrExit.AEOptOutDate = lobjEmployee.JobholderOptOut.ToString("yyyy-MM-dd")
                                        If lobjEmployee.OptoutRef <> "" Then
                                            If lobjEmployee.OptoutRef.Length > 35 Then

                                                pobjStrExit.AEOptOutReference = lobjEmployee.OptoutRef.Substring(0, 35)

                                            Else
                                                pobjStrExit.AEOptOutReference = lobjEmployee.OptoutRef
                                            End If
                                        End If
                                    Else

                                        pobjStrExit.AEOptOutReference = ""
                                        pobjStrExit.AEOptOutDate = ""
                                    End If


                                    ' Contribution and pensionable-pay figures come only from this
                                    ' pay's fund rows flagged AEPension. If several are flagged,
                                    ' the last one wins, and if none are, the Contribution part
                                    ' keeps its defaults.
                                    blnResult = gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", lobjClsPay.PKPay, lobjPayPensionFunds)
                                    If blnResult Then
                                        For Each lobjPayPensionFund In lobjPayPensionFunds.CollectionObj

                                            If lobjPayPensionFund.AEPension = True Then

                                                If lobjPayPensionFund.MPER > 0 Then
                                                    ' Amounts of zero or below are sent as "0.00".
                                                    ' Positive values are formatted with at least one
                                                    ' whole digit and two decimals, so 12.5 gives
                                                    ' "12.50" and 0.456 gives "0.46".
                                                    pobjContributions.EmployerContributionsAmount = lobjPayPensionFund.MPER.ToString("################0.00")
                                                Else
                                                    pobjContributions.EmployerContributionsAmount = "0.00"
                                                End If

                                                If lobjPayPensionFund.MPEE > 0 Then
                                                    pobjContributions.EmployeeContributionsAmount = lobjPayPensionFund.MPEE.ToString("################0.00")
                                                Else
                                                    pobjContributions.EmployeeContributionsAmount = "0.00"
                                                End If

                                                If lobjPayPensionFund.EmpAVCValue > 0 Then
                                                    pobjContributions.AdditionalVoluntaryContributionsAmount = lobjPayPensionFund.EmpAVCValue.ToString("################0.00")
                                                Else
                                                    pobjContributions.AdditionalVoluntaryContributionsAmount = "0.00"
                                                End If

                                                ' EeAVCPercentage is tested as a flag. When it is
                                                ' set, the AVC percent is taken from EEPerAVCValue,
                                                ' and otherwise "0.00" is sent.
                                                If lobjPayPensionFund.EeAVCPercentage Then
                                                    pobjContributions.AdditionalVoluntaryContributionsPercent = lobjPayPensionFund.EEPerAVCValue.ToString("################0.00")
                                                Else
                                                    pobjContributions.AdditionalVoluntaryContributionsPercent = "0.00"
                                                End If

                                                If lobjPayPensionFund.EePensionablePay > 0 Then
                                                    pobjPay.PensionableEarningsAmount = lobjPayPensionFund.EePensionablePay.ToString("################0.00")
                                                Else
                                                    pobjPay.PensionableEarningsAmount = "0.00"
                                                End If

                                                If lobjPayPensionFund.ErPercent > 0 Then
                                                    pobjContributions.EmployerContributionsPercent = lobjPayPensionFund.ErPercent.ToString("################0.00")
                                                Else
                                                    pobjContributions.EmployerContributionsPercent = "0.00"
                                                End If

                                                If lobjPayPensionFund.EePercent > 0 Then
                                                    pobjContributions.EmployeeContributionsPercent = lobjPayPensionFund.EePercent.ToString("################0.00")
                                                Else
                                                    pobjContributions.EmployeeContributionsPercent = "0.00"
                                                End If

                                            End If

                                        Next
                                    End If

                                    ' The salary exchange flag comes from the fund row matched
                                    ' by beneficiary type above.
                                    blnResult = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", lobjEmployee.PKEmployee, lobjEmployeePensionFunds)

                                    If blnResult Then

                                        If lobjEmployeePensionFund.SalaryExchange = True Then
                                            pobjContributions.SalarySacrificeIndicator = True
                                        Else
                                            pobjContributions.SalarySacrificeIndicator = False
                                        End If

                                    End If

                                    ' Parts are attached only when a fund with the requested
                                    ' beneficiary type was found. Other employees are skipped
                                    ' above.
                                    If blnSendToPhaeton = True Then
                                        ' The address is placed inside the contact before the
                                        ' contact is attached, so the employee carries address,
                                        ' name, identity, pay, assessment, contributions and exit
                                        ' as one tree.
                                        pobjContact.PostalAddress = pObjAddress

                                        pobjEmployee.Name = pObjName
                                        pobjEmployee.Identity = pobjIdentity
                                        pobjEmployee.Pay = pobjPay
                                        pobjEmployee.Assessment = pobjAssessment

                                        pobjEmployee.Contribution = pobjContributions
                                        pobjEmployee.Contact = pobjContact

                                        pobjEmployee.strExit = pobjStrExit
                                    End If

                                End If
                            Next
                        End If

                    End If

                    ' Only employees with a fund of the requested beneficiary type are added.
                    If blnSendToPhaeton = True Then
                        lcolEmployees.Add(pobjEmployee)
                    End If
                Next

            End If


            ' All kept employees go under the single payroll period, whose dates, frequency code
            ' and tax period reflect the last pay processed across all employees.
            pobjPayrollPeriod.Employees = lcolEmployees

            pobjEmployer.PayrollPeriod = pobjPayrollPeriod


            ' The document holds exactly one employer inside one provider, whatever number of
            ' employees was found.
            lcolEmployers.Add(pobjEmployer)
            pobjPensionProvider.Employers = lcolEmployers

            ' The provider id is fixed text, not taken from any fund or company record.
            pobjPensionProvider.PensionProviderId = "GENLIFE"

            pobjPAPDISDocument.PensionProvider = pobjPensionProvider
            ' The caller's reference is assigned only here, after the whole tree is built, so a
            ' failure earlier leaves the caller's object as it was.
            robjPapdisDocument = pobjPAPDISDocument

            GeneratePapdisObjectV1 = True
        Catch ex As Exception
            ' The error is shown with DisplayErrorMessage and not rethrown, so the caller sees
            ' only the False return.
            With Err()
                ' Errors raised with source "NORSAVEL" are relabelled with this module and method
                ' name before being shown.
                If UCase(.Source) = "NORSAVEL" Then .Source = "modPensions." & System.Reflection.MethodBase.GetCurrentMethod.Name
                DisplayErrorMessage(Err)
            End With
        End Try
    End Function

End Module
