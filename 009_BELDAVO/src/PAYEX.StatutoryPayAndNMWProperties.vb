' Holds rates, week counts, day limits, student loan thresholds and rates, minimum and living wage
' rates, and a few net pay and NI values as read-write properties, each backed by a member field
' of the same name with a type prefix. Each setter stores the incoming value unchanged and touches
' no other member, so callers can set properties in any order and a read returns what was last
' written. Most getters convert their field to the declared type on every read, and Option Strict
' Off lets those conversions and the implicit ones compile without type checks. Every Decimal
' property carries COM Currency marshalling on both its result and its setter parameter, so COM
' clients see one format in both directions.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Partial Public Class PAYEX


#Region "EXPOSED VARIABLES AND PROPERTIES"


#Region "Statutory Adoption Pay variables"

    ''' <summary>
    ''' The fields are Public, so code can write them directly and skip the typed setter. Such a
    ''' value is converted only when it is read. A non-numeric string makes CInt throw
    ''' InvalidCastException. A fraction is rounded to the nearest whole number, with halves going
    ''' to the even neighbour, so 2.5 reads back as 2.
    ''' </summary>
    Public Property SAPPriorWeeksofEmployment() As Integer
        Get
            ' Assigning to the property's own name inside Get sets the value the getter returns.
            ' It does not call the property again, so there is no recursion.
            SAPPriorWeeksofEmployment = CInt(mintSAPPriorWeeksofEmployment)
        End Get
        Set(ByVal Value As Integer)
            ' Stored as given with no range check. Zero or a negative week count is kept, and only
            ' a later reader of the property can reject it.
            mintSAPPriorWeeksofEmployment = Value
        End Set
    End Property

    ''' <summary>
    ''' Through COM, these Decimal properties are marshalled as the COM CURRENCY type. That type is
    ''' a 64-bit integer scaled by 10,000, so it keeps four decimal places. For example, 151.20
    ''' crosses as 1,512,000. Values beyond about plus or minus 922 trillion cannot be marshalled.
    ''' .NET callers see an ordinary Decimal.
    ''' </summary>
    Public Property SAPHigher() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ' CDec leaves a Decimal unchanged. If the field holds another numeric type or a
            ' numeric string, it is converted here on each read, so a bad value fails in the
            ' getter and not in the setter.
            SAPHigher = CDec(mdecSAPHigher)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            ' The parameter has the same Currency attribute as the getter's result, so a COM
            ' client writes and reads one format: 187.18 goes in as 1,871,800 and reads back as
            ' 187.18.
            mdecSAPHigher = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from SAPHigher. Nothing here compares the two, so a lower value set above the
    ''' higher one is stored and returned as it is.
    ''' </summary>
    Public Property SAPLower() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SAPLower = CDec(mdecSAPLower)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSAPLower = Value
        End Set
    End Property

    ''' <summary>
    ''' A week count stored apart from the rate amounts. Changing SAPHigher does not change how many
    ''' weeks are recorded here, and the reverse also holds.
    ''' </summary>
    Public Property SAPWeeksatHigherRate() As Integer
        Get
            SAPWeeksatHigherRate = CInt(mintSAPWeeksatHigherRate)
        End Get
        Set(ByVal Value As Integer)
            mintSAPWeeksatHigherRate = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of SAPWeeksatHigherRate. No total is kept or checked, so the two counts can be
    ''' set to any pair of integers.
    ''' </summary>
    Public Property SAPWeeksatStandardRate() As Integer
        Get
            SAPWeeksatStandardRate = CInt(mintSAPWeeksatStandardRate)
        End Get
        Set(ByVal Value As Integer)
            mintSAPWeeksatStandardRate = Value
        End Set
    End Property

    ''' <summary>
    ''' A second standard-rate week count, separate from SAPWeeksatStandardRate. Neither setter
    ''' adjusts the other, so any sum or split of the two is left to whoever reads them.
    ''' </summary>
    Public Property SAPWeeksatStandardRate2() As Integer
        Get
            SAPWeeksatStandardRate2 = CInt(mintSAPWeeksatStandardRate2)
        End Get
        Set(ByVal Value As Integer)
            mintSAPWeeksatStandardRate2 = Value
        End Set
    End Property

    Public Property SAPEWCLaterThan() As String
        Get
            ' CStr of a String returns it as it is, so the text is not parsed or checked. An empty
            ' string or any format the caller writes is what a reader gets back.
            SAPEWCLaterThan = CStr(mstrSAPEWCLaterThan)
        End Get
        Set(ByVal Value As String)
            mstrSAPEWCLaterThan = Value
        End Set
    End Property

    ''' <summary>
    ''' A day limit stored without a cap. Zero stays zero, and nothing here counts days used against
    ''' it.
    ''' </summary>
    Public Property SAPMaxKITDays() As Integer
        Get
            SAPMaxKITDays = CInt(mintSAPMaxKITDays)
        End Get
        Set(ByVal Value As Integer)
            mintSAPMaxKITDays = Value
        End Set
    End Property

