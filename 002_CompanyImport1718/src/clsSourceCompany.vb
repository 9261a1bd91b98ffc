' Holds one company record as a set of independent properties and hands the values back exactly as
' they were stored. clsSourceCompanys.Add creates instances empty, and the caller fills them in
' afterwards. No property reads or changes another, and none validates input, so the only rules
' are the field types and their defaults.
Option Strict Off
Option Explicit On
Friend Class clsSourceCompany
	
	Private Const mstr_MODULE_NAME As String = "clsSourceCompany"
	
	''' <summary>
	''' PKCompany is a 32-bit Integer, while the postponement counts below are 64-bit Long. Under
	''' Option Strict Off, a Long too large for Integer can be assigned to PKCompany without a cast
	''' and then fails at run time with an OverflowException.
	''' </summary>
	Private mlngPKCompany As Integer
	''' <summary>
	''' String fields start as Nothing, not as an empty string. Len and = "" treat the two alike in
	''' VB, but calling a String member such as Trim on a field that was never set throws a
	''' NullReferenceException.
	''' </summary>
	Private mstrCompanyName As String
	Private mstrAddress1 As String
	Private mstrAddress2 As String
	Private mstrAddress3 As String
	Private mstrAddress4 As String
	Private mstrPostcode As String
	Private mstrCountry As String
	Private mstrPhoneNumber As String
	Private mstrTaxDistrict As String
	Private mstrTaxRef As String
	Private mstrTaxDistName As String
	Private mstrNICMethod As String
	Private mstrCalculationType As String
	
	Private mstrBankName As String
	Private mstrBankSortCode As String
	Private mstrBankBranch As String
	Private mstrBankAccountNo As String
	Private mstrBankAccountName As String
	Private mstrBSocRollNo As String

	Private mstrBOBSAutopayNo As String
	Private mstrPayFrequency As String
	Private mstrClientNumber As String
	Private mstrSection As String
	Private mstrEmailAddress As String
	Private mstrAccountOfficeRef As String
	Private mstrAccountOffice As String
	Private mstrEmailPassword As String
	Private mstrUserDefinedLabel1 As String
	Private mstrUserDefinedLabel2 As String
	Private mstrUserDefinedLabel3 As String
	Private mstrUserDefinedLabel4 As String
	Private mstrUserDefinedLabel5 As String
	Private mstrECON As String
	Private mstrECONSuffix As String
	''' <summary>
	''' Despite the mlng prefix this is an Integer, the same type as the PayslipType property.
	''' </summary>
	Private mlngPayslipType As Integer
    Private mstrCOTAXUTR As String
    Private mstrSAUTR As String
    ''' <summary>
    ''' Date fields that were never set hold Date.MinValue, so a stored Date.MinValue cannot be told
    ''' apart from an unset date.
    ''' </summary>
    Private mdtmDutyStart As Date
    Private mstrPensionFundName As String
	Private mblnAllowQtacAssessWorkers As Boolean
	Private mstrAEGroup As String
	Private mstrPaymentSource As String
	''' <summary>
	''' Three parallel postponement groups start here. Each has a Boolean switch and four counts for
	''' weekly, two-weekly, four-weekly and monthly. This first group adds
	''' DefineOwnPostponementOnStaging and DelayAssessmentDate; the NewEmp and EJ groups each add a
	''' whole-month flag and a PostponeAll count.
	''' </summary>
	Private mblnPostponeAssessonStaging As Boolean
	''' <summary>
	''' The counts do not depend on the Boolean switches. Nothing here checks or clears them, so a
	''' count keeps its value while its switch is False.
	''' </summary>
	Private mlngWeeklyPostponement As Long
	Private mlngTwoWeeklyPostponement As Long
	Private mlngFourWeeklyPostponement As Long
	Private mlngMonthlyPostponement As Long
	Private mblnDefineOwnPostponementOnStaging As Boolean
	Private mdtmDelayAssessmentDate As Date
	Private mblnPostponeNewEmployees As Boolean
	Private mlngWeeklyPostponementNewEmp As Long
	Private mlngTwoWeeklyPostponementNewEmp As Long
	Private mlngFourWeeklyPostponementNewEmp As Long
	Private mlngMonthlyPostponementNewEmp As Long
	Private mblnWholeMonthPostponementOnNewEmp As Boolean
	''' <summary>
	''' A Long count, not a Boolean, even though the name reads like a switch; the matching EJ field
	''' below has the same type.
	''' </summary>
	Private mlngPostponeAllNewEmps As Long
	Private mblnEnableEJPostponement As Boolean
	Private mlngWeeklyPostponementEJ As Long
	Private mlngTwoWeeklyPostponementEJ As Long
	Private mlngFourWeeklyPostponementEJ As Long
	Private mlngMonthlyPostponementEJ As Long
	Private mblnWholeMonthPostponementOnEJ As Boolean
	Private mlngPostponeAllEJs As Long
	Private mblnProRataAgreement As Boolean
	
    '----10.4.0.1---12/05/2011---Ref:Fa1729
    Private mlngenmPayPeriodPRPType As GalneRen.AutoEnrolment.Enums.PayPeriodPRPType
	
	''' <summary>
	''' Every property in this class follows one pattern: Get returns the backing field and Set
	''' stores the value as given. Nothing is trimmed, range-checked or checked against other
	''' fields, so an empty string, Nothing or a negative count is kept unchanged.
	''' </summary>
	Public Property enmPayPeriodPRPType() As GalneRen.AutoEnrolment.Enums.PayPeriodPRPType
		Get
			enmPayPeriodPRPType = mlngenmPayPeriodPRPType
		End Get
		Set(ByVal Value As GalneRen.AutoEnrolment.Enums.PayPeriodPRPType)
			mlngenmPayPeriodPRPType = Value
		End Set
	End Property
	
	''' <summary>
	''' False until set, like every Boolean field here.
	''' </summary>
	Public Property ProRataAgreement() As Boolean
		Get
			ProRataAgreement = mblnProRataAgreement
		End Get
		Set(ByVal Value As Boolean)
			mblnProRataAgreement = Value
		End Set
	End Property
	
	''' <summary>
	''' Like the other Long counts, this starts at 0, so 0 may mean either "never set" or a
	''' deliberate zero.
	''' </summary>
	Public Property PostponeAllEJs() As Long
		Get
			PostponeAllEJs = mlngPostponeAllEJs
		End Get
		Set(ByVal Value As Long)
			mlngPostponeAllEJs = Value
		End Set
    End Property

    ''' <summary>
    ''' Stored separately from the four EJ counts; setting this flag does not change any of them.
    ''' </summary>
    Public Property WholeMonthPostponementOnEJ() As Boolean
        Get
            WholeMonthPostponementOnEJ = mblnWholeMonthPostponementOnEJ
        End Get
        Set(ByVal Value As Boolean)
            mblnWholeMonthPostponementOnEJ = Value
        End Set
    End Property

    Public Property MonthlyPostponementEJ() As Long
        Get
            MonthlyPostponementEJ = mlngMonthlyPostponementEJ
        End Get
        Set(ByVal Value As Long)
            mlngMonthlyPostponementEJ = Value
        End Set
    End Property

    Public Property FourWeeklyPostponementEJ() As Long
        Get
            FourWeeklyPostponementEJ = mlngFourWeeklyPostponementEJ
        End Get
        Set(ByVal Value As Long)
            mlngFourWeeklyPostponementEJ = Value
        End Set
    End Property

    Public Property TwoWeeklyPostponementEJ() As Long
        Get
            TwoWeeklyPostponementEJ = mlngTwoWeeklyPostponementEJ
        End Get
        Set(ByVal Value As Long)
            mlngTwoWeeklyPostponementEJ = Value
        End Set
    End Property

    Public Property WeeklyPostponementEJ() As Long
        Get
            WeeklyPostponementEJ = mlngWeeklyPostponementEJ
        End Get
        Set(ByVal Value As Long)
            mlngWeeklyPostponementEJ = Value
        End Set
    End Property

    ''' <summary>
    ''' The switch for the EJ group. The four counts above keep their values whichever way it is
    ''' set.
    ''' </summary>
    Public Property EnableEJPostponement() As Boolean
        Get
            EnableEJPostponement = mblnEnableEJPostponement
        End Get
        Set(ByVal Value As Boolean)
            mblnEnableEJPostponement = Value
        End Set
    End Property

    ''' <summary>
    ''' Accepts any Long, including negative values; there is no lower or upper bound.
    ''' </summary>
    Public Property PostponeAllNewEmps() As Long
        Get
            PostponeAllNewEmps = mlngPostponeAllNewEmps
        End Get
        Set(ByVal Value As Long)
            mlngPostponeAllNewEmps = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from the four NewEmp counts; setting it to True leaves those counts as they are.
    ''' </summary>
    Public Property WholeMonthPostponementOnNewEmp() As Boolean
        Get
            WholeMonthPostponementOnNewEmp = mblnWholeMonthPostponementOnNewEmp
        End Get
        Set(ByVal Value As Boolean)
            mblnWholeMonthPostponementOnNewEmp = Value
        End Set
    End Property

    Public Property MonthlyPostponementNewEmp() As Long
        Get
            MonthlyPostponementNewEmp = mlngMonthlyPostponementNewEmp
        End Get
        Set(ByVal Value As Long)
            mlngMonthlyPostponementNewEmp = Value
        End Set
    End Property

    Public Property FourWeeklyPostponementNewEmp() As Long
        Get
            FourWeeklyPostponementNewEmp = mlngFourWeeklyPostponementNewEmp
        End Get
        Set(ByVal Value As Long)
            mlngFourWeeklyPostponementNewEmp = Value
        End Set
    End Property

    Public Property TwoWeeklyPostponementNewEmp() As Long
        Get
            TwoWeeklyPostponementNewEmp = mlngTwoWeeklyPostponementNewEmp
        End Get
        Set(ByVal Value As Long)
            mlngTwoWeeklyPostponementNewEmp = Value
        End Set
    End Property

    Public Property WeeklyPostponementNewEmp() As Long
        Get
            WeeklyPostponementNewEmp = mlngWeeklyPostponementNewEmp
        End Get
        Set(ByVal Value As Long)
            mlngWeeklyPostponementNewEmp = Value
        End Set
    End Property

    ''' <summary>
    ''' The switch for the NewEmp group. Turning it off does not reset the counts above.
    ''' </summary>
    Public Property PostponeNewEmployees() As Boolean
        Get
            PostponeNewEmployees = mblnPostponeNewEmployees
        End Get
        Set(ByVal Value As Boolean)
            mblnPostponeNewEmployees = Value
        End Set
    End Property

	''' <summary>
	''' Returns Date.MinValue until set. A caller can only tell whether a date was supplied by
	''' comparing against that value.
	''' </summary>
	Public Property DelayAssessmentDate() As Date
		Get
			DelayAssessmentDate = mdtmDelayAssessmentDate
		End Get
		Set(ByVal Value As Date)
			mdtmDelayAssessmentDate = Value
		End Set
	End Property
	
	''' <summary>
	''' An independent flag. Setting it does not fill in or clear the four staging counts.
	''' </summary>
	Public Property DefineOwnPostponementOnStaging() As Boolean
		Get
			DefineOwnPostponementOnStaging = mblnDefineOwnPostponementOnStaging
		End Get
		Set(ByVal Value As Boolean)
			mblnDefineOwnPostponementOnStaging = Value
		End Set
	End Property
	
	''' <summary>
	''' Each frequency keeps its own count and no conversion happens between them. For example, a
	''' monthly value of 3 leaves the weekly count at whatever it was, 0 if never set.
	''' </summary>
	Public Property MonthlyPostponement() As Long
		Get
			MonthlyPostponement = mlngMonthlyPostponement
		End Get
		Set(ByVal Value As Long)
			mlngMonthlyPostponement = Value
		End Set
    End Property

    Public Property FourWeeklyPostponement() As Long
        Get
            FourWeeklyPostponement = mlngFourWeeklyPostponement
        End Get
        Set(ByVal Value As Long)
            mlngFourWeeklyPostponement = Value
        End Set
    End Property

    Public Property TwoWeeklyPostponement() As Long
        Get
            TwoWeeklyPostponement = mlngTwoWeeklyPostponement
        End Get
        Set(ByVal Value As Long)
            mlngTwoWeeklyPostponement = Value
        End Set
    End Property

    Public Property WeeklyPostponement() As Long
        Get
            WeeklyPostponement = mlngWeeklyPostponement
        End Get
        Set(ByVal Value As Long)
            mlngWeeklyPostponement = Value
        End Set
    End Property

    ''' <summary>
    ''' The switch for the first postponement group. Like the other two switches, it is stored
    ''' without looking at its counts.
    ''' </summary>
    Public Property PostponeAssessonStaging() As Boolean
        Get
            PostponeAssessonStaging = mblnPostponeAssessonStaging
        End Get
        Set(ByVal Value As Boolean)
            mblnPostponeAssessonStaging = Value
        End Set
    End Property
	
	''' <summary>
	''' Free text. No list of allowed values is enforced here.
	''' </summary>
	Public Property PaymentSource() As String
		Get
			PaymentSource = mstrPaymentSource
		End Get
		Set(ByVal Value As String)
			mstrPaymentSource = Value
		End Set
	End Property
	
	
	Public Property AEGroup() As String
		Get
			AEGroup = mstrAEGroup
		End Get
		Set(ByVal Value As String)
			mstrAEGroup = Value
		End Set
	End Property
	
	''' <summary>
	''' A plain flag with no link to AEGroup or the postponement groups.
	''' </summary>
	Public Property AllowQtacAssessWorkers() As Boolean
		Get
			AllowQtacAssessWorkers = mblnAllowQtacAssessWorkers
		End Get
		Set(ByVal Value As Boolean)
			mblnAllowQtacAssessWorkers = Value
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
	
	''' <summary>
	''' Unset it reads as Date.MinValue, the same as DelayAssessmentDate.
	''' </summary>
	Public Property DutyStart() As Date
		Get
			DutyStart = mdtmDutyStart
		End Get
		Set(ByVal Value As Date)
			mdtmDutyStart = Value
		End Set
	End Property
	
	''' <summary>
	''' COTAXUTR and SAUTR below are separate strings. Neither is checked for length or format, and
	''' they may hold the same text.
	''' </summary>
	Public Property COTAXUTR() As String
		Get
			COTAXUTR = mstrCOTAXUTR
		End Get
		Set(ByVal Value As String)
			mstrCOTAXUTR = Value
		End Set
	End Property
	
	Public Property SAUTR() As String
		Get
			SAUTR = mstrSAUTR
		End Get
		Set(ByVal Value As String)
			mstrSAUTR = Value
		End Set
	End Property
	
	''' <summary>
	''' Any Integer is accepted. This class maps no number to a payslip layout.
	''' </summary>
	Public Property PayslipType() As Integer
		Get
			PayslipType = mlngPayslipType
		End Get
		Set(ByVal Value As Integer)
			mlngPayslipType = Value
		End Set
	End Property
	
	''' <summary>
	''' ECONSuffix and ECON are stored separately. No joining or separator is added here.
	''' </summary>
	Public Property ECONSuffix() As String
		Get
			ECONSuffix = mstrECONSuffix
		End Get
		Set(ByVal Value As String)
			mstrECONSuffix = Value
		End Set
	End Property
	
	
	Public Property ECON() As String
		Get
			ECON = mstrECON
		End Get
		Set(ByVal Value As String)
			mstrECON = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Stored and returned as the same text, with no encoding or masking applied in this class.
	''' </summary>
	Public Property EmailPassword() As String
		Get
			EmailPassword = mstrEmailPassword
		End Get
		Set(ByVal Value As String)
			mstrEmailPassword = Value
		End Set
	End Property
	
	Public Property AccountOffice() As String
		Get
			AccountOffice = mstrAccountOffice
		End Get
		Set(ByVal Value As String)
			mstrAccountOffice = Value
		End Set
	End Property
	
	''' <summary>
	''' AccountOfficeRef and AccountOffice are independent; setting one leaves the other as it was.
	''' </summary>
	Public Property AccountOfficeRef() As String
		Get
			AccountOfficeRef = mstrAccountOfficeRef
		End Get
		Set(ByVal Value As String)
			mstrAccountOfficeRef = Value
		End Set
    End Property

    Public Property EmailAddress() As String
        Get
            EmailAddress = mstrEmailAddress
        End Get
        Set(ByVal Value As String)
            mstrEmailAddress = Value
        End Set
    End Property

    ''' <summary>
    ''' 0 until set, so a 0 may mean the key was never assigned.
    ''' </summary>
    Public Property PKCompany() As Integer
        Get
            PKCompany = mlngPKCompany
        End Get
        Set(ByVal Value As Integer)
            mlngPKCompany = Value
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            CompanyName = mstrCompanyName
        End Get
        Set(ByVal Value As String)
            mstrCompanyName = Value
        End Set
    End Property

    ''' <summary>
    ''' Address1 to Address4 are separate slots. Nothing moves later lines up when an earlier one is
    ''' empty.
    ''' </summary>
    Public Property Address1() As String
        Get
            Address1 = mstrAddress1
        End Get
        Set(ByVal Value As String)
            mstrAddress1 = Value
        End Set
    End Property

    Public Property Address2() As String
        Get
            Address2 = mstrAddress2
        End Get
        Set(ByVal Value As String)
            mstrAddress2 = Value
        End Set
    End Property

    Public Property Address3() As String
        Get
            Address3 = mstrAddress3
        End Get
        Set(ByVal Value As String)
            mstrAddress3 = Value
        End Set
    End Property

    Public Property Address4() As String
        Get
            Address4 = mstrAddress4
        End Get
        Set(ByVal Value As String)
            mstrAddress4 = Value
        End Set
    End Property

    Public Property PostCode() As String
        Get
            PostCode = mstrPostcode
        End Get
        Set(ByVal Value As String)
            mstrPostcode = Value
        End Set
    End Property

    ''' <summary>
    ''' The parentheses around the field here, and in several bank getters below, have no effect on
    ''' the value returned.
    ''' </summary>
    Public Property Country() As String
        Get
            Country = (mstrCountry)
        End Get
        Set(ByVal Value As String)
            mstrCountry = Value
        End Set
    End Property

    Public Property PhoneNumber() As String
        Get
            PhoneNumber = mstrPhoneNumber
        End Get
        Set(ByVal Value As String)
            mstrPhoneNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' TaxDistrict, TaxRef and TaxDistName are not linked. Changing one never updates the others.
    ''' </summary>
    Public Property TaxDistrict() As String
        Get
            TaxDistrict = mstrTaxDistrict
        End Get
        Set(ByVal Value As String)
            mstrTaxDistrict = Value
        End Set
    End Property

    Public Property TaxRef() As String
        Get
            TaxRef = mstrTaxRef
        End Get
        Set(ByVal Value As String)
            mstrTaxRef = Value
        End Set
    End Property

    Public Property TaxDistName() As String
        Get
            TaxDistName = mstrTaxDistName
        End Get
        Set(ByVal Value As String)
            mstrTaxDistName = Value
        End Set
    End Property

    Public Property NICMethod() As String
        Get
            NICMethod = mstrNICMethod
        End Get
        Set(ByVal Value As String)
            mstrNICMethod = Value
        End Set
    End Property

    Public Property CalculationType() As String
        Get
            CalculationType = mstrCalculationType
        End Get
        Set(ByVal Value As String)
            mstrCalculationType = Value
        End Set
    End Property

    ''' <summary>
    ''' The banking strings that follow are kept as free text. Sort code and account number are not
    ''' checked for digits or length.
    ''' </summary>
    Public Property BankName() As String
        Get
            BankName = (mstrBankName)
        End Get
        Set(ByVal Value As String)
            mstrBankName = Value
        End Set
    End Property

    Public Property BankSortCode() As String
        Get
            BankSortCode = (mstrBankSortCode)
        End Get
        Set(ByVal Value As String)
            mstrBankSortCode = Value
        End Set
    End Property

    Public Property BankBranch() As String
        Get
            BankBranch = (mstrBankBranch)
        End Get
        Set(ByVal Value As String)
            mstrBankBranch = Value
        End Set
    End Property

    Public Property BankAccountNo() As String
        Get
            BankAccountNo = mstrBankAccountNo
        End Get
        Set(ByVal Value As String)
            mstrBankAccountNo = Value
        End Set
    End Property

    Public Property BankAccountName() As String
        Get
            BankAccountName = (mstrBankAccountName)
        End Get
        Set(ByVal Value As String)
            mstrBankAccountName = Value
        End Set
    End Property

    Public Property BSocRollNo() As String
        Get
            BSocRollNo = (mstrBSocRollNo)
        End Get
        Set(ByVal Value As String)
            mstrBSocRollNo = Value
        End Set
    End Property

    Public Property BOBSAutopayNo() As String
        Get
            BOBSAutopayNo = (mstrBOBSAutopayNo)
        End Get
        Set(ByVal Value As String)
            mstrBOBSAutopayNo = Value
        End Set
    End Property

    ''' <summary>
    ''' A string, separate from the enmPayPeriodPRPType enum. Nothing here keeps the two consistent.
    ''' </summary>
    Public Property PayFrequency() As String
        Get
            PayFrequency = (mstrPayFrequency)
        End Get
        Set(ByVal Value As String)
            mstrPayFrequency = Value
        End Set
    End Property

    Public Property ClientNumber() As String
        Get
            ClientNumber = mstrClientNumber
        End Get
        Set(ByVal Value As String)
            mstrClientNumber = Value
        End Set
    End Property

    Public Property Section() As String
        Get
            Section = (mstrSection)
        End Get
        Set(ByVal Value As String)
            mstrSection = Value
        End Set
    End Property

    ''' <summary>
    ''' UserDefinedLabel1 to UserDefinedLabel5 are five fixed, independent slots. There is no
    ''' indexed access, so reaching a label by number needs a Select Case or similar in the caller.
    ''' </summary>
    Public Property UserDefinedLabel1() As String
        Get
            UserDefinedLabel1 = mstrUserDefinedLabel1
        End Get
        Set(ByVal Value As String)
            mstrUserDefinedLabel1 = Value
        End Set
    End Property

    Public Property UserDefinedLabel2() As String
        Get
            UserDefinedLabel2 = mstrUserDefinedLabel2
        End Get
        Set(ByVal Value As String)
            mstrUserDefinedLabel2 = Value
        End Set
    End Property

    Public Property UserDefinedLabel3() As String
        Get
            UserDefinedLabel3 = mstrUserDefinedLabel3
        End Get
        Set(ByVal Value As String)
            mstrUserDefinedLabel3 = Value
        End Set
    End Property

    Public Property UserDefinedLabel4() As String
        Get
            UserDefinedLabel4 = mstrUserDefinedLabel4
        End Get
        Set(ByVal Value As String)
            mstrUserDefinedLabel4 = Value
        End Set
    End Property

    Public Property UserDefinedLabel5() As String
        Get
            UserDefinedLabel5 = mstrUserDefinedLabel5
        End Get
        Set(ByVal Value As String)
            mstrUserDefinedLabel5 = Value
        End Set
    End Property

End Class
