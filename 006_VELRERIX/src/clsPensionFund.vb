''' <summary>
''' Settings record for one pension scheme. Every setter stores the value exactly as given. Nothing
''' here validates a value, converts it or keeps fields in step, so ranges and consistency rest with
''' the caller.
''' </summary>
Public Class clsPensionFund

	''' <summary>
	''' A class-level Const with no access modifier is Private in Visual Basic, so this name string
	''' can be seen only inside this class. It is fixed when the code is compiled and takes no
	''' storage in each instance.
	''' </summary>
	Const mstr_MODULE_NAME As String = "clsPensionFund"

	''' <summary>
	''' Keys in this class are 64-bit Long, while the period and representative classes use Integer.
	''' Copying a key from here into one of those narrows it and overflows above 2,147,483,647.
	''' </summary>
	Private mlngPKPensionFund As Long
	''' <summary>
	''' Like every Long field here, this starts at 0 on a new instance and keeps that value until
	''' its setter runs.
	''' </summary>
	Private mlngFKCompany As Long
	''' <summary>
	''' The general ledger key is held apart from FKCompany, and no code here checks that the two
	''' keys belong together.
	''' </summary>
	Private mlngFKGeneralLedger As Long
	''' <summary>
	''' String fields hold Nothing, not an empty string, until they are set.
	''' </summary>
	Private mstrPensionFundName As String
	''' <summary>
	''' The scheme reference is stored with no trimming and no length check, so " ABC " and "ABC"
	''' are kept as two different values.
	''' </summary>
	Private mstrSchemeRef As String
	''' <summary>
	''' SCONCOMP, SCONCOMPSuffix and SCONCOMPSchemeType belong together by name, but each has its
	''' own field and setter. Changing one leaves the other two as they were.
	''' </summary>
	Private mstrSCONCOMP As String
	Private mstrSCONCOMPSuffix As String
	''' <summary>
	''' Code fields such as this one are plain Long with no enum type, so any value is accepted and
	''' stored unchanged.
	''' </summary>
	Private mlngSCONCOMPSchemeType As Long
	''' <summary>
	''' The SCONCOSR group matches the SCONCOMP group field for field but shares no storage with it.
	''' Both groups hold the same values only if the caller sets both.
	''' </summary>
	Private mstrSCONCOSR As String
	Private mstrSCONCOSRSuffix As String
	Private mlngSCONCOSRSchemeType As Long
	''' <summary>
	''' Boolean fields start as False on a new instance, so a flag that was never set reads the same
	''' as one set to False.
	''' </summary>
	Private mblnIRAPP As Boolean
	''' <summary>
	''' This selection code is stored as a plain Long and reads 0 until it is assigned.
	''' </summary>
	Private mlngECONSCONSelection As Long
	''' <summary>
	''' This flag and the Ee and Er variants below are three separate fields. Setting one never
	''' changes the others.
	''' </summary>
	Private mblnGrossLessBasicRateTax As Boolean
	''' <summary>
	''' Holiday is a standalone flag. No other field or setter in this class reads it or changes it.
	''' </summary>
	Private mblnHoliday As Boolean
	''' <summary>
	''' A Date cannot hold Nothing, so an unset date reads as Date.MinValue (1 Jan 0001). Readers
	''' must treat that value as not set.
	''' </summary>
	Private mdtmLockedDate As Date
	''' <summary>
	''' LockedDate and LockedBy only record a lock. This class never checks or enforces it.
	''' </summary>
	Private mstrLockedBy As String
    ''' <summary>
    ''' This class never sets CreationDate or ModificationDate itself. A new object leaves both at
    ''' the Date default, and calling any setter does not update ModificationDate.
    ''' </summary>
    Private mdtmCreationDate As Date
    Private mdtmModificationDate As Date
    ''' <summary>
    ''' The employee and employer tax flags have separate fields, so one can be True while the other
    ''' is False.
    ''' </summary>
    Private mblnEeGrossLessBasicRateTax As Boolean
    Private mblnErGrossLessBasicRateTax As Boolean
    ''' <summary>
    ''' The band flags are independent Booleans. Nothing here stops LELandUAP and LELandUEL from
    ''' both being True.
    ''' </summary>
    Private mblnEeCalcBetweenLELandUAP As Boolean
    ''' <summary>
    ''' The employer's LEL-to-UAP flag does not depend on the employee's flag of the same name. The
    ''' two can disagree.
    ''' </summary>
    Private mblnErCalcBetweenLELandUAP As Boolean
    Private mblnEeCalcBetweenLELandUEL As Boolean
    Private mblnErCalcBetweenLELandUEL As Boolean
    ''' <summary>
    ''' This rebate flag stands alone. Setting it does not change either percentage or any band
    ''' flag.
    ''' </summary>
    Private mblnErPaysEeNIRebate As Boolean
    ''' <summary>
    ''' Percentages are stored exactly as given. This class does not fix whether 5 means 5% or 0.05.
    ''' </summary>
    Private mdblEePercentage As Double
    ''' <summary>
    ''' A Double setter stores negative values, zero, NaN and infinity unchanged. For example,
    ''' setting ErPercentage to 3.5 reads back as exactly 3.5.
    ''' </summary>
    Private mdblErPercentage As Double
    ''' <summary>
    ''' The above-UEL flags are separate from the calculate-between flags, so any mix of the two can
    ''' be stored at once.
    ''' </summary>
    Private mblnEeAboveUEL As Boolean
    Private mblnErAboveUEL As Boolean
    ''' <summary>
    ''' QualifyingScheme is a plain Boolean. Nothing here derives it from the percentages or minimum
    ''' contributions.
    ''' </summary>
    Private mblnQualifyingScheme As Boolean
    ''' <summary>
    ''' This is the amount, while MaxContribution is a separate Boolean flag. Setting one never
    ''' changes the other.
    ''' </summary>
    Private mdblMaximumContribution As Double
    ''' <summary>
    ''' NetPayArrangement and SalaryExchange are independent fields, and both can be True at the
    ''' same time.
    ''' </summary>
    Private mblnNetPayArrangement As Boolean
    Private mblnMaxContribution As Boolean
    ''' <summary>
    ''' This name starts with Employee, not Ee, so a search on the Ee prefix misses it even though
    ''' it pairs with ErCalcBetweenAELowerAndUpper.
    ''' </summary>
    Private mblnEmployeeCalcBetweenAELowerAndUpper As Boolean
    Private mblnErCalcBetweenAELowerAndUpper As Boolean
    ''' <summary>
    ''' Nothing here requires MinEEContribution to be no greater than MinTotalContribution. Setting
    ''' them to 5 and 3 stores both values as given.
    ''' </summary>
    Private mdblMinEEContribution As Double
    Private mdblMinTotalContribution As Double
    ''' <summary>
    ''' The beneficiary key is a Long that starts at 0, like the other foreign keys.
    ''' </summary>
    Private mlngFKBeneficiary As Long
    Private mblnDefaultAEPension As Boolean
    ''' <summary>
    ''' AEPensionType is a numeric code kept apart from the DefaultAEPension flag. Changing either
    ''' one leaves the other unchanged.
    ''' </summary>
    Private mlngAEPensionType As Long
    Private mblnSelfCertified As Boolean
    Private mblnSalaryExchange As Boolean
    ''' <summary>
    ''' This Double is stored without rounding, so a value such as 0.1 + 0.2 is kept with its binary
    ''' fraction error.
    ''' </summary>
    Private mdblErNICReinvestment As Double
    ''' <summary>
    ''' The three NOW code strings are independent, and each stays Nothing until its own setter is
    ''' called.
    ''' </summary>
    Private mstrNOWPayCode As String
    Private mstrNOWERCode As String
    Private mstrNOWSchemeCode As String
    ''' <summary>
    ''' PapdisFormat is a Boolean only. Nothing in this class produces or reads any file format.
    ''' </summary>
    Private mblnPapdisFormat As Boolean
    ''' <summary>
    ''' FKAEGroup and FKPaymentSource are separate Long keys, and no cross-check is made between
    ''' them.
    ''' </summary>
    Private mlngFKAEGroup As Long
    Private mlngFKPaymentSource As Long
    ''' <summary>
    ''' This flag is only stored. No pensionable pay is worked out anywhere in this class.
    ''' </summary>
    Private mblnUseQEDefinitionForPensionablePay As Boolean
    ''' <summary>
    ''' WPKPensionFund and WFKCompany are kept apart from PKPensionFund and FKCompany. Nothing here
    ''' keeps the pairs equal.
    ''' </summary>
    Private mlngWPKPensionFund As Long
    ''' <summary>
    ''' Like the other enm-prefixed fields, this is a raw Long. Unknown values are stored without
    ''' complaint.
    ''' </summary>
    Private mlngenmPortalRowStatus As Long
    ''' <summary>
    ''' Reads as Date.MinValue until a submission date is assigned.
    ''' </summary>
    Private mdtmSchemeSetupSubmissionSent As Date
    ''' <summary>
    ''' AcknowledgementId reads 0 until it is assigned and is not tied to SchemeSetupSubmissionSent
    ''' or FKSchemeSetupSubmissionID.
    ''' </summary>
    Private mlngAcknowledgementId As Long
    Private mblnPensionSyncScopeSubmitted As Boolean
    Private mblnUsePensionProviderAPI As Boolean
    ''' <summary>
    ''' Setting the submission key does not stamp SchemeSetupSubmissionSent, so the key and the date
    ''' can disagree.
    ''' </summary>
    Private mlngFKSchemeSetupSubmissionID As Long
    ''' <summary>
    ''' The scheme status code is stored as a raw Long, the same way as enmPortalRowStatus, and it
    ''' is not checked against any list of codes.
    ''' </summary>
    Private mlngenmPensionSchemeStatus As Long
    ''' <summary>
    ''' The registry number is free text with no format check, and it is Nothing until set.
    ''' </summary>
    Private mstrPensionSchemeRegistryNumber As String
    Private mlngenmEmployeeReferenceTypeForComms As Long
    ''' <summary>
    ''' WFKCompany pairs by name with FKCompany, but it has its own field, and setting one never
    ''' changes the other.
    ''' </summary>
    Private mlngWFKCompany As Long

    ''' <summary>
    ''' Every property below follows the same pattern. The Get block assigns the field to the
    ''' property's own name, which in Visual Basic sets the value returned when the block ends. The
    ''' Set block copies Value into the matching field and does nothing else.
    ''' </summary>
    Public Property PKPensionFund() As Long
        Get
            PKPensionFund = mlngPKPensionFund
        End Get
        Set(ByVal Value As Long)
            ' Assigning a Long copies the number, so changing the caller's variable afterwards
            ' does not affect the stored key.
            mlngPKPensionFund = Value
        End Set
    End Property

    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal Value As Long)
            mlngFKCompany = Value
        End Set
    End Property

    Public Property FKGeneralLedger() As Long
        Get
            FKGeneralLedger = mlngFKGeneralLedger
        End Get
        Set(ByVal Value As Long)
            mlngFKGeneralLedger = Value
        End Set
    End Property

    Public Property PensionFundName() As String
        Get
            PensionFundName = mstrPensionFundName
        End Get
        Set(ByVal Value As String)
            ' The setter keeps a reference to the string passed in. Because .NET strings cannot be
            ' changed in place, later assignments by the caller cannot change the stored name.
            mstrPensionFundName = Value
        End Set
    End Property

    Public Property SchemeRef() As String
        Get
            SchemeRef = mstrSchemeRef
        End Get
        Set(ByVal Value As String)
            mstrSchemeRef = Value
        End Set
    End Property

    Public Property SCONCOMP() As String
        Get
            SCONCOMP = mstrSCONCOMP
        End Get
        Set(ByVal Value As String)
            mstrSCONCOMP = Value
        End Set
    End Property

    Public Property SCONCOMPSuffix() As String
        Get
            SCONCOMPSuffix = mstrSCONCOMPSuffix
        End Get
        Set(ByVal Value As String)
            mstrSCONCOMPSuffix = Value
        End Set
    End Property

    Public Property SCONCOMPSchemeType() As Long
        Get
            SCONCOMPSchemeType = mlngSCONCOMPSchemeType
        End Get
        Set(ByVal Value As Long)
            ' Any Long, including negative numbers, is accepted here, and the getter returns
            ' exactly that value.
            mlngSCONCOMPSchemeType = Value
        End Set
    End Property

    Public Property SCONCOSR() As String
        Get
            SCONCOSR = mstrSCONCOSR
        End Get
        Set(ByVal Value As String)
            mstrSCONCOSR = Value
        End Set
    End Property

    Public Property SCONCOSRSuffix() As String
        Get
            SCONCOSRSuffix = mstrSCONCOSRSuffix
        End Get
        Set(ByVal Value As String)
            mstrSCONCOSRSuffix = Value
        End Set
    End Property

    Public Property SCONCOSRSchemeType() As Long
        Get
            SCONCOSRSchemeType = mlngSCONCOSRSchemeType
        End Get
        Set(ByVal Value As Long)
            mlngSCONCOSRSchemeType = Value
        End Set
    End Property

    Public Property IRAPP() As Boolean
        Get
            IRAPP = mblnIRAPP
        End Get
        Set(ByVal Value As Boolean)
            mblnIRAPP = Value
        End Set
    End Property

    Public Property ECONSCONSelection() As Long
        Get
            ECONSCONSelection = mlngECONSCONSelection
        End Get
        Set(ByVal Value As Long)
            mlngECONSCONSelection = Value
        End Set
    End Property

    Public Property GrossLessBasicRateTax() As Boolean
        Get
            GrossLessBasicRateTax = mblnGrossLessBasicRateTax
        End Get
        Set(ByVal Value As Boolean)
            mblnGrossLessBasicRateTax = Value
        End Set
    End Property

    Public Property Holiday() As Boolean
        Get
            Holiday = mblnHoliday
        End Get
        Set(ByVal Value As Boolean)
            mblnHoliday = Value
        End Set
    End Property

    Public Property LockedDate() As Date
        Get
            LockedDate = mdtmLockedDate
        End Get
        Set(ByVal Value As Date)
            ' Date is a value type, so the setter stores its own copy of the date and time,
            ' including the time-of-day part.
            mdtmLockedDate = Value
        End Set
    End Property

    Public Property LockedBy() As String
        Get
            LockedBy = mstrLockedBy
        End Get
        Set(ByVal Value As String)
            mstrLockedBy = Value
        End Set
    End Property

    Public Property CreationDate() As Date
        Get
            CreationDate = mdtmCreationDate
        End Get
        Set(ByVal Value As Date)
            mdtmCreationDate = Value
        End Set
    End Property

    Public Property ModificationDate() As Date
        Get
            ModificationDate = mdtmModificationDate
        End Get
        Set(ByVal Value As Date)
            mdtmModificationDate = Value
        End Set
    End Property

    Public Property EeGrossLessBasicRateTax() As Boolean
        Get
            EeGrossLessBasicRateTax = mblnEeGrossLessBasicRateTax
        End Get
        Set(ByVal Value As Boolean)
            mblnEeGrossLessBasicRateTax = Value
        End Set
    End Property

    Public Property ErGrossLessBasicRateTax() As Boolean
        Get
            ErGrossLessBasicRateTax = mblnErGrossLessBasicRateTax
        End Get
        Set(ByVal Value As Boolean)
            mblnErGrossLessBasicRateTax = Value
        End Set
    End Property

    Public Property EeCalcBetweenLELandUAP() As Boolean
        Get
            EeCalcBetweenLELandUAP = mblnEeCalcBetweenLELandUAP
        End Get
        Set(ByVal Value As Boolean)
            mblnEeCalcBetweenLELandUAP = Value
        End Set
    End Property

    Public Property ErCalcBetweenLELandUAP() As Boolean
        Get
            ErCalcBetweenLELandUAP = mblnErCalcBetweenLELandUAP
        End Get
        Set(ByVal Value As Boolean)
            mblnErCalcBetweenLELandUAP = Value
        End Set
    End Property

    Public Property EeCalcBetweenLELandUEL() As Boolean
        Get
            EeCalcBetweenLELandUEL = mblnEeCalcBetweenLELandUEL
        End Get
        Set(ByVal Value As Boolean)
            mblnEeCalcBetweenLELandUEL = Value
        End Set
    End Property

    Public Property ErCalcBetweenLELandUEL() As Boolean
        Get
            ErCalcBetweenLELandUEL = mblnErCalcBetweenLELandUEL
        End Get
        Set(ByVal Value As Boolean)
            mblnErCalcBetweenLELandUEL = Value
        End Set
    End Property

    Public Property ErPaysEeNIRebate() As Boolean
        Get
            ErPaysEeNIRebate = mblnErPaysEeNIRebate
        End Get
        Set(ByVal Value As Boolean)
            mblnErPaysEeNIRebate = Value
        End Set
    End Property

    Public Property EePercentage() As Double
        Get
            EePercentage = mdblEePercentage
        End Get
        Set(ByVal Value As Double)
            ' The value passed in is stored with no scaling. A caller that passes 0.05 and one
            ' that passes 5 will read back different numbers.
            mdblEePercentage = Value
        End Set
    End Property

    Public Property ErPercentage() As Double
        Get
            ErPercentage = mdblErPercentage
        End Get
        Set(ByVal Value As Double)
            mdblErPercentage = Value
        End Set
    End Property

    Public Property EeAboveUEL() As Boolean
        Get
            EeAboveUEL = mblnEeAboveUEL
        End Get
        Set(ByVal Value As Boolean)
            mblnEeAboveUEL = Value
        End Set
    End Property

    Public Property ErAboveUEL() As Boolean
        Get
            ErAboveUEL = mblnErAboveUEL
        End Get
        Set(ByVal Value As Boolean)
            mblnErAboveUEL = Value
        End Set
    End Property

    Public Property QualifyingScheme() As Boolean
        Get
            QualifyingScheme = mblnQualifyingScheme
        End Get
        Set(ByVal Value As Boolean)
            mblnQualifyingScheme = Value
        End Set
    End Property

    Public Property MaximumContribution() As Double
        Get
            MaximumContribution = mdblMaximumContribution
        End Get
        Set(ByVal Value As Double)
            ' Setting the amount to 0 leaves the MaxContribution flag as it was, and setting that
            ' flag leaves this amount as it was.
            mdblMaximumContribution = Value
        End Set
    End Property

    Public Property NetPayArrangement() As Boolean
        Get
            NetPayArrangement = mblnNetPayArrangement
        End Get
        Set(ByVal Value As Boolean)
            mblnNetPayArrangement = Value
        End Set
    End Property

    Public Property MaxContribution() As Boolean
        Get
            MaxContribution = mblnMaxContribution
        End Get
        Set(ByVal Value As Boolean)
            mblnMaxContribution = Value
        End Set
    End Property

    Public Property EmployeeCalcBetweenAELowerAndUpper() As Boolean
        Get
            EmployeeCalcBetweenAELowerAndUpper = mblnEmployeeCalcBetweenAELowerAndUpper
        End Get
        Set(ByVal Value As Boolean)
            ' This setter writes only the employee AE-band field. The employer variant keeps its
            ' own value.
            mblnEmployeeCalcBetweenAELowerAndUpper = Value
        End Set
    End Property

    Public Property ErCalcBetweenAELowerAndUpper() As Boolean
        Get
            ErCalcBetweenAELowerAndUpper = mblnErCalcBetweenAELowerAndUpper
        End Get
        Set(ByVal Value As Boolean)
            mblnErCalcBetweenAELowerAndUpper = Value
        End Set
    End Property

    Public Property MinEEContribution() As Double
        Get
            MinEEContribution = mdblMinEEContribution
        End Get
        Set(ByVal Value As Double)
            ' Negative minimums are stored as given, because no range check runs before the
            ' assignment.
            mdblMinEEContribution = Value
        End Set
    End Property

    Public Property MinTotalContribution() As Double
        Get
            MinTotalContribution = mdblMinTotalContribution
        End Get
        Set(ByVal Value As Double)
            mdblMinTotalContribution = Value
        End Set
    End Property

    Public Property FKBeneficiary() As Long
        Get
            FKBeneficiary = mlngFKBeneficiary
        End Get
        Set(ByVal Value As Long)
            mlngFKBeneficiary = Value
        End Set
    End Property

    Public Property DefaultAEPension() As Boolean
        Get
            DefaultAEPension = mblnDefaultAEPension
        End Get
        Set(ByVal Value As Boolean)
            mblnDefaultAEPension = Value
        End Set
    End Property

    Public Property AEPensionType() As Long
        Get
            AEPensionType = mlngAEPensionType
        End Get
        Set(ByVal Value As Long)
            mlngAEPensionType = Value
        End Set
    End Property

    Public Property SelfCertified() As Boolean
        Get
            SelfCertified = mblnSelfCertified
        End Get
        Set(ByVal Value As Boolean)
            mblnSelfCertified = Value
        End Set
    End Property

    Public Property SalaryExchange() As Boolean
        Get
            SalaryExchange = mblnSalaryExchange
        End Get
        Set(ByVal Value As Boolean)
            mblnSalaryExchange = Value
        End Set
    End Property

    Public Property ErNICReinvestment() As Double
        Get
            ErNICReinvestment = mdblErNICReinvestment
        End Get
        Set(ByVal Value As Double)
            mdblErNICReinvestment = Value
        End Set
    End Property

    Public Property NOWPayCode() As String
        Get
            NOWPayCode = mstrNOWPayCode
        End Get
        Set(ByVal Value As String)
            ' An empty string and Nothing are stored differently here, and the getter returns
            ' whichever one was set.
            mstrNOWPayCode = Value
        End Set
    End Property

    Public Property NOWERCode() As String
        Get
            NOWERCode = mstrNOWERCode
        End Get
        Set(ByVal Value As String)
            mstrNOWERCode = Value
        End Set
    End Property

    Public Property NOWSchemeCode() As String
        Get
            NOWSchemeCode = mstrNOWSchemeCode
        End Get
        Set(ByVal Value As String)
            mstrNOWSchemeCode = Value
        End Set
    End Property

    Public Property PapdisFormat() As Boolean
        Get
            PapdisFormat = mblnPapdisFormat
        End Get
        Set(ByVal Value As Boolean)
            mblnPapdisFormat = Value
        End Set
    End Property

    Public Property FKAEGroup() As Long
        Get
            FKAEGroup = mlngFKAEGroup
        End Get
        Set(ByVal Value As Long)
            mlngFKAEGroup = Value
        End Set
    End Property

    Public Property FKPaymentSource() As Long
        Get
            FKPaymentSource = mlngFKPaymentSource
        End Get
        Set(ByVal Value As Long)
            mlngFKPaymentSource = Value
        End Set
    End Property

    Public Property UseQEDefinitionForPensionablePay() As Boolean
        Get
            UseQEDefinitionForPensionablePay = mblnUseQEDefinitionForPensionablePay
        End Get
        Set(ByVal Value As Boolean)
            mblnUseQEDefinitionForPensionablePay = Value
        End Set
    End Property

    Public Property WPKPensionFund() As Long
        Get
            WPKPensionFund = mlngWPKPensionFund
        End Get
        Set(ByVal Value As Long)
            ' The W key is written to its own field only. PKPensionFund keeps its earlier value.
            mlngWPKPensionFund = Value
        End Set
    End Property

    Public Property enmPortalRowStatus() As Long
        Get
            enmPortalRowStatus = mlngenmPortalRowStatus
        End Get
        Set(ByVal Value As Long)
            ' Any Long is stored here, so a caller can set a status number that has no meaning
            ' elsewhere, and it will read back unchanged.
            mlngenmPortalRowStatus = Value
        End Set
    End Property

    Public Property SchemeSetupSubmissionSent() As Date
        Get
            SchemeSetupSubmissionSent = mdtmSchemeSetupSubmissionSent
        End Get
        Set(ByVal Value As Date)
            ' Assigning Date.MinValue here makes the property read the same as a submission date
            ' that was never set.
            mdtmSchemeSetupSubmissionSent = Value
        End Set
    End Property

    Public Property AcknowledgementId() As Long
        Get
            AcknowledgementId = mlngAcknowledgementId
        End Get
        Set(ByVal Value As Long)
            mlngAcknowledgementId = Value
        End Set
    End Property

    Public Property PensionSyncScopeSubmitted() As Boolean
        Get
            PensionSyncScopeSubmitted = mblnPensionSyncScopeSubmitted
        End Get
        Set(ByVal Value As Boolean)
            ' This flag is recorded only. Setting it sends nothing and changes no other field.
            mblnPensionSyncScopeSubmitted = Value
        End Set
    End Property

    Public Property UsePensionProviderAPI() As Boolean
        Get
            UsePensionProviderAPI = mblnUsePensionProviderAPI
        End Get
        Set(ByVal Value As Boolean)
            mblnUsePensionProviderAPI = Value
        End Set
    End Property

    Public Property FKSchemeSetupSubmissionID() As Long
        Get
            FKSchemeSetupSubmissionID = mlngFKSchemeSetupSubmissionID
        End Get
        Set(ByVal Value As Long)
            mlngFKSchemeSetupSubmissionID = Value
        End Set
    End Property

    Public Property enmPensionSchemeStatus() As Long
        Get
            enmPensionSchemeStatus = mlngenmPensionSchemeStatus
        End Get
        Set(ByVal Value As Long)
            ' The status code is written unchanged. Scheme status and portal row status are never
            ' kept in step by this class.
            mlngenmPensionSchemeStatus = Value
        End Set
    End Property

    Public Property PensionSchemeRegistryNumber() As String
        Get
            PensionSchemeRegistryNumber = mstrPensionSchemeRegistryNumber
        End Get
        Set(ByVal Value As String)
            mstrPensionSchemeRegistryNumber = Value
        End Set
    End Property

    Public Property enmEmployeeReferenceTypeForComms() As Long
        Get
            enmEmployeeReferenceTypeForComms = mlngenmEmployeeReferenceTypeForComms
        End Get
        Set(ByVal Value As Long)
            mlngenmEmployeeReferenceTypeForComms = Value
        End Set
    End Property

    Public Property WFKCompany() As Long
        Get
            WFKCompany = mlngWFKCompany
        End Get
        Set(ByVal Value As Long)
            ' As with the other W key, this setter changes only its own field and leaves FKCompany
            ' untouched.
            mlngWFKCompany = Value
        End Set
    End Property
End Class
