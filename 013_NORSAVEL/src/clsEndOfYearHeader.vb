' Builds the end-of-year return section of a GovTalk XML document with MSXML2. Callers first fill
' the properties with employer details, checklist answers, declarations and summary amounts, then
' call BuildEOYHeader. That method creates the EndOfYearReturn element under the supplied envelope
' and calls the other Build methods in a fixed order. The order sets the order of sibling elements
' in the output: EmployerDetails, CheckList, Declarations, then a Summary holding NIC, PAYE and
' CombinedAmounts. Most money setters round or truncate the text when it is stored, so the
' builders copy the stored strings into text nodes unchanged. Every builder either returns True or
' re-raises its error with the procedure name as source.
Option Explicit On
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Holds the return's values as plain fields and builds XML from them. It keeps no reference to any
''' document, so each Build call works only on the DOMDocument30 and parent element passed to it.
''' </summary>
Class clsEndOfYearHeader
    Private Const mstr_MODULE_NAME As String = "clsEndOfYearHeader"
#Region "Properties"

    Private mblnOnlyP14 As Boolean
    ''' <summary>
    ''' The checklist answers are held as Booleans. BuildCheckList turns each one into text by
    ''' calling ConvertEnumToString with selector 3.
    ''' </summary>
    Private mblnCompletedEndOfYearSummary As Boolean

    ''' <summary>
    ''' Both strings are written verbatim as the first two children of EndOfYearReturn, whatever FBI
    ''' type is requested.
    ''' </summary>
    Private mstrReturnType As String
    Private mstrSubmissionType As String

    Private mblnFreeOfTaxPayments As Boolean
    Private mblnExpensesOrBenefits As Boolean

    ''' <summary>
    ''' Each IsInc flag matters only when its partner flag is True, where it chooses IsIncluded yes
    ''' or no. When the partner is False, no attribute is written, whatever the IsInc value.
    ''' </summary>
    Private mblnEmployeesOutOfUK As Boolean
    Private mblnEmployeesOutOfUKIsInc As Boolean

    Private mblnEmployeesPayToThirdParty As Boolean
    Private mblnEmployeesPayToThirdPartyIsInc As Boolean

    Private mblnServicePayments As Boolean
    Private mblnServicePaymentsIsInc As Boolean

    ''' <summary>
    ''' The P14 declaration is written as given. The P38A and P11D values go through
    ''' ConvertEnumToString with selectors 7 and 9 before being written.
    ''' </summary>
    Private mstrP14Declaration As String
    Private mlngP38Adeclaration As GovDeclaration
    Private mlngP11Ddeclaration As GovDeclaration
    Private mlngP9Ddeclaration As GovDeclaration

    ''' <summary>
    ''' NIC summary amounts. Their setters store the text returned by RoundDecimalPlaces with 2
    ''' places, and BuildNIC copies the stored text into the document.
    ''' </summary>
    Private mstrSummaryTotalNIC As String
    Private mstrSummarySSPSMPOSPPASPPandSAPfunding As String
    Private mstrSummarySSP As String
    Private mstrSummarySMP As String
    Private mstrSummarySMPcompensation As String
    Private mstrSummaryOSPP As String
    Private mstrSummaryOSPPcompensation As String
    Private mstrSummaryASPP As String
    Private mstrSummaryASPPcompensation As String
    Private mstrSummarySAP As String
    Private mstrSummarySAPcompensation As String
    Private mstrSummaryIncentivePayment As String
    Private mstrSummaryNICrebates As String
    Private mstrSummaryNetNIC As String

    ''' <summary>
    ''' PAYE amounts. P14Tax, TaxAdvance and TotalTax go under the PAYE element, while
    ''' SubcontractorTax is written under CombinedAmounts by BuildCombined.
    ''' </summary>
    Private mstrSummaryP14Tax As String
    Private mstrSummaryTaxAdvance As String
    Private mstrSummarySubcontractorTax As String
    Private mstrSummaryTotalTax As String

    ''' <summary>
    ''' Combined amounts for BuildCombined. Most are rounded on set, StudentLoan is truncated on
    ''' set, CISdeductions is formatted on read, and CombinedLessStatutoryRecovered and
    ''' TotalAfterCISdeductions are kept exactly as set.
    ''' </summary>
    Private mstrSummaryTotalTaxAndNIC As String
    Private mstrSummaryTotalNICsTaxAndSLoan As String
    Private mstrSummaryNetStatPayRecovered As String
    Private mstrSummaryStudentLoan As String
    Private mstrSummaryTotalPayable As String
    Private mstrSummaryTotalPaid As String
    Private mstrSummaryTotalRemainingToPay As String
    Private mstrSummaryCISdeductions As String
    Private mstrSummaryTotalAfterCISdeductions As String
    Private mstrCombinedLessStatutoryRecovered As String

    Private mlngP14RecordCount As Integer
    Private mlngP38ArecordCount As Integer
    Private mlngP38SrecordCount As Integer

    Private mstrEmployerName As String
    ''' <summary>
    ''' BuildEmployeeDetails checks this against DateNotDefined(), 30/12/1899 and midnight. Any
    ''' match means no CessationDate element is written.
    ''' </summary>
    Private mdtmCessationDate As Date
    Private mstrEmployerSchemeType As String

    ''' <summary>
    ''' Written only when longer than one character; shorter values leave ECON out of
    ''' EmployerDetails.
    ''' </summary>
    Private mstrECON As String

    ''' <summary>
    ''' Written as a NumberOfParts element only when a P35 part is requested.
    ''' </summary>
    Private mlngNumberofParts As Integer
#End Region

