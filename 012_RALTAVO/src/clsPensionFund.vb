' Holds one pension fund record as plain in-memory state: each private field backs one public
' read/write property whose Get returns the field and whose Set overwrites it, with no validation,
' conversion or side effects. clsPensionFunds.Add builds instances with the parameterless
' constructor, stores them in its Collection and returns them, so callers fill the properties
' afterwards and any property never set keeps its type default. No property reads or writes
' another field, so related values such as the Ee and Er flags, the lock fields or the two
' contribution limits agree only if callers set them together.
Option Explicit On

''' <summary>
''' The class declares no constructor, so the compiler supplies a public parameterless one and no
''' field gets a value beyond its type default.
''' </summary>
Public Class clsPensionFund
'------------------------------------------------------------------------------------------------------------
'   Constants

	Const mstr_MODULE_NAME As String = "clsPensionFund"

	'----------------------------------------------------------------------------------------
	'module level variable declarations
	
	Dim mlngPKPensionFund As Long
	''' <summary>
	''' Long is the 64-bit type in VB.NET; these fields start at 0, so an identifier read before its
	''' setter runs comes back as 0, and the class has no separate not-set marker.
	''' </summary>
	Dim mlngFKCompany As Long
	Dim mlngFKGeneralLedger As Long
	''' <summary>
	''' String fields start as Nothing, not as an empty string; a read before any Set returns
	''' Nothing, so calling a String method on that result throws NullReferenceException.
	''' </summary>
	Dim mstrPensionFundName As String
	Dim mstrSchemeRef As String
	Dim mstrSCONCOMP As String
	Dim mstrSCONCOMPSuffix As String
	Dim mlngSCONCOMPSchemeType As Long
	Dim mstrSCONCOSR As String
	Dim mstrSCONCOSRSuffix As String
	Dim mlngSCONCOSRSchemeType As Long
	''' <summary>
	''' Boolean fields start False, so each flag reads as off until a caller sets it.
	''' </summary>
	Dim mblnIRAPP As Boolean
	Dim mlngECONSCONSelection As Long
	Dim mblnGrossLessBasicRateTax As Boolean
	Dim mblnHoliday As Boolean
	''' <summary>
	''' Date fields start at the Date type's default, Date.MinValue, and that is what an unset date
	''' reads back as.
	''' </summary>
	Dim mdtmLockedDate As Date
	Dim mstrLockedBy As String
	Dim mdtmCreationDate As Date
	Dim mdtmModificationDate As Date
	Dim mblnEeGrossLessBasicRateTax As Boolean
	Dim mblnErGrossLessBasicRateTax As Boolean
	Dim mblnEeCalcBetweenLELandUAP As Boolean
	Dim mblnErCalcBetweenLELandUAP As Boolean
	Dim mblnEeCalcBetweenLELandUEL As Boolean
	Dim mblnErCalcBetweenLELandUEL As Boolean
	Dim mblnErPaysEeNIRebate As Boolean
	''' <summary>
	''' Double fields start at 0 and keep whatever binary floating-point value is assigned, with no
	''' rounding to a fixed number of decimal places.
	''' </summary>
	Dim mdblEePercentage As Double
	Dim mdblErPercentage As Double
	Dim mblnEeAboveUEL As Boolean
	Dim mblnErAboveUEL As Boolean
	Dim mblnQualifyingScheme As Boolean
	Dim mdblMaximumContribution As Double
	Dim mblnNetPayArrangement As Boolean
	Dim mblnMaxContribution As Boolean
	Dim mblnEmployeeCalcBetweenAELowerAndUpper As Boolean
	Dim mblnErCalcBetweenAELowerAndUpper As Boolean
	Dim mdblMinEEContribution As Double
	Dim mdblMinTotalContribution As Double
	Dim mlngFKBeneficiary As Long
	Dim mblnDefaultAEPension As Boolean
	Dim mlngAEPensionType As Long
	Dim mblnSelfCertified As Boolean
	Dim mblnSalaryExchange As Boolean
	Dim mdblErNICReinvestment As Double
	Dim mstrNOWPayCode As String
	Dim mstrNOWERCode As String
	Dim mstrNOWSchemeCode As String
	Dim mblnPapdisFormat As Boolean
	Dim mlngFKAEGroup As Long
	Dim mlngFKPaymentSource As Long
	Dim mblnUseQEDefinitionForPensionablePay As Boolean
	Dim mlngWPKPensionFund As Long
    ''' <summary>
    ''' Fields with the enm prefix are declared as Long rather than as an Enum type, so nothing
    ''' limits them to a set of named values.
    ''' </summary>
    Dim mlngenmPortalRowStatus As Long
    Dim mdtmSchemeSetupSubmissionSent As Date
    Dim mlngAcknowledgementId As Long
    Dim mblnPensionSyncScopeSubmitted As Boolean
    Dim mblnUsePensionProviderAPI As Boolean
    Dim mlngFKSchemeSetupSubmissionID As Long
    Dim mlngenmPensionSchemeStatus As Long
    Dim mstrPensionSchemeRegistryNumber As String
    Dim mlngenmEmployeeReferenceTypeForComms As Long
    Dim mlngWFKCompany As Long
    '----------------------------------------------------------------------------------------
    'class level property declarations

    Public Property PKPensionFund() As Long
        Get
            ' Assigning to the property name sets the Get's return value; every getter in this
            ' class returns its backing field exactly as last stored.
            PKPensionFund = mlngPKPensionFund
        End Get
        Set(ByVal Value As Long)
            ' The setter stores the value without checks; every other setter follows the same
            ' pattern, so out-of-range or contradictory values are kept as given.
            mlngPKPensionFund = Value
        End Set
    End Property

    ''' <summary>
    ''' FKCompany and WFKCompany near the end of the class are separate fields; setting one never
    ''' updates the other.
    ''' </summary>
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

    ''' <summary>
    ''' SCONCOMP, its suffix and its scheme type are three independent properties, as are the
    ''' SCONCOSR three below; changing one does not clear or check the other two.
    ''' </summary>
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

    ''' <summary>
    ''' ECONSCONSelection accepts any Long, negatives included; this class maps it to no named
    ''' options.
    ''' </summary>
    Public Property ECONSCONSelection() As Long
        Get
            ECONSCONSelection = mlngECONSCONSelection
        End Get
        Set(ByVal Value As Long)
            mlngECONSCONSelection = Value
        End Set
    End Property

    ''' <summary>
    ''' GrossLessBasicRateTax here and the Ee and Er versions below are three separate flags; no
    ''' code derives one from the others or keeps them in agreement.
    ''' </summary>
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

    ''' <summary>
    ''' LockedDate and LockedBy are set separately; this class takes no lock and does not clear one
    ''' when the other changes.
    ''' </summary>
    Public Property LockedDate() As Date
        Get
            LockedDate = mdtmLockedDate
        End Get
        Set(ByVal Value As Date)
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

    ''' <summary>
    ''' CreationDate and ModificationDate change only through their setters; nothing stamps them
    ''' when an instance is created or when another property changes.
    ''' </summary>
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

    ''' <summary>
    ''' The LELandUAP, LELandUEL, AboveUEL and AELowerAndUpper flags each come as an Ee and Er pair;
    ''' this class sets no rule about which combinations may be True together.
    ''' </summary>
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

    ''' <summary>
    ''' EePercentage and ErPercentage take any Double, negatives included; this class does not fix
    ''' whether 5 or 0.05 stands for five percent.
    ''' </summary>
    Public Property EePercentage() As Double
        Get
            EePercentage = mdblEePercentage
        End Get
        Set(ByVal Value As Double)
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

    ''' <summary>
    ''' MaximumContribution is an amount while MaxContribution further down is a Boolean; the two
    ''' are not linked here, so turning the flag on leaves the amount at 0 unless it is set as well.
    ''' </summary>
    Public Property MaximumContribution() As Double
        Get
            MaximumContribution = mdblMaximumContribution
        End Get
        Set(ByVal Value As Double)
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

    ''' <summary>
    ''' This name spells out Employee where neighbouring names use Ee; its matching flag is
    ''' ErCalcBetweenAELowerAndUpper.
    ''' </summary>
    Public Property EmployeeCalcBetweenAELowerAndUpper() As Boolean
        Get
            EmployeeCalcBetweenAELowerAndUpper = mblnEmployeeCalcBetweenAELowerAndUpper
        End Get
        Set(ByVal Value As Boolean)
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

    ''' <summary>
    ''' Nothing keeps MinEEContribution at or below MinTotalContribution; for example 50 and 30 are
    ''' both stored as given.
    ''' </summary>
    Public Property MinEEContribution() As Double
        Get
            MinEEContribution = mdblMinEEContribution
        End Get
        Set(ByVal Value As Double)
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

    ''' <summary>
    ''' DefaultAEPension is a flag on this instance only; nothing here stops several funds in one
    ''' clsPensionFunds collection from all having it True.
    ''' </summary>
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

    ''' <summary>
    ''' WPKPensionFund is a separate field from PKPensionFund; neither is ever copied into the
    ''' other.
    ''' </summary>
    Public Property WPKPensionFund() As Long
        Get
            WPKPensionFund = mlngWPKPensionFund
        End Get
        Set(ByVal Value As Long)
            mlngWPKPensionFund = Value
        End Set
    End Property

    ''' <summary>
    ''' The portal row status, scheme setup send date, acknowledgement id, sync-scope flag,
    ''' provider-API flag and submission id below are all independent; setting one does not advance
    ''' or reset the others.
    ''' </summary>
    Public Property enmPortalRowStatus() As Long
        Get
            enmPortalRowStatus = mlngenmPortalRowStatus
        End Get
        Set(ByVal Value As Long)
            mlngenmPortalRowStatus = Value
        End Set
    End Property

    Public Property SchemeSetupSubmissionSent() As Date
        Get
            SchemeSetupSubmissionSent = mdtmSchemeSetupSubmissionSent
        End Get
        Set(ByVal Value As Date)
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

    ''' <summary>
    ''' Like every property here, WFKCompany holds its value only in memory, with no persistence or
    ''' change notification in this class.
    ''' </summary>
    Public Property WFKCompany() As Long
        Get
            WFKCompany = mlngWFKCompany
        End Get
        Set(ByVal Value As Long)
            mlngWFKCompany = Value
        End Set
    End Property

    '----------------------------------------------------------------------------------------

End Class