#End Region

#Region "Statutory Paternity Pay Parameters"

    ''' <summary>
    ''' Paternity pay has its own six properties, without the second standard-rate count and the
    ''' text field of the adoption set. Values here stay separate from the SAP fields even when they
    ''' hold equal numbers.
    ''' </summary>
    Public Property SPPPriorWeeksofEmployment() As Integer
        Get
            SPPPriorWeeksofEmployment = CInt(mintSPPPriorWeeksofEmployment)
        End Get
        Set(ByVal Value As Integer)
            mintSPPPriorWeeksofEmployment = Value
        End Set
    End Property

    ''' <summary>
    ''' Same Currency round trip as the other rates. A value with up to four decimal places, such as
    ''' 151.2034, comes back exactly, but 151.20345 does not fit the format.
    ''' </summary>
    Public Property SPPHigher() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SPPHigher = CDec(mdecSPPHigher)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSPPHigher = Value
        End Set
    End Property

    Public Property SPPLower() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SPPLower = CDec(mdecSPPLower)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSPPLower = Value
        End Set
    End Property

    ''' <summary>
    ''' Week count for the higher amount. It is stored as written and never derived from
    ''' SPPPriorWeeksofEmployment.
    ''' </summary>
    Public Property SPPWeeksatHigherRate() As Integer
        Get
            SPPWeeksatHigherRate = CInt(mintSPPWeeksatHigherRate)
        End Get
        Set(ByVal Value As Integer)
            mintSPPWeeksatHigherRate = Value
        End Set
    End Property

    Public Property SPPWeeksatStandardRate() As Integer
        Get
            SPPWeeksatStandardRate = CInt(mintSPPWeeksatStandardRate)
        End Get
        Set(ByVal Value As Integer)
            mintSPPWeeksatStandardRate = Value
        End Set
    End Property

    ''' <summary>
    ''' Day limit stored as given. It does not share storage with SAPMaxKITDays or SMPMaxKITDays.
    ''' </summary>
    Public Property SPPMaxKITDays() As Integer
        Get
            SPPMaxKITDays = CInt(mintSPPMaxKITDays)
        End Get
        Set(ByVal Value As Integer)
            mintSPPMaxKITDays = Value
        End Set
    End Property

#End Region

