''' <summary>
''' Holds one row of a remittance report as plain values: Long keys (FKCompany, FKLUPayFrequency,
''' FKLUTaxYear, FKUser), a section, a pay period number and its text, a sort position, and a set of
''' Double amounts. Each property reads or writes exactly one private field, with no check,
''' conversion or rounding, so what a caller sets is what it later reads back.
''' clsReportIRRemittances.Add creates an instance with every field at its default and returns the
''' same object it stored, so callers fill the row through these setters after adding it. COM
''' clients reach the class by the ProgId string given here, which does not change if the class is
''' renamed.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportIRRemittance")> _
Public Class clsReportIRRemittance

    '--------------------------------------------------------------------------------
    'LOCAL VARIABLES
    '--------------------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "clsReportIRRemittance"

    '--------------------------------------------------------------------------------
    ' Control the mimimum level of error traping tolerated
    'NOTE: method vary from sub to sub
    '
    ' LEVEL   OPERATION                     SEVERITY    NOTES
    '   0   Abnormal error with impact to    Severe    Report error to software author
    '       critical part of the product.
    '
    '   1   A non-critical function failed.  Medium    Failure should not stop
    ' Notify the user of non-critical error.
    '--------------------------------------------------------------------------------
    ' TEMPLATE_INFO_TYPE="BusinessLogicError"

    '**********************************************************************************
    '   COMMENTS:   Business Logic information
    '
    '**********************************************************************************

    '--------------------------------------------------------------------------------
    'DECARATION
    '--------------------------------------------------------------------------------
    'local variable(s) to hold property value(s)
    Private mlngPKReportIRRemittance As Long
    ''' <summary>
    ''' Every Long and Double field starts at 0 until it is set, and no key is checked against any
    ''' record, so a key left unset cannot be told apart from one set to 0.
    ''' </summary>
    Private mlngFKLUPayFrequency As Long
    Private mlngFKCompany As Long
    Private mlngFKLUTaxYear As Long
    Private mlngSection As Long
    ''' <summary>
    ''' PayPeriod and PayPeriodDesc are stored independently; setting one never updates the other,
    ''' so a caller that changes the period number must set the description too.
    ''' </summary>
    Private mlngPayPeriod As Long
    ''' <summary>
    ''' The value is only stored and rows are not sorted by it here; clsReportIRRemittances keeps
    ''' items in the order Add was called, so any ordering by this value is done by the reader.
    ''' </summary>
    Private mlngSortOrder As Long
    ''' <summary>
    ''' The only String field starts as Nothing, which equals "" under the VB = operator but throws
    ''' if a member such as Length is called on it before it is set.
    ''' </summary>
    Private mstrPayPeriodDesc As String
    ''' <summary>
    ''' Amounts are kept exactly as passed, with no rounding: setting 1234.565 reads back as the
    ''' nearest Double to that value, not as a figure rounded to two places.
    ''' </summary>
    Private mdblIncomeTax As Double
    Private mdblSLoan As Double
    Private mdblTaxCredits As Double
    Private mdblNetNic As Double
    Private mdblSicknessPaymentRec As Double
    Private mdblMaternityPaymentRec As Double
    Private mdblMaternityPaymentNIComp As Double
    Private mdblPaternityPaymentRec As Double
    Private mdblPaternityPaymentNIComp As Double
    Private mdblAdoptionPaymentRec As Double
    Private mdblAdoptionPaymentNIComp As Double
    Private mdblSubContractorTax As Double
    Private mlngFKUser As Long
    ''' <summary>
    ''' SSPRec2, NI2 and SSPPaid2 are separate fields from SicknessPaymentRec and NetNic; nothing
    ''' here derives one from another, so each must be set on its own.
    ''' </summary>
    Private mdblSSPRec2 As Double
    Private mdblNI2 As Double
    Private mdblSSPPaid2 As Double
    ''' <summary>
    ''' The OrdPat and AddPat pairs sit beside PaternityPaymentRec and PaternityPaymentNIComp, and
    ''' the class never sums them, so any total across them is computed by the caller.
    ''' </summary>
    Private mdblOrdPatPaymentRec As Double
    Private mdblAddPatPaymentRec As Double
    Private mdblOrdPatPaymentNIComp As Double
    Private mdblAddPatPaymentNIComp As Double
    Private mdblSharedPLNIComp As Double
    Private mdblSharedPLRec As Double

    '--------------------------------------------------------------------------------
    'PROPERTY DECLARATION
    '--------------------------------------------------------------------------------
    Public Property PKReportIRRemittance() As Long
        Get
            ' Assigning to the property name is the VB function-return form; the getter returns
            ' the field unchanged, and every getter below works the same way.
            PKReportIRRemittance = mlngPKReportIRRemittance
        End Get
        Set(ByVal plngPKReportIRRemittance As Long)
            ' The setter overwrites the field with no validation: negative, zero or repeated
            ' values are accepted as given, and no change is signalled to anything else.
            mlngPKReportIRRemittance = plngPKReportIRRemittance
        End Set
    End Property
    Public Property FKLUPayFrequency() As Long
        Get
            FKLUPayFrequency = mlngFKLUPayFrequency
        End Get
        Set(ByVal plngFKLUPayFrequency As Long)
            mlngFKLUPayFrequency = plngFKLUPayFrequency
        End Set
    End Property
    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal plngFKCompany As Long)
            mlngFKCompany = plngFKCompany
        End Set
    End Property
    Public Property FKLUTaxYear() As Long
        Get
            FKLUTaxYear = mlngFKLUTaxYear
        End Get
        Set(ByVal plngFKLUTaxYear As Long)
            mlngFKLUTaxYear = plngFKLUTaxYear
        End Set
    End Property
    Public Property Section() As Long
        Get
            Section = mlngSection
        End Get
        Set(ByVal plngSection As Long)
            mlngSection = plngSection
        End Set
    End Property
    Public Property PayPeriod() As Long
        Get
            PayPeriod = mlngPayPeriod
        End Get
        Set(ByVal plngPayPeriod As Long)
            mlngPayPeriod = plngPayPeriod
        End Set
    End Property
    Public Property SortOrder() As Long
        Get
            SortOrder = mlngSortOrder
        End Get
        Set(ByVal plngSortOrder As Long)
            mlngSortOrder = plngSortOrder
        End Set
    End Property
    Public Property PayPeriodDesc() As String
        Get
            PayPeriodDesc = mstrPayPeriodDesc
        End Get
        Set(ByVal pstrPayPeriodDesc As String)
            mstrPayPeriodDesc = pstrPayPeriodDesc
        End Set
    End Property
    ''' <summary>
    ''' A later set replaces the stored value rather than adding to it: setting IncomeTax to 250.5
    ''' and then to 0 leaves 0, so callers that accumulate tax must sum before setting.
    ''' </summary>
    Public Property IncomeTax() As Double
        Get
            IncomeTax = mdblIncomeTax
        End Get
        Set(ByVal pdblIncomeTax As Double)
            mdblIncomeTax = pdblIncomeTax
        End Set
    End Property
    Public Property SLoan() As Double
        Get
            SLoan = mdblSLoan
        End Get
        Set(ByVal pdblSLoan As Double)
            mdblSLoan = pdblSLoan
        End Set
    End Property
    ''' <summary>
    ''' TaxCredits is not taken off IncomeTax inside this class; with IncomeTax 500 and TaxCredits
    ''' 100, the getters return 500 and 100, not 400.
    ''' </summary>
    Public Property TaxCredits() As Double
        Get
            TaxCredits = mdblTaxCredits
        End Get
        Set(ByVal pdblTaxCredits As Double)
            mdblTaxCredits = pdblTaxCredits
        End Set
    End Property
    ''' <summary>
    ''' NetNic is stored as set and is not computed from any NIComp property, so changing
    ''' MaternityPaymentNIComp leaves NetNic as it was.
    ''' </summary>
    Public Property NetNic() As Double
        Get
            NetNic = mdblNetNic
        End Get
        Set(ByVal pdblNetNic As Double)
            mdblNetNic = pdblNetNic
        End Set
    End Property
    Public Property SicknessPaymentRec() As Double
        Get
            SicknessPaymentRec = mdblSicknessPaymentRec
        End Get
        Set(ByVal pdblSicknessPaymentRec As Double)
            mdblSicknessPaymentRec = pdblSicknessPaymentRec
        End Set
    End Property
    Public Property MaternityPaymentRec() As Double
        Get
            MaternityPaymentRec = mdblMaternityPaymentRec
        End Get
        Set(ByVal pdblMaternityPaymentRec As Double)
            mdblMaternityPaymentRec = pdblMaternityPaymentRec
        End Set
    End Property
    ''' <summary>
    ''' The maternity Rec and NIComp values, like the paternity, adoption and SharedPL pairs, are
    ''' set separately and never checked against each other.
    ''' </summary>
    Public Property MaternityPaymentNIComp() As Double
        Get
            MaternityPaymentNIComp = mdblMaternityPaymentNIComp
        End Get
        Set(ByVal pdblMaternityPaymentNIComp As Double)
            mdblMaternityPaymentNIComp = pdblMaternityPaymentNIComp
        End Set
    End Property
    Public Property PaternityPaymentRec() As Double
        Get
            PaternityPaymentRec = mdblPaternityPaymentRec
        End Get
        Set(ByVal pdblPaternityPaymentRec As Double)
            mdblPaternityPaymentRec = pdblPaternityPaymentRec
        End Set
    End Property
    Public Property PaternityPaymentNIComp() As Double
        Get
            PaternityPaymentNIComp = mdblPaternityPaymentNIComp
        End Get
        Set(ByVal pdblPaternityPaymentNIComp As Double)
            mdblPaternityPaymentNIComp = pdblPaternityPaymentNIComp
        End Set
    End Property
    Public Property AdoptionPaymentRec() As Double
        Get
            AdoptionPaymentRec = mdblAdoptionPaymentRec
        End Get
        Set(ByVal pdblAdoptionPaymentRec As Double)
            mdblAdoptionPaymentRec = pdblAdoptionPaymentRec
        End Set
    End Property
    Public Property AdoptionPaymentNIComp() As Double
        Get
            AdoptionPaymentNIComp = mdblAdoptionPaymentNIComp
        End Get
        Set(ByVal pdblAdoptionPaymentNIComp As Double)
            mdblAdoptionPaymentNIComp = pdblAdoptionPaymentNIComp
        End Set
    End Property
    ''' <summary>
    ''' SubContractorTax is held apart from IncomeTax, and no getter adds the two together, so a
    ''' combined tax figure is the caller's sum of both.
    ''' </summary>
    Public Property SubContractorTax() As Double
        Get
            SubContractorTax = mdblSubContractorTax
        End Get
        Set(ByVal pdblSubContractorTax As Double)
            mdblSubContractorTax = pdblSubContractorTax
        End Set
    End Property
    Public Property FKUser() As Long
        Get
            FKUser = mlngFKUser
        End Get
        Set(ByVal plngFKUser As Long)
            mlngFKUser = plngFKUser
        End Set
    End Property
    Public Property SSPRec2() As Double
        Get
            SSPRec2 = mdblSSPRec2
        End Get
        Set(ByVal pdblSSPRec2 As Double)
            mdblSSPRec2 = pdblSSPRec2
        End Set
    End Property
    Public Property NI2() As Double
        Get
            NI2 = mdblNI2
        End Get
        Set(ByVal pdblNI2 As Double)
            mdblNI2 = pdblNI2
        End Set
    End Property
    Public Property SSPPaid2() As Double
        Get
            SSPPaid2 = mdblSSPPaid2
        End Get
        Set(ByVal pdblSSPPaid2 As Double)
            mdblSSPPaid2 = pdblSSPPaid2
        End Set
    End Property
    Public Property OrdPatPaymentRec() As Double
        Get
            OrdPatPaymentRec = mdblOrdPatPaymentRec
        End Get
        Set(ByVal pdblOrdPatPaymentRec As Double)
            mdblOrdPatPaymentRec = pdblOrdPatPaymentRec
        End Set
    End Property
    Public Property AddPatPaymentRec() As Double
        Get
            AddPatPaymentRec = mdblAddPatPaymentRec
        End Get
        Set(ByVal pdblAddPatPaymentRec As Double)
            mdblAddPatPaymentRec = pdblAddPatPaymentRec
        End Set
    End Property
    Public Property OrdPatPaymentNIComp() As Double
        Get
            OrdPatPaymentNIComp = mdblOrdPatPaymentNIComp
        End Get
        Set(ByVal pdblOrdPatPaymentNIComp As Double)
            mdblOrdPatPaymentNIComp = pdblOrdPatPaymentNIComp
        End Set
    End Property
    Public Property AddPatPaymentNIComp() As Double
        Get
            AddPatPaymentNIComp = mdblAddPatPaymentNIComp
        End Get
        Set(ByVal pdblAddPatPaymentNIComp As Double)
            mdblAddPatPaymentNIComp = pdblAddPatPaymentNIComp
        End Set
    End Property
    Public Property SharedPLNIComp() As Double
        Get
            SharedPLNIComp = mdblSharedPLNIComp
        End Get
        Set(ByVal pdblSharedPLNIComp As Double)
            mdblSharedPLNIComp = pdblSharedPLNIComp
        End Set
    End Property
    Public Property SharedPLRec() As Double
        Get
            SharedPLRec = mdblSharedPLRec
        End Get
        Set(ByVal pdblSharedPLRec As Double)
            ' Adding another amount takes a new private field plus a property pair of this same
            ' shape; nothing else inside the class needs to change, because there is no shared
            ' store or list of fields.
            mdblSharedPLRec = pdblSharedPLRec
        End Set
    End Property

End Class