#Region "Public Properties"
    Public Property CessationDate() As Date
        Get
            CessationDate = mdtmCessationDate
        End Get
        Set(ByVal Value As Date)
            mdtmCessationDate = Value
        End Set
    End Property
    Public Property NumberofParts() As Integer
        Get
            NumberofParts = mlngNumberofParts
        End Get
        Set(ByVal Value As Integer)
            mlngNumberofParts = Value
        End Set
    End Property
    Public Property SubmissionType() As String
        Get
            SubmissionType = mstrSubmissionType
        End Get
        Set(ByVal Value As String)
            mstrSubmissionType = Value
        End Set
    End Property
    Public Property ReturnType() As String
        Get
            ReturnType = mstrReturnType
        End Get
        Set(ByVal Value As String)
            mstrReturnType = Value
        End Set
    End Property
    Public Property CompletedEndOfYearSummary() As Boolean
        Get
            CompletedEndOfYearSummary = mblnCompletedEndOfYearSummary
        End Get
        Set(ByVal Value As Boolean)
            mblnCompletedEndOfYearSummary = Value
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
    ''' Unlike its neighbours, this setter does no rounding, so the text reaches the XML exactly as
    ''' the caller supplied it.
    ''' </summary>
    Public Property SummaryTotalAfterCISdeductions() As String
        Get
            SummaryTotalAfterCISdeductions = mstrSummaryTotalAfterCISdeductions
        End Get
        Set(ByVal Value As String)
            mstrSummaryTotalAfterCISdeductions = Value
        End Set
    End Property
    ''' <summary>
    ''' Also stored without rounding; keep the caller's formatting in mind when setting it.
    ''' </summary>
    Public Property CombinedLessStatutoryRecovered() As String
        Get
            CombinedLessStatutoryRecovered = mstrCombinedLessStatutoryRecovered
        End Get
        Set(ByVal Value As String)
            mstrCombinedLessStatutoryRecovered = Value
        End Set
    End Property
    Public Property SummaryCISdeductions() As String
        Get
            ' Formatting happens on read, not on write, so the field keeps the raw value. The
            ' pattern asks for at least one integer digit and two decimals, and each call to the
            ' getter reformats the stored text.
            SummaryCISdeductions = FormatString(mstrSummaryCISdeductions, "################0.00")
        End Get
        Set(ByVal Value As String)
            mstrSummaryCISdeductions = Value
        End Set
    End Property
    Public Property EmployerSchemeType() As String
        Get
            EmployerSchemeType = mstrEmployerSchemeType
        End Get
        Set(ByVal Value As String)
            mstrEmployerSchemeType = Value
        End Set
    End Property
    Public Property EmployerName() As String
        Get
            EmployerName = mstrEmployerName
        End Get
        Set(ByVal Value As String)
            mstrEmployerName = Value
        End Set
    End Property
    Public Property P38SrecordCount() As Integer
        Get
            P38SrecordCount = mlngP38SrecordCount
        End Get
        Set(ByVal Value As Integer)
            mlngP38SrecordCount = Value
        End Set
    End Property
    Public Property P38ArecordCount() As Integer
        Get
            P38ArecordCount = mlngP38ArecordCount
        End Get
        Set(ByVal Value As Integer)
            mlngP38ArecordCount = Value
        End Set
    End Property
    Public Property P14RecordCount() As Integer
        Get
            P14RecordCount = mlngP14RecordCount
        End Get
        Set(ByVal Value As Integer)
            mlngP14RecordCount = Value
        End Set
    End Property
    ''' <summary>
    ''' The same rule applies to the rounded properties that follow: the setter stores
    ''' RoundDecimalPlaces(Value, 2), and the getter returns that stored text without further
    ''' change.
    ''' </summary>
    Public Property SummaryTotalRemainingToPay() As String
        Get
            SummaryTotalRemainingToPay = mstrSummaryTotalRemainingToPay
        End Get
        Set(ByVal Value As String)
            mstrSummaryTotalRemainingToPay = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryTotalPaid() As String
        Get
            SummaryTotalPaid = mstrSummaryTotalPaid
        End Get
        Set(ByVal Value As String)
            mstrSummaryTotalPaid = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryTotalPayable() As String
        Get
            SummaryTotalPayable = mstrSummaryTotalPayable
        End Get
        Set(ByVal Value As String)
            mstrSummaryTotalPayable = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryStudentLoan() As String
        Get
            SummaryStudentLoan = mstrSummaryStudentLoan
        End Get
        Set(ByVal Value As String)
            Dim strTotal As String

            ' The value is cut to zero decimal places and then ".00" is appended. A whole-number
            ' result such as 123 is stored as 123.00, so the pence are always written as zero.
            strTotal = TruncateDecimalPlaces(Value, 0)
            mstrSummaryStudentLoan = strTotal & ".00"
        End Set
    End Property
    Public Property SummaryTotalTaxAndNIC() As String
        Get
            SummaryTotalTaxAndNIC = mstrSummaryTotalTaxAndNIC
        End Get
        Set(ByVal Value As String)
            mstrSummaryTotalTaxAndNIC = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryNetStatPayRecovered() As String
        Get
            SummaryNetStatPayRecovered = mstrSummaryNetStatPayRecovered
        End Get
        Set(ByVal Value As String)
            mstrSummaryNetStatPayRecovered = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryTotalNICsTaxAndSLoan() As String
        Get
            SummaryTotalNICsTaxAndSLoan = mstrSummaryTotalNICsTaxAndSLoan
        End Get
        Set(ByVal Value As String)
            mstrSummaryTotalNICsTaxAndSLoan = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryTotalTax() As String
        Get
            SummaryTotalTax = mstrSummaryTotalTax
        End Get
        Set(ByVal Value As String)
            mstrSummaryTotalTax = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummarySubcontractorTax() As String
        Get
            SummarySubcontractorTax = mstrSummarySubcontractorTax
        End Get
        Set(ByVal Value As String)
            mstrSummarySubcontractorTax = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryTaxAdvance() As String
        Get
            SummaryTaxAdvance = mstrSummaryTaxAdvance
        End Get
        Set(ByVal Value As String)
            mstrSummaryTaxAdvance = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryP14Tax() As String
        Get
            SummaryP14Tax = mstrSummaryP14Tax
        End Get
        Set(ByVal Value As String)
            mstrSummaryP14Tax = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryNetNIC() As String
        Get
            SummaryNetNIC = mstrSummaryNetNIC
        End Get
        Set(ByVal Value As String)
            mstrSummaryNetNIC = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryNICrebates() As String
        Get
            SummaryNICrebates = mstrSummaryNICrebates
        End Get
        Set(ByVal Value As String)
            mstrSummaryNICrebates = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryIncentivePayment() As String
        Get
            SummaryIncentivePayment = mstrSummaryIncentivePayment
        End Get
        Set(ByVal Value As String)
            mstrSummaryIncentivePayment = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummarySMPcompensation() As String
        Get
            SummarySMPcompensation = mstrSummarySMPcompensation
        End Get
        Set(ByVal Value As String)
            mstrSummarySMPcompensation = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummarySMP() As String
        Get
            SummarySMP = mstrSummarySMP
        End Get
        Set(ByVal Value As String)
            mstrSummarySMP = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryASPPcompensation() As String
        Get
            SummaryASPPcompensation = mstrSummaryASPPcompensation
        End Get
        Set(ByVal Value As String)
            mstrSummaryASPPcompensation = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryASPP() As String
        Get
            SummaryASPP = mstrSummaryASPP
        End Get
        Set(ByVal Value As String)
            mstrSummaryASPP = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryOSPPcompensation() As String
        Get
            SummaryOSPPcompensation = mstrSummaryOSPPcompensation
        End Get
        Set(ByVal Value As String)
            mstrSummaryOSPPcompensation = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryOSPP() As String
        Get
            SummaryOSPP = mstrSummaryOSPP
        End Get
        Set(ByVal Value As String)
            mstrSummaryOSPP = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummarySAPcompensation() As String
        Get
            SummarySAPcompensation = mstrSummarySAPcompensation
        End Get
        Set(ByVal Value As String)
            mstrSummarySAPcompensation = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummarySAP() As String
        Get
            SummarySAP = mstrSummarySAP
        End Get
        Set(ByVal Value As String)
            mstrSummarySAP = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummarySSP() As String
        Get
            SummarySSP = mstrSummarySSP
        End Get
        Set(ByVal Value As String)
            mstrSummarySSP = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummarySSPSMPOSPPASPPandSAPfunding() As String
        Get
            SummarySSPSMPOSPPASPPandSAPfunding = mstrSummarySSPSMPOSPPASPPandSAPfunding
        End Get
        Set(ByVal Value As String)
            mstrSummarySSPSMPOSPPASPPandSAPfunding = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property SummaryTotalNIC() As String
        Get
            SummaryTotalNIC = mstrSummaryTotalNIC
        End Get
        Set(ByVal Value As String)
            mstrSummaryTotalNIC = RoundDecimalPlaces(Value, 2)
        End Set
    End Property
    Public Property P11Ddeclaration() As GovP11D
        Get
            P11Ddeclaration = mlngP11Ddeclaration
        End Get
        Set(ByVal Value As GovP11D)
            mlngP11Ddeclaration = Value
        End Set
    End Property
    Public Property P38Adeclaration() As GovDeclaration
        Get
            P38Adeclaration = mlngP38Adeclaration
        End Get
        Set(ByVal Value As GovDeclaration)
            mlngP38Adeclaration = Value
        End Set
    End Property
    Public Property P14Declaration() As String
        Get
            P14Declaration = mstrP14Declaration
        End Get
        Set(ByVal Value As String)
            mstrP14Declaration = Value
        End Set
    End Property
    Public Property ServicePaymentsIsInc() As Boolean
        Get
            ServicePaymentsIsInc = mblnServicePaymentsIsInc
        End Get
        Set(ByVal Value As Boolean)
            mblnServicePaymentsIsInc = Value
        End Set
    End Property
    Public Property ServicePayments() As Boolean
        Get
            ServicePayments = mblnServicePayments
        End Get
        Set(ByVal Value As Boolean)
            mblnServicePayments = Value
        End Set
    End Property
    Public Property EmployeesPayToThirdPartyIsInc() As Boolean
        Get
            EmployeesPayToThirdPartyIsInc = mblnEmployeesPayToThirdPartyIsInc
        End Get
        Set(ByVal Value As Boolean)
            mblnEmployeesPayToThirdPartyIsInc = Value
        End Set
    End Property
    Public Property EmployeesPayToThirdParty() As Boolean
        Get
            EmployeesPayToThirdParty = mblnEmployeesPayToThirdParty
        End Get
        Set(ByVal Value As Boolean)
            mblnEmployeesPayToThirdParty = Value
        End Set
    End Property
    Public Property EmployeesOutOfUK() As Boolean
        Get
            EmployeesOutOfUK = mblnEmployeesOutOfUK
        End Get
        Set(ByVal Value As Boolean)
            mblnEmployeesOutOfUK = Value
        End Set
    End Property
    Public Property EmployeesOutOfUKIsInc() As Boolean
        Get
            EmployeesOutOfUKIsInc = mblnEmployeesOutOfUKIsInc
        End Get
        Set(ByVal Value As Boolean)
            mblnEmployeesOutOfUKIsInc = Value
        End Set
    End Property
    Public Property ExpensesOrBenefits() As Boolean
        Get
            ExpensesOrBenefits = mblnExpensesOrBenefits
        End Get
        Set(ByVal Value As Boolean)
            mblnExpensesOrBenefits = Value
        End Set
    End Property
    Public Property FreeOfTaxPayments() As Boolean
        Get
            FreeOfTaxPayments = mblnFreeOfTaxPayments
        End Get
        Set(ByVal Value As Boolean)
            mblnFreeOfTaxPayments = Value
        End Set
    End Property
    Public Property OnlyP14() As Boolean
        Get
            OnlyP14 = mblnOnlyP14
        End Get
        Set(ByVal Value As Boolean)
            mblnOnlyP14 = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Adds the end-of-year return to rxeleIRenvelope. rxeleEOYReturn works as an output: it is
    ''' replaced by the newly created element, so the caller gets the element the content hangs
    ''' from. vlngFBIType decides the extent. P35Part and FullandComplete get the whole P35 block;
    ''' any other value gets only ReturnType and SubmissionType.
    ''' </summary>
    Public Function BuildEOYHeader(ByRef rxdocGovTalk As MSXML2.DOMDocument30,
                                   ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement,
                                   ByRef rxeleEOYReturn As MSXML2.IXMLDOMElement,
                                   ByVal vlngFBIType As qgFBIType) As Boolean
        ' Any failure below jumps to the handler at the end, which rethrows. The caller therefore
        ' sees an error, never a False result.
        On Error GoTo BuildEOYHeader_error
        Dim xeleP35 As MSXML2.IXMLDOMElement
        Dim xeleNumberOfParts As MSXML2.IXMLDOMElement
        Dim xeleReturnType As MSXML2.IXMLDOMElement
        Dim xeleSubmissionType As MSXML2.IXMLDOMElement
        Dim xeleSummary As MSXML2.IXMLDOMElement

        Dim xtxtReturnType As MSXML2.IXMLDOMText
        Dim xtxtSubmissionType As MSXML2.IXMLDOMText
        Dim xtxtNumberOfParts As MSXML2.IXMLDOMText

        ' The new element is attached to the envelope before it is filled. Children added later
        ' still appear in the output because DOM nodes are live.
        rxeleEOYReturn = rxdocGovTalk.createElement("EndOfYearReturn")
        rxeleIRenvelope.appendChild(rxeleEOYReturn)

        'Start with Header
        xeleReturnType = rxdocGovTalk.createElement("ReturnType")
        xtxtReturnType = rxdocGovTalk.createTextNode(ReturnType)
        xeleReturnType.appendChild(xtxtReturnType)
        rxeleEOYReturn.appendChild(xeleReturnType)

        xeleSubmissionType = rxdocGovTalk.createElement("SubmissionType")
        xtxtSubmissionType = rxdocGovTalk.createTextNode(SubmissionType)
        xeleSubmissionType.appendChild(xtxtSubmissionType)
        rxeleEOYReturn.appendChild(xeleSubmissionType)

        ' With P35Part, NumberOfParts is also emitted below. With FullandComplete it is not. Any
        ' other type skips this block entirely.
        If vlngFBIType = qgFBIType.qgFBIP35Part Or vlngFBIType = qgFBIType.qgFBIFullandComplete Then
            xeleP35 = rxdocGovTalk.createElement("P35")
            rxeleEOYReturn.appendChild(xeleP35)

            ' The order of these calls decides the order of P35's children: CessationDate if any,
            ' EmployerDetails, CheckList, Declarations, then Summary. Reordering the calls
            ' reorders the XML.
            BuildEmployeeDetails(rxdocGovTalk, xeleP35)

            BuildCheckList(rxdocGovTalk, xeleP35)

            BuildDeclarations(rxdocGovTalk, xeleP35)

            ' Summary is created here so that BuildNIC, BuildPAYE and BuildCombined all append
            ' into the same parent, in that order.
            xeleSummary = rxdocGovTalk.createElement("Summary")
            xeleP35.appendChild(xeleSummary)

            BuildNIC(rxdocGovTalk, xeleSummary)
            BuildPAYE(rxdocGovTalk, xeleSummary)

            BuildCombined(rxdocGovTalk, xeleSummary)

            ' NumberOfParts is a sibling of P35 under EndOfYearReturn, placed after it. If the
            ' property was never set, CStr of the default Integer writes "0".
            If vlngFBIType = qgFBIType.qgFBIP35Part Then
                xeleNumberOfParts = rxdocGovTalk.createElement("NumberOfParts")
                xtxtNumberOfParts = rxdocGovTalk.createTextNode(CStr(NumberofParts))
                xeleNumberOfParts.appendChild(xtxtNumberOfParts)
                rxeleEOYReturn.appendChild(xeleNumberOfParts)
            End If
        End If
        ' The return sits before the label so that the handler code runs only when an error jumped
        ' there.
        Return True
BuildEOYHeader_error:
        With Err()
            ' Errors whose Source is still this assembly's name are relabelled with the class and
            ' procedure. Errors from other components keep their own Source. Number and
            ' description are re-raised unchanged.
            If .Source = My.Application.Info.AssemblyName Then
                'FROM: <PROJECT>.<FILE/CLASS>.<PROCEDURE>
                .Source = "clsEndOfYearHeader.BuildEOYHeader"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Appends straight to P35: an optional CessationDate first, then EmployerDetails holding
    ''' EmployerName and an optional ECON.
    ''' </summary>
    Public Function BuildEmployeeDetails(ByRef rxdocGovTalk As MSXML2.DOMDocument30,
                                         ByRef rxeleP35 As MSXML2.IXMLDOMElement) As Boolean
        On Error GoTo BuildEmployeeDetails_error
        Dim xeleCessation As MSXML2.IXMLDOMElement
        Dim xeleEmployerDetails As MSXML2.IXMLDOMElement
        Dim xeleEmployerName As MSXML2.IXMLDOMElement
        Dim xeleECON As MSXML2.IXMLDOMElement

        Dim xtxtCessationDate As MSXML2.IXMLDOMText
        Dim xtxtEmployerName As MSXML2.IXMLDOMText
        Dim xtxtECON As MSXML2.IXMLDOMText

        ' This condition is repeated below where the element is appended. Both copies must stay
        ' identical, or a node could be built for one case and appended for the other.
        If CessationDate <> DateNotDefined() And CessationDate <> "30/12/1899" And
            CessationDate <> "#12:00:00 AM#" Then
            xeleCessation = rxdocGovTalk.createElement("CessationDate")
            ' The date is turned to text with CStr and reformatted by FormatString using a
            ' yyyy-mm-dd pattern.
            xtxtCessationDate = rxdocGovTalk.createTextNode(FormatString(CStr(CessationDate), "yyyy-mm-dd"))
        Else
            xeleCessation = rxdocGovTalk.createElement("A")
            xtxtCessationDate = rxdocGovTalk.createTextNode("A")
        End If

        xeleEmployerDetails = rxdocGovTalk.createElement("EmployerDetails")
        xeleEmployerName = rxdocGovTalk.createElement("EmployerName")
        xtxtEmployerName = rxdocGovTalk.createTextNode(EmployerName)
        ' Empty or one-character ECON values are left out; a value such as "AB" is written. The
        ' same test guards the append below and must match this one.
        If VB.Len(ECON) > 1 Then
            xeleECON = rxdocGovTalk.createElement("ECON")
            xtxtECON = rxdocGovTalk.createTextNode(ECON)
        Else
            xeleECON = rxdocGovTalk.createElement("A")
            xtxtECON = rxdocGovTalk.createTextNode("A")
        End If

        ' Only a defined cessation date produces an element. When it is not defined, P35 starts
        ' directly with EmployerDetails.
        If CessationDate <> DateNotDefined() And CessationDate <> "30/12/1899" And
            CessationDate <> "#12:00:00 AM#" Then
            xeleCessation.appendChild(xtxtCessationDate)
            rxeleP35.appendChild(xeleCessation)
        End If

        ' EmployerDetails and EmployerName are always appended, so an empty EmployerName still
        ' produces an empty element.
        rxeleP35.appendChild(xeleEmployerDetails)

        xeleEmployerName.appendChild(xtxtEmployerName)
        xeleEmployerDetails.appendChild(xeleEmployerName)

        If VB.Len(ECON) > 1 Then
            xeleECON.appendChild(xtxtECON)
            xeleEmployerDetails.appendChild(xeleECON)
        End If
        Return True
' The handler follows the same relabel-and-rethrow pattern as BuildEOYHeader.
BuildEmployeeDetails_error:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                'FROM: <PROJECT>.<FILE/CLASS>.<PROCEDURE>
                .Source = "clsEndOfYearHeader.BuildEmployeeDetails"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Builds CheckList with six children in fixed order. Each child's text comes from
    ''' ConvertEnumToString(3, flag, strTemp), and three of them may carry an IsIncluded attribute.
    ''' </summary>
    Public Function BuildCheckList(ByRef rxdocGovTalk As MSXML2.DOMDocument30,
                                   ByRef rxeleP35 As MSXML2.IXMLDOMElement) As Boolean
        Dim xeleCheckList As MSXML2.IXMLDOMElement
        Dim xeleCompletedEndOfYearSummary As MSXML2.IXMLDOMElement
        Dim xeleFreeOfTaxPayments As MSXML2.IXMLDOMElement
        Dim xeleExpensesOrBenefits As MSXML2.IXMLDOMElement
        Dim xeleEmployeesOutOfUK As MSXML2.IXMLDOMElement
        Dim xeleEmployeesPayToThirdParty As MSXML2.IXMLDOMElement
        Dim xeleServicePayments As MSXML2.IXMLDOMElement

        Dim xtxtCompletedEndOfYearSummary As MSXML2.IXMLDOMText
        Dim xtxtFreeOfTaxPayments As MSXML2.IXMLDOMText
        Dim xtxtExpensesOrBenefits As MSXML2.IXMLDOMText
        Dim xtxtEmployeesOutOfUK As MSXML2.IXMLDOMText
        Dim xtxtEmployeesPayToThirdParty As MSXML2.IXMLDOMText
        Dim xtxtServicePayments As MSXML2.IXMLDOMText

        ' strTemp is a shared output buffer. Each text node is created right after its conversion
        ' call, before the next call overwrites the buffer. Moving a createTextNode later would
        ' write the wrong answer.
        Dim strTemp As String = ""
        On Error GoTo BuildCheckList_error

        xeleCheckList = rxdocGovTalk.createElement("CheckList")
        ConvertEnumToString(3, CompletedEndOfYearSummary, strTemp)
        xeleCompletedEndOfYearSummary = rxdocGovTalk.createElement("CompletedEndOfYearSummary")
        xtxtCompletedEndOfYearSummary = rxdocGovTalk.createTextNode(strTemp)

        ConvertEnumToString(3, FreeOfTaxPayments, strTemp)
        xeleFreeOfTaxPayments = rxdocGovTalk.createElement("FreeOfTaxPayments")
        xtxtFreeOfTaxPayments = rxdocGovTalk.createTextNode(strTemp)

        ConvertEnumToString(3, ExpensesOrBenefits, strTemp)
        xeleExpensesOrBenefits = rxdocGovTalk.createElement("ExpensesOrBenefits")
        xtxtExpensesOrBenefits = rxdocGovTalk.createTextNode(strTemp)

        ConvertEnumToString(3, EmployeesOutOfUK, strTemp)
        xeleEmployeesOutOfUK = rxdocGovTalk.createElement("EmployeesOutOfUK")
        xtxtEmployeesOutOfUK = rxdocGovTalk.createTextNode(strTemp)
        ' With EmployeesOutOfUK True and IsInc True, the attribute is IsIncluded="yes". With True
        ' and False, it is "no". With EmployeesOutOfUK False, no attribute is written.
        If EmployeesOutOfUKIsInc And EmployeesOutOfUK Then
            xeleEmployeesOutOfUK.setAttribute("IsIncluded", "yes")
        ElseIf Not EmployeesOutOfUKIsInc And EmployeesOutOfUK Then
            xeleEmployeesOutOfUK.setAttribute("IsIncluded", "no")
        End If

        ConvertEnumToString(3, EmployeesPayToThirdParty, strTemp)
        xeleEmployeesPayToThirdParty = rxdocGovTalk.createElement("EmployeesPayToThirdParty")
        xtxtEmployeesPayToThirdParty = rxdocGovTalk.createTextNode(strTemp)
        ' Same rule: the attribute is written only when EmployeesPayToThirdParty is True, and its
        ' companion flag picks yes or no.
        If EmployeesPayToThirdPartyIsInc And EmployeesPayToThirdParty Then
            xeleEmployeesPayToThirdParty.setAttribute("IsIncluded", "yes")
        ElseIf Not EmployeesPayToThirdPartyIsInc And EmployeesPayToThirdParty Then
            xeleEmployeesPayToThirdParty.setAttribute("IsIncluded", "no")
        End If

        ConvertEnumToString(3, ServicePayments, strTemp)
        xeleServicePayments = rxdocGovTalk.createElement("ServicePayments")
        xtxtServicePayments = rxdocGovTalk.createTextNode(strTemp)
        ' Same rule for ServicePayments: no attribute when it is False.
        If ServicePaymentsIsInc And ServicePayments Then
            xeleServicePayments.setAttribute("IsIncluded", "yes")
        ElseIf Not ServicePaymentsIsInc And ServicePayments Then
            xeleServicePayments.setAttribute("IsIncluded", "no")
        End If

        ' The container is attached first and then filled. The append order below fixes the order
        ' of the checklist elements in the XML.
        rxeleP35.appendChild(xeleCheckList)

        xeleCompletedEndOfYearSummary.appendChild(xtxtCompletedEndOfYearSummary)
        xeleCheckList.appendChild(xeleCompletedEndOfYearSummary)

        xeleFreeOfTaxPayments.appendChild(xtxtFreeOfTaxPayments)
        xeleCheckList.appendChild(xeleFreeOfTaxPayments)

        xeleExpensesOrBenefits.appendChild(xtxtExpensesOrBenefits)
        xeleCheckList.appendChild(xeleExpensesOrBenefits)

        xeleEmployeesOutOfUK.appendChild(xtxtEmployeesOutOfUK)
        xeleCheckList.appendChild(xeleEmployeesOutOfUK)

        xeleEmployeesPayToThirdParty.appendChild(xtxtEmployeesPayToThirdParty)
        xeleCheckList.appendChild(xeleEmployeesPayToThirdParty)

        xeleServicePayments.appendChild(xtxtServicePayments)
        xeleCheckList.appendChild(xeleServicePayments)
        Return True
' On failure, the source is tagged with BuildCheckList before re-raising.
BuildCheckList_error:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                'FROM: <PROJECT>.<FILE/CLASS>.<PROCEDURE>
                .Source = "clsEndOfYearHeader.BuildCheckList"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Writes Declarations with three children: P14Declaration verbatim, and the P38A and P11D
    ''' values converted to text. The element names are spelled exactly as shown, including the
    ''' lowercase "declaration" in the last two.
    ''' </summary>
    Public Function BuildDeclarations(ByRef rxdocGovTalk As MSXML2.DOMDocument30,
                                      ByRef rxeleP35 As MSXML2.IXMLDOMElement) As Boolean
        Dim xeleDeclarations As MSXML2.IXMLDOMElement
        Dim xeleP14Declaration As MSXML2.IXMLDOMElement
        Dim xeleP38ADeclaration As MSXML2.IXMLDOMElement
        Dim xeleP11DDeclaration As MSXML2.IXMLDOMElement

        Dim xtxtP14Declaration As MSXML2.IXMLDOMText
        Dim xtxtP38ADeclaration As MSXML2.IXMLDOMText
        Dim xtxtP11DDeclaration As MSXML2.IXMLDOMText
        Dim strTemp As String = ""
        On Error GoTo BuildDeclarations_error

        xeleDeclarations = rxdocGovTalk.createElement("Declarations")

        xeleP14Declaration = rxdocGovTalk.createElement("P14Declaration")
        ' The P14 text is taken as stored, with no conversion.
        xtxtP14Declaration = rxdocGovTalk.createTextNode(P14Declaration)

        xeleP38ADeclaration = rxdocGovTalk.createElement("P38Adeclaration")
        ' Selector 7 is used for the P38A value and 9 for the P11D value. strTemp is overwritten
        ' by each call, so each text node is created straight after its conversion.
        ConvertEnumToString(7, P38Adeclaration, strTemp)
        xtxtP38ADeclaration = rxdocGovTalk.createTextNode(strTemp)

        xeleP11DDeclaration = rxdocGovTalk.createElement("P11Ddeclaration")
        ConvertEnumToString(9, P11Ddeclaration, strTemp)
        xtxtP11DDeclaration = rxdocGovTalk.createTextNode(strTemp)

        ' Declarations goes into P35 after CheckList because BuildEOYHeader calls this method
        ' after BuildCheckList.
        rxeleP35.appendChild(xeleDeclarations)

        xeleP14Declaration.appendChild(xtxtP14Declaration)
        xeleDeclarations.appendChild(xeleP14Declaration)

        xeleP38ADeclaration.appendChild(xtxtP38ADeclaration)
        xeleDeclarations.appendChild(xeleP38ADeclaration)

        xeleP11DDeclaration.appendChild(xtxtP11DDeclaration)
        xeleDeclarations.appendChild(xeleP11DDeclaration)
        Return True
