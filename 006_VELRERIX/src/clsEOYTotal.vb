' Holds one set of totals as private fields, each exposed through a public read/write property,
' with no logic beyond storing and returning values. Nothing is computed, validated or
' cross-checked here. A getter returns exactly what the last setter stored, and a property that
' was never set returns its type's default: 0 for Long and Double, False for Boolean and Nothing
' for String. Callers can fill an instance property by property and read it back in any order,
' because no property reads or writes another property's field.
Imports NORSAVELDA

Public Class clsEOYTotal
    ''' <summary>
    ''' Compile-time text equal to the class name; renaming the class does not change it.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "clsEOYTotal"

    ''' <summary>
    ''' Long here is the 64-bit VB.NET type, so these fields hold any whole number from about
    ''' -9.2e18 to 9.2e18, and no setter narrows that range: 0 and negative values are stored and
    ''' returned as given.
    ''' </summary>
    Private mlngPKEOYTotal As Long
    Private mlngFKCompany As Long
    ''' <summary>
    ''' Any Long is accepted for the month and nothing limits it to a calendar range, so a value
    ''' such as 0, 13 or -1 is stored and returned unchanged.
    ''' </summary>
    Private mlngMonthNumber As Long
    ''' <summary>
    ''' The amounts from here on are Double, which stores decimal fractions only approximately: 0.1
    ''' plus 0.2 gives 0.30000000000000004. A total built by adding these fields can therefore
    ''' differ from the exact decimal sum in its last digits, and comparing two such totals with =
    ''' can give False for values that print the same.
    ''' </summary>
    Private mdblTaxFunding As Double
    Private mdblSAPSMPSPPSSPFunding As Double
    Private mdblTaxCreditFunding As Double
    Private mdblIncentive As Double
    Private mdblCISDeductions As Double
    Private mdblSubContractorPayments As Double
    Private mdblIRPayments As Double
    Private mdblSSPRecovery As Double
    Private mdblSMPRecovery As Double
    Private mdblSMPNIComp As Double
    Private mdblSPPRecovery As Double
    Private mdblSPPNIComp As Double
    Private mdblSAPRecovery As Double
    Private mdblSAPNIComp As Double
    Private mdblCalculatedIRReturns As Double
    ''' <summary>
    ''' Boolean fields start False, so a flag that was never set reads the same as one explicitly
    ''' set to False; the class keeps no separate record of whether a setter ran.
    ''' </summary>
    Private mblnAlreadySentByBacs As Boolean
    ''' <summary>
    ''' String fields start as Nothing rather than an empty string, so calling a String method such
    ''' as Length or Trim on a value read from a property that was never set throws a
    ''' NullReferenceException unless the caller checks for Nothing first.
    ''' </summary>
    Private mstrCISMRCorrelationID As String
    Private mstrCISMRStatus As String
    Private mstrCISMRError As String
    Private mdblOverpaymentWithheld As Double
    Private mdblASPPRecovery As Double
    Private mdblASPPCompensation As Double
    Private mdblOSPPRecovery As Double
    Private mdblOSPPCompensation As Double
    Private mlngFKRTILog As Long
    Private mstrRTIError As String
    Private mdblNICHoliday As Double
    Private mstrNotes As String
    Private mstrNotes2 As String
    Private mblnP32ReportRun As Boolean
    Private mdblEmploymentAllowance As Double
    Private mdblShPPRecovery As Double
    Private mdblShPPCompensation As Double
    Private mdblEmpAllowanceDue As Double
    Private mlngWPKEOYTotal As Long
    ''' <summary>
    ''' Held as a plain Long rather than an enumeration type, so any Long is stored and returned
    ''' without conversion or checking.
    ''' </summary>
    Private mlngenmPortalRowStatus As Long
    ''' <summary>
    ''' The five apprentice levy amounts are separate fields and none is worked out from the others,
    ''' so setting Paid or Credit leaves Due and the year-to-date values exactly as they were.
    ''' </summary>
    Private mdblApprenticeLevyPaid As Double
    Private mdblApprenticeLevyAllowanceYTD As Double
    Private mdblApprenticeLevyCreditYTD As Double
    Private mdblApprenticeLevyCredit As Double
    Private mdblApprenticeLevyDue As Double

    ''' <summary>
    ''' Every property in the class has this same shape: Get returns the backing field by assigning
    ''' it to the property name, and Set stores the incoming value with no check or side effect. The
    ''' setter parameter is named lngValue throughout, whatever the property's type; the actual type
    ''' comes from the property declaration, so in later properties it is a Double, Boolean or
    ''' String as declared.
    ''' </summary>
    Property PKEOYTotal() As Long
        Get
            PKEOYTotal = mlngPKEOYTotal
        End Get
        Set(ByVal lngValue As Long)
            mlngPKEOYTotal = lngValue
        End Set
    End Property

    Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal lngValue As Long)
            mlngFKCompany = lngValue
        End Set
    End Property

    Property MonthNumber() As Long
        Get
            MonthNumber = mlngMonthNumber
        End Get
        Set(ByVal lngValue As Long)
            mlngMonthNumber = lngValue
        End Set
    End Property

    ''' <summary>
    ''' Double setters take any Double, including negative amounts, NaN and infinity, and store them
    ''' as given, so a NaN set here is returned unchanged and carries into any sum it is added to.
    ''' </summary>
    Property TaxFunding() As Double
        Get
            TaxFunding = mdblTaxFunding
        End Get
        Set(ByVal lngValue As Double)
            mdblTaxFunding = lngValue
        End Set
    End Property

    Property SAPSMPSPPSSPFunding() As Double
        Get
            SAPSMPSPPSSPFunding = mdblSAPSMPSPPSSPFunding
        End Get
        Set(ByVal lngValue As Double)
            mdblSAPSMPSPPSSPFunding = lngValue
        End Set
    End Property

    Property TaxCreditFunding() As Double
        Get
            TaxCreditFunding = mdblTaxCreditFunding
        End Get
        Set(ByVal lngValue As Double)
            mdblTaxCreditFunding = lngValue
        End Set
    End Property

    Property Incentive() As Double
        Get
            Incentive = mdblIncentive
        End Get
        Set(ByVal lngValue As Double)
            mdblIncentive = lngValue
        End Set
    End Property

    Property CISDeductions() As Double
        Get
            CISDeductions = mdblCISDeductions
        End Get
        Set(ByVal lngValue As Double)
            mdblCISDeductions = lngValue
        End Set
    End Property

    Property SubContractorPayments() As Double
        Get
            SubContractorPayments = mdblSubContractorPayments
        End Get
        Set(ByVal lngValue As Double)
            mdblSubContractorPayments = lngValue
        End Set
    End Property

    Property IRPayments() As Double
        Get
            IRPayments = mdblIRPayments
        End Get
        Set(ByVal lngValue As Double)
            mdblIRPayments = lngValue
        End Set
    End Property

    Property SSPRecovery() As Double
        Get
            SSPRecovery = mdblSSPRecovery
        End Get
        Set(ByVal lngValue As Double)
            mdblSSPRecovery = lngValue
        End Set
    End Property

    Property SMPRecovery() As Double
        Get
            SMPRecovery = mdblSMPRecovery
        End Get
        Set(ByVal lngValue As Double)
            mdblSMPRecovery = lngValue
        End Set
    End Property

    Property SMPNIComp() As Double
        Get
            SMPNIComp = mdblSMPNIComp
        End Get
        Set(ByVal lngValue As Double)
            mdblSMPNIComp = lngValue
        End Set
    End Property

    Property SPPRecovery() As Double
        Get
            SPPRecovery = mdblSPPRecovery
        End Get
        Set(ByVal lngValue As Double)
            mdblSPPRecovery = lngValue
        End Set
    End Property

    Property SPPNIComp() As Double
        Get
            SPPNIComp = mdblSPPNIComp
        End Get
        Set(ByVal lngValue As Double)
            mdblSPPNIComp = lngValue
        End Set
    End Property

    Property SAPRecovery() As Double
        Get
            SAPRecovery = mdblSAPRecovery
        End Get
        Set(ByVal lngValue As Double)
            mdblSAPRecovery = lngValue
        End Set
    End Property

    Property SAPNIComp() As Double
        Get
            SAPNIComp = mdblSAPNIComp
        End Get
        Set(ByVal lngValue As Double)
            mdblSAPNIComp = lngValue
        End Set
    End Property

    Property CalculatedIRReturns() As Double
        Get
            CalculatedIRReturns = mdblCalculatedIRReturns
        End Get
        Set(ByVal lngValue As Double)
            mdblCalculatedIRReturns = lngValue
        End Set
    End Property

    ''' <summary>
    ''' No other member reads this flag, so setting it True or False changes no other property;
    ''' anything that depends on it has to read it explicitly.
    ''' </summary>
    Property AlreadySentByBacs() As Boolean
        Get
            AlreadySentByBacs = mblnAlreadySentByBacs
        End Get
        Set(ByVal lngValue As Boolean)
            mblnAlreadySentByBacs = lngValue
        End Set
    End Property

    ''' <summary>
    ''' The three CISMR strings are set independently: storing a new status does not clear an
    ''' earlier error or correlation value, so old text stays until each one is overwritten.
    ''' </summary>
    Property CISMRCorrelationID() As String
        Get
            CISMRCorrelationID = mstrCISMRCorrelationID
        End Get
        Set(ByVal lngValue As String)
            mstrCISMRCorrelationID = lngValue
        End Set
    End Property

    Property CISMRStatus() As String
        Get
            CISMRStatus = mstrCISMRStatus
        End Get
        Set(ByVal lngValue As String)
            mstrCISMRStatus = lngValue
        End Set
    End Property

    Property CISMRError() As String
        Get
            CISMRError = mstrCISMRError
        End Get
        Set(ByVal lngValue As String)
            mstrCISMRError = lngValue
        End Set
    End Property

    Property OverpaymentWithheld() As Double
        Get
            OverpaymentWithheld = mdblOverpaymentWithheld
        End Get
        Set(ByVal lngValue As Double)
            mdblOverpaymentWithheld = lngValue
        End Set
    End Property

    Property ASPPRecovery() As Double
        Get
            ASPPRecovery = mdblASPPRecovery
        End Get
        Set(ByVal lngValue As Double)
            mdblASPPRecovery = lngValue
        End Set
    End Property

    Property ASPPCompensation() As Double
        Get
            ASPPCompensation = mdblASPPCompensation
        End Get
        Set(ByVal lngValue As Double)
            mdblASPPCompensation = lngValue
        End Set
    End Property

    Property OSPPRecovery() As Double
        Get
            OSPPRecovery = mdblOSPPRecovery
        End Get
        Set(ByVal lngValue As Double)
            mdblOSPPRecovery = lngValue
        End Set
    End Property

    Property OSPPCompensation() As Double
        Get
            OSPPCompensation = mdblOSPPCompensation
        End Get
        Set(ByVal lngValue As Double)
            mdblOSPPCompensation = lngValue
        End Set
    End Property

    ''' <summary>
    ''' This Long and the RTIError string below are not linked, so setting one leaves the other
    ''' untouched.
    ''' </summary>
    Property FKRTILog() As Long
        Get
            FKRTILog = mlngFKRTILog
        End Get
        Set(ByVal lngValue As Long)
            mlngFKRTILog = lngValue
        End Set
    End Property

    Property RTIError() As String
        Get
            RTIError = mstrRTIError
        End Get
        Set(ByVal lngValue As String)
            mstrRTIError = lngValue
        End Set
    End Property

    Property NICHoliday() As Double
        Get
            NICHoliday = mdblNICHoliday
        End Get
        Set(ByVal lngValue As Double)
            mdblNICHoliday = lngValue
        End Set
    End Property

    Property Notes() As String
        Get
            Notes = mstrNotes
        End Get
        Set(ByVal lngValue As String)
            mstrNotes = lngValue
        End Set
    End Property

    Property Notes2() As String
        Get
            Notes2 = mstrNotes2
        End Get
        Set(ByVal lngValue As String)
            mstrNotes2 = lngValue
        End Set
    End Property

    ''' <summary>
    ''' Like the other flags, this one is only stored; setting it runs nothing and changes no
    ''' amount.
    ''' </summary>
    Property P32ReportRun() As Boolean
        Get
            P32ReportRun = mblnP32ReportRun
        End Get
        Set(ByVal lngValue As Boolean)
            mblnP32ReportRun = lngValue
        End Set
    End Property

    Property EmploymentAllowance() As Double
        Get
            EmploymentAllowance = mdblEmploymentAllowance
        End Get
        Set(ByVal lngValue As Double)
            mdblEmploymentAllowance = lngValue
        End Set
    End Property

    Property ShPPRecovery() As Double
        Get
            ShPPRecovery = mdblShPPRecovery
        End Get
        Set(ByVal lngValue As Double)
            mdblShPPRecovery = lngValue
        End Set
    End Property

    Property ShPPCompensation() As Double
        Get
            ShPPCompensation = mdblShPPCompensation
        End Get
        Set(ByVal lngValue As Double)
            mdblShPPCompensation = lngValue
        End Set
    End Property

    ''' <summary>
    ''' Stored apart from EmploymentAllowance above; neither property updates the other, so the two
    ''' can hold different values on the same instance.
    ''' </summary>
    Property EmpAllowanceDue() As Double
        Get
            EmpAllowanceDue = mdblEmpAllowanceDue
        End Get
        Set(ByVal lngValue As Double)
            mdblEmpAllowanceDue = lngValue
        End Set
    End Property

    ''' <summary>
    ''' A second Long alongside PKEOYTotal; the two are kept in separate fields and nothing copies
    ''' one into the other.
    ''' </summary>
    Property WPKEOYTotal() As Long
        Get
            WPKEOYTotal = mlngWPKEOYTotal
        End Get
        Set(ByVal lngValue As Long)
            mlngWPKEOYTotal = lngValue
        End Set
    End Property

    Property enmPortalRowStatus() As Long
        Get
            enmPortalRowStatus = mlngenmPortalRowStatus
        End Get
        Set(ByVal lngValue As Long)
            mlngenmPortalRowStatus = lngValue
        End Set
    End Property

    Property ApprenticeLevyPaid() As Double
        Get
            ApprenticeLevyPaid = mdblApprenticeLevyPaid
        End Get
        Set(ByVal lngValue As Double)
            mdblApprenticeLevyPaid = lngValue
        End Set
    End Property

    Property ApprenticeLevyAllowanceYTD() As Double
        Get
            ApprenticeLevyAllowanceYTD = mdblApprenticeLevyAllowanceYTD
        End Get
        Set(ByVal lngValue As Double)
            mdblApprenticeLevyAllowanceYTD = lngValue
        End Set
    End Property

    Property ApprenticeLevyCreditYTD() As Double
        Get
            ApprenticeLevyCreditYTD = mdblApprenticeLevyCreditYTD
        End Get
        Set(ByVal lngValue As Double)
            mdblApprenticeLevyCreditYTD = lngValue
        End Set
    End Property

    Property ApprenticeLevyCredit() As Double
        Get
            ApprenticeLevyCredit = mdblApprenticeLevyCredit
        End Get
        Set(ByVal lngValue As Double)
            mdblApprenticeLevyCredit = lngValue
        End Set
    End Property

    Property ApprenticeLevyDue() As Double
        Get
            ApprenticeLevyDue = mdblApprenticeLevyDue
        End Get
        Set(ByVal lngValue As Double)
            mdblApprenticeLevyDue = lngValue
        End Set
    End Property
End Class
