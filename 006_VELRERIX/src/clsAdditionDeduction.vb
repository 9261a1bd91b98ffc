''' <summary>
''' Holds one addition or deduction record as private fields behind get/set properties: Long keys,
''' String descriptions, a set of Boolean flags, two Double amounts, a Long priority, Date stamps,
''' lock details, and Long status and payment-type values. Each setter only stores its argument in
''' the matching field, so there is no validation, no derived value and no link between properties,
''' and they can be set in any order. clsAdditionDeductions.Add creates empty instances that callers
''' then fill in. Unset fields read back as the language defaults: 0, False, Nothing for strings and
''' Date.MinValue for dates.
''' </summary>
Public Class clsAdditionDeduction

    Private Const mstr_MODULE_NAME As String = "clsAdditionDeduction"
    ''' <summary>
    ''' Long here is 64-bit, unlike the Integer keys in clsAudit. Assigning one of these values to
    ''' an Integer raises an overflow error if the value is outside the Integer range.
    ''' </summary>
    Private mlngPKAdditionDeduction As Long
    Private mlngFKCompany As Long
    Private mlngFKGeneralLedger As Long
    Private mstrDescription As String
    Private mstrShortDesc As String
    ''' <summary>
    ''' Addition is a single Boolean with no third state. Since False is the default, a new record
    ''' reads as False here until the caller sets it.
    ''' </summary>
    Private mblnAddition As Boolean
    ''' <summary>
    ''' The flags from here down are independent: setting one never changes another, so any
    ''' combination, including all True or all False, is stored as given.
    ''' </summary>
    Private mblnTax As Boolean
    Private mblnNIC As Boolean
    Private mblnPension As Boolean
    Private mblnHoliday As Boolean
    Private mblnGrossUp As Boolean
    ''' <summary>
    ''' Multiplier and OptionalRate are Double, so a decimal fraction such as 0.1 is held as the
    ''' nearest binary value. Equality tests or rounding of money computed from them must allow for
    ''' tiny differences.
    ''' </summary>
    Private mdblMultiplier As Double
    Private mdblOptionalRate As Double
    Private mblnReducingBalance As Boolean
    Private mblnCarryForwardDeficit As Boolean
    Private mblnModifiable As Boolean
    Private mblnDisplay As Boolean
    ''' <summary>
    ''' PayslipPriority accepts any Long, including 0 and negatives. Nothing here sorts records by
    ''' it or checks for duplicates between records.
    ''' </summary>
    Private mlngPayslipPriority As Long
    ''' <summary>
    ''' LockedDate and LockedBy are separate fields that this class does not require to be set
    ''' together. A record can hold a LockedBy with a default LockedDate, or the reverse.
    ''' </summary>
    Private mdtmLockedDate As Date
    Private mstrLockedBy As String
    ''' <summary>
    ''' CreationDate and ModificationDate hold only what callers assign; no setter in this class
    ''' stamps ModificationDate when another property changes.
    ''' </summary>
    Private mdtmCreationDate As Date
    Private mdtmModificationDate As Date
    Private mblnBACSDeduction As Boolean
    Private mblnHolidayCredits As Boolean
    Private mblnHolidayPay As Boolean
    ''' <summary>
    ''' FKCustomer, FKBillingRate and FKDepartment read as 0 until set, the same as an explicit 0.
    ''' </summary>
    Private mlngFKCustomer As Long
    Private mlngFKBillingRate As Long
    Private mblnCISDedn As Boolean
    Private mlngFKDepartment As Long
    Private mblnUmbrellaExp As Boolean
    Private mblnVar As Boolean
    Private mblnAttachableEarnings As Boolean
    Private mblnQualifyingEarnings As Boolean
    Private mblnSalaryExchange As Boolean
    Private mlngWPKAdditionDeduction As Long
    ''' <summary>
    ''' enmPaymentType, like enmPortalRowStatus, is a plain Long, so any number is accepted and no
    ''' enumeration type restricts it here.
    ''' </summary>
    Private mlngenmPortalRowStatus As Long
    Private mlngenmPaymentType As Long
    ''' <summary>
    ''' Each Get assigns to the property name, which returns that value as a Return statement would.
    ''' Each Set copies its _in argument straight into the field.
    ''' </summary>
    Public Property PKAdditionDeduction() As Long
        Get
            PKAdditionDeduction = mlngPKAdditionDeduction
        End Get
        Set(ByVal lngPKAdditionDeduction_in As Long)
            mlngPKAdditionDeduction = lngPKAdditionDeduction_in
        End Set
    End Property
    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal lngFKCompany_in As Long)
            mlngFKCompany = lngFKCompany_in
        End Set
    End Property
    Public Property FKGeneralLedger() As Long
        Get
            FKGeneralLedger = mlngFKGeneralLedger
        End Get
        Set(ByVal lngFKGeneralLedger_in As Long)
            mlngFKGeneralLedger = lngFKGeneralLedger_in
        End Set
    End Property
    Public Property Description() As String
        Get
            Description = mstrDescription
        End Get
        Set(ByVal strDescription_in As String)
            mstrDescription = strDescription_in
        End Set
    End Property
    Public Property ShortDesc() As String
        Get
            ShortDesc = mstrShortDesc
        End Get
        Set(ByVal strShortDesc_in As String)
            mstrShortDesc = strShortDesc_in
        End Set
    End Property
    Public Property Addition() As Boolean
        Get
            Addition = mblnAddition
        End Get
        Set(ByVal blnAddition_in As Boolean)
            mblnAddition = blnAddition_in
        End Set
    End Property
    Public Property Tax() As Boolean
        Get
            Tax = mblnTax
        End Get
        Set(ByVal blnTax_in As Boolean)
            mblnTax = blnTax_in
        End Set
    End Property
    Public Property NIC() As Boolean
        Get
            NIC = mblnNIC
        End Get
        Set(ByVal blnNIC_in As Boolean)
            mblnNIC = blnNIC_in
        End Set
    End Property
    Public Property Pension() As Boolean
        Get
            Pension = mblnPension
        End Get
        Set(ByVal blnPension_in As Boolean)
            mblnPension = blnPension_in
        End Set
    End Property
    Public Property Holiday() As Boolean
        Get
            Holiday = mblnHoliday
        End Get
        Set(ByVal blnHoliday_in As Boolean)
            mblnHoliday = blnHoliday_in
        End Set
    End Property
    Public Property GrossUp() As Boolean
        Get
            GrossUp = mblnGrossUp
        End Get
        Set(ByVal blnGrossUp_in As Boolean)
            mblnGrossUp = blnGrossUp_in
        End Set
    End Property
    ''' <summary>
    ''' The setter accepts NaN and the infinities as well as ordinary numbers and stores them
    ''' unchanged.
    ''' </summary>
    Public Property Multiplier() As Double
        Get
            Multiplier = mdblMultiplier
        End Get
        Set(ByVal dblMultiplier_in As Double)
            mdblMultiplier = dblMultiplier_in
        End Set
    End Property
    Public Property OptionalRate() As Double
        Get
            OptionalRate = mdblOptionalRate
        End Get
        Set(ByVal dblOptionalRate_in As Double)
            mdblOptionalRate = dblOptionalRate_in
        End Set
    End Property
    Public Property ReducingBalance() As Boolean
        Get
            ReducingBalance = mblnReducingBalance
        End Get
        Set(ByVal blnReducingBalance_in As Boolean)
            mblnReducingBalance = blnReducingBalance_in
        End Set
    End Property
    Public Property CarryForwardDeficit() As Boolean
        Get
            CarryForwardDeficit = mblnCarryForwardDeficit
        End Get
        Set(ByVal blnCarryForwardDeficit_in As Boolean)
            mblnCarryForwardDeficit = blnCarryForwardDeficit_in
        End Set
    End Property
    Public Property Modifiable() As Boolean
        Get
            Modifiable = mblnModifiable
        End Get
        Set(ByVal blnModifiable_in As Boolean)
            mblnModifiable = blnModifiable_in
        End Set
    End Property
    Public Property Display() As Boolean
        Get
            Display = mblnDisplay
        End Get
        Set(ByVal blnDisplay_in As Boolean)
            mblnDisplay = blnDisplay_in
        End Set
    End Property
    Public Property PayslipPriority() As Long
        Get
            PayslipPriority = mlngPayslipPriority
        End Get
        Set(ByVal lngPayslipPriority_in As Long)
            mlngPayslipPriority = lngPayslipPriority_in
        End Set
    End Property
    ''' <summary>
    ''' Date is a value type, so an unset LockedDate holds Date.MinValue rather than a null. Testing
    ''' against that default is the only way to see whether a lock date was stored.
    ''' </summary>
    Public Property LockedDate() As Date
        Get
            LockedDate = mdtmLockedDate
        End Get
        Set(ByVal dtmLockedDate_in As Date)
            mdtmLockedDate = dtmLockedDate_in
        End Set
    End Property
    ''' <summary>
    ''' LockedBy is Nothing until set, so an emptiness check should treat Nothing and an empty
    ''' string alike, for example with Len or String.IsNullOrEmpty.
    ''' </summary>
    Public Property LockedBy() As String
        Get
            LockedBy = mstrLockedBy
        End Get
        Set(ByVal strLockedBy_in As String)
            mstrLockedBy = strLockedBy_in
        End Set
    End Property
    Public Property CreationDate() As Date
        Get
            CreationDate = mdtmCreationDate
        End Get
        Set(ByVal dtmCreationDate_in As Date)
            mdtmCreationDate = dtmCreationDate_in
        End Set
    End Property
    Public Property ModificationDate() As Date
        Get
            ModificationDate = mdtmModificationDate
        End Get
        Set(ByVal dtmModificationDate_in As Date)
            mdtmModificationDate = dtmModificationDate_in
        End Set
    End Property
    Public Property BACSDeduction() As Boolean
        Get
            BACSDeduction = mblnBACSDeduction
        End Get
        Set(ByVal blnBACSDeduction_in As Boolean)
            mblnBACSDeduction = blnBACSDeduction_in
        End Set
    End Property
    Public Property HolidayCredits() As Boolean
        Get
            HolidayCredits = mblnHolidayCredits
        End Get
        Set(ByVal blnHolidayCredits_in As Boolean)
            mblnHolidayCredits = blnHolidayCredits_in
        End Set
    End Property
    Public Property HolidayPay() As Boolean
        Get
            HolidayPay = mblnHolidayPay
        End Get
        Set(ByVal blnHolidayPay_in As Boolean)
            mblnHolidayPay = blnHolidayPay_in
        End Set
    End Property
    Public Property FKCustomer() As Long
        Get
            FKCustomer = mlngFKCustomer
        End Get
        Set(ByVal lngFKCustomer_in As Long)
            mlngFKCustomer = lngFKCustomer_in
        End Set
    End Property
    Public Property FKBillingRate() As Long
        Get
            FKBillingRate = mlngFKBillingRate
        End Get
        Set(ByVal lngFKBillingRate_in As Long)
            mlngFKBillingRate = lngFKBillingRate_in
        End Set
    End Property
    Public Property CISDedn() As Boolean
        Get
            CISDedn = mblnCISDedn
        End Get
        Set(ByVal blnCISDedn_in As Boolean)
            mblnCISDedn = blnCISDedn_in
        End Set
    End Property
    Public Property FKDepartment() As Long
        Get
            FKDepartment = mlngFKDepartment
        End Get
        Set(ByVal lngFKDepartment_in As Long)
            mlngFKDepartment = lngFKDepartment_in
        End Set
    End Property
    Public Property UmbrellaExp() As Boolean
        Get
            UmbrellaExp = mblnUmbrellaExp
        End Get
        Set(ByVal blnUmbrellaExp_in As Boolean)
            mblnUmbrellaExp = blnUmbrellaExp_in
        End Set
    End Property
    Public Property Var() As Boolean
        Get
            Var = mblnVar
        End Get
        Set(ByVal blnVar_in As Boolean)
            mblnVar = blnVar_in
        End Set
    End Property
    Public Property AttachableEarnings() As Boolean
        Get
            AttachableEarnings = mblnAttachableEarnings
        End Get
        Set(ByVal blnAttachableEarnings_in As Boolean)
            mblnAttachableEarnings = blnAttachableEarnings_in
        End Set
    End Property
    Public Property QualifyingEarnings() As Boolean
        Get
            QualifyingEarnings = mblnQualifyingEarnings
        End Get
        Set(ByVal blnQualifyingEarnings_in As Boolean)
            mblnQualifyingEarnings = blnQualifyingEarnings_in
        End Set
    End Property
    Public Property SalaryExchange() As Boolean
        Get
            SalaryExchange = mblnSalaryExchange
        End Get
        Set(ByVal blnSalaryExchange_in As Boolean)
            mblnSalaryExchange = blnSalaryExchange_in
        End Set
    End Property
    ''' <summary>
    ''' WPKAdditionDeduction is a separate Long from PKAdditionDeduction; setting one leaves the
    ''' other unchanged.
    ''' </summary>
    Public Property WPKAdditionDeduction() As Long
        Get
            WPKAdditionDeduction = mlngWPKAdditionDeduction
        End Get
        Set(ByVal lngWPKAdditionDeduction_in As Long)
            mlngWPKAdditionDeduction = lngWPKAdditionDeduction_in
        End Set
    End Property
    Public Property enmPortalRowStatus() As Long
        Get
            enmPortalRowStatus = mlngenmPortalRowStatus
        End Get
        Set(ByVal lngenmPortalRowStatus_in As Long)
            mlngenmPortalRowStatus = lngenmPortalRowStatus_in
        End Set
    End Property
    Public Property enmPaymentType() As Long
        Get
            enmPaymentType = mlngenmPaymentType
        End Get
        Set(ByVal lngenmPaymentType_in As Long)
            mlngenmPaymentType = lngenmPaymentType_in
        End Set
    End Property

End Class