' On failure, the source is tagged with BuildDeclarations before re-raising.
BuildDeclarations_error:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                'FROM: <PROJECT>.<FILE/CLASS>.<PROCEDURE>
                .Source = "clsEndOfYearHeader.BuildDeclarations"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Writes the NIC element with eleven children in this order: TotalNIC,
    ''' SSPSMPOSPPASPPandSAPfunding, SSP, SMP, SMPcompensation, OSPP, OSPPcompensation, ASPP,
    ''' ASPPcompensation, SAP and SAPcompensation.
    ''' </summary>
    Public Function BuildNIC(ByRef rxdocGovTalk As MSXML2.DOMDocument30,
                             ByRef rxeleSummary As MSXML2.IXMLDOMElement) As Boolean
        On Error GoTo BuildNIC_error
        Dim xeleNIC As MSXML2.IXMLDOMElement
        Dim xeleSSP As MSXML2.IXMLDOMElement
        Dim xeleSMP As MSXML2.IXMLDOMElement
        Dim xeleSMPcomp As MSXML2.IXMLDOMElement
        Dim xeleOSPP As MSXML2.IXMLDOMElement
        Dim xeleOSPPcomp As MSXML2.IXMLDOMElement
        Dim xeleASPP As MSXML2.IXMLDOMElement
        Dim xeleASPPcomp As MSXML2.IXMLDOMElement
        Dim xeleSAP As MSXML2.IXMLDOMElement
        Dim xeleSAPcomp As MSXML2.IXMLDOMElement
        Dim xeleTotalNIC As MSXML2.IXMLDOMElement
        Dim xeleSSPSMPOSPPASPPandSAPfunding As MSXML2.IXMLDOMElement

        Dim xtxtSSP As MSXML2.IXMLDOMText
        Dim xtxtSMP As MSXML2.IXMLDOMText
        Dim xtxtSMPcomp As MSXML2.IXMLDOMText
        Dim xtxtOSPP As MSXML2.IXMLDOMText
        Dim xtxtOSPPcomp As MSXML2.IXMLDOMText
        Dim xtxtASPP As MSXML2.IXMLDOMText
        Dim xtxtASPPcomp As MSXML2.IXMLDOMText
        Dim xtxtSAP As MSXML2.IXMLDOMText
        Dim xtxtSAPcomp As MSXML2.IXMLDOMText
        Dim xtxtTotalNIC As MSXML2.IXMLDOMText
        Dim xtxtSSPSMPOSPPASPPandSAPfunding As MSXML2.IXMLDOMText

        xeleNIC = rxdocGovTalk.createElement("NIC")
        xeleTotalNIC = rxdocGovTalk.createElement("TotalNIC")
        ' The values are read through the property getters. They hold the text already rounded to
        ' two places when each property was set, so no number formatting happens here.
        xtxtTotalNIC = rxdocGovTalk.createTextNode(SummaryTotalNIC)

        xeleSSPSMPOSPPASPPandSAPfunding = rxdocGovTalk.createElement("SSPSMPOSPPASPPandSAPfunding")
        xtxtSSPSMPOSPPASPPandSAPfunding = rxdocGovTalk.createTextNode(SummarySSPSMPOSPPASPPandSAPfunding)

        xeleSSP = rxdocGovTalk.createElement("SSP")
        xtxtSSP = rxdocGovTalk.createTextNode(SummarySSP)

        xeleSMP = rxdocGovTalk.createElement("SMP")
        xtxtSMP = rxdocGovTalk.createTextNode(SummarySMP)

        xeleSMPcomp = rxdocGovTalk.createElement("SMPcompensation")
        xtxtSMPcomp = rxdocGovTalk.createTextNode(SummarySMPcompensation)

        xeleOSPP = rxdocGovTalk.createElement("OSPP")
        xtxtOSPP = rxdocGovTalk.createTextNode(SummaryOSPP)

        xeleOSPPcomp = rxdocGovTalk.createElement("OSPPcompensation")
        xtxtOSPPcomp = rxdocGovTalk.createTextNode(SummaryOSPPcompensation)

        xeleASPP = rxdocGovTalk.createElement("ASPP")
        xtxtASPP = rxdocGovTalk.createTextNode(SummaryASPP)

        xeleASPPcomp = rxdocGovTalk.createElement("ASPPcompensation")
        xtxtASPPcomp = rxdocGovTalk.createTextNode(SummaryASPPcompensation)

        xeleSAP = rxdocGovTalk.createElement("SAP")
        xtxtSAP = rxdocGovTalk.createTextNode(SummarySAP)

        xeleSAPcomp = rxdocGovTalk.createElement("SAPcompensation")
        xtxtSAPcomp = rxdocGovTalk.createTextNode(SummarySAPcompensation)

        ' NIC becomes Summary's first child because BuildEOYHeader calls BuildNIC before BuildPAYE
        ' and BuildCombined.
        rxeleSummary.appendChild(xeleNIC)

        xeleTotalNIC.appendChild(xtxtTotalNIC)
        xeleNIC.appendChild(xeleTotalNIC)

        xeleSSPSMPOSPPASPPandSAPfunding.appendChild(xtxtSSPSMPOSPPASPPandSAPfunding)
        xeleNIC.appendChild(xeleSSPSMPOSPPASPPandSAPfunding)

        xeleSSP.appendChild(xtxtSSP)
        xeleNIC.appendChild(xeleSSP)

        xeleSMP.appendChild(xtxtSMP)
        xeleNIC.appendChild(xeleSMP)

        xeleSMPcomp.appendChild(xtxtSMPcomp)
        xeleNIC.appendChild(xeleSMPcomp)

        xeleOSPP.appendChild(xtxtOSPP)
        xeleNIC.appendChild(xeleOSPP)

        xeleOSPPcomp.appendChild(xtxtOSPPcomp)
        xeleNIC.appendChild(xeleOSPPcomp)

        xeleASPP.appendChild(xtxtASPP)
        xeleNIC.appendChild(xeleASPP)

        xeleASPPcomp.appendChild(xtxtASPPcomp)
        xeleNIC.appendChild(xeleASPPcomp)

        xeleSAP.appendChild(xtxtSAP)
        xeleNIC.appendChild(xeleSAP)

        xeleSAPcomp.appendChild(xtxtSAPcomp)
        xeleNIC.appendChild(xeleSAPcomp)
        Return True
' On failure, the source is tagged with BuildNIC before re-raising.
BuildNIC_error:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                'FROM: <PROJECT>.<FILE/CLASS>.<PROCEDURE>
                .Source = "clsEndOfYearHeader.BuildNIC"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Writes the PAYE element with P14Tax, TaxAdvance and TotalTax, in that order, as Summary's
    ''' second child.
    ''' </summary>
    Public Function BuildPAYE(ByRef rxdocGovTalk As MSXML2.DOMDocument30,
                              ByRef rxeleSummary As MSXML2.IXMLDOMElement) As Boolean
        On Error GoTo BuildPAYE_error
        Dim xelePAYE As MSXML2.IXMLDOMElement
        Dim xeleP14Tax As MSXML2.IXMLDOMElement
        Dim xeleTaxAdvance As MSXML2.IXMLDOMElement
        Dim xeleTotalTax As MSXML2.IXMLDOMElement

        Dim xtxtP14Tax As MSXML2.IXMLDOMText
        Dim xtxtTaxAdvance As MSXML2.IXMLDOMText
        Dim xtxtTotalTax As MSXML2.IXMLDOMText

        xelePAYE = rxdocGovTalk.createElement("PAYE")

        xeleP14Tax = rxdocGovTalk.createElement("P14Tax")
        xtxtP14Tax = rxdocGovTalk.createTextNode(SummaryP14Tax)

        xeleTaxAdvance = rxdocGovTalk.createElement("TaxAdvance")
        xtxtTaxAdvance = rxdocGovTalk.createTextNode(SummaryTaxAdvance)

        xeleTotalTax = rxdocGovTalk.createElement("TotalTax")
        xtxtTotalTax = rxdocGovTalk.createTextNode(SummaryTotalTax)

        ' PAYE is attached to Summary first, and the three amounts are then added in the order the
        ' XML needs.
        rxeleSummary.appendChild(xelePAYE)

        xeleP14Tax.appendChild(xtxtP14Tax)
        xelePAYE.appendChild(xeleP14Tax)

        xeleTaxAdvance.appendChild(xtxtTaxAdvance)
        xelePAYE.appendChild(xeleTaxAdvance)

        xeleTotalTax.appendChild(xtxtTotalTax)
        xelePAYE.appendChild(xeleTotalTax)
        Return True
' On failure, the source is tagged with BuildPAYE before re-raising.
BuildPAYE_error:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                'FROM: <PROJECT>.<FILE/CLASS>.<PROCEDURE>
                .Source = "clsEndOfYearHeader.BuildPAYE"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Writes CombinedAmounts as Summary's last child. Its twelve children run from TotalTaxAndNIC
    ''' through TotalAfterCISdeductions, in the append order below.
    ''' </summary>
    Public Function BuildCombined(ByRef rxdocGovTalk As MSXML2.DOMDocument30,
                                  ByRef rxeleSummary As MSXML2.IXMLDOMElement) As Boolean
        On Error GoTo BuildCombined_error
        Dim xeleCombined As MSXML2.IXMLDOMElement
        Dim xeleNetStatPayRecovered As MSXML2.IXMLDOMElement
        Dim xeleCombinedLessStatutoryRecovered As MSXML2.IXMLDOMElement
        Dim xeleTotalTaxAndNIC As MSXML2.IXMLDOMElement
        Dim xeleStudentLoan As MSXML2.IXMLDOMElement
        Dim xeleTotalNICsTaxAndStudentLoan As MSXML2.IXMLDOMElement
        Dim xeleSubcontractorTax As MSXML2.IXMLDOMElement
        Dim xeleTotalPayable As MSXML2.IXMLDOMElement
        Dim xeleTotalPaid As MSXML2.IXMLDOMElement
        Dim xeleIncentivePayment As MSXML2.IXMLDOMElement
        Dim xeleTotalRemainingToPay As MSXML2.IXMLDOMElement
        Dim xeleCISdeductions As MSXML2.IXMLDOMElement
        Dim xeleTotalAfterCISdeductions As MSXML2.IXMLDOMElement

        Dim xtxtTotalTaxAndNIC As MSXML2.IXMLDOMText
        Dim xtxtStudentLoan As MSXML2.IXMLDOMText
        Dim xtxtTotalNICsTaxAndStudentLoan As MSXML2.IXMLDOMText
        Dim xtxtNetStatPayRecovered As MSXML2.IXMLDOMText
        Dim xtxtCombinedLessStatutoryRecovered As MSXML2.IXMLDOMText
        Dim xtxtSubcontractorTax As MSXML2.IXMLDOMText
        Dim xtxtTotalPayable As MSXML2.IXMLDOMText
        Dim xtxtTotalPaid As MSXML2.IXMLDOMText
        Dim xtxtIncentivePayment As MSXML2.IXMLDOMText
        Dim xtxtTotalRemainingToPay As MSXML2.IXMLDOMText
        Dim xtxtCISdeductions As MSXML2.IXMLDOMText
        Dim xtxtTotalAfterCISdeductions As MSXML2.IXMLDOMText

        xeleCombined = rxdocGovTalk.createElement("CombinedAmounts")
        xeleTotalTaxAndNIC = rxdocGovTalk.createElement("TotalTaxAndNIC")
        xtxtTotalTaxAndNIC = rxdocGovTalk.createTextNode(SummaryTotalTaxAndNIC)

        xeleStudentLoan = rxdocGovTalk.createElement("StudentLoan")
        ' The StudentLoan getter returns the truncated whole-pound text with ".00" appended by its
        ' setter.
        xtxtStudentLoan = rxdocGovTalk.createTextNode(SummaryStudentLoan)

        xeleTotalNICsTaxAndStudentLoan = rxdocGovTalk.createElement("TotalNICsTaxAndStudentLoan")
        ' The element is named TotalNICsTaxAndStudentLoan, while its value comes from the
        ' SummaryTotalNICsTaxAndSLoan property.
        xtxtTotalNICsTaxAndStudentLoan = rxdocGovTalk.createTextNode(SummaryTotalNICsTaxAndSLoan)

        xeleNetStatPayRecovered = rxdocGovTalk.createElement("NetStatutoryPaymentsRecovered")
        ' The element name NetStatutoryPaymentsRecovered differs from the property it reads,
        ' SummaryNetStatPayRecovered.
        xtxtNetStatPayRecovered = rxdocGovTalk.createTextNode(SummaryNetStatPayRecovered)

        xeleCombinedLessStatutoryRecovered = rxdocGovTalk.createElement("CombinedLessStatutoryRecovered")
        ' This value is not rounded on set, so it is written exactly as the caller supplied it.
        xtxtCombinedLessStatutoryRecovered = rxdocGovTalk.createTextNode(CombinedLessStatutoryRecovered)

        xeleSubcontractorTax = rxdocGovTalk.createElement("SubcontractorTax")
        xtxtSubcontractorTax = rxdocGovTalk.createTextNode(SummarySubcontractorTax)

        xeleTotalPayable = rxdocGovTalk.createElement("TotalPayable")
        xtxtTotalPayable = rxdocGovTalk.createTextNode(SummaryTotalPayable)

        xeleTotalPaid = rxdocGovTalk.createElement("TotalPaid")
        xtxtTotalPaid = rxdocGovTalk.createTextNode(SummaryTotalPaid)

        xeleIncentivePayment = rxdocGovTalk.createElement("IncentivePayment")
        xtxtIncentivePayment = rxdocGovTalk.createTextNode(SummaryIncentivePayment)

        xeleTotalRemainingToPay = rxdocGovTalk.createElement("TotalRemainingToPay")
        xtxtTotalRemainingToPay = rxdocGovTalk.createTextNode(SummaryTotalRemainingToPay)

        xeleCISdeductions = rxdocGovTalk.createElement("CISdeductions")
        ' This is the one amount formatted when read. The getter applies the ################0.00
        ' pattern to the raw stored value.
        xtxtCISdeductions = rxdocGovTalk.createTextNode(SummaryCISdeductions)

        xeleTotalAfterCISdeductions = rxdocGovTalk.createElement("TotalAfterCISdeductions")
        ' Written unrounded, as stored.
        xtxtTotalAfterCISdeductions = rxdocGovTalk.createTextNode(SummaryTotalAfterCISdeductions)

        ' CombinedAmounts follows NIC and PAYE inside Summary because of the call order in
        ' BuildEOYHeader.
        rxeleSummary.appendChild(xeleCombined)

        xeleTotalTaxAndNIC.appendChild(xtxtTotalTaxAndNIC)
        xeleCombined.appendChild(xeleTotalTaxAndNIC)

        xeleStudentLoan.appendChild(xtxtStudentLoan)
        xeleCombined.appendChild(xeleStudentLoan)

        xeleTotalNICsTaxAndStudentLoan.appendChild(xtxtTotalNICsTaxAndStudentLoan)
        xeleCombined.appendChild(xeleTotalNICsTaxAndStudentLoan)

        xeleNetStatPayRecovered.appendChild(xtxtNetStatPayRecovered)
        xeleCombined.appendChild(xeleNetStatPayRecovered)

        xeleCombinedLessStatutoryRecovered.appendChild(xtxtCombinedLessStatutoryRecovered)
        xeleCombined.appendChild(xeleCombinedLessStatutoryRecovered)

        xeleSubcontractorTax.appendChild(xtxtSubcontractorTax)
        xeleCombined.appendChild(xeleSubcontractorTax)

        xeleTotalPayable.appendChild(xtxtTotalPayable)
        xeleCombined.appendChild(xeleTotalPayable)

        xeleTotalPaid.appendChild(xtxtTotalPaid)
        xeleCombined.appendChild(xeleTotalPaid)

        xeleIncentivePayment.appendChild(xtxtIncentivePayment)
        xeleCombined.appendChild(xeleIncentivePayment)

        xeleTotalRemainingToPay.appendChild(xtxtTotalRemainingToPay)
        xeleCombined.appendChild(xeleTotalRemainingToPay)

        xeleCISdeductions.appendChild(xtxtCISdeductions)
        xeleCombined.appendChild(xeleCISdeductions)

        xeleTotalAfterCISdeductions.appendChild(xtxtTotalAfterCISdeductions)
        xeleCombined.appendChild(xeleTotalAfterCISdeductions)
        Return True
' On failure, the source is tagged with BuildCombined before re-raising, matching the other
' builders.
BuildCombined_error:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                'FROM: <PROJECT>.<FILE/CLASS>.<PROCEDURE>
                .Source = "clsEndOfYearHeader.BuildCombined"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
End Class
