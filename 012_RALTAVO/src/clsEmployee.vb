''' <summary>
''' Plain data holder for one employee record. Every property stores and returns its value
''' unchanged. There is no validation, no range check, no defaulting on read and no link between
''' properties, so any rule that ties one field to another has to be kept by the code that fills or
''' reads the object. Nothing here is synchronised, so an instance shared between threads depends on
''' its callers to coordinate writes.
''' </summary>
Public Class clsEmployee
    ''' <summary>
    ''' A Private Const is fixed at compile time and cannot be seen outside the class. It keeps this
    ''' literal text even if the class itself is renamed, so the two can drift apart.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "clsEmployee"
    ''' <summary>
    ''' Long is a 64-bit integer, so keys beyond Int32.MaxValue (2,147,483,647) fit. Every FK field
    ''' starts at 0 until set, and nothing checks that it refers to an existing row.
    ''' </summary>
    Private mlngPKEmployee As Long
    ''' <summary>
    ''' FKCompany, FKBankAccount, FKDivision, FKDepartment and FKLocation are separate Longs.
    ''' Setting FKCompany neither clears nor checks the division, department or location keys, so
    ''' any pairing between them is kept only by the code that assigns them.
    ''' </summary>
    Private mlngFKCompany As Long
    Private mlngFKBankAccount As Long
    Private mlngFKDivision As Long
    Private mlngFKDepartment As Long
    Private mlngFKLocation As Long
    Private mlngFKLUTitle As Long
    Private mlngFKLUNICode As Long
    Private mlngFKLUPayrollStatus As Long
    Private mlngFKLUPaymentMethod As Long
    Private mlngFKLUVPDBName As Long
    ''' <summary>
    ''' Every Boolean field starts as False. On a new object each flag therefore reads False, and a
    ''' flag that was never assigned cannot be told apart from one that was set to False.
    ''' </summary>
    Private mblnRecLock As Boolean
    Private mblnQPayMode As Boolean
    ''' <summary>
    ''' String fields start as Nothing. Calling an instance member such as .Trim or .Length on a
    ''' value read from a property that was never assigned throws NullReferenceException. VB's Len
    ''' and Trim functions treat Nothing as empty and return 0 or an empty string instead.
    ''' </summary>
    Private mstrStaffNo As String
    Private mstrCostCode As String
    Private mstrSurname As String
    Private mstrForenames As String
    Private mstrSalutation As String
    Private mlngGender As Long
    Private mstrEmailAddress As String
    Private mstrAddress1 As String
    Private mstrAddress2 As String
    Private mstrAddress3 As String
    Private mstrAddress4 As String
    Private mstrPostcode As String
    Private mstrPhoneNumber As String
    Private mlngMaritalStatus As Long
    ''' <summary>
    ''' Date is a value type, so a date that was never set, or was set to Nothing, reads back as
    ''' Date.MinValue. An explicit Date.MinValue looks the same as "no date". The only test for a
    ''' missing date is a comparison with Date.MinValue, and this holds for every Date field in the
    ''' class.
    ''' </summary>
    Private mdtmDOB As Date
    ''' <summary>
    ''' A Date value carries a time of day as well as a day. The setters keep any time part passed
    ''' in. Two values on the same day but at different times compare unequal, so JoinDate =
    ''' Date.Today is False when JoinDate holds a time other than midnight.
    ''' </summary>
    Private mdtmJoinDate As Date
    Private mdtmLeaveDate As Date
    Private mblnDirector As Boolean
    Private mdtmDirectorDate As Date
    Private mblnApplyDirectorNIRules As Boolean
    Private mblnClearDirectorBFNI As Boolean
    Private mstrCurTaxCode As String
    Private mblnCumulativeTaxBasis As Boolean
    ''' <summary>
    ''' CalculationType, ProRataCalculationType, LastPayStatus, PaymentType, TaxTreatment and
    ''' BusinessType are bare Long codes. This class defines no list of allowed values for them, so
    ''' any Long, including a negative one, is stored and read back unchanged.
    ''' </summary>
    Private mlngCalculationType As Long
    Private mstrNINumber As String
    Private mblnNIHoliday As Boolean
    Private mblnNICodeChanged As Boolean
    Private mblnProRataFirstPayment As Boolean
    Private mlngProRataCalculationType As Long
    Private mdblProRataDaysWorked As Double
    ''' <summary>
    ''' Amounts held as Double are binary floating point. For example, 0.1 + 0.2 gives
    ''' 0.30000000000000004, not 0.3. Sums built from these properties can therefore differ from a
    ''' penny total in the last digits.
    ''' </summary>
    Private mdblPayRate As Double
    Private mblnSalaried As Boolean
    Private mdtmPayDate As Date
    ''' <summary>
    ''' StdHours and PayRate are separate Doubles, and nothing here multiplies them or stores their
    ''' product. Any pay figure derived from hours and rate is worked out by the caller.
    ''' </summary>
    Private mdblStdHours As Double
    Private mblnPayOvertime As Boolean
    Private mblnStudentLoan As Boolean
    Private mlngCurTaxPeriodWM As Long
    Private mlngCurTaxAtWM As Long
    Private mlngLastPayWM As Long
    Private mlngLastTaxWM As Long
    Private mlngLastPayStatus As Long
    Private mblnSSPAllowed As Boolean
    Private mdtmSSPStartDate As Date
    Private mlngSSPQualifyingDays As Long
    Private mblnHolidayHours As Boolean
    Private mdblHolsAllowance As Double
    Private mdblHolsTaken As Double
    Private mdblHolidayGPPer As Double
    Private mblnPensWks As Boolean
    Private mdblP45GP As Double
    Private mdblP45Tax As Double
    Private mblnPaid As Boolean
    Private mblnIR35 As Boolean
    Private mstrNotes As String
    Private mblnLocked As Boolean
    Private mdtmLockedDate As Date
    Private mstrLockedBy As String
    Private mdtmCreationDate As Date
    Private mdtmModificationDate As Date
    Private mlngStartPayWM As Long
    ''' <summary>
    ''' Salary and PayRate are stored side by side, and the Salaried flag does not choose between
    ''' them here. A salaried record can still hold a nonzero PayRate, and an hourly one a nonzero
    ''' Salary. Each reader decides which field applies.
    ''' </summary>
    Private mdblSalary As Double
    Private mstrIRPRNumber As String
    Private mlngNoWeeksSSP As Long
    Private mdtmLastPIWDate As Date
    Private mblnHolCreditsChanged As Boolean
    Private mblnHolDaysChanged As Boolean
    Private mblnRecalcHolCredits As Boolean
    Private mdblBFHolidayCreditsAccrued As Double
    Private mdblCFHolidayCreditsAccrued As Double
    Private mdblBFHolidayCreditsTaken As Double
    Private mdblCFHolidayCreditsTaken As Double
    Private mdblBFHolidayCreditsAdjustment As Double
    Private mdblCFHolidayCreditsAdjustment As Double
    Private mdtmStudentLoanStartDate As Date
    Private mlngFKLUPayFrequency As Long
    ''' <summary>
    ''' CityEmployeeCode is numeric, so it cannot keep leading zeros or letters. A text code of 007
    ''' converted into it reads back as 7, and the getter returns that number with no padding.
    ''' </summary>
    Private mlngCityEmployeeCode As Long
    Private mblnP14P60Printed As Boolean
    Private mblnIRRemittancePrinted As Boolean
    Private mblnP60Printed As Boolean
    Private mstrEmailPassword As String
    Private mlngPaymentType As Long
    Private mblnFurtherPaymentToBeMade As Boolean
    Private mblnP38Sdeclaration As Boolean
    Private mdtmP45EnteredDate As Date
    Private mstrP451CorrelationID As String
    Private mstrP451Status As String
    Private mblnWNUDue As Boolean
    Private mstrWNUCorrelationID As String
    Private mstrWNUStatus As String
    ''' <summary>
    ''' The five UserDefinedFlag fields are independent Booleans with no meaning attached in this
    ''' class. Whatever each flag stands for is decided only by the code that sets and reads it.
    ''' </summary>
    Private mblnUserDefinedFlag1 As Boolean
    Private mblnUserDefinedFlag2 As Boolean
    Private mblnUserDefinedFlag3 As Boolean
    Private mblnUserDefinedFlag4 As Boolean
    Private mblnUserDefinedFlag5 As Boolean
    Private mstrNewTaxCode As String
    Private mblnNewTaxCodeTaxBasis As Boolean
    Private mdtmNewTaxCodeEffectiveDate As Date
    ''' <summary>
    ''' SLoanStopDate and StudentLoanStartDate are not checked against each other. A stop date
    ''' earlier than the start date is stored as given, and both default to Date.MinValue.
    ''' </summary>
    Private mdtmSLoanStopDate As Date
    Private mstrP451Error As String
    Private mstrWNUError As String
    Private mstrOldStaffNo As String
    ''' <summary>
    ''' A Double holds whole numbers exactly up to 2^53 (9,007,199,254,740,992), so a ten-digit
    ''' reference keeps every digit. Leading zeros and any non-digit characters cannot be held, and
    ''' 0 is what an unset value reads as.
    ''' </summary>
    Private mdblSubContractorUTR As Double
    Private mstrTradingName As String
    Private mstrCompanyRegistrationNumber As String
    Private mstrSubcontractorVerificationNumber As String
    Private mlngTaxTreatment As Long
    Private mstrCISCorrelationID As String
    Private mstrCISStatus As String
    Private mstrCISError As String
    Private mlngBusinessType As Long
    ''' <summary>
    ''' Same numeric storage as mdblSubContractorUTR: digits only, leading zeros dropped, and 0 when
    ''' unset.
    ''' </summary>
    Private mdblPartnershipUTR As Double
    Private mstrPartnershipName As String
    Private mblnP6Details As Boolean
    Private mblnSubcontractor As Boolean
    Private mstrHRVerificatioNo As String
    Private mdtmP453Received As Date
    Private mdtmP46Received As Date
    Private mblnSpouseBereaved As Boolean
    Private mstrP46PenCorrId As String
    Private mstrP46PenStatus As String
    Private mstrP46PenError As String
    Private mblnResetHolidayCredits As Boolean
    Private mdtmTUPE As Date
    Private mstrPhoneNumber2 As String
    Private mblnApprentice As Boolean
    Private mdtmEffectiveDateOfCurrentTaxCode As Date
    Private mblnMigrationDone As Boolean
    Private mstrOldIRPRNo As String
    Private mstrPassportNo As String
    Private mstrForeignCountry As String
    Private mblnIrregularPayment As Boolean
    Private mstrNormalHoursWorked As String
    Private mblnFPSSubmitted As Boolean
    Private mdtmLongTermSicknessenddate As Date
    ''' <summary>
    ''' The auto-enrolment dates from WorkerPostponeDate onward are independent fields. No order
    ''' among them is enforced. For example, DateEmpLastOptedOut may be earlier than
    ''' AESchemeJoinDate, and EmpPostponementEndDate may be earlier than EJPostponementDate, and
    ''' each is kept exactly as assigned.
    ''' </summary>
    Private mdtmWorkerPostponeDate As Date
    Private mdtmJobholderOptOut As Date
    Private mdtmOptInEnrolment As Date
    Private mstrNVRCorrID As String
    Private mstrNVRStatus As String
    Private mblnCasualWorker As Boolean
    Private mlngAECategory As Long
    Private mlngFKLUPensionSchemeType As Long
    Private mblnExludedFromAE As Boolean
    Private mblnEmpInQualifyingSchemePriorToStaging As Boolean
    Private mdblEYUTaxablePay As Double
    Private mdtmAssessAfterOptIn As Date
    Private mblnEJTriggeredDuringQualifyingPension As Boolean
    Private mdtmEmpPostponementEndDate As Date
    Private mdtmDateEmpLastOptedOut As Date
    Private mdtmDateEmpCeasedContribs As Date
    Private mblnAlreadyInQualifyingScheme As Boolean
    Private mblnActiveAEPension As Boolean
    Private mblnImpracticalToReportWork As Boolean
    Private mstrOptoutRef As String
    Private mblnOldPayrollIDUnknown As Boolean
    Private mdtmEJPostponementDate As Date
    Private mblnQualTransferToAE As Boolean
    Private mblnPostponementLetterReceived As Boolean
    Private mblnPensionProviderNotifiedLeaver As Boolean
    Private mdtmContractualEnrolment As Date
    Private mlngNOWPensionRecordType As Long
    Private mlngRetirementAge As Long
    Private mdtmAESchemeJoinDate As Date
    Private mdtmAEEmployeeEligibleDate As Date
    Private mdblQualifyingEarnings As Double
    Private mdtmCategorisationDate As Date
    Private mstrVATNumber As String
    Private mdtmDateSetToLeft As Date
    ''' <summary>
    ''' WPKEmployee, WFKCompany and WFKPortalRegistration are held apart from PKEmployee and
    ''' FKCompany. No setter on either side changes the other.
    ''' </summary>
    Private mlngWPKEmployee As Long
    ''' <summary>
    ''' These two fields are typed Date, not Boolean. A test on them must compare against a date
    ''' value such as Date.MinValue rather than use them as True or False.
    ''' </summary>
    Private mdtmBFAlreadyPayingIntoAEScheme As Date
    Private mdtmBFAlreadyPayingIntoQualifyingScheme As Date
    Private mdblAlreadyPaidEEPension As Double
    Private mdblAlreadyPaidERPension As Double
    Private mdblAlreadyPaidAVCPension As Double
    ''' <summary>
    ''' The enm-prefixed fields are Longs. Assigning an enum member stores its underlying number.
    ''' With Option Strict On, reading the value back into an enum variable needs an explicit
    ''' conversion such as CType, and nothing checks that the stored number names a defined member.
    ''' </summary>
    Private mlngenmPortalRowStatus As Long
    Private mdtmEnrolWorkersSubmissionSent As Date
    Private mlngenmStudentLoanPlanType As Long
    Private mdtmApprenticeshipEndDate As Date
    Private mstrAutoEnrolmentNotes As String
    Private mblnNoPostponement As Boolean
    Private mlngenm3YearReenromentStatus As Long
    Private mlngWFKCompany As Long
    Private mlngWFKPortalRegistration As Long

    Public Property PKEmployee() As Long
        Get
            ' Assigning to the property name inside a Get sets the return value. It does not call
            ' the setter, and it does not end the Get early. Every getter in this class uses this
            ' form.
            PKEmployee = mlngPKEmployee
        End Get
        Set(value As Long)
            ' The Set has no guard, so 0 and negative keys are stored as given. Because a new
            ' instance also holds 0, a key that was never assigned reads the same as one
            ' explicitly set to 0.
            mlngPKEmployee = value
        End Set
    End Property
    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(value As Long)
            ' If a Double is assigned and Option Strict is Off, VB converts it to Long with
            ' banker's rounding: 2.5 is stored as 2 and 3.5 as 4. A Double beyond the Long range
            ' throws OverflowException before this line runs. With Option Strict On such an
            ' assignment does not compile.
            mlngFKCompany = value
        End Set
    End Property
    Public Property FKBankAccount() As Long
        Get
            FKBankAccount = mlngFKBankAccount
        End Get
        Set(value As Long)
            mlngFKBankAccount = value
        End Set
    End Property
    Public Property FKDivision() As Long
        Get
            FKDivision = mlngFKDivision
        End Get
        Set(value As Long)
            mlngFKDivision = value
        End Set
    End Property
    Public Property FKDepartment() As Long
        Get
            FKDepartment = mlngFKDepartment
        End Get
        Set(value As Long)
            mlngFKDepartment = value
        End Set
    End Property
    Public Property FKLocation() As Long
        Get
            FKLocation = mlngFKLocation
        End Get
        Set(value As Long)
            mlngFKLocation = value
        End Set
    End Property
    Public Property FKLUTitle() As Long
        Get
            FKLUTitle = mlngFKLUTitle
        End Get
        Set(value As Long)
            mlngFKLUTitle = value
        End Set
    End Property
    Public Property FKLUNICode() As Long
        Get
            FKLUNICode = mlngFKLUNICode
        End Get
        Set(value As Long)
            mlngFKLUNICode = value
        End Set
    End Property
    Public Property FKLUPayrollStatus() As Long
        Get
            FKLUPayrollStatus = mlngFKLUPayrollStatus
        End Get
        Set(value As Long)
            mlngFKLUPayrollStatus = value
        End Set
    End Property
    Public Property FKLUPaymentMethod() As Long
        Get
            FKLUPaymentMethod = mlngFKLUPaymentMethod
        End Get
        Set(value As Long)
            mlngFKLUPaymentMethod = value
        End Set
    End Property
    Public Property FKLUVPDBName() As Long
        Get
            FKLUVPDBName = mlngFKLUVPDBName
        End Get
        Set(value As Long)
            mlngFKLUVPDBName = value
        End Set
    End Property
    ''' <summary>
    ''' RecLock is a separate field from Locked, and neither setter changes the other. Nothing in
    ''' this class reads either flag before a write.
    ''' </summary>
    Public Property RecLock() As Boolean
        Get
            RecLock = mblnRecLock
        End Get
        Set(value As Boolean)
            mblnRecLock = value
        End Set
    End Property
    Public Property QPayMode() As Boolean
        Get
            QPayMode = mblnQPayMode
        End Get
        Set(value As Boolean)
            ' When this flag is converted to a number, VB's CInt or CLng gives -1 for True, while
            ' Convert.ToInt32 gives 1. Code that writes it to a numeric store gets a different
            ' value depending on which conversion it uses. Any nonzero number converted to Boolean
            ' gives True.
            mblnQPayMode = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing until set. An empty string and Nothing are different .NET values, even though VB's =
    ''' operator compares them as equal.
    ''' </summary>
    Public Property StaffNo() As String
        Get
            StaffNo = mstrStaffNo
        End Get
        Set(value As String)
            ' .NET strings are immutable. After this assignment, giving the caller's variable a
            ' new string does not change the stored value, and the stored value changes only when
            ' this setter is called again.
            mstrStaffNo = value
        End Set
    End Property
    Public Property CostCode() As String
        Get
            CostCode = mstrCostCode
        End Get
        Set(value As String)
            mstrCostCode = value
        End Set
    End Property
    Public Property Surname() As String
        Get
            Surname = mstrSurname
        End Get
        Set(value As String)
            ' No trimming or case change happens here. With VB's default Option Compare Binary,
            ' ABC with a trailing space compares unequal to ABC under =, and so does abc. Any
            ' matching on names therefore depends on how callers format them before assignment.
            mstrSurname = value
        End Set
    End Property
    Public Property Forenames() As String
        Get
            Forenames = mstrForenames
        End Get
        Set(value As String)
            ' Forenames and Salutation are separate from Surname. No full-name property joins
            ' them, so any display form is built by the caller.
            mstrForenames = value
        End Set
    End Property
    Public Property Salutation() As String
        Get
            Salutation = mstrSalutation
        End Get
        Set(value As String)
            mstrSalutation = value
        End Set
    End Property
    ''' <summary>
    ''' This is a bare Long code. The valid codes are not defined in this class, and 0 is what an
    ''' unset record holds. MaritalStatus works the same way.
    ''' </summary>
    Public Property Gender() As Long
        Get
            Gender = mlngGender
        End Get
        Set(value As Long)
            mlngGender = value
        End Set
    End Property
    Public Property EmailAddress() As String
        Get
            EmailAddress = mstrEmailAddress
        End Get
        Set(value As String)
            mstrEmailAddress = value
        End Set
    End Property
    Public Property Address1() As String
        Get
            Address1 = mstrAddress1
        End Get
        Set(value As String)
            ' The four address lines and Postcode are independent strings. Nothing shifts a later
            ' line up when an earlier one is empty, so Address1 can be Nothing while Address3
            ' holds text.
            mstrAddress1 = value
        End Set
    End Property
    Public Property Address2() As String
        Get
            Address2 = mstrAddress2
        End Get
        Set(value As String)
            mstrAddress2 = value
        End Set
    End Property
    Public Property Address3() As String
        Get
            Address3 = mstrAddress3
        End Get
        Set(value As String)
            mstrAddress3 = value
        End Set
    End Property
    Public Property Address4() As String
        Get
            Address4 = mstrAddress4
        End Get
        Set(value As String)
            mstrAddress4 = value
        End Set
    End Property
    Public Property Postcode() As String
        Get
            Postcode = mstrPostcode
        End Get
        Set(value As String)
            ' The postcode is stored exactly as typed. No case folding or spacing rule is applied,
            ' so the same code entered with different spacing or case is held as two different
            ' strings.
            mstrPostcode = value
        End Set
    End Property
    Public Property PhoneNumber() As String
        Get
            PhoneNumber = mstrPhoneNumber
        End Get
        Set(value As String)
            ' Phone numbers are held as text, so leading zeros, spaces and plus signs survive.
            ' This differs from the numeric reference fields in this class, which lose leading
            ' zeros.
            mstrPhoneNumber = value
        End Set
    End Property
    Public Property MaritalStatus() As Long
        Get
            MaritalStatus = mlngMaritalStatus
        End Get
        Set(value As Long)
            mlngMaritalStatus = value
        End Set
    End Property
    Public Property DOB() As Date
        Get
            ' No age is derived here. A caller that computes age from an unset DOB works from
            ' Date.MinValue and gets an age of roughly two thousand years rather than an error.
            DOB = mdtmDOB
        End Get
        Set(value As Date)
            mdtmDOB = value
        End Set
    End Property
    Public Property JoinDate() As Date
        Get
            JoinDate = mdtmJoinDate
        End Get
        Set(value As Date)
            mdtmJoinDate = value
        End Set
    End Property
    ''' <summary>
    ''' An unset LeaveDate holds Date.MinValue, which is earlier than any real date. A check such as
    ''' LeaveDate &gt; JoinDate is therefore False for a record with no leave date. Nothing here
    ''' keeps LeaveDate after JoinDate when both are set.
    ''' </summary>
    Public Property LeaveDate() As Date
        Get
            LeaveDate = mdtmLeaveDate
        End Get
        Set(value As Date)
            mdtmLeaveDate = value
        End Set
    End Property
    ''' <summary>
    ''' Director and DirectorDate are independent. Setting Director to False leaves DirectorDate as
    ''' it was, and a True flag can sit beside a Date.MinValue date.
    ''' </summary>
    Public Property Director() As Boolean
        Get
            Director = mblnDirector
        End Get
        Set(value As Boolean)
            mblnDirector = value
        End Set
    End Property
    Public Property DirectorDate() As Date
        Get
            DirectorDate = mdtmDirectorDate
        End Get
        Set(value As Date)
            ' DirectorDate keeps any time part passed in. It is not compared with JoinDate or
            ' LeaveDate, so a director date outside the employment span is accepted.
            mdtmDirectorDate = value
        End Set
    End Property
    Public Property ApplyDirectorNIRules() As Boolean
        Get
            ApplyDirectorNIRules = mblnApplyDirectorNIRules
        End Get
        Set(value As Boolean)
            mblnApplyDirectorNIRules = value
        End Set
    End Property
    Public Property ClearDirectorBFNI() As Boolean
        Get
            ClearDirectorBFNI = mblnClearDirectorBFNI
        End Get
        Set(value As Boolean)
            mblnClearDirectorBFNI = value
        End Set
    End Property
    Public Property CurTaxCode() As String
        Get
            CurTaxCode = mstrCurTaxCode
        End Get
        Set(value As String)
            ' The tax code is stored as raw text. Under Option Compare Binary, codes that differ
            ' only in letter case or surrounding spaces compare unequal, so callers comparing
            ' codes must agree on one form.
            mstrCurTaxCode = value
        End Set
    End Property
    Public Property CumulativeTaxBasis() As Boolean
        Get
            CumulativeTaxBasis = mblnCumulativeTaxBasis
        End Get
        Set(value As Boolean)
            ' CumulativeTaxBasis is not derived from CurTaxCode. Changing the code leaves this
            ' flag as it was, and changing the flag leaves the code as it was.
            mblnCumulativeTaxBasis = value
        End Set
    End Property
    Public Property CalculationType() As Long
        Get
            CalculationType = mlngCalculationType
        End Get
        Set(value As Long)
            mlngCalculationType = value
        End Set
    End Property
    Public Property NINumber() As String
        Get
            NINumber = mstrNINumber
        End Get
        Set(value As String)
            ' The NI number is plain text with no format or checksum test. Any string, Nothing
            ' included, is stored.
            mstrNINumber = value
        End Set
    End Property
    Public Property NIHoliday() As Boolean
        Get
            NIHoliday = mblnNIHoliday
        End Get
        Set(value As Boolean)
            mblnNIHoliday = value
        End Set
    End Property
    Public Property NICodeChanged() As Boolean
        Get
            NICodeChanged = mblnNICodeChanged
        End Get
        Set(value As Boolean)
            ' NICodeChanged is not raised by the FKLUNICode setter. Assigning a new NI code key
            ' leaves this flag as it was unless the caller also sets it.
            mblnNICodeChanged = value
        End Set
    End Property
    Public Property ProRataFirstPayment() As Boolean
        Get
            ProRataFirstPayment = mblnProRataFirstPayment
        End Get
        Set(value As Boolean)
            ' ProRataFirstPayment does not gate ProRataCalculationType or ProRataDaysWorked. Those
            ' two keep their values whether this flag is True or False.
            mblnProRataFirstPayment = value
        End Set
    End Property
    Public Property ProRataCalculationType() As Long
        Get
            ProRataCalculationType = mlngProRataCalculationType
        End Get
        Set(value As Long)
            mlngProRataCalculationType = value
        End Set
    End Property
    ''' <summary>
    ''' This is a Double, so part days are accepted. Nothing limits it to the length of a pay
    ''' period.
    ''' </summary>
    Public Property ProRataDaysWorked() As Double
        Get
            ProRataDaysWorked = mdblProRataDaysWorked
        End Get
        Set(value As Double)
            mdblProRataDaysWorked = value
        End Set
    End Property
    Public Property PayRate() As Double
        Get
            PayRate = mdblPayRate
        End Get
        Set(value As Double)
            ' Double accepts NaN and the infinities as well as ordinary numbers. In VB, 1.0 / 0
            ' gives Infinity and 0.0 / 0 gives NaN, and either is stored here as given. NaN = NaN
            ' is False, so an equality check on a NaN rate never matches.
            mdblPayRate = value
        End Set
    End Property
    Public Property Salaried() As Boolean
        Get
            Salaried = mblnSalaried
        End Get
        Set(value As Boolean)
            mblnSalaried = value
        End Set
    End Property
    Public Property PayDate() As Date
        Get
            PayDate = mdtmPayDate
        End Get
        Set(value As Date)
            ' PayDate is not stepped forward by any code in this class. It changes only when a
            ' caller assigns it, and it is not tied to CurTaxPeriodWM or FKLUPayFrequency.
            mdtmPayDate = value
        End Set
    End Property
    Public Property StdHours() As Double
        Get
            StdHours = mdblStdHours
        End Get
        Set(value As Double)
            mdblStdHours = value
        End Set
    End Property
    Public Property PayOvertime() As Boolean
        Get
            PayOvertime = mblnPayOvertime
        End Get
        Set(value As Boolean)
            mblnPayOvertime = value
        End Set
    End Property
    Public Property StudentLoan() As Boolean
        Get
            StudentLoan = mblnStudentLoan
        End Get
        Set(value As Boolean)
            mblnStudentLoan = value
        End Set
    End Property
    ''' <summary>
    ''' The period counters are plain Longs with no range check. A new record holds 0 in all of
    ''' them, and nothing here keeps LastPayWM and LastTaxWM in step with CurTaxPeriodWM.
    ''' </summary>
    Public Property CurTaxPeriodWM() As Long
        Get
            CurTaxPeriodWM = mlngCurTaxPeriodWM
        End Get
        Set(value As Long)
            mlngCurTaxPeriodWM = value
        End Set
    End Property
    Public Property CurTaxAtWM() As Long
        Get
            CurTaxAtWM = mlngCurTaxAtWM
        End Get
        Set(value As Long)
            mlngCurTaxAtWM = value
        End Set
    End Property
    Public Property LastPayWM() As Long
        Get
            LastPayWM = mlngLastPayWM
        End Get
        Set(value As Long)
            ' LastPayWM may be set above, below or equal to CurTaxPeriodWM. Any order between
            ' these counters is kept by the code that advances them.
            mlngLastPayWM = value
        End Set
    End Property
    Public Property LastTaxWM() As Long
        Get
            LastTaxWM = mlngLastTaxWM
        End Get
        Set(value As Long)
            mlngLastTaxWM = value
        End Set
    End Property
    Public Property LastPayStatus() As Long
        Get
            LastPayStatus = mlngLastPayStatus
        End Get
        Set(value As Long)
            mlngLastPayStatus = value
        End Set
    End Property
    ''' <summary>
    ''' The SSP fields are independent of each other. Clearing SSPAllowed leaves SSPStartDate,
    ''' SSPQualifyingDays, NoWeeksSSP and LastPIWDate holding their last values.
    ''' </summary>
    Public Property SSPAllowed() As Boolean
        Get
            SSPAllowed = mblnSSPAllowed
        End Get
        Set(value As Boolean)
            mblnSSPAllowed = value
        End Set
    End Property
    Public Property SSPStartDate() As Date
        Get
            SSPStartDate = mdtmSSPStartDate
        End Get
        Set(value As Date)
            ' SSPStartDate is stored with whatever time part is passed in. It is not checked
            ' against JoinDate or LeaveDate.
            mdtmSSPStartDate = value
        End Set
    End Property
    Public Property SSPQualifyingDays() As Long
        Get
            SSPQualifyingDays = mlngSSPQualifyingDays
        End Get
        Set(value As Long)
            mlngSSPQualifyingDays = value
        End Set
    End Property
    Public Property HolidayHours() As Boolean
        Get
            HolidayHours = mblnHolidayHours
        End Get
        Set(value As Boolean)
            ' HolidayHours does not convert HolsAllowance, HolsTaken or the holiday credit amounts
            ' between units. The stored numbers are the same whichever value this flag holds, so
            ' readers interpret them by the flag.
            mblnHolidayHours = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing keeps HolsTaken at or below HolsAllowance, or either of them at or above zero. For
    ''' example, an allowance of 20 with 25 taken is stored as given.
    ''' </summary>
    Public Property HolsAllowance() As Double
        Get
            HolsAllowance = mdblHolsAllowance
        End Get
        Set(value As Double)
            mdblHolsAllowance = value
        End Set
    End Property
    Public Property HolsTaken() As Double
        Get
            HolsTaken = mdblHolsTaken
        End Get
        Set(value As Double)
            mdblHolsTaken = value
        End Set
    End Property
    Public Property HolidayGPPer() As Double
        Get
            HolidayGPPer = mdblHolidayGPPer
        End Get
        Set(value As Double)
            ' HolidayGPPer is a Double with no range limit. A fraction, a whole-number percentage
            ' or a negative value is stored as given, and this class does not say which form is
            ' meant.
            mdblHolidayGPPer = value
        End Set
    End Property
    Public Property PensWks() As Boolean
        Get
            PensWks = mblnPensWks
        End Get
        Set(value As Boolean)
            mblnPensWks = value
        End Set
    End Property
    ''' <summary>
    ''' A value of 0 means both "nothing entered" and "zero entered"; the field cannot tell the two
    ''' apart. The same is true of P45Tax and every other amount here.
    ''' </summary>
    Public Property P45GP() As Double
        Get
            P45GP = mdblP45GP
        End Get
        Set(value As Double)
            mdblP45GP = value
        End Set
    End Property
    Public Property P45Tax() As Double
        Get
            P45Tax = mdblP45Tax
        End Get
        Set(value As Double)
            mdblP45Tax = value
        End Set
    End Property
    Public Property Paid() As Boolean
        Get
            Paid = mblnPaid
        End Get
        Set(value As Boolean)
            ' Paid does not freeze any pay field. With Paid set to True, PayRate, Salary and the
            ' other amounts can still be changed through their setters.
            mblnPaid = value
        End Set
    End Property
    Public Property IR35() As Boolean
        Get
            IR35 = mblnIR35
        End Get
        Set(value As Boolean)
            mblnIR35 = value
        End Set
    End Property
    Public Property Notes() As String
        Get
            Notes = mstrNotes
        End Get
        Set(value As String)
            ' Notes has no length limit here. Text of any size that a .NET String can hold is
            ' stored and returned unchanged.
            mstrNotes = value
        End Set
    End Property
    ''' <summary>
    ''' Locked does not make the object read-only. Every setter still writes whatever Locked holds.
    ''' Setting it also leaves LockedDate and LockedBy unchanged, so they stay stale unless the
    ''' caller sets all three together.
    ''' </summary>
    Public Property Locked() As Boolean
        Get
            Locked = mblnLocked
        End Get
        Set(value As Boolean)
            mblnLocked = value
        End Set
    End Property
    Public Property LockedDate() As Date
        Get
            LockedDate = mdtmLockedDate
        End Get
        Set(value As Date)
            mdtmLockedDate = value
        End Set
    End Property
    Public Property LockedBy() As String
        Get
            LockedBy = mstrLockedBy
        End Get
        Set(value As String)
            ' LockedBy is free text that nothing checks against any user list. It stays Nothing
            ' until assigned, even when Locked is True.
            mstrLockedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Neither CreationDate nor ModificationDate is stamped by any setter. Both stay at
    ''' Date.MinValue until a caller assigns them.
    ''' </summary>
    Public Property CreationDate() As Date
        Get
            CreationDate = mdtmCreationDate
        End Get
        Set(value As Date)
            mdtmCreationDate = value
        End Set
    End Property
    Public Property ModificationDate() As Date
        Get
            ModificationDate = mdtmModificationDate
        End Get
        Set(value As Date)
            mdtmModificationDate = value
        End Set
    End Property
    Public Property StartPayWM() As Long
        Get
            StartPayWM = mlngStartPayWM
        End Get
        Set(value As Long)
            mlngStartPayWM = value
        End Set
    End Property
    Public Property Salary() As Double
        Get
            Salary = mdblSalary
        End Get
        Set(value As Double)
            ' Salary is a Double with the same rounding behaviour as PayRate. Dividing an annual
            ' figure by a period count is left to callers, and no result of that division is kept
            ' here.
            mdblSalary = value
        End Set
    End Property
    Public Property IRPRNumber() As String
        Get
            IRPRNumber = mstrIRPRNumber
        End Get
        Set(value As String)
            ' IRPRNumber and OldIRPRNo are independent, as are StaffNo and OldStaffNo. Assigning a
            ' new number does not copy the previous one into the Old field, so a caller that wants
            ' the prior value kept must copy it first.
            mstrIRPRNumber = value
        End Set
    End Property
    Public Property NoWeeksSSP() As Long
        Get
            NoWeeksSSP = mlngNoWeeksSSP
        End Get
        Set(value As Long)
            mlngNoWeeksSSP = value
        End Set
    End Property
    Public Property LastPIWDate() As Date
        Get
            LastPIWDate = mdtmLastPIWDate
        End Get
        Set(value As Date)
            mdtmLastPIWDate = value
        End Set
    End Property
    ''' <summary>
    ''' These change flags are never raised by the setters of the holiday credit amounts. Writing
    ''' CFHolidayCreditsAccrued leaves HolCreditsChanged as it was, so the flag reflects only what a
    ''' caller assigned.
    ''' </summary>
    Public Property HolCreditsChanged() As Boolean
        Get
            HolCreditsChanged = mblnHolCreditsChanged
        End Get
        Set(value As Boolean)
            mblnHolCreditsChanged = value
        End Set
    End Property
    Public Property HolDaysChanged() As Boolean
        Get
            HolDaysChanged = mblnHolDaysChanged
        End Get
        Set(value As Boolean)
            mblnHolDaysChanged = value
        End Set
    End Property
    Public Property RecalcHolCredits() As Boolean
        Get
            RecalcHolCredits = mblnRecalcHolCredits
        End Get
        Set(value As Boolean)
            mblnRecalcHolCredits = value
        End Set
    End Property
    ''' <summary>
    ''' The six BF and CF holiday credit amounts are separate Doubles. None is derived from another
    ''' here, so a caller that changes one has to recompute or set the others itself.
    ''' </summary>
    Public Property BFHolidayCreditsAccrued() As Double
        Get
            BFHolidayCreditsAccrued = mdblBFHolidayCreditsAccrued
        End Get
        Set(value As Double)
            mdblBFHolidayCreditsAccrued = value
        End Set
    End Property
    Public Property CFHolidayCreditsAccrued() As Double
        Get
            CFHolidayCreditsAccrued = mdblCFHolidayCreditsAccrued
        End Get
        Set(value As Double)
            mdblCFHolidayCreditsAccrued = value
        End Set
    End Property
    Public Property BFHolidayCreditsTaken() As Double
        Get
            BFHolidayCreditsTaken = mdblBFHolidayCreditsTaken
        End Get
        Set(value As Double)
            mdblBFHolidayCreditsTaken = value
        End Set
    End Property
    Public Property CFHolidayCreditsTaken() As Double
        Get
            CFHolidayCreditsTaken = mdblCFHolidayCreditsTaken
        End Get
        Set(value As Double)
            mdblCFHolidayCreditsTaken = value
        End Set
    End Property
    Public Property BFHolidayCreditsAdjustment() As Double
        Get
            BFHolidayCreditsAdjustment = mdblBFHolidayCreditsAdjustment
        End Get
        Set(value As Double)
            mdblBFHolidayCreditsAdjustment = value
        End Set
    End Property
    Public Property CFHolidayCreditsAdjustment() As Double
        Get
            CFHolidayCreditsAdjustment = mdblCFHolidayCreditsAdjustment
        End Get
        Set(value As Double)
            mdblCFHolidayCreditsAdjustment = value
        End Set
    End Property
    Public Property StudentLoanStartDate() As Date
        Get
            StudentLoanStartDate = mdtmStudentLoanStartDate
        End Get
        Set(value As Date)
            mdtmStudentLoanStartDate = value
        End Set
    End Property
    Public Property FKLUPayFrequency() As Long
        Get
            FKLUPayFrequency = mlngFKLUPayFrequency
        End Get
        Set(value As Long)
            ' FKLUPayFrequency is not tied to the period counters. Changing the frequency key
            ' leaves CurTaxPeriodWM, LastPayWM and StartPayWM as they were, so any renumbering of
            ' periods is done by the caller.
            mlngFKLUPayFrequency = value
        End Set
    End Property
    Public Property CityEmployeeCode() As Long
        Get
            CityEmployeeCode = mlngCityEmployeeCode
        End Get
        Set(value As Long)
            mlngCityEmployeeCode = value
        End Set
    End Property
    Public Property P14P60Printed() As Boolean
        Get
            P14P60Printed = mblnP14P60Printed
        End Get
        Set(value As Boolean)
            ' P14P60Printed and P60Printed are separate flags. Setting one leaves the other
            ' unchanged, so a reader that checks only one of them can miss a print recorded in the
            ' other.
            mblnP14P60Printed = value
        End Set
    End Property
    Public Property IRRemittancePrinted() As Boolean
        Get
            IRRemittancePrinted = mblnIRRemittancePrinted
        End Get
        Set(value As Boolean)
            mblnIRRemittancePrinted = value
        End Set
    End Property
    Public Property P60Printed() As Boolean
        Get
            P60Printed = mblnP60Printed
        End Get
        Set(value As Boolean)
            mblnP60Printed = value
        End Set
    End Property
    Public Property EmailPassword() As String
        Get
            EmailPassword = mstrEmailPassword
        End Get
        Set(value As String)
            ' The value is kept exactly as the setter receives it, and the getter returns that
            ' same string. No transformation is applied in either direction.
            mstrEmailPassword = value
        End Set
    End Property
    Public Property PaymentType() As Long
        Get
            PaymentType = mlngPaymentType
        End Get
        Set(value As Long)
            mlngPaymentType = value
        End Set
    End Property
    Public Property FurtherPaymentToBeMade() As Boolean
        Get
            FurtherPaymentToBeMade = mblnFurtherPaymentToBeMade
        End Get
        Set(value As Boolean)
            mblnFurtherPaymentToBeMade = value
        End Set
    End Property
    Public Property P38Sdeclaration() As Boolean
        Get
            P38Sdeclaration = mblnP38Sdeclaration
        End Get
        Set(value As Boolean)
            mblnP38Sdeclaration = value
        End Set
    End Property
    Public Property P45EnteredDate() As Date
        Get
            P45EnteredDate = mdtmP45EnteredDate
        End Get
        Set(value As Date)
            ' Entering P45GP or P45Tax does not stamp P45EnteredDate. The date stays at
            ' Date.MinValue until a caller assigns it.
            mdtmP45EnteredDate = value
        End Set
    End Property
    ''' <summary>
    ''' The correlation ID, status and error strings for each submission are independent. Writing a
    ''' new status leaves earlier error text in place. All three read Nothing, not an empty string,
    ''' until assigned.
    ''' </summary>
    Public Property P451CorrelationID() As String
        Get
            P451CorrelationID = mstrP451CorrelationID
        End Get
        Set(value As String)
            mstrP451CorrelationID = value
        End Set
    End Property
    Public Property P451Status() As String
        Get
            P451Status = mstrP451Status
        End Get
        Set(value As String)
            mstrP451Status = value
        End Set
    End Property
    Public Property WNUDue() As Boolean
        Get
            WNUDue = mblnWNUDue
        End Get
        Set(value As Boolean)
            ' WNUDue is independent of WNUStatus, WNUCorrelationID and WNUError. Clearing the flag
            ' leaves those strings in place, and setting a status leaves the flag as it was.
            mblnWNUDue = value
        End Set
    End Property
    Public Property WNUCorrelationID() As String
        Get
            WNUCorrelationID = mstrWNUCorrelationID
        End Get
        Set(value As String)
            mstrWNUCorrelationID = value
        End Set
    End Property
    Public Property WNUStatus() As String
        Get
            WNUStatus = mstrWNUStatus
        End Get
        Set(value As String)
            mstrWNUStatus = value
        End Set
    End Property
    Public Property UserDefinedFlag1() As Boolean
        Get
            UserDefinedFlag1 = mblnUserDefinedFlag1
        End Get
        Set(value As Boolean)
            ' Each of the five UserDefinedFlag setters writes only its own field. Setting one flag
            ' never changes another.
            mblnUserDefinedFlag1 = value
        End Set
    End Property
    Public Property UserDefinedFlag2() As Boolean
        Get
            UserDefinedFlag2 = mblnUserDefinedFlag2
        End Get
        Set(value As Boolean)
            mblnUserDefinedFlag2 = value
        End Set
    End Property
    Public Property UserDefinedFlag3() As Boolean
        Get
            UserDefinedFlag3 = mblnUserDefinedFlag3
        End Get
        Set(value As Boolean)
            mblnUserDefinedFlag3 = value
        End Set
    End Property
    Public Property UserDefinedFlag4() As Boolean
        Get
            UserDefinedFlag4 = mblnUserDefinedFlag4
        End Get
        Set(value As Boolean)
            mblnUserDefinedFlag4 = value
        End Set
    End Property
    Public Property UserDefinedFlag5() As Boolean
        Get
            UserDefinedFlag5 = mblnUserDefinedFlag5
        End Get
        Set(value As Boolean)
            mblnUserDefinedFlag5 = value
        End Set
    End Property
    ''' <summary>
    ''' Storing a new code leaves CurTaxCode, CumulativeTaxBasis and EffectiveDateOfCurrentTaxCode
    ''' untouched. The pending set and the current set are independent until a caller copies one
    ''' onto the other.
    ''' </summary>
    Public Property NewTaxCode() As String
        Get
            NewTaxCode = mstrNewTaxCode
        End Get
        Set(value As String)
            mstrNewTaxCode = value
        End Set
    End Property
    Public Property NewTaxCodeTaxBasis() As Boolean
        Get
            NewTaxCodeTaxBasis = mblnNewTaxCodeTaxBasis
        End Get
        Set(value As Boolean)
            mblnNewTaxCodeTaxBasis = value
        End Set
    End Property
    Public Property NewTaxCodeEffectiveDate() As Date
        Get
            NewTaxCodeEffectiveDate = mdtmNewTaxCodeEffectiveDate
        End Get
        Set(value As Date)
            ' The effective date is stored as given and is not compared with
            ' EffectiveDateOfCurrentTaxCode. A pending date earlier than the current one is
            ' accepted.
            mdtmNewTaxCodeEffectiveDate = value
        End Set
    End Property
    Public Property SLoanStopDate() As Date
        Get
            SLoanStopDate = mdtmSLoanStopDate
        End Get
        Set(value As Date)
            mdtmSLoanStopDate = value
        End Set
    End Property
    Public Property P451Error() As String
        Get
            P451Error = mstrP451Error
        End Get
        Set(value As String)
            mstrP451Error = value
        End Set
    End Property
    Public Property WNUError() As String
        Get
            WNUError = mstrWNUError
        End Get
        Set(value As String)
            mstrWNUError = value
        End Set
    End Property
    Public Property OldStaffNo() As String
        Get
            OldStaffNo = mstrOldStaffNo
        End Get
        Set(value As String)
            mstrOldStaffNo = value
        End Set
    End Property
    Public Property SubContractorUTR() As Double
        Get
            SubContractorUTR = mdblSubContractorUTR
        End Get
        Set(value As Double)
            ' Parsing a text reference into this Double drops leading zeros. For example,
            ' 0123456789 becomes 123456789, and its ToString gives nine digits instead of ten. A
            ' ten-digit value such as 1234567890 round-trips exactly.
            mdblSubContractorUTR = value
        End Set
    End Property
    Public Property TradingName() As String
        Get
            TradingName = mstrTradingName
        End Get
        Set(value As String)
            mstrTradingName = value
        End Set
    End Property
    Public Property CompanyRegistrationNumber() As String
        Get
            CompanyRegistrationNumber = mstrCompanyRegistrationNumber
        End Get
        Set(value As String)
            mstrCompanyRegistrationNumber = value
        End Set
    End Property
    Public Property SubcontractorVerificationNumber() As String
        Get
            SubcontractorVerificationNumber = mstrSubcontractorVerificationNumber
        End Get
        Set(value As String)
            mstrSubcontractorVerificationNumber = value
        End Set
    End Property
    Public Property TaxTreatment() As Long
        Get
            TaxTreatment = mlngTaxTreatment
        End Get
        Set(value As Long)
            ' TaxTreatment is a bare Long. Its value is not checked against Subcontractor,
            ' BusinessType or the verification number.
            mlngTaxTreatment = value
        End Set
    End Property
    Public Property CISCorrelationID() As String
        Get
            CISCorrelationID = mstrCISCorrelationID
        End Get
        Set(value As String)
            mstrCISCorrelationID = value
        End Set
    End Property
    Public Property CISStatus() As String
        Get
            CISStatus = mstrCISStatus
        End Get
        Set(value As String)
            mstrCISStatus = value
        End Set
    End Property
    Public Property CISError() As String
        Get
            CISError = mstrCISError
        End Get
        Set(value As String)
            mstrCISError = value
        End Set
    End Property
    Public Property BusinessType() As Long
        Get
            BusinessType = mlngBusinessType
        End Get
        Set(value As Long)
            mlngBusinessType = value
        End Set
    End Property
    Public Property PartnershipUTR() As Double
        Get
            PartnershipUTR = mdblPartnershipUTR
        End Get
        Set(value As Double)
            ' Whole numbers below 2^53 are exact in a Double, so two UTRs of ten digits or fewer
            ' compare correctly with =. Fractional values, if ever assigned, do not.
            mdblPartnershipUTR = value
        End Set
    End Property
    Public Property PartnershipName() As String
        Get
            PartnershipName = mstrPartnershipName
        End Get
        Set(value As String)
            mstrPartnershipName = value
        End Set
    End Property
    Public Property P6Details() As Boolean
        Get
            P6Details = mblnP6Details
        End Get
        Set(value As Boolean)
            mblnP6Details = value
        End Set
    End Property
    ''' <summary>
    ''' The Subcontractor flag does not gate the subcontractor fields. UTR, trading name,
    ''' verification number and the CIS status fields keep their values whatever this flag holds.
    ''' </summary>
    Public Property Subcontractor() As Boolean
        Get
            Subcontractor = mblnSubcontractor
        End Get
        Set(value As Boolean)
            mblnSubcontractor = value
        End Set
    End Property
    Public Property HRVerificatioNo() As String
        Get
            HRVerificatioNo = mstrHRVerificatioNo
        End Get
        Set(value As String)
            mstrHRVerificatioNo = value
        End Set
    End Property
    Public Property P453Received() As Date
        Get
            P453Received = mdtmP453Received
        End Get
        Set(value As Date)
            ' P453Received and P46Received are separate Dates. Each reads Date.MinValue until set,
            ' and setting one does not clear the other.
            mdtmP453Received = value
        End Set
    End Property
    Public Property P46Received() As Date
        Get
            P46Received = mdtmP46Received
        End Get
        Set(value As Date)
            mdtmP46Received = value
        End Set
    End Property
    Public Property SpouseBereaved() As Boolean
        Get
            SpouseBereaved = mblnSpouseBereaved
        End Get
        Set(value As Boolean)
            mblnSpouseBereaved = value
        End Set
    End Property
    Public Property P46PenCorrId() As String
        Get
            P46PenCorrId = mstrP46PenCorrId
        End Get
        Set(value As String)
            mstrP46PenCorrId = value
        End Set
    End Property
    Public Property P46PenStatus() As String
        Get
            P46PenStatus = mstrP46PenStatus
        End Get
        Set(value As String)
            mstrP46PenStatus = value
        End Set
    End Property
    Public Property P46PenError() As String
        Get
            P46PenError = mstrP46PenError
        End Get
        Set(value As String)
            mstrP46PenError = value
        End Set
    End Property
    Public Property ResetHolidayCredits() As Boolean
        Get
            ResetHolidayCredits = mblnResetHolidayCredits
        End Get
        Set(value As Boolean)
            ' Setting ResetHolidayCredits does not zero any of the BF or CF holiday credit
            ' amounts. They keep their values until a caller changes them.
            mblnResetHolidayCredits = value
        End Set
    End Property
    Public Property TUPE() As Date
        Get
            TUPE = mdtmTUPE
        End Get
        Set(value As Date)
            mdtmTUPE = value
        End Set
    End Property
    Public Property PhoneNumber2() As String
        Get
            PhoneNumber2 = mstrPhoneNumber2
        End Get
        Set(value As String)
            mstrPhoneNumber2 = value
        End Set
    End Property
    ''' <summary>
    ''' Apprentice and ApprenticeshipEndDate are independent. A False flag can sit beside a set end
    ''' date, and a True flag beside Date.MinValue.
    ''' </summary>
    Public Property Apprentice() As Boolean
        Get
            Apprentice = mblnApprentice
        End Get
        Set(value As Boolean)
            mblnApprentice = value
        End Set
    End Property
    Public Property EffectiveDateOfCurrentTaxCode() As Date
        Get
            EffectiveDateOfCurrentTaxCode = mdtmEffectiveDateOfCurrentTaxCode
        End Get
        Set(value As Date)
            ' This date is not updated when CurTaxCode changes. A caller that replaces the current
            ' code must set this date as well if it is to match.
            mdtmEffectiveDateOfCurrentTaxCode = value
        End Set
    End Property
    Public Property MigrationDone() As Boolean
        Get
            MigrationDone = mblnMigrationDone
        End Get
        Set(value As Boolean)
            mblnMigrationDone = value
        End Set
    End Property
    Public Property OldIRPRNo() As String
        Get
            OldIRPRNo = mstrOldIRPRNo
        End Get
        Set(value As String)
            mstrOldIRPRNo = value
        End Set
    End Property
    Public Property PassportNo() As String
        Get
            PassportNo = mstrPassportNo
        End Get
        Set(value As String)
            mstrPassportNo = value
        End Set
    End Property
    Public Property ForeignCountry() As String
        Get
            ForeignCountry = mstrForeignCountry
        End Get
        Set(value As String)
            mstrForeignCountry = value
        End Set
    End Property
    Public Property IrregularPayment() As Boolean
        Get
            IrregularPayment = mblnIrregularPayment
        End Get
        Set(value As Boolean)
            mblnIrregularPayment = value
        End Set
    End Property
    ''' <summary>
    ''' Held as text, not a number. No parsing or format check happens here, and it reads Nothing
    ''' until set.
    ''' </summary>
    Public Property NormalHoursWorked() As String
        Get
            NormalHoursWorked = mstrNormalHoursWorked
        End Get
        Set(value As String)
            mstrNormalHoursWorked = value
        End Set
    End Property
    Public Property FPSSubmitted() As Boolean
        Get
            FPSSubmitted = mblnFPSSubmitted
        End Get
        Set(value As Boolean)
            ' FPSSubmitted is a single Boolean with no date or period stored beside it. It records
            ' only the last value assigned.
            mblnFPSSubmitted = value
        End Set
    End Property
    Public Property LongTermSicknessenddate() As Date
        Get
            LongTermSicknessenddate = mdtmLongTermSicknessenddate
        End Get
        Set(value As Date)
            mdtmLongTermSicknessenddate = value
        End Set
    End Property
    Public Property WorkerPostponeDate() As Date
        Get
            WorkerPostponeDate = mdtmWorkerPostponeDate
        End Get
        Set(value As Date)
            mdtmWorkerPostponeDate = value
        End Set
    End Property
    Public Property JobholderOptOut() As Date
        Get
            JobholderOptOut = mdtmJobholderOptOut
        End Get
        Set(value As Date)
            mdtmJobholderOptOut = value
        End Set
    End Property
    Public Property OptInEnrolment() As Date
        Get
            OptInEnrolment = mdtmOptInEnrolment
        End Get
        Set(value As Date)
            mdtmOptInEnrolment = value
        End Set
    End Property
    Public Property NVRCorrID() As String
        Get
            NVRCorrID = mstrNVRCorrID
        End Get
        Set(value As String)
            mstrNVRCorrID = value
        End Set
    End Property
    Public Property NVRStatus() As String
        Get
            NVRStatus = mstrNVRStatus
        End Get
        Set(value As String)
            mstrNVRStatus = value
        End Set
    End Property
    Public Property CasualWorker() As Boolean
        Get
            CasualWorker = mblnCasualWorker
        End Get
        Set(value As Boolean)
            mblnCasualWorker = value
        End Set
    End Property
    Public Property AECategory() As Long
        Get
            AECategory = mlngAECategory
        End Get
        Set(value As Long)
            ' AECategory is a bare Long and is not derived from QualifyingEarnings, DOB or any
            ' other field. It holds whatever was last assigned.
            mlngAECategory = value
        End Set
    End Property
    Public Property FKLUPensionSchemeType() As Long
        Get
            FKLUPensionSchemeType = mlngFKLUPensionSchemeType
        End Get
        Set(value As Long)
            mlngFKLUPensionSchemeType = value
        End Set
    End Property
    ''' <summary>
    ''' Callers bind to this exact property name. Renaming it, or any other property here, changes
    ''' the public surface that callers compile against.
    ''' </summary>
    Public Property ExludedFromAE() As Boolean
        Get
            ExludedFromAE = mblnExludedFromAE
        End Get
        Set(value As Boolean)
            ' This flag is independent of AECategory and ActiveAEPension. Setting it to True
            ' leaves both of them, and every auto-enrolment date, unchanged.
            mblnExludedFromAE = value
        End Set
    End Property
    Public Property EmpInQualifyingSchemePriorToStaging() As Boolean
        Get
            EmpInQualifyingSchemePriorToStaging = mblnEmpInQualifyingSchemePriorToStaging
        End Get
        Set(value As Boolean)
            mblnEmpInQualifyingSchemePriorToStaging = value
        End Set
    End Property
    Public Property EYUTaxablePay() As Double
        Get
            EYUTaxablePay = mdblEYUTaxablePay
        End Get
        Set(value As Double)
            mdblEYUTaxablePay = value
        End Set
    End Property
    Public Property AssessAfterOptIn() As Date
        Get
            AssessAfterOptIn = mdtmAssessAfterOptIn
        End Get
        Set(value As Date)
            mdtmAssessAfterOptIn = value
        End Set
    End Property
    Public Property EJTriggeredDuringQualifyingPension() As Boolean
        Get
            EJTriggeredDuringQualifyingPension = mblnEJTriggeredDuringQualifyingPension
        End Get
        Set(value As Boolean)
            mblnEJTriggeredDuringQualifyingPension = value
        End Set
    End Property
    Public Property EmpPostponementEndDate() As Date
        Get
            EmpPostponementEndDate = mdtmEmpPostponementEndDate
        End Get
        Set(value As Date)
            mdtmEmpPostponementEndDate = value
        End Set
    End Property
    Public Property DateEmpLastOptedOut() As Date
        Get
            DateEmpLastOptedOut = mdtmDateEmpLastOptedOut
        End Get
        Set(value As Date)
            mdtmDateEmpLastOptedOut = value
        End Set
    End Property
    Public Property DateEmpCeasedContribs() As Date
        Get
            DateEmpCeasedContribs = mdtmDateEmpCeasedContribs
        End Get
        Set(value As Date)
            mdtmDateEmpCeasedContribs = value
        End Set
    End Property
    Public Property AlreadyInQualifyingScheme() As Boolean
        Get
            AlreadyInQualifyingScheme = mblnAlreadyInQualifyingScheme
        End Get
        Set(value As Boolean)
            ' AlreadyInQualifyingScheme and EmpInQualifyingSchemePriorToStaging are separate
            ' flags. Setting one has no effect on the other.
            mblnAlreadyInQualifyingScheme = value
        End Set
    End Property
    Public Property ActiveAEPension() As Boolean
        Get
            ActiveAEPension = mblnActiveAEPension
        End Get
        Set(value As Boolean)
            mblnActiveAEPension = value
        End Set
    End Property
    Public Property ImpracticalToReportWork() As Boolean
        Get
            ImpracticalToReportWork = mblnImpracticalToReportWork
        End Get
        Set(value As Boolean)
            mblnImpracticalToReportWork = value
        End Set
    End Property
    Public Property OptoutRef() As String
        Get
            OptoutRef = mstrOptoutRef
        End Get
        Set(value As String)
            mstrOptoutRef = value
        End Set
    End Property
    Public Property OldPayrollIDUnknown() As Boolean
        Get
            OldPayrollIDUnknown = mblnOldPayrollIDUnknown
        End Get
        Set(value As Boolean)
            mblnOldPayrollIDUnknown = value
        End Set
    End Property
    Public Property EJPostponementDate() As Date
        Get
            EJPostponementDate = mdtmEJPostponementDate
        End Get
        Set(value As Date)
            mdtmEJPostponementDate = value
        End Set
    End Property
    Public Property QualTransferToAE() As Boolean
        Get
            QualTransferToAE = mblnQualTransferToAE
        End Get
        Set(value As Boolean)
            mblnQualTransferToAE = value
        End Set
    End Property
    Public Property PostponementLetterReceived() As Boolean
        Get
            PostponementLetterReceived = mblnPostponementLetterReceived
        End Get
        Set(value As Boolean)
            mblnPostponementLetterReceived = value
        End Set
    End Property
    Public Property PensionProviderNotifiedLeaver() As Boolean
        Get
            PensionProviderNotifiedLeaver = mblnPensionProviderNotifiedLeaver
        End Get
        Set(value As Boolean)
            ' This flag is not linked to LeaveDate or DateSetToLeft. It can be True while both
            ' dates read Date.MinValue.
            mblnPensionProviderNotifiedLeaver = value
        End Set
    End Property
    Public Property ContractualEnrolment() As Date
        Get
            ContractualEnrolment = mdtmContractualEnrolment
        End Get
        Set(value As Date)
            mdtmContractualEnrolment = value
        End Set
    End Property
    Public Property NOWPensionRecordType() As Long
        Get
            NOWPensionRecordType = mlngNOWPensionRecordType
        End Get
        Set(value As Long)
            mlngNOWPensionRecordType = value
        End Set
    End Property
    ''' <summary>
    ''' This is a bare Long that starts at 0. No lower or upper bound is enforced.
    ''' </summary>
    Public Property RetirementAge() As Long
        Get
            RetirementAge = mlngRetirementAge
        End Get
        Set(value As Long)
            mlngRetirementAge = value
        End Set
    End Property
    Public Property AESchemeJoinDate() As Date
        Get
            AESchemeJoinDate = mdtmAESchemeJoinDate
        End Get
        Set(value As Date)
            mdtmAESchemeJoinDate = value
        End Set
    End Property
    Public Property AEEmployeeEligibleDate() As Date
        Get
            AEEmployeeEligibleDate = mdtmAEEmployeeEligibleDate
        End Get
        Set(value As Date)
            mdtmAEEmployeeEligibleDate = value
        End Set
    End Property
    ''' <summary>
    ''' A Double that starts at 0. It is stored as given and is not recalculated from any pay field
    ''' in this class.
    ''' </summary>
    Public Property QualifyingEarnings() As Double
        Get
            QualifyingEarnings = mdblQualifyingEarnings
        End Get
        Set(value As Double)
            mdblQualifyingEarnings = value
        End Set
    End Property
    Public Property CategorisationDate() As Date
        Get
            CategorisationDate = mdtmCategorisationDate
        End Get
        Set(value As Date)
            mdtmCategorisationDate = value
        End Set
    End Property
    Public Property VATNumber() As String
        Get
            VATNumber = mstrVATNumber
        End Get
        Set(value As String)
            mstrVATNumber = value
        End Set
    End Property
    Public Property DateSetToLeft() As Date
        Get
            DateSetToLeft = mdtmDateSetToLeft
        End Get
        Set(value As Date)
            ' DateSetToLeft and LeaveDate are separate fields. Setting either one leaves the other
            ' as it was, so the two can disagree.
            mdtmDateSetToLeft = value
        End Set
    End Property
    Public Property WPKEmployee() As Long
        Get
            WPKEmployee = mlngWPKEmployee
        End Get
        Set(value As Long)
            mlngWPKEmployee = value
        End Set
    End Property
    Public Property BFAlreadyPayingIntoAEScheme() As Date
        Get
            BFAlreadyPayingIntoAEScheme = mdtmBFAlreadyPayingIntoAEScheme
        End Get
        Set(value As Date)
            mdtmBFAlreadyPayingIntoAEScheme = value
        End Set
    End Property
    Public Property BFAlreadyPayingIntoQualifyingScheme() As Date
        Get
            BFAlreadyPayingIntoQualifyingScheme = mdtmBFAlreadyPayingIntoQualifyingScheme
        End Get
        Set(value As Date)
            mdtmBFAlreadyPayingIntoQualifyingScheme = value
        End Set
    End Property
    ''' <summary>
    ''' A value of 0 is the default, so an employee with nothing carried in and one with an entered
    ''' zero read the same. This applies to the ER and AVC amounts as well.
    ''' </summary>
    Public Property AlreadyPaidEEPension() As Double
        Get
            AlreadyPaidEEPension = mdblAlreadyPaidEEPension
        End Get
        Set(value As Double)
            mdblAlreadyPaidEEPension = value
        End Set
    End Property
    Public Property AlreadyPaidERPension() As Double
        Get
            AlreadyPaidERPension = mdblAlreadyPaidERPension
        End Get
        Set(value As Double)
            mdblAlreadyPaidERPension = value
        End Set
    End Property
    Public Property AlreadyPaidAVCPension() As Double
        Get
            AlreadyPaidAVCPension = mdblAlreadyPaidAVCPension
        End Get
        Set(value As Double)
            mdblAlreadyPaidAVCPension = value
        End Set
    End Property
    ''' <summary>
    ''' Typed as Long rather than an enum, so any Long is accepted, including values with no
    ''' matching member. The default is 0.
    ''' </summary>
    Public Property enmPortalRowStatus() As Long
        Get
            enmPortalRowStatus = mlngenmPortalRowStatus
        End Get
        Set(value As Long)
            ' Assigning an enum member here stores its underlying number. Reading it back gives
            ' that Long, not the member name.
            mlngenmPortalRowStatus = value
        End Set
    End Property
    Public Property EnrolWorkersSubmissionSent() As Date
        Get
            EnrolWorkersSubmissionSent = mdtmEnrolWorkersSubmissionSent
        End Get
        Set(value As Date)
            mdtmEnrolWorkersSubmissionSent = value
        End Set
    End Property
    ''' <summary>
    ''' Any Long is accepted. Setting a plan type does not change StudentLoan, StudentLoanStartDate
    ''' or SLoanStopDate, and setting StudentLoan to False leaves the plan type as it was.
    ''' </summary>
    Public Property enmStudentLoanPlanType() As Long
        Get
            enmStudentLoanPlanType = mlngenmStudentLoanPlanType
        End Get
        Set(value As Long)
            mlngenmStudentLoanPlanType = value
        End Set
    End Property
    Public Property ApprenticeshipEndDate() As Date
        Get
            ApprenticeshipEndDate = mdtmApprenticeshipEndDate
        End Get
        Set(value As Date)
            mdtmApprenticeshipEndDate = value
        End Set
    End Property
    Public Property AutoEnrolmentNotes() As String
        Get
            AutoEnrolmentNotes = mstrAutoEnrolmentNotes
        End Get
        Set(value As String)
            ' AutoEnrolmentNotes is separate from Notes. Text written to one never appears in the
            ' other.
            mstrAutoEnrolmentNotes = value
        End Set
    End Property
    Public Property NoPostponement() As Boolean
        Get
            NoPostponement = mblnNoPostponement
        End Get
        Set(value As Boolean)
            ' NoPostponement does not clear WorkerPostponeDate, EJPostponementDate or
            ' EmpPostponementEndDate. Those dates keep their values whatever this flag holds.
            mblnNoPostponement = value
        End Set
    End Property
    ''' <summary>
    ''' Any Long is accepted. The default is 0 until a caller assigns a status.
    ''' </summary>
    Public Property enm3YearReenromentStatus() As Long
        Get
            enm3YearReenromentStatus = mlngenm3YearReenromentStatus
        End Get
        Set(value As Long)
            mlngenm3YearReenromentStatus = value
        End Set
    End Property
    Public Property WFKCompany() As Long
        Get
            WFKCompany = mlngWFKCompany
        End Get
        Set(value As Long)
            ' WFKCompany is a Long starting at 0. Like FKCompany, it is not checked against any
            ' company row.
            mlngWFKCompany = value
        End Set
    End Property
    Public Property WFKPortalRegistration() As Long
        Get
            WFKPortalRegistration = mlngWFKPortalRegistration
        End Get
        Set(value As Long)
            ' WFKPortalRegistration starts at 0 and takes any Long. No other property in this
            ' class reads or sets it.
            mlngWFKPortalRegistration = value
        End Set
    End Property

End Class