#Region "Additional Statutory Paternity Pay Parameters"

    ''' <summary>
    ''' Another independent set with the same six properties as the SPP group. Writing here leaves
    ''' the SPP, OSPP and SPPA fields unchanged.
    ''' </summary>
    Public Property ASPPPriorWeeksofEmployment() As Integer
        Get
            ASPPPriorWeeksofEmployment = CInt(mintASPPPriorWeeksofEmployment)
        End Get
        Set(ByVal Value As Integer)
            mintASPPPriorWeeksofEmployment = Value
        End Set
    End Property

    ''' <summary>
    ''' Decimal amount with COM Currency marshalling. The value is returned exactly as last written,
    ''' with no rounding step in the getter beyond what CDec does.
    ''' </summary>
    Public Property ASPPHigher() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ASPPHigher = CDec(mdecASPPHigher)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecASPPHigher = Value
        End Set
    End Property

    Public Property ASPPLower() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ASPPLower = CDec(mdecASPPLower)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecASPPLower = Value
        End Set
    End Property

    ''' <summary>
    ''' The higher-rate and standard-rate week counts in this group are two separate fields, and no
    ''' setter keeps them in step.
    ''' </summary>
    Public Property ASPPWeeksatHigherRate() As Integer
        Get
            ASPPWeeksatHigherRate = CInt(mintASPPWeeksatHigherRate)
        End Get
        Set(ByVal Value As Integer)
            mintASPPWeeksatHigherRate = Value
        End Set
    End Property

    Public Property ASPPWeeksatStandardRate() As Integer
        Get
            ASPPWeeksatStandardRate = CInt(mintASPPWeeksatStandardRate)
        End Get
        Set(ByVal Value As Integer)
            mintASPPWeeksatStandardRate = Value
        End Set
    End Property

    Public Property ASPPMaxKITDays() As Integer
        Get
            ASPPMaxKITDays = CInt(mintASPPMaxKITDays)
        End Get
        Set(ByVal Value As Integer)
            mintASPPMaxKITDays = Value
        End Set
    End Property

#End Region

