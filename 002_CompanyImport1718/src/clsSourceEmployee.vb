''' <summary>
''' Holds one employee's imported details in memory as a flat set of properties, each reading and
''' writing one private field with no checks or conversion. Most values, including dates, amounts,
''' rates and flags, are kept as String exactly as supplied, while a later group of fields uses
''' Date, Boolean, Double, Integer or Long. Several facts appear in two forms under different names,
''' such as LeaveDate and DateLeft or CurTaxCode and TaxCode. The class never copies one into the
''' other, so code that fills or reads an instance must pick the intended member.
''' </summary>
Friend Class clsSourceEmployee

    ''' <summary>
    ''' Module name constant; it takes the String type of its literal because it has no As clause.
    ''' </summary>
    Private Const mstr_MODULE_NAME = "clsSourceEmployee"

    ''' <summary>
    ''' Record key held as Integer; it reads 0 until PKSourceEmployee is set. The setter takes any
    ''' value, including 0, negatives or a key used by another instance.
    ''' </summary>
    Private mlngPKSourceEmployee As Integer
    ''' <summary>
    ''' clsSourceEmpAEO and clsSourceEmpAddDed hold no reference to an employee object, only a
    ''' StaffNo string of their own. Matching them to this record therefore means comparing strings,
    ''' and VB's = on strings is case-sensitive under the default Option Compare Binary, so "a1"
    ''' does not equal "A1".
    ''' </summary>
    Private mstrStaffNo As String
    Private mstrTitle As String
    Private mstrSurname As String
    ''' <summary>
    ''' Forenames and Surname are separate free-text fields, so a full name must be built by the
    ''' caller. Title and Salutation are stored independently and are never derived from them.
    ''' </summary>
    Private mstrForenames As String
    Private mstrSalutation As String
    Private mstrGender As String
    ''' <summary>
    ''' The four address lines and the postcode are independent strings with no required order. A
    ''' blank Address1 with a filled Address2 is accepted as is.
    ''' </summary>
    Private mstrEmailAddress As String
    Private mstrAddress1 As String
    Private mstrAddress2 As String
    Private mstrAddress3 As String
    Private mstrAddress4 As String
    Private mstrPostcode As String
    Private mstrPhoneNumber As String
    ''' <summary>
    ''' MaritalStatus and Gender are stored exactly as supplied; no list of allowed values is
    ''' enforced.
    ''' </summary>
    Private mstrMaritalStatus As String
    ''' <summary>
    ''' DOB, JoinDate and LeaveDate are strings, so an empty value stays empty instead of turning
    ''' into a Date default. This differs from the Date-typed DateLeft further down.
    ''' </summary>
    Private mstrDOB As String
    Private mstrJoinDate As String
    Private mstrLeaveDate As String
    ''' <summary>
    ''' Director and DirectorDate are text. The Boolean ApplyDirectorNIRules is a separate field and
    ''' is not set from either of them.
    ''' </summary>
    Private mstrDirector As String
    Private mstrDirectorDate As String
    ''' <summary>
    ''' CurTaxCode is a different field from TaxCode and NewTaxCode. Writing one leaves the others
    ''' unchanged, so one instance can hold three different codes.
    ''' </summary>
    Private mstrCurTaxCode As String
    ''' <summary>
    ''' CumulativeTaxBasis is text while PrevEmpCumulativeTaxBasis is Boolean. They are stored apart
    ''' and neither is derived from the other.
    ''' </summary>
    Private mstrCumulativeTaxBasis As String
    Private mstrCalculationType As String
    Private mstrNINumber As String
    Private mstrNICode As String
    ''' <summary>
    ''' PayRate, Salaried and Salary are strings. A value such as "1,250.50" keeps its comma, and an
    ''' empty entry stays empty. Turning either into a number is left to the caller and depends on
    ''' its culture settings.
    ''' </summary>
    Private mstrPayRate As String
    Private mstrSalaried As String
    Private mstrSalary As String
    Private mstrPayDate As String
    ''' <summary>
    ''' StdHours and NormalHoursWorked are separate text fields, and nothing here keeps them in
    ''' step.
    ''' </summary>
    Private mstrStdHours As String
    Private mstrCurTaxPeriodWM As String
    Private mstrHolidayHours As String
    Private mstrHolsAllowance As String
    Private mstrHolsTaken As String
    ''' <summary>
    ''' P45GP and P45Tax are kept as text, so signs, currency symbols or blanks pass through
    ''' untouched.
    ''' </summary>
    Private mstrP45GP As String
    Private mstrP45Tax As String
    Private mstrIRPRNumber As String
    ''' <summary>
    ''' The bank details are strings, which keeps leading zeros. An account number "01234567" stays
    ''' eight characters, whereas storing it in an Integer would give 1234567.
    ''' </summary>
    Private mstrBankName As String
    Private mstrBankSortCode As String
    Private mstrBankBranch As String
    Private mstrBankAccountNo As String
    Private mstrBankAccountName As String
    Private mstrBSocRollNo As String
    Private mstrBOBSAutopayNo As String
    ''' <summary>
    ''' Department, division and location are held by name, not by key, so matching them to other
    ''' records depends on the exact text.
    ''' </summary>
    Private mstrDepartmentName As String
    Private mstrDivisionName As String
    Private mstrLocationName As String
    ''' <summary>
    ''' PayrollStatus, PaymentMethod and PayFrequency are free text. PayFrequency is separate from
    ''' the Boolean Weekly and from CurTaxPeriodWM, and none of them is set from another.
    ''' </summary>
    Private mstrPayrollStatus As String
    Private mstrPaymentMethod As String
    Private mstrPayFrequency As String
    ''' <summary>
    ''' Holiday credit figures exist twice. HolidayCreditsAccrued and HolidayCreditsGPPerc are kept
    ''' here as text, and CFHolidayCreditsAccrued and HolidayGPPer further down as Double. The class
    ''' keeps these pairs separate.
    ''' </summary>
    Private mstrHolidayCreditsAccrued As String
    Private mstrHolidayCreditsTaken As String
    Private mstrHolidayCreditsGPPerc As String
    ''' <summary>
    ''' PaymentType is an Integer among the text fields around it, and it reads 0 until set.
    ''' </summary>
    Private mlngPaymentType As Integer
    ''' <summary>
    ''' The five user-defined flags are plain strings with no fixed meaning in this class.
    ''' </summary>
    Private mstrUserDefinedFlag1 As String
    Private mstrUserDefinedFlag2 As String
    Private mstrUserDefinedFlag3 As String
    Private mstrUserDefinedFlag4 As String
    Private mstrUserDefinedFlag5 As String
    ''' <summary>
    ''' NewTaxCode, NewTaxCodeTaxBasis and NewTaxCodeEffectiveDate are three independent strings.
    ''' Setting the code neither requires nor fills the basis or the date.
    ''' </summary>
    Private mstrNewTaxCode As String
    Private mstrNewTaxCodeTaxBasis As String
    Private mstrNewTaxCodeEffectiveDate As String
    ''' <summary>
    ''' SLoanStopDate and SLoan are text. The Boolean PrevEmpSloan and the Long StudentLoanPlanType
    ''' are further fields with no link to them.
    ''' </summary>
    Private mstrSLoanStopDate As String
    Private mstrEmailPassword As String
    Private mstrClientNumber As String
    Private mstrSLoan As String
    ''' <summary>
    ''' Subcontractor is text while BusinessType is an Integer defaulting to 0. SubConUTR,
    ''' VerificationNo, TradingName, CoRegNo and the partnership fields are strings and are not
    ''' checked against BusinessType.
    ''' </summary>
    Private mstrSubcontractor As String
    Private mlngBusinessType As Integer
    Private mstrSubConUTR As String
    Private mstrVerificationNo As String
    Private mstrTradingName As String
    Private mstrCoRegNo As String
    Private mstrPartnershipUTR As String
    Private mstrPartnershipName As String
    Private mstrP46Option As String
    Private mstrPassportNo As String
    Private mstrForeignCountry As String
    ''' <summary>
    ''' IrregularPayment starts as False. A Boolean cannot record "not supplied", so an unset value
    ''' and an explicit False look the same, and this holds for every Boolean field below.
    ''' </summary>
    Private mblnIrregularPayment As Boolean
    Private mstrNormalHoursWorked As String
    ''' <summary>
    ''' These two are Double. 0 is both the default and a valid figure, so an unset value cannot be
    ''' told from zero.
    ''' </summary>
    Private mdblCFHolidayCreditsAccrued As Double
    Private mdblHolidayGPPer As Double
    Private mstrTaxDistrict As String
    ''' <summary>
    ''' DateLeft is a Date, so when never set it holds the type's default, Date.MinValue, rather
    ''' than Nothing. Code testing for "no leave date" here must compare with that default.
    ''' </summary>
    Private mdtmDateLeft As Date
    Private mstrTaxCode As String
    Private mblnPrevEmpCumulativeTaxBasis As Boolean
    Private mblnPrevEmpSloan As Boolean
    Private mstrTaxRef As String
    Private mblnWeekly As Boolean
    Private mblnNoPayUntilApril As Boolean
    ''' <summary>
    ''' Long in VB is 64-bit, so LastPayPeriod and the other Long fields accept values beyond
    ''' Integer's range. A value such as 3,000,000,000 stored here would overflow when assigned to
    ''' an Integer.
    ''' </summary>
    Private mlngLastPayPeriod As Long
    Private mstrAEGroup As String
    Private mstrPaymentSource As String
    ''' <summary>
    ''' The enrolment, opt-out and postponement dates in this group are Date values that read
    ''' Date.MinValue until assigned. OptoutRef between them is text.
    ''' </summary>
    Private mdtmOptInEnrolment As Date
    Private mdtmJobholderOptOut As Date
    Private mdtmContractualEnrolment As Date
    Private mstrOptoutRef As String
    Private mdtmWorkerPostponeDate As Date
    Private mdtmEJPostponementDate As Date
    ''' <summary>
    ''' The field and its property both use the spelling ExludedFromAE, so callers must match it
    ''' exactly.
    ''' </summary>
    Private mblnExludedFromAE As Boolean
    ''' <summary>
    ''' AECategory is a Long with no bounds check, so 0, negatives or any other number is stored.
    ''' </summary>
    Private mlngAECategory As Long
    Private mblnActiveAEPension As Boolean
    Private mblnAlreadyInQualifyingScheme As Boolean
    ''' <summary>
    ''' This field's name differs from its property, StudentLoanPlanType. It is a Long, so any value
    ''' is accepted without checking against a set of allowed plans.
    ''' </summary>
    Private mlngenmStudentLoanPlanType As Long
    Private mblnNoPostponement As Boolean
    Private mdtmBFAlreadyPayingintoAEScheme As Date
    Private mdtmEmpPostponementEndDate As Date
    Private mdtmDateEmpLastOptedOut As Date
    Private mdtmDateEmpCeasedContribs As Date
    Private mblnApplyDirectorNIRules As Boolean
    Private mblnOldPayrollIDUnknown As Boolean
    Private mdblTaxableBenefitsYTD As Double


    ''' <summary>
    ''' Getters in this class use Return, while clsSourceEmpAEO and clsSourceEmpAddDed assign to the
    ''' property name. Both forms give the same result.
    ''' </summary>
    Public Property TaxableBenefitsYTD() As Double
        Get
            Return mdblTaxableBenefitsYTD
        End Get
        Set(Value As Double)
            mdblTaxableBenefitsYTD = Value
        End Set
    End Property

    Public Property OldPayrollIDUnknown() As Boolean
        Get
            Return mblnOldPayrollIDUnknown
        End Get
        Set(Value As Boolean)
            mblnOldPayrollIDUnknown = Value
        End Set
    End Property

    Public Property ApplyDirectorNIRules() As Boolean
        Get
            Return mblnApplyDirectorNIRules
        End Get
        Set(Value As Boolean)
            mblnApplyDirectorNIRules = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared apart from the other enrolment dates but stored the same way: a Date that reads
    ''' Date.MinValue until set.
    ''' </summary>
    Public Property BFAlreadyPayingintoAEScheme() As Date
        Get
            Return mdtmBFAlreadyPayingintoAEScheme
        End Get
        Set(value As Date)
            mdtmBFAlreadyPayingintoAEScheme = value
        End Set
    End Property

    Public Property EmpPostponementEndDate() As Date
        Get
            Return mdtmEmpPostponementEndDate
        End Get
        Set(value As Date)
            mdtmEmpPostponementEndDate = value
        End Set
    End Property

    Public Property DateEmpLastOptedOut() As Date
        Get
            Return mdtmDateEmpLastOptedOut
        End Get
        Set(value As Date)
            mdtmDateEmpLastOptedOut = value
        End Set
    End Property

    Public Property DateEmpCeasedContribs() As Date
        Get
            Return mdtmDateEmpCeasedContribs
        End Get
        Set(value As Date)
            mdtmDateEmpCeasedContribs = value
        End Set
    End Property

    ''' <summary>
    ''' NoPostponement is independent of the postponement dates. Setting it True does not clear
    ''' WorkerPostponeDate, EJPostponementDate or EmpPostponementEndDate.
    ''' </summary>
    Public Property NoPostponement() As Boolean
        Get
            Return mblnNoPostponement
        End Get
        Set(value As Boolean)
            mblnNoPostponement = value
        End Set
    End Property

    Public Property StudentLoanPlanType() As Long
        Get
            Return mlngenmStudentLoanPlanType
        End Get
        Set(value As Long)
            mlngenmStudentLoanPlanType = value
        End Set
    End Property

    ''' <summary>
    ''' AlreadyInQualifyingScheme, ActiveAEPension and ExludedFromAE are separate Booleans, and
    ''' nothing stops more than one of them being True at once.
    ''' </summary>
    Public Property AlreadyInQualifyingScheme() As Boolean
        Get
            Return mblnAlreadyInQualifyingScheme
        End Get
        Set(value As Boolean)
            mblnAlreadyInQualifyingScheme = value
        End Set
    End Property

    Public Property ActiveAEPension() As Boolean
        Get
            Return mblnActiveAEPension
        End Get
        Set(value As Boolean)
            mblnActiveAEPension = value
        End Set
    End Property

    Public Property AECategory() As Long
        Get
            Return mlngAECategory
        End Get
        Set(value As Long)
            mlngAECategory = value
        End Set
    End Property

    Public Property ExludedFromAE() As Boolean
        Get
            Return mblnExludedFromAE
        End Get
        Set(value As Boolean)
            mblnExludedFromAE = value
        End Set
    End Property

    Public Property WorkerPostponeDate() As Date
        Get
            Return mdtmWorkerPostponeDate
        End Get
        Set(value As Date)
            mdtmWorkerPostponeDate = value
        End Set
    End Property

    Public Property EJPostponementDate() As Date
        Get
            Return mdtmEJPostponementDate
        End Get
        Set(value As Date)
            mdtmEJPostponementDate = value
        End Set
    End Property

    ''' <summary>
    ''' OptoutRef is text kept alongside the opt-out dates. Setting it does not set JobholderOptOut
    ''' or DateEmpLastOptedOut.
    ''' </summary>
    Public Property OptoutRef() As String
        Get
            Return mstrOptoutRef
        End Get
        Set(value As String)
            mstrOptoutRef = value
        End Set
    End Property


    Public Property OptInEnrolment() As Date
        Get
            Return mdtmOptInEnrolment
        End Get
        Set(value As Date)
            mdtmOptInEnrolment = value
        End Set
    End Property

    Public Property JobholderOptOut() As Date
        Get
            Return mdtmJobholderOptOut
        End Get
        Set(value As Date)
            mdtmJobholderOptOut = value
        End Set
    End Property

    Public Property ContractualEnrolment() As Date
        Get
            Return mdtmContractualEnrolment
        End Get
        Set(value As Date)
            mdtmContractualEnrolment = value
        End Set
    End Property

    Public Property AEGroup() As String
        Get
            Return mstrAEGroup
        End Get
        Set(value As String)
            mstrAEGroup = value
        End Set
    End Property

    Public Property PaymentSource() As String
        Get
            Return mstrPaymentSource
        End Get
        Set(value As String)
            mstrPaymentSource = value
        End Set
    End Property
    Public Property LastPayPeriod() As Long
        Get
            Return mlngLastPayPeriod
        End Get
        Set(value As Long)
            mlngLastPayPeriod = value
        End Set
    End Property

    Public Property TaxDistrict() As String
        Get
            Return mstrTaxDistrict
        End Get
        Set(value As String)
            mstrTaxDistrict = value
        End Set
    End Property

    Public Property DateLeft() As Date
        Get
            Return mdtmDateLeft
        End Get
        Set(value As Date)
            mdtmDateLeft = value
        End Set
    End Property

    Public Property TaxCode() As String
        Get
            Return mstrTaxCode
        End Get
        Set(value As String)
            mstrTaxCode = value
        End Set
    End Property

    Public Property PrevEmpCumulativeTaxBasis() As Boolean
        Get
            Return mblnPrevEmpCumulativeTaxBasis
        End Get
        Set(value As Boolean)
            mblnPrevEmpCumulativeTaxBasis = value
        End Set
    End Property

    Public Property PrevEmpSloan() As Boolean
        Get
            Return mblnPrevEmpSloan
        End Get
        Set(value As Boolean)
            mblnPrevEmpSloan = value
        End Set
    End Property

    Public Property TaxRef() As String
        Get
            Return mstrTaxRef
        End Get
        Set(value As String)
            mstrTaxRef = value
        End Set
    End Property
    ''' <summary>
    ''' Weekly is a Boolean kept apart from the PayFrequency text, so an instance can hold Weekly =
    ''' True alongside any PayFrequency string.
    ''' </summary>
    Public Property Weekly() As Boolean
        Get
            Return mblnWeekly
        End Get
        Set(value As Boolean)
            mblnWeekly = value
        End Set
    End Property
    ''' <summary>
    ''' NoPayUntilApril defaults to False and is read back exactly as stored, with no effect on
    ''' LastPayPeriod or any date field.
    ''' </summary>
    Public Property NoPayUntilApril() As Boolean
        Get
            Return mblnNoPayUntilApril
        End Get
        Set(value As Boolean)
            mblnNoPayUntilApril = value
        End Set
    End Property

    Public Property HolidayGPPer() As Double
        Get
            Return mdblHolidayGPPer
        End Get
        Set(value As Double)
            mdblHolidayGPPer = value
        End Set
    End Property

    ''' <summary>
    ''' Storing 7.5 here leaves the text HolidayCreditsAccrued untouched, so that property may still
    ''' return Nothing or an older string.
    ''' </summary>
    Public Property CFHolidayCreditsAccrued() As Double
        Get
            Return mdblCFHolidayCreditsAccrued
        End Get
        Set(value As Double)
            mdblCFHolidayCreditsAccrued = value
        End Set
    End Property

    Public Property PassportNo() As String
        Get
            Return mstrPassportNo
        End Get
        Set(value As String)
            mstrPassportNo = value
        End Set
    End Property
    Public Property ForeignCountry() As String
        Get
            Return mstrForeignCountry
        End Get
        Set(value As String)
            mstrForeignCountry = value
        End Set
    End Property

    Public Property IrregularPayment() As Boolean
        Get
            Return mblnIrregularPayment
        End Get
        Set(value As Boolean)
            mblnIrregularPayment = value
        End Set
    End Property

    Public Property NormalHoursWorked() As String
        Get
            Return mstrNormalHoursWorked
        End Get
        Set(value As String)
            mstrNormalHoursWorked = value
        End Set
    End Property

    Public Property P46Option() As String
        Get
            Return mstrP46Option
        End Get
        Set(value As String)
            mstrP46Option = value
        End Set
    End Property

    Public Property PartnershipName() As String
        Get
            Return mstrPartnershipName
        End Get
        Set(value As String)
            mstrPartnershipName = value
        End Set
    End Property

    Public Property PartnershipUTR() As String
        Get
            Return mstrPartnershipUTR
        End Get
        Set(value As String)
            mstrPartnershipUTR = value
        End Set
    End Property

    Public Property CoRegNo() As String
        Get
            Return mstrCoRegNo
        End Get
        Set(value As String)
            mstrCoRegNo = value
        End Set
    End Property

    Public Property TradingName() As String
        Get
            Return mstrTradingName
        End Get
        Set(value As String)
            mstrTradingName = value
        End Set
    End Property

    Public Property VerificationNo() As String
        Get
            Return mstrVerificationNo
        End Get
        Set(value As String)
            mstrVerificationNo = value
        End Set
    End Property

    Public Property SubConUTR() As String
        Get
            Return mstrSubConUTR
        End Get
        Set(value As String)
            mstrSubConUTR = value
        End Set
    End Property

    Public Property BusinessType() As Integer
        Get
            Return mlngBusinessType
        End Get
        Set(value As Integer)
            mlngBusinessType = value
        End Set
    End Property
    Public Property Subcontractor() As String
        Get
            Return mstrSubcontractor
        End Get
        Set(value As String)
            mstrSubcontractor = value
        End Set
    End Property
    Public Property SLoan() As String
        Get
            Return mstrSLoan
        End Get
        Set(value As String)
            mstrSLoan = value
        End Set
    End Property

    Public Property ClientNumber() As String
        Get
            Return mstrClientNumber
        End Get
        Set(value As String)
            mstrClientNumber = value
        End Set
    End Property

    Public Property EmailPassword() As String
        Get
            Return mstrEmailPassword
        End Get
        Set(value As String)
            mstrEmailPassword = value
        End Set
    End Property


    Public Property PKSourceEmployee() As Integer
        Get
            Return mlngPKSourceEmployee
        End Get
        Set(value As Integer)
            mlngPKSourceEmployee = value
        End Set
    End Property

    Public Property StaffNo() As String
        Get
            Return mstrStaffNo
        End Get
        Set(value As String)
            mstrStaffNo = value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return mstrTitle
        End Get
        Set(value As String)
            mstrTitle = value
        End Set
    End Property

    Public Property Surname() As String
        Get
            Return mstrSurname
        End Get
        Set(value As String)
            mstrSurname = value
        End Set
    End Property

    Public Property Forenames() As String
        Get
            Return mstrForenames
        End Get
        Set(value As String)
            mstrForenames = value
        End Set
    End Property

    Public Property Salutation() As String
        Get
            Return mstrSalutation
        End Get
        Set(value As String)
            mstrSalutation = value
        End Set
    End Property

    Public Property Gender() As String
        Get
            Return mstrGender
        End Get
        Set(value As String)
            mstrGender = value
        End Set
    End Property

    Public Property EmailAddress() As String
        Get
            Return mstrEmailAddress
        End Get
        Set(value As String)
            mstrEmailAddress = value
        End Set
    End Property

    Public Property Address1() As String
        Get
            Return mstrAddress1
        End Get
        Set(value As String)
            mstrAddress1 = value
        End Set
    End Property

    Public Property Address2() As String
        Get
            Return mstrAddress2
        End Get
        Set(value As String)
            mstrAddress2 = value
        End Set
    End Property

    Public Property Address3() As String
        Get
            Return mstrAddress3
        End Get
        Set(value As String)
            mstrAddress3 = value
        End Set
    End Property

    Public Property Address4() As String
        Get
            Return mstrAddress4
        End Get
        Set(value As String)
            mstrAddress4 = value
        End Set
    End Property

    ''' <summary>
    ''' The property is PostCode while the field is mstrPostcode. VB matches names
    ''' case-insensitively, so callers may write either spelling.
    ''' </summary>
    Public Property PostCode() As String
        Get
            Return mstrPostcode
        End Get
        Set(value As String)
            mstrPostcode = value
        End Set
    End Property

    Public Property PhoneNumber() As String
        Get
            Return mstrPhoneNumber
        End Get
        Set(value As String)
            mstrPhoneNumber = value
        End Set
    End Property

    Public Property MaritalStatus() As String
        Get
            Return mstrMaritalStatus
        End Get
        Set(value As String)
            mstrMaritalStatus = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the raw date text, so an impossible calendar date is stored without complaint
    ''' because nothing here parses it.
    ''' </summary>
    Public Property DOB() As String
        Get
            Return mstrDOB
        End Get
        Set(value As String)
            mstrDOB = value
        End Set
    End Property

    Public Property JoinDate() As String
        Get
            Return mstrJoinDate
        End Get
        Set(value As String)
            mstrJoinDate = value
        End Set
    End Property

    Public Property LeaveDate() As String
        Get
            Return mstrLeaveDate
        End Get
        Set(value As String)
            mstrLeaveDate = value
        End Set
    End Property

    Public Property Director() As String
        Get
            Return mstrDirector
        End Get
        Set(value As String)
            mstrDirector = value
        End Set
    End Property

    Public Property DirectorDate() As String
        Get
            Return mstrDirectorDate
        End Get
        Set(value As String)
            mstrDirectorDate = value
        End Set
    End Property

    Public Property CurTaxCode() As String
        Get
            Return mstrCurTaxCode
        End Get
        Set(value As String)
            mstrCurTaxCode = value
        End Set
    End Property

    Public Property CumulativeTaxBasis() As String
        Get
            Return mstrCumulativeTaxBasis
        End Get
        Set(value As String)
            mstrCumulativeTaxBasis = value
        End Set
    End Property

    Public Property CalculationType() As String
        Get
            Return mstrCalculationType
        End Get
        Set(value As String)
            mstrCalculationType = value
        End Set
    End Property

    Public Property NINumber() As String
        Get
            Return mstrNINumber
        End Get
        Set(value As String)
            mstrNINumber = value
        End Set
    End Property

    Public Property NICode() As String
        Get
            Return mstrNICode
        End Get
        Set(value As String)
            mstrNICode = value
        End Set
    End Property

    Public Property PayRate() As String
        Get
            Return mstrPayRate
        End Get
        Set(value As String)
            mstrPayRate = value
        End Set
    End Property

    ''' <summary>
    ''' Salary and Salaried are distinct strings, and a non-empty Salary does not set Salaried.
    ''' </summary>
    Public Property Salary() As String
        Get
            Return mstrSalary
        End Get
        Set(value As String)
            mstrSalary = value
        End Set
    End Property


    Public Property Salaried() As String
        Get
            Return mstrSalaried
        End Get
        Set(value As String)
            mstrSalaried = value
        End Set
    End Property

    Public Property PayDate() As String
        Get
            Return mstrPayDate
        End Get
        Set(value As String)
            mstrPayDate = value
        End Set
    End Property

    Public Property StdHours() As String
        Get
            Return mstrStdHours
        End Get
        Set(value As String)
            mstrStdHours = value
        End Set
    End Property

    ''' <summary>
    ''' CurTaxPeriodWM is returned as stored text, so a number and a letter-coded period look the
    ''' same to this class.
    ''' </summary>
    Public Property CurTaxPeriodWM() As String
        Get
            Return mstrCurTaxPeriodWM
        End Get
        Set(value As String)
            mstrCurTaxPeriodWM = value
        End Set
    End Property

    Public Property HolidayHours() As String
        Get
            Return mstrHolidayHours
        End Get
        Set(value As String)
            mstrHolidayHours = value
        End Set
    End Property

    Public Property HolsAllowance() As String
        Get
            Return mstrHolsAllowance
        End Get
        Set(value As String)
            mstrHolsAllowance = value
        End Set
    End Property

    Public Property HolsTaken() As String
        Get
            Return mstrHolsTaken
        End Get
        Set(value As String)
            mstrHolsTaken = value
        End Set
    End Property

    Public Property P45GP() As String
        Get
            Return mstrP45GP
        End Get
        Set(value As String)
            mstrP45GP = value
        End Set
    End Property

    Public Property P45Tax() As String
        Get
            Return mstrP45Tax
        End Get
        Set(value As String)
            mstrP45Tax = value
        End Set
    End Property

    Public Property IRPRNumber() As String
        Get
            Return mstrIRPRNumber
        End Get
        Set(value As String)
            mstrIRPRNumber = value
        End Set
    End Property

    Public Property BankName() As String
        Get
            Return mstrBankName
        End Get
        Set(value As String)
            mstrBankName = value
        End Set
    End Property

    ''' <summary>
    ''' The sort code is kept as text, so any separators and leading zeros are preserved exactly.
    ''' </summary>
    Public Property BankSortCode() As String
        Get
            Return mstrBankSortCode
        End Get
        Set(value As String)
            mstrBankSortCode = value
        End Set
    End Property

    Public Property BankBranch() As String
        Get
            Return mstrBankBranch
        End Get
        Set(value As String)
            mstrBankBranch = value
        End Set
    End Property

    Public Property BankAccountNo() As String
        Get
            Return mstrBankAccountNo
        End Get
        Set(value As String)
            mstrBankAccountNo = value
        End Set
    End Property

    Public Property BankAccountName() As String
        Get
            Return mstrBankAccountName
        End Get
        Set(value As String)
            mstrBankAccountName = value
        End Set
    End Property

    Public Property BSocRollNo() As String
        Get
            Return mstrBSocRollNo
        End Get
        Set(value As String)
            mstrBSocRollNo = value
        End Set
    End Property

    Public Property BOBSAutopayNo() As String
        Get
            Return mstrBOBSAutopayNo
        End Get
        Set(value As String)
            mstrBOBSAutopayNo = value
        End Set
    End Property

    ''' <summary>
    ''' The division and department accessors appear in the opposite order to their fields, but each
    ''' still reads and writes its own field.
    ''' </summary>
    Public Property DivisionName() As String
        Get
            Return mstrDivisionName
        End Get
        Set(value As String)
            mstrDivisionName = value
        End Set
    End Property

    Public Property DepartmentName() As String
        Get
            Return mstrDepartmentName
        End Get
        Set(value As String)
            mstrDepartmentName = value
        End Set
    End Property

    Public Property LocationName() As String
        Get
            Return mstrLocationName
        End Get
        Set(value As String)
            mstrLocationName = value
        End Set
    End Property

    Public Property PayrollStatus() As String
        Get
            Return mstrPayrollStatus
        End Get
        Set(value As String)
            mstrPayrollStatus = value
        End Set
    End Property

    Public Property PaymentMethod() As String
        Get
            Return mstrPaymentMethod
        End Get
        Set(value As String)
            mstrPaymentMethod = value
        End Set
    End Property
    Public Property PayFrequency() As String
        Get
            Return mstrPayFrequency
        End Get
        Set(value As String)
            mstrPayFrequency = value
        End Set
    End Property


    Public Property HolidayCreditsAccrued() As String
        Get
            Return mstrHolidayCreditsAccrued
        End Get
        Set(value As String)
            mstrHolidayCreditsAccrued = value
        End Set
    End Property

    Public Property HolidayCreditsTaken() As String
        Get
            Return mstrHolidayCreditsTaken
        End Get
        Set(value As String)
            mstrHolidayCreditsTaken = value
        End Set
    End Property

    Public Property HolidayCreditsGPPerc() As String
        Get
            Return mstrHolidayCreditsGPPerc
        End Get
        Set(value As String)
            mstrHolidayCreditsGPPerc = value
        End Set
    End Property

    Public Property PaymentType() As Integer
        Get
            Return mlngPaymentType
        End Get
        Set(value As Integer)
            mlngPaymentType = value
        End Set
    End Property

    ''' <summary>
    ''' Each of the five flag properties maps one-to-one to its own field, and there is no indexed
    ''' access to them.
    ''' </summary>
    Public Property UserDefinedFlag1() As String
        Get
            Return mstrUserDefinedFlag1
        End Get
        Set(value As String)
            mstrUserDefinedFlag1 = value
        End Set
    End Property

    Public Property UserDefinedFlag2() As String
        Get
            Return mstrUserDefinedFlag2
        End Get
        Set(value As String)
            mstrUserDefinedFlag2 = value
        End Set
    End Property

    Public Property UserDefinedFlag3() As String
        Get
            Return mstrUserDefinedFlag3
        End Get
        Set(value As String)
            mstrUserDefinedFlag3 = value
        End Set
    End Property

    Public Property UserDefinedFlag4() As String
        Get
            Return mstrUserDefinedFlag4
        End Get
        Set(value As String)
            mstrUserDefinedFlag4 = value
        End Set
    End Property

    Public Property UserDefinedFlag5() As String
        Get
            Return mstrUserDefinedFlag5
        End Get
        Set(value As String)
            mstrUserDefinedFlag5 = value
        End Set
    End Property

    Public Property NewTaxCode() As String
        Get
            Return mstrNewTaxCode
        End Get
        Set(value As String)
            mstrNewTaxCode = value
        End Set
    End Property
    Public Property NewTaxCodeTaxBasis() As String
        Get
            Return mstrNewTaxCodeTaxBasis
        End Get
        Set(value As String)
            mstrNewTaxCodeTaxBasis = value
        End Set
    End Property

    ''' <summary>
    ''' This effective date is text like the other new-tax-code members, so nothing here compares it
    ''' with PayDate or any other date.
    ''' </summary>
    Public Property NewTaxCodeEffectiveDate() As String
        Get
            Return mstrNewTaxCodeEffectiveDate
        End Get
        Set(value As String)
            mstrNewTaxCodeEffectiveDate = value
        End Set
    End Property


    ''' <summary>
    ''' SLoanStopDate is returned as stored text, and no check ties it to SLoan, PrevEmpSloan or
    ''' StudentLoanPlanType.
    ''' </summary>
    Public Property SLoanStopDate() As String
        Get
            Return mstrSLoanStopDate
        End Get
        Set(value As String)
            mstrSLoanStopDate = value
        End Set
    End Property

End Class