#Region "Ordinary Statutory Paternity Pay Parameters"

    ''' <summary>
    ''' A further independent group of six, laid out like the SPP and ASPP groups, with its own
    ''' backing fields.
    ''' </summary>
    Public Property OSPPPriorWeeksofEmployment() As Integer
        Get
            OSPPPriorWeeksofEmployment = CInt(mintOSPPPriorWeeksofEmployment)
        End Get
        Set(ByVal Value As Integer)
            mintOSPPPriorWeeksofEmployment = Value
        End Set
    End Property

    ''' <summary>
    ''' The OSPP higher and lower amounts are stored separately, and neither is checked against the
    ''' other or against the ASPP amounts.
    ''' </summary>
    Public Property OSPPHigher() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            OSPPHigher = CDec(mdecOSPPHigher)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecOSPPHigher = Value
        End Set
    End Property

    Public Property OSPPLower() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            OSPPLower = CDec(mdecOSPPLower)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecOSPPLower = Value
        End Set
    End Property

    Public Property OSPPWeeksatHigherRate() As Integer
        Get
            OSPPWeeksatHigherRate = CInt(mintOSPPWeeksatHigherRate)
        End Get
        Set(ByVal Value As Integer)
            mintOSPPWeeksatHigherRate = Value
        End Set
    End Property

    Public Property OSPPWeeksatStandardRate() As Integer
        Get
            OSPPWeeksatStandardRate = CInt(mintOSPPWeeksatStandardRate)
        End Get
        Set(ByVal Value As Integer)
            mintOSPPWeeksatStandardRate = Value
        End Set
    End Property

    ''' <summary>
    ''' Day limit for this group only. Nothing here copies it from or to the other groups.
    ''' </summary>
    Public Property OSPPMaxKITDays() As Integer
        Get
            OSPPMaxKITDays = CInt(mintOSPPMaxKITDays)
        End Get
        Set(ByVal Value As Integer)
            mintOSPPMaxKITDays = Value
        End Set
    End Property

#End Region

#Region "Statutory Paternity Pay (Adoption) Parameters"

    ''' <summary>
    ''' The adoption-related paternity group again has the same six properties, each backed by its
    ''' own SPPA-prefixed field.
    ''' </summary>
    Public Property SPPAPriorWeeksofEmployment() As Integer
        Get
            SPPAPriorWeeksofEmployment = CInt(mintSPPAPriorWeeksofEmployment)
        End Get
        Set(ByVal Value As Integer)
            mintSPPAPriorWeeksofEmployment = Value
        End Set
    End Property

    ''' <summary>
    ''' Decimal amount stored and returned unchanged, apart from the read-time CDec conversion.
    ''' </summary>
    Public Property SPPAHigher() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SPPAHigher = CDec(mdecSPPAHigher)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSPPAHigher = Value
        End Set
    End Property

    Public Property SPPALower() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SPPALower = CDec(mdecSPPALower)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSPPALower = Value
        End Set
    End Property

    Public Property SPPAWeeksatHigherRate() As Integer
        Get
            SPPAWeeksatHigherRate = CInt(mintSPPAWeeksatHigherRate)
        End Get
        Set(ByVal Value As Integer)
            mintSPPAWeeksatHigherRate = Value
        End Set
    End Property

    Public Property SPPAWeeksatStandardRate() As Integer
        Get
            SPPAWeeksatStandardRate = CInt(mintSPPAWeeksatStandardRate)
        End Get
        Set(ByVal Value As Integer)
            mintSPPAWeeksatStandardRate = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer day limit with no cap. Zero is kept as zero.
    ''' </summary>
    Public Property SPPAMaxKITDays() As Integer
        Get
            SPPAMaxKITDays = CInt(mintSPPAMaxKITDays)
        End Get
        Set(ByVal Value As Integer)
            mintSPPAMaxKITDays = Value
        End Set
    End Property

#End Region

    ' Statutory Shared Parental Pay parameters

#Region "Statutory Maternity Pay variables"

    ''' <summary>
    ''' The maternity set adds four reclaim and NI compensation amounts to the usual rate and week
    ''' fields. The SER and NoSER pairs are separate Decimals with no link between them.
    ''' </summary>
    Public Property SMPHigher() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SMPHigher = CDec(mdecSMPHigher)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSMPHigher = Value
        End Set
    End Property

    Public Property SMPLower() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SMPLower = CDec(mdecSMPLower)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSMPLower = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a Decimal with up to four decimal places across COM. For example, 0.1234 crosses
    ''' as 1,234 and reads back exactly.
    ''' </summary>
    Public Property SMPSERReclaim() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SMPSERReclaim = CDec(mdecSMPSERReclaim)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSMPSERReclaim = Value
        End Set
    End Property

    Public Property SMPSERNIComp() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SMPSERNIComp = CDec(mdecSMPSERNIComp)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSMPSERNIComp = Value
        End Set
    End Property

    ''' <summary>
    ''' Independent of SMPSERReclaim. Setting one leaves the other at its previous value.
    ''' </summary>
    Public Property SMPNoSERReclaim() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SMPNoSERReclaim = CDec(mdecSMPNoSERReclaim)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSMPNoSERReclaim = Value
        End Set
    End Property

    Public Property SMPNoSERNIComp() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SMPNoSERNIComp = CDec(mdecSMPNoSERNIComp)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSMPNoSERNIComp = Value
        End Set
    End Property

    ''' <summary>
    ''' Week count stored as given, with no comparison against the SMP weeks-at-rate fields.
    ''' </summary>
    Public Property SMPPriorWeeksofEmployment() As Integer
        Get
            SMPPriorWeeksofEmployment = CInt(mintSMPPriorWeeksofEmployment)
        End Get
        Set(ByVal Value As Integer)
            mintSMPPriorWeeksofEmployment = Value
        End Set
    End Property


    Public Property SMPWeeksatHigherRate() As Integer
        Get
            SMPWeeksatHigherRate = CInt(mintSMPWeeksatHigherRate)
        End Get
        Set(ByVal Value As Integer)
            mintSMPWeeksatHigherRate = Value
        End Set
    End Property

    Public Property SMPWeeksatStandardRate() As Integer
        Get
            SMPWeeksatStandardRate = CInt(mintSMPWeeksatStandardRate)
        End Get
        Set(ByVal Value As Integer)
            mintSMPWeeksatStandardRate = Value
        End Set
    End Property


    ''' <summary>
    ''' Second standard-rate count, kept apart from SMPWeeksatStandardRate in the same way as the
    ''' adoption pair.
    ''' </summary>
    Public Property SMPWeeksatStandardRate2() As Integer
        Get
            SMPWeeksatStandardRate2 = CInt(mintSMPWeeksatStandardRate2)
        End Get
        Set(ByVal Value As Integer)
            mintSMPWeeksatStandardRate2 = Value
        End Set
    End Property

    Public Property SMPEWCLaterThan() As String
        Get
            ' Plain text held as written. No date or number parsing happens in this getter or its
            ' setter.
            SMPEWCLaterThan = CStr(mstrSMPEWCLaterThan)
        End Get
        Set(ByVal Value As String)
            mstrSMPEWCLaterThan = Value
        End Set
    End Property

    Public Property SMPMaxKITDays() As Integer
        Get
            ' Day limit for maternity only. Its storage is separate from every other MaxKITDays
            ' property.
            SMPMaxKITDays = CInt(mintSMPMaxKITDays)
        End Get
        Set(ByVal Value As Integer)
            mintSMPMaxKITDays = Value
        End Set
    End Property

#End Region

    ' Student Loan Parameters

    Public Property StudentLoanPlanType() As Integer
        Get
            ' Unlike most getters here there is no CInt. Under Option Strict Off any narrowing
            ' from the field happens implicitly, by the same rules CInt would use.
            StudentLoanPlanType = mintStudentLoanPlanType
        End Get
        Set(ByVal Value As Integer)

            ' Any integer is accepted. Nothing limits the value to plan numbers that have a
            ' matching threshold property, so an unknown plan type is stored and returned
            ' unchanged.
            mintStudentLoanPlanType = Value

        End Set
    End Property

    ''' <summary>
    ''' An annual figure. Nothing here divides it down to a pay period.
    ''' </summary>
    Public Property SLoanAnnualThreshPlan1() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SLoanAnnualThreshPlan1 = CDec(mdecSLoanAnnualThreshPlan1)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSLoanAnnualThreshPlan1 = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored apart from the Plan 1 threshold. Nothing in these properties picks one threshold by
    ''' StudentLoanPlanType.
    ''' </summary>
    Public Property SLoanAnnualThreshPlan2() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SLoanAnnualThreshPlan2 = CDec(mdecSLoanAnnualThreshPlan2)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSLoanAnnualThreshPlan2 = Value
        End Set
    End Property
    ''' <summary>
    ''' A rate is held as Decimal, so its form is whatever the caller writes. For example, 0.09
    ''' crosses COM as 900, while 9 crosses as 90,000.
    ''' </summary>
    Public Property SLoanRecoveryRatePlan1() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SLoanRecoveryRatePlan1 = CDec(mdecSLoanRecoveryRatePlan1)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSLoanRecoveryRatePlan1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Plan 2 rate, independent of the Plan 1 rate and of StudentLoanPlanType.
    ''' </summary>
    Public Property SLoanRecoveryRatePlan2() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SLoanRecoveryRatePlan2 = CDec(mdecSLoanRecoveryRatePlan2)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSLoanRecoveryRatePlan2 = Value
        End Set
    End Property


    'National Minimum Wage Variables 

    Public Property NMWAPreOct() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ' The PreOct and PostOct properties hold two rates per band side by side. Nothing here
            ' chooses between them by date, so the reader must pick one.
            NMWAPreOct = CDec(mdecNMWAPreOct)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMWAPreOct = Value
        End Set
    End Property

    ''' <summary>
    ''' Band rate stored as written. It is not derived from the adult rate or from the PostOct
    ''' value.
    ''' </summary>
    Public Property NMW1821PreOct() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NMW1821PreOct = CDec(mdecNMW1821PreOct)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMW1821PreOct = Value
        End Set
    End Property

    Public Property NMW1617PreOct() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NMW1617PreOct = CDec(mdecNMW1617PreOct)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMW1617PreOct = Value
        End Set
    End Property

    ''' <summary>
    ''' Post-change counterpart of NMWAPreOct. Setting one does not copy into the other.
    ''' </summary>
    Public Property NMWAPostOct() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NMWAPostOct = CDec(mdecNMWAPostOct)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMWAPostOct = Value
        End Set
    End Property

    Public Property NMW1821PostOct() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NMW1821PostOct = CDec(mdecNMW1821PostOct)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMW1821PostOct = Value
        End Set
    End Property

    Public Property NMW1617PostOct() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NMW1617PostOct = CDec(mdecNMW1617PostOct)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMW1617PostOct = Value
        End Set
    End Property

    ''' <summary>
    ''' Apprentice rate kept apart from the age-band rates, with its own PreOct and PostOct pair.
    ''' </summary>
    Public Property NMWApprenticePreOct() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NMWApprenticePreOct = CDec(mdecNMWApprenticePreOct)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMWApprenticePreOct = Value
        End Set
    End Property

    Public Property NMWApprenticePostOct() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NMWApprenticePostOct = CDec(mdecNMWApprenticePostOct)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMWApprenticePostOct = Value
        End Set
    End Property

    ' National Living Wage 

    Public Property NLW() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ' Stored apart from NLWPreOct, NLWPostOct and NMWAge25andOlder. Setting this one
            ' updates none of the others.
            NLW = CDec(mdecNLW)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNLW = Value
        End Set
    End Property

    ' Currently equal to the NLW but not equal for earlier years and perhaps in the future


    Public Property NMWAge25andOlder() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ' Returns only what was last written to its own field, whatever NLW holds at the time.
            NMWAge25andOlder = CDec(mdecNMWAge25andOlder)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMWAge25andOlder = Value
        End Set
    End Property

    Public Property NMWAge21to24() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NMWAge21to24 = CDec(mdecNMWAge21to24)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMWAge21to24 = Value
        End Set
    End Property

    ''' <summary>
    ''' Each age band has its own field. No code here maps an age to a band, so the caller decides
    ''' which band property to read.
    ''' </summary>
    Public Property NMWAge18to20() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NMWAge18to20 = CDec(mdecNMWAge18to20)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMWAge18to20 = Value
        End Set
    End Property

    Public Property NMWAgeUnder18() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NMWAgeUnder18 = CDec(mdecNMWAgeUnder18)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMWAgeUnder18 = Value
        End Set
    End Property

    ''' <summary>
    ''' Apprentice rate in the age-band set, separate from NMWApprenticePreOct and
    ''' NMWApprenticePostOct.
    ''' </summary>
    Public Property NMWAgeApprentice() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NMWAgeApprentice = CDec(mdecNMWAgeApprentice)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNMWAgeApprentice = Value
        End Set
    End Property


    Public Property NLWPreOct() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NLWPreOct = CDec(mdecNLWPreOct)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNLWPreOct = Value
        End Set
    End Property

    ''' <summary>
    ''' Paired with NLWPreOct the same way the NMW rates are paired, with no date logic in either
    ''' property.
    ''' </summary>
    Public Property NLWPostOct() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            NLWPostOct = CDec(mdecNLWPostOct)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNLWPostOct = Value
        End Set
    End Property

    Public Property NetPay() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ' Returns a stored figure, not a computed one. The getter does no payroll arithmetic
            ' and gives back the last value written.
            NetPay = CDec(mdecNetPay)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNetPay = Value
        End Set
    End Property

    Public Property NICErHol() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ' Decimal amount stored as given, with the same COM Currency format as the pay rates.
            NICErHol = CDec(mdecNICErHol)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecNICErHol = Value
        End Set
    End Property

    Public Property TargetNetPay() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ' Separate from NetPay. Setting a target does not change NetPay, and each reads back
            ' as written.
            TargetNetPay = CDec(mdecTargetNetPay)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecTargetNetPay = Value
        End Set
    End Property

    ''' <summary>
    ''' If the Public field holds a number outside -32,768 to 32,767, CShort throws
    ''' OverflowException when this getter runs.
    ''' </summary>
    Public Property AdjPens() As Short
        Get
            AdjPens = CShort(mshoAdjPens)
        End Get
        Set(ByVal Value As Short)
            mshoAdjPens = Value
        End Set
    End Property

    Public Property N2GPayAdj() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ' A Decimal adjustment, not narrowed to Short like AdjPens and N2GCnt, so fractional
            ' and large values pass through unchanged.
            N2GPayAdj = CDec(mdecN2GPayAdj)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecN2GPayAdj = Value
        End Set
    End Property

    ''' <summary>
    ''' Same Short conversion as AdjPens, so an out-of-range value written straight to mshoN2GCnt
    ''' fails on read, not on write.
    ''' </summary>
    Public Property N2GCnt() As Short
        Get
            N2GCnt = CShort(mshoN2GCnt)
        End Get
        Set(ByVal Value As Short)
            mshoN2GCnt = Value
        End Set
    End Property


    Public Property SharedParentalPayPriorWeeksofEmployment() As Integer
        Get
            ' Shared parental pay has its own rate and week fields, with MaxSplitDays in place of
            ' a MaxKITDays limit.
            SharedParentalPayPriorWeeksofEmployment = CInt(mintSharedParentalPayPriorWeeksofEmployment)
        End Get
        Set(ByVal Value As Integer)
            mintSharedParentalPayPriorWeeksofEmployment = Value
        End Set
    End Property

    Public Property SharedParentalPayHigher() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            ' Higher amount for shared parental pay, stored independently of SMPHigher and the
            ' other groups.
            SharedParentalPayHigher = CDec(mdecSharedParentalPayHigher)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSharedParentalPayHigher = Value
        End Set
    End Property

    Public Property SharedParentalPayLower() As <MarshalAs(UnmanagedType.Currency)> Decimal
        Get
            SharedParentalPayLower = CDec(mdecSharedParentalPayLower)
        End Get
        Set(<MarshalAs(UnmanagedType.Currency)> ByVal Value As Decimal)
            mdecSharedParentalPayLower = Value
        End Set
    End Property

    Public Property SharedParentalPayWeeksatHigherRate() As Integer
        Get
            ' The higher-rate and standard-rate week counts are stored separately here too, and no
            ' total is enforced.
            SharedParentalPayWeeksatHigherRate = CInt(mintSharedParentalPayWeeksatHigherRate)
        End Get
        Set(ByVal Value As Integer)
            mintSharedParentalPayWeeksatHigherRate = Value
        End Set
    End Property
    Public Property SharedParentalPayWeeksatStandardRate() As Integer
        Get
            SharedParentalPayWeeksatStandardRate = CInt(mintSharedParentalPayWeeksatStandardRate)
        End Get
        Set(ByVal Value As Integer)
            mintSharedParentalPayWeeksatStandardRate = Value
        End Set
    End Property

    Public Property SharedParentalPayMaxSplitDays() As Integer
        Get
            ' Day limit stored without a cap. Zero or a negative value is kept as written.
            SharedParentalPayMaxSplitDays = CInt(mintSharedParentalPayMaxSplitDays)
        End Get
        Set(ByVal Value As Integer)
            mintSharedParentalPayMaxSplitDays = Value
        End Set
    End Property

    ''' <summary>
    ''' There is no access keyword, and a property in a class defaults to Public. Unlike the other
    ''' backing fields, mvarMessage is private and typed As String, so it reads Nothing until set.
    ''' </summary>
    Property Message() As String
        Get
            Message = mvarMessage
        End Get
        Set(ByVal Value As String)
            mvarMessage = Value
        End Set
    End Property

    ''' <summary>
    ''' Public by default for the same reason as Message.
    ''' </summary>
    Property NISingleWeekCalc() As Boolean
        Get
            ' Returns the stored flag without an explicit conversion. The setter only ever
            ' receives True or False because its parameter is Boolean.
            NISingleWeekCalc = mblnNISingleWeekCalc
        End Get
        Set(ByVal Value As Boolean)
            mblnNISingleWeekCalc = Value
        End Set
    End Property

    ''' <summary>
    ''' Always returns True and has no setter, so callers cannot change it.
    ''' </summary>
    ReadOnly Property PostBudgetVersion() As Boolean
        Get
            PostBudgetVersion = True
        End Get
    End Property

#End Region ' End of Exposed Variables and Properties


End Class
