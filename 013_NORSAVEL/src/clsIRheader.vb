''' <summary>
''' Holds the header values for a GovTalk taxation message and writes them into an MSXML DOM as the
''' nested Body, IRenvelope and IRheader elements. Callers set the properties first and then call
''' BuildIRHeader. It runs BuildHeader, BuildPrincipal, BuildAgent and BuildManifest in that order,
''' so the IRheader children come out as optional TestMessage, Keys, PeriodEnd, optional Principal,
''' optional Agent, DefaultCurrency, optional IRmark and Sender. BuildHeader creates the IRheader
''' and IRenvelope and hands them back through ByRef parameters, and every later builder appends to
''' that same IRheader. The submission kind is read from the shared gobjGlobalData.FBIType, which
''' chooses the envelope namespace and whether TestMessage and IRmark appear.
''' </summary>
Friend Class clsIRheader

#Region "Constants"
    ''' <summary>
    ''' Put in front of a method label in Err.Source when an error raised in this class still
    ''' carries the assembly name as its source, so the rethrown error shows which builder failed.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "clsIRheader"
#End Region

#Region "Private Member Variables"
    ''' <summary>
    ''' Tax office number, reference and period end are stored exactly as set, with no format check,
    ''' and BuildHeader writes them as element text.
    ''' </summary>
    Private mstrTaxOfficeNumber As String
    Private mstrTaxOfficeReference As String
    Private mstrTestMessage As String
    Private mstrPeriodEnd As String
    Private mstrPrincipalTitle As String
    Private mstrPrincipalForename1 As String
    Private mstrPrincipalForename2 As String
    Private mstrPrincipalSurname As String
    Private mstrPrincipalEmail As String
    ''' <summary>
    ''' The email, phone and fax type fields are held in this enum type, but the public properties
    ''' read and write them as Integer. The setters do not limit the value to the enum's members,
    ''' and the stored value is later handed to ConvertEnumToString to make a Type attribute.
    ''' </summary>
    Private mlngPrincipalEmailType As modEnums.qgWorkHomeType
    Private mblnPrincipalEmailPreferred As Boolean
    Private mblnPrincipalPhonePreferred As Boolean
    Private mlngPrincipalPhoneType As modEnums.qgWorkHomeType
    Private mblnPrincipalPhoneMobile As Boolean
    Private mstrPrincipalPhoneNumber As String
    Private mstrPrincipalPhoneExt As String
    Private mblnPrincipalFaxMobile As Boolean
    Private mlngPrincipalFaxType As modEnums.qgWorkHomeType
    Private mblnPrincipalFaxPreferred As Boolean
    Private mstrPrincipalFaxNumber As String
    Private mstrPrincipalFaxExt As String
    ''' <summary>
    ''' Decides whether an Agent block is written at all. BuildIRHeader calls BuildAgent only when
    ''' this value is not blank after trimming, so "   " counts as absent.
    ''' </summary>
    Private mstrAgentId As String
    Private mstrAgentCompany As String
    Private mstrAgentAddressLine1 As String
    Private mstrAgentAddressLine2 As String
    Private mstrAgentAddressLine3 As String
    Private mstrAgentAddressLine4 As String
    Private mstrAgentAddressPostCode As String
    Private mstrAgentAddressCountry As String
    Private mstrAgentTitle As String
    Private mstrAgentForename1 As String
    Private mstrAgentForename2 As String
    Private mstrAgentSurname As String
    Private mstrAgentEmail As String
    Private mlngAgentEmailType As modEnums.qgWorkHomeType
    Private mblnAgentEmailPreferred As Boolean
    Private mblnAgentPhonePreferred As Boolean
    Private mlngAgentPhoneType As modEnums.qgWorkHomeType
    Private mblnAgentPhoneMobile As Boolean
    Private mstrAgentPhoneNumber As String
    Private mstrAgentPhoneExt As String
    Private mblnAgentFaxMobile As Boolean
    Private mlngAgentFaxType As modEnums.qgWorkHomeType
    Private mblnAgentFaxPreferred As Boolean
    Private mstrAgentFaxNumber As String
    Private mstrAgentFaxExt As String
    ''' <summary>
    ''' Becomes the text of the Sender element, which BuildManifest always writes as the last
    ''' IRheader child.
    ''' </summary>
    Private mstrSender As String
#End Region

    Public Property Sender() As String
        Get
            Sender = mstrSender
        End Get

        Set(ByVal Value As String)
            mstrSender = Value
        End Set
    End Property

    ''' <summary>
    ''' Text for the TestMessage element. BuildHeader reads it for every kind except NVR, but
    ''' attaches the element only for kinds outside its exclusion list.
    ''' </summary>
    Public Property TestMessage() As String
        Get
            TestMessage = mstrTestMessage
        End Get
        Set(ByVal Value As String)
            mstrTestMessage = Value
        End Set
    End Property

    Public ReadOnly Property TopElementName() As String
        Get
            TopElementName = "EndOfYearReturn"
        End Get
    End Property

    Public ReadOnly Property EOYSchemaVersion() As String
        Get
            EOYSchemaVersion = "2004-v1.2"
        End Get
    End Property

    ''' <summary>
    ''' Fixed currency code. BuildManifest writes it as the DefaultCurrency text for every
    ''' submission kind.
    ''' </summary>
    Public ReadOnly Property DefaultCurrency() As String
        Get
            DefaultCurrency = "GBP"
        End Get
    End Property

    ''' <summary>
    ''' Country and post code are stored and returned as given, without the 35-character cut that
    ''' the address lines get.
    ''' </summary>
    Public Property AgentAddressCountry() As String
        Get
            AgentAddressCountry = mstrAgentAddressCountry
        End Get
        Set(ByVal Value As String)
            mstrAgentAddressCountry = Value
        End Set
    End Property
    Public Property AgentAddressPostCode() As String
        Get
            AgentAddressPostCode = mstrAgentAddressPostCode
        End Get
        Set(ByVal Value As String)
            mstrAgentAddressPostCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Address lines are cut to their first 35 characters when read, not when stored, so the field
    ''' keeps the full text. Every reader, including the length tests in BuildAgent, sees at most 35
    ''' characters: a 40-character line is written as its first 35.
    ''' </summary>
    Public Property AgentAddressLine1() As String
        Get
            AgentAddressLine1 = Left(mstrAgentAddressLine1, 35)
        End Get
        Set(ByVal Value As String)
            mstrAgentAddressLine1 = Value
        End Set
    End Property

    Public Property AgentAddressLine2() As String
        Get
            AgentAddressLine2 = Left(mstrAgentAddressLine2, 35)
        End Get
        Set(ByVal Value As String)
            mstrAgentAddressLine2 = Value
        End Set
    End Property

    Public Property AgentAddressLine3() As String
        Get
            AgentAddressLine3 = Left(mstrAgentAddressLine3, 35)
        End Get
        Set(ByVal Value As String)
            mstrAgentAddressLine3 = Value
        End Set
    End Property
    Public Property AgentAddressLine4() As String
        Get
            AgentAddressLine4 = Left(mstrAgentAddressLine4, 35)
        End Get
        Set(ByVal Value As String)
            mstrAgentAddressLine4 = Left(Value, 35)
        End Set
    End Property
    ''' <summary>
    ''' The company name is cut to 35 characters on read, and BuildAgent both tests and writes the
    ''' cut value.
    ''' </summary>
    Public Property AgentCompany() As String
        Get
            AgentCompany = Left(mstrAgentCompany, 35)
        End Get
        Set(ByVal Value As String)
            mstrAgentCompany = Value
        End Set
    End Property
    Public Property AgentId() As String
        Get
            AgentId = mstrAgentId
        End Get
        Set(ByVal Value As String)
            mstrAgentId = Value
        End Set
    End Property

    ''' <summary>
    ''' Written as the fax Extension element only when it is non-empty and a principal fax number is
    ''' also set.
    ''' </summary>
    Public Property PrincipalFaxExt() As String
        Get
            PrincipalFaxExt = mstrPrincipalFaxExt
        End Get
        Set(ByVal Value As String)
            mstrPrincipalFaxExt = Value
        End Set
    End Property

    Public Property PrincipalFaxNumber() As String
        Get
            PrincipalFaxNumber = mstrPrincipalFaxNumber
        End Get
        Set(ByVal Value As String)
            mstrPrincipalFaxNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Boolean flags like this one are turned into attribute text by ConvertEnumToString, which the
    ''' builders call with a first argument of 3 for the flags.
    ''' </summary>
    Public Property PrincipalFaxPreferred() As Boolean
        Get
            PrincipalFaxPreferred = mblnPrincipalFaxPreferred
        End Get
        Set(ByVal Value As Boolean)
            mblnPrincipalFaxPreferred = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Integer although the backing field is a qgWorkHomeType. BuildPrincipal passes it
    ''' to ConvertEnumToString with a first argument of 4 to produce the Fax Type attribute.
    ''' </summary>
    Public Property PrincipalFaxType() As Integer
        Get
            PrincipalFaxType = mlngPrincipalFaxType
        End Get
        Set(ByVal Value As Integer)
            mlngPrincipalFaxType = Value
        End Set
    End Property

    ''' <summary>
    ''' Only used when a principal fax number is set; it then becomes the Mobile attribute of the
    ''' Fax element.
    ''' </summary>
    Public Property PrincipalFaxMobile() As Boolean
        Get
            PrincipalFaxMobile = mblnPrincipalFaxMobile
        End Get
        Set(ByVal Value As Boolean)
            mblnPrincipalFaxMobile = Value
        End Set
    End Property

    Public Property PrincipalPhoneExt() As String
        Get
            PrincipalPhoneExt = mstrPrincipalPhoneExt
        End Get
        Set(ByVal Value As String)
            mstrPrincipalPhoneExt = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-empty phone number is what triggers the Telephone element. The mobile, preferred, type
    ''' and extension values are ignored while it is empty.
    ''' </summary>
    Public Property PrincipalPhoneNumber() As String
        Get
            PrincipalPhoneNumber = mstrPrincipalPhoneNumber
        End Get
        Set(ByVal Value As String)
            mstrPrincipalPhoneNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Becomes the Mobile attribute of the principal Telephone element, via ConvertEnumToString
    ''' with first argument 3.
    ''' </summary>
    Public Property PrincipalPhoneMobile() As Boolean
        Get
            PrincipalPhoneMobile = mblnPrincipalPhoneMobile
        End Get
        Set(ByVal Value As Boolean)
            mblnPrincipalPhoneMobile = Value
        End Set
    End Property

    Public Property PrincipalPhoneType() As Integer
        Get
            PrincipalPhoneType = mlngPrincipalPhoneType
        End Get
        Set(ByVal Value As Integer)
            mlngPrincipalPhoneType = Value
        End Set
    End Property

    Public Property PrincipalPhonePreferred() As Boolean
        Get
            PrincipalPhonePreferred = mblnPrincipalPhonePreferred
        End Get
        Set(ByVal Value As Boolean)
            mblnPrincipalPhonePreferred = Value
        End Set
    End Property

    Public Property PrincipalEmailPreferred() As Boolean
        Get
            PrincipalEmailPreferred = mblnPrincipalEmailPreferred
        End Get
        Set(ByVal Value As Boolean)
            mblnPrincipalEmailPreferred = Value
        End Set
    End Property

    ''' <summary>
    ''' Becomes the Type attribute of the principal Email element, via ConvertEnumToString with
    ''' first argument 4.
    ''' </summary>
    Public Property PrincipalEmailType() As Integer
        Get
            PrincipalEmailType = mlngPrincipalEmailType
        End Get
        Set(ByVal Value As Integer)
            mlngPrincipalEmailType = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-empty value triggers the Email element; the email type and preferred flag only matter
    ''' then.
    ''' </summary>
    Public Property PrincipalEmail() As String
        Get
            PrincipalEmail = mstrPrincipalEmail
        End Get
        Set(ByVal Value As String)
            mstrPrincipalEmail = Value
        End Set
    End Property

    ''' <summary>
    ''' Surname and first forename together gate the whole Principal block. If either is empty,
    ''' BuildPrincipal writes nothing for the principal, not even email or phone.
    ''' </summary>
    Public Property PrincipalSurname() As String
        Get
            PrincipalSurname = mstrPrincipalSurname
        End Get
        Set(ByVal Value As String)
            mstrPrincipalSurname = Value
        End Set
    End Property

    Public Property PrincipalForename1() As String
        Get
            PrincipalForename1 = mstrPrincipalForename1
        End Get
        Set(ByVal Value As String)
            mstrPrincipalForename1 = Value
        End Set
    End Property

    Public Property PrincipalForename2() As String
        Get
            PrincipalForename2 = mstrPrincipalForename2
        End Get
        Set(ByVal Value As String)
            mstrPrincipalForename2 = Value
        End Set
    End Property

    Public Property PrincipalTitle() As String
        Get
            PrincipalTitle = mstrPrincipalTitle
        End Get
        Set(ByVal Value As String)
            ' "(None)" clears the title. Any other value has dots turned into spaces, outer spaces
            ' trimmed, and is cut to 4 characters: "Mrs." becomes "Mrs", "Prof." becomes "Prof",
            ' and "Rev. Dr." becomes "Rev  Dr" after trimming and then "Rev " after the cut,
            ' keeping the inner space. The getter returns the stored result unchanged.
            If Value = "(None)" Then
                mstrPrincipalTitle = ""
            Else
                Value = Left(Trim(Replace(Value, ".", " ")), 4)
                mstrPrincipalTitle = Value
            End If
        End Set
    End Property

    Public Property PeriodEnd() As String
        Get
            PeriodEnd = mstrPeriodEnd
        End Get
        Set(ByVal Value As String)
            mstrPeriodEnd = Value
        End Set
    End Property

    ''' <summary>
    ''' Written by BuildHeader as the first Key with Type "TaxOfficeNumber"; the reference follows
    ''' as the second Key.
    ''' </summary>
    Public Property TaxOfficeNumber() As String
        Get
            TaxOfficeNumber = mstrTaxOfficeNumber
        End Get
        Set(ByVal Value As String)
            mstrTaxOfficeNumber = Value
        End Set
    End Property

    Public Property TaxOfficeReference() As String
        Get
            TaxOfficeReference = mstrTaxOfficeReference
        End Get
        Set(ByVal Value As String)
            mstrTaxOfficeReference = Value
        End Set
    End Property

    Public Property AgentFaxExt() As String
        Get
            AgentFaxExt = mstrAgentFaxExt
        End Get
        Set(ByVal Value As String)
            mstrAgentFaxExt = Value
        End Set
    End Property

    Public Property AgentFaxNumber() As String
        Get
            AgentFaxNumber = mstrAgentFaxNumber
        End Get
        Set(ByVal Value As String)
            mstrAgentFaxNumber = Value
        End Set
    End Property

    Public Property AgentFaxPreferred() As Boolean
        Get
            AgentFaxPreferred = mblnAgentFaxPreferred
        End Get
        Set(ByVal Value As Boolean)
            mblnAgentFaxPreferred = Value
        End Set
    End Property

    Public Property AgentFaxType() As Integer
        Get
            AgentFaxType = mlngAgentFaxType
        End Get
        Set(ByVal Value As Integer)
            mlngAgentFaxType = Value
        End Set
    End Property

    Public Property AgentFaxMobile() As Boolean
        Get
            AgentFaxMobile = mblnAgentFaxMobile
        End Get
        Set(ByVal Value As Boolean)
            mblnAgentFaxMobile = Value
        End Set
    End Property

    Public Property AgentPhoneExt() As String
        Get
            AgentPhoneExt = mstrAgentPhoneExt
        End Get
        Set(ByVal Value As String)
            mstrAgentPhoneExt = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-empty agent phone number triggers the agent Telephone element. That element only
    ''' reaches the output when the agent also has a forename or surname.
    ''' </summary>
    Public Property AgentPhoneNumber() As String
        Get
            AgentPhoneNumber = mstrAgentPhoneNumber
        End Get
        Set(ByVal Value As String)
            mstrAgentPhoneNumber = Value
        End Set
    End Property

    Public Property AgentPhoneMobile() As Boolean
        Get
            AgentPhoneMobile = mblnAgentPhoneMobile
        End Get
        Set(ByVal Value As Boolean)
            mblnAgentPhoneMobile = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Integer over a qgWorkHomeType field; BuildAgent converts it with
    ''' ConvertEnumToString using first argument 4.
    ''' </summary>
    Public Property AgentPhoneType() As Integer
        Get
            AgentPhoneType = mlngAgentPhoneType
        End Get
        Set(ByVal Value As Integer)
            mlngAgentPhoneType = Value
        End Set
    End Property

    Public Property AgentPhonePreferred() As Boolean
        Get
            AgentPhonePreferred = mblnAgentPhonePreferred
        End Get
        Set(ByVal Value As Boolean)
            mblnAgentPhonePreferred = Value
        End Set
    End Property

    Public Property AgentEmailPreferred() As Boolean
        Get
            AgentEmailPreferred = mblnAgentEmailPreferred
        End Get
        Set(ByVal Value As Boolean)
            mblnAgentEmailPreferred = Value
        End Set
    End Property

    Public Property AgentEmailType() As Integer
        Get
            AgentEmailType = mlngAgentEmailType
        End Get
        Set(ByVal Value As Integer)
            mlngAgentEmailType = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-empty agent email is built into an Email element, but it is attached only inside the
    ''' agent Contact, which needs a forename or surname.
    ''' </summary>
    Public Property AgentEmail() As String
        Get
            AgentEmail = mstrAgentEmail
        End Get
        Set(ByVal Value As String)
            mstrAgentEmail = Value
        End Set
    End Property

    ''' <summary>
    ''' Agent name parts are cut to 35 characters on read, and BuildAgent's presence tests and
    ''' written text both use the cut values.
    ''' </summary>
    Public Property AgentSurname() As String
        Get
            AgentSurname = Left(mstrAgentSurname, 35)
        End Get
        Set(ByVal Value As String)
            mstrAgentSurname = Value
        End Set
    End Property

    Public Property AgentForename1() As String
        Get
            AgentForename1 = Left(mstrAgentForename1, 35)
        End Get
        Set(ByVal Value As String)
            mstrAgentForename1 = Value
        End Set
    End Property

    Public Property AgentForename2() As String
        Get
            AgentForename2 = Left(mstrAgentForename2, 35)
        End Get
        Set(ByVal Value As String)
            mstrAgentForename2 = Value
        End Set
    End Property

    Public Property AgentTitle() As String
        Get
            AgentTitle = mstrAgentTitle
        End Get
        Set(ByVal Value As String)
            ' Same normalisation as PrincipalTitle: "(None)" clears the title, otherwise dots
            ' become spaces and the value is trimmed and cut to 4 characters. The agent title is
            ' written only when the agent also has a surname.
            If Value = "(None)" Then
                mstrAgentTitle = ""
            Else
                Value = Left(Trim(Replace(Value, ".", " ")), 4)
                mstrAgentTitle = Value
            End If
        End Set
    End Property


#Region "Document Building Methods"

    ''' <summary>
    ''' Runs the four builders in the order that fixes the IRheader child order. xeleIRHeader is set
    ''' by BuildHeader and then passed unchanged to the later builders, so BuildHeader must run
    ''' first. The new envelope also reaches the caller through rxeleIRenvelope. Returns True, or
    ''' raises the first builder error after tagging its source.
    ''' </summary>
    Public Function BuildIRHeader(ByRef rxeleRoot As MSXML2.IXMLDOMElement, _
                                ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                ByRef xeleIRHeader As MSXML2.IXMLDOMElement, _
                                ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement) _
                                                 As Boolean


        On Error GoTo ErrLabel


        ' BuildHeader replaces both xeleIRHeader and rxeleIRenvelope with newly created elements,
        ' so whatever the caller passed in is dropped. The next three calls rely on xeleIRHeader
        ' now being the attached IRheader.
        BuildHeader(rxeleRoot, rxdocGovTalk, xeleIRHeader, rxeleIRenvelope)
        BuildPrincipal(rxdocGovTalk, xeleIRHeader)

        ' The Agent block is optional. Trim makes an all-space AgentId count as missing, and then
        ' no Agent element is written.
        If Len(Trim(Me.AgentId)) > 0 Then
            BuildAgent(rxdocGovTalk, xeleIRHeader)
        End If
        ' The manifest comes last, so DefaultCurrency, IRmark and Sender close the IRheader after
        ' Principal and Agent.
        BuildManifest(rxdocGovTalk, xeleIRHeader)

        Return True

        Exit Function

' An error from any of the four calls lands here. A source equal to the assembly name is replaced
' with this class name plus a method label, and Err.Raise rethrows with the original number and
' description. Callers therefore see either True or an exception.
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".BuildXMLHeader"

            .Raise(Err.Number, _
                .Source, _
                Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Creates Body, IRenvelope and IRheader, chains them as root, Body, IRenvelope, IRheader, and
    ''' fills the IRheader with the optional TestMessage, then Keys and PeriodEnd. The envelope's
    ''' xmlns attribute comes from gobjGlobalData.FBIType and, for EPS and EYU, from the matching
    ''' tax-year string. All nodes are created first and attached afterwards, and each attach step
    ''' repeats its creation condition.
    ''' </summary>
    Public Function BuildHeader(ByRef rxeleRoot As MSXML2.IXMLDOMElement, _
                            ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                            ByRef rxeleIRHeader As MSXML2.IXMLDOMElement, _
                            ByRef rxeleIRenvelope As MSXML2.IXMLDOMElement) _
                                            As Boolean

        On Error GoTo ErrLabel

        Dim xeleGovTalkDetails As MSXML2.IXMLDOMElement
        Dim xeleKeys As MSXML2.IXMLDOMElement
        Dim xeleKey As MSXML2.IXMLDOMElement
        Dim xeleKey2 As MSXML2.IXMLDOMElement
        Dim xeletestMessage As MSXML2.IXMLDOMElement = Nothing
        Dim xtxtPeriodEnd As MSXML2.IXMLDOMText
        Dim xeleperiodEnd As MSXML2.IXMLDOMElement
        Dim xtxtTestMessage As MSXML2.IXMLDOMText = Nothing
        Dim xtxtTaxOfficeNumber As MSXML2.IXMLDOMText
        Dim xtxtTaxOfficeReference As MSXML2.IXMLDOMText

        ' This element is named Body and is appended straight under the root element passed in.
        xeleGovTalkDetails = rxdocGovTalk.createElement("Body")
        rxeleIRenvelope = rxdocGovTalk.createElement("IRenvelope")
        ' Each of these kinds gets its own fixed namespace URI: WNU, the five P45 and P46 kinds,
        ' CIS verification, CIS monthly, FPS, EPS, NVR and EYU. Any other kind, P38A for example,
        ' falls through the empty Else and its envelope gets no xmlns attribute at all.
        If gobjGlobalData.FBIType = qgFBIType.qgFBIWNU Then
            rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/WNU")
        Else
            If gobjGlobalData.FBIType = qgFBIType.qgFBIP451 Or _
                gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Or _
                gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Or _
                gobjGlobalData.FBIType = qgFBIType.qgFBIP46Expat Or _
                gobjGlobalData.FBIType = qgFBIType.qgFBIP46Pension Then
                rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/MOV/09-10/1")
            Else
                If gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification Then
                    rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/CISrequest")
                Else
                    If gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Then
                        rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/CISreturn")
                    Else
                        If gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS Then
                            rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")
                        Else
                            If gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS Then
                                ' The EPS tax year is compared as an exact string in the
                                ' "2012-2013" form. Any other text, such as "2018-2019", falls
                                ' back to the same URI as "2017-2018".
                                Select Case gobjGlobalData.EPSTaxYear
                                    Case "2012-2013"
                                        rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/2")
                                    Case "2013-2014"
                                        rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/13-14/2")
                                    Case "2014-2015"
                                        rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/14-15/1")
                                    Case "2015-2016"
                                        rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/15-16/1")
                                    Case "2016-2017"
                                        rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/16-17/1")
                                    Case "2017-2018"
                                        rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/17-18/1")
                                    Case Else
                                        rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/17-18/1")
                                End Select
                            Else
                                If gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_NVR Then
                                    rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/NINOverificationRequest/1")
                                Else
                                    If gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU Then
                                        ' The EYU tax year works the same way. An unmatched year
                                        ' such as "2017-2018" falls back to the URI used for
                                        ' "2016-2017".
                                        Select Case gobjGlobalData.EYUTaxYear
                                            Case "2012-2013"
                                                rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/12-13/1")
                                            Case "2013-2014"
                                                rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/13-14/3")
                                            Case "2014-2015"
                                                rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/14-15/1")
                                            Case "2015-2016"
                                                rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/15-16/1")
                                            Case "2016-2017"
                                                rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/16-17/1")
                                            Case Else
                                                rxeleIRenvelope.setAttribute("xmlns", "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/16-17/1")
                                        End Select
                                    Else
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The new IRheader is assigned to the ByRef parameter, so the caller and the later
        ' builders receive this element.
        rxeleIRHeader = rxdocGovTalk.createElement("IRheader")

        ' TestMessage nodes are built for every kind except NVR; whether they are attached is
        ' decided separately below.
        If gobjGlobalData.FBIType <> qgFBIType.qgFBI_RTI_NVR Then
            xeletestMessage = rxdocGovTalk.createElement("TestMessage")
            xtxtTestMessage = rxdocGovTalk.createTextNode(TestMessage)
        End If

        ' Two Key elements under Keys carry the tax office number and reference as text, told
        ' apart only by their Type attribute.
        xeleKeys = rxdocGovTalk.createElement("Keys")
        xeleKey = rxdocGovTalk.createElement("Key")
        xtxtTaxOfficeNumber = rxdocGovTalk.createTextNode(TaxOfficeNumber)
        xeleKey.setAttribute("Type", "TaxOfficeNumber")

        xeleKey2 = rxdocGovTalk.createElement("Key")
        xtxtTaxOfficeReference = rxdocGovTalk.createTextNode(TaxOfficeReference)
        xeleKey2.setAttribute("Type", "TaxOfficeReference")

        xeleperiodEnd = rxdocGovTalk.createElement("PeriodEnd")
        xtxtPeriodEnd = rxdocGovTalk.createTextNode(PeriodEnd)

        ' Attaching starts only after every node exists. If any create call raises, nothing has
        ' yet been added under rxeleRoot.
        rxeleRoot.appendChild(xeleGovTalkDetails)
        xeleGovTalkDetails.appendChild(rxeleIRenvelope)
        rxeleIRenvelope.appendChild(rxeleIRHeader)

        ' TestMessage is attached only for kinds outside this list. NVR is in the list, so the
        ' Nothing left by the earlier NVR guard is never appended. A kind added to the earlier
        ' creation exclusion must also appear here.
        If gobjGlobalData.FBIType <> qgFBIType.qgFBIP451 _
        And gobjGlobalData.FBIType <> qgFBIType.qgFBIP453 _
        And gobjGlobalData.FBIType <> qgFBIType.qgFBIWNU _
        And gobjGlobalData.FBIType <> qgFBIType.qgFBIP46 _
        And gobjGlobalData.FBIType <> qgFBIType.qgFBIP46Expat _
        And gobjGlobalData.FBIType <> qgFBIType.qgFBIP46Pension _
        And gobjGlobalData.FBIType <> qgFBIType.qgFBIP38A _
        And gobjGlobalData.FBIType <> qgFBIType.qgFBICISVerification _
        And gobjGlobalData.FBIType <> qgFBIType.qgFBICISMonthly _
        And gobjGlobalData.FBIType <> qgFBIType.qgFBI_RTI_FPS _
        And gobjGlobalData.FBIType <> qgFBIType.qgFBI_RTI_EPS _
        And gobjGlobalData.FBIType <> qgFBIType.qgFBI_RTI_NVR _
        And gobjGlobalData.FBIType <> qgFBIType.qgFBI_RTI_EYU Then

            xeletestMessage.appendChild(xtxtTestMessage)
            rxeleIRHeader.appendChild(xeletestMessage)


        End If

        ' Keys is attached to IRheader before its Key children are filled in. The resulting order
        ' under IRheader is TestMessage if present, then Keys, then PeriodEnd.
        rxeleIRHeader.appendChild(xeleKeys)
        xeleKey.appendChild(xtxtTaxOfficeNumber)
        xeleKeys.appendChild(xeleKey)
        xeleKey2.appendChild(xtxtTaxOfficeReference)
        xeleKeys.appendChild(xeleKey2)

        xeleperiodEnd.appendChild(xtxtPeriodEnd)
        rxeleIRHeader.appendChild(xeleperiodEnd)

        Return True

        Exit Function
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".BuildHeader"

            .Raise(Err.Number, _
                .Source, _
                Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Adds Principal and then Contact under the given IRheader. Contact holds Name (Ttl, Fore,
    ''' Fore, Sur) followed by optional Email, Telephone and Fax. Nothing is written unless both
    ''' PrincipalForename1 and PrincipalSurname are non-empty. Returns True or re-raises.
    ''' </summary>
    Public Function BuildPrincipal(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                ByRef rxeleIRHeader As MSXML2.IXMLDOMElement) _
                                                    As Boolean

        Dim strType As String
        Dim strPreferred As String
        Dim strMobile As String

        Dim xeleContact As MSXML2.IXMLDOMElement
        Dim xeleEmail As MSXML2.IXMLDOMElement
        Dim xeleName As MSXML2.IXMLDOMElement
        Dim xeleTtl As MSXML2.IXMLDOMElement = Nothing
        Dim xeleFore1 As MSXML2.IXMLDOMElement
        Dim xeleFore2 As MSXML2.IXMLDOMElement
        Dim xeleSur As MSXML2.IXMLDOMElement
        Dim xelePrincipal As MSXML2.IXMLDOMElement
        Dim xeletelePhone As MSXML2.IXMLDOMElement
        Dim xeleNumber As MSXML2.IXMLDOMElement
        Dim xeleExtension As MSXML2.IXMLDOMElement
        Dim xeleFax As MSXML2.IXMLDOMElement
        Dim xeleFaxNumber As MSXML2.IXMLDOMElement
        Dim xeleFaxExt As MSXML2.IXMLDOMElement

        Dim xtxtTitle As MSXML2.IXMLDOMText = Nothing
        Dim xtxtFore1 As MSXML2.IXMLDOMText
        Dim xtxtFore2 As MSXML2.IXMLDOMText
        Dim xeletestSur As MSXML2.IXMLDOMText
        Dim xtxtEmail As MSXML2.IXMLDOMText
        Dim xtxtPhoneNumber As MSXML2.IXMLDOMText
        Dim xtxtPhonepExt As MSXML2.IXMLDOMText
        Dim xtxtFaxNumber As MSXML2.IXMLDOMText
        Dim xtxtFaxExt As MSXML2.IXMLDOMText


        ' Optional nodes start as Nothing. The attach phase repeats the same length tests, so a
        ' node is only used after it has been created.
        xeleFore1 = Nothing
        xtxtFore1 = Nothing
        xeleFore2 = Nothing
        xtxtFore2 = Nothing
        xeleEmail = Nothing
        xtxtEmail = Nothing
        xeletelePhone = Nothing
        xeleNumber = Nothing
        xtxtPhoneNumber = Nothing
        xeleExtension = Nothing
        xtxtPhonepExt = Nothing
        xeleFax = Nothing
        xeleFaxNumber = Nothing
        xtxtFaxNumber = Nothing
        xeleFaxExt = Nothing
        xtxtFaxExt = Nothing

        On Error GoTo ErrLabel

        ' These three strings are reused for Email, Telephone and Fax. Each block converts its own
        ' values into them before writing attributes.
        strType = ""
        strPreferred = ""
        strMobile = ""


        ' Len gives 0 for an unset property, so a principal with a surname but no first forename
        ' is dropped entirely.
        If Len(PrincipalForename1) > 0 And Len(PrincipalSurname) > 0 Then

            xelePrincipal = rxdocGovTalk.createElement("Principal")

            xeleContact = rxdocGovTalk.createElement("Contact")
            xeleName = rxdocGovTalk.createElement("Name")

            ' The title text is the value PrincipalTitle's setter already normalised, at most 4
            ' characters.
            If Len(PrincipalTitle) > 0 Then
                If Len(PrincipalSurname) > 0 Then
                    xeleTtl = rxdocGovTalk.createElement("Ttl")
                    xtxtTitle = rxdocGovTalk.createTextNode(PrincipalTitle)
                End If
            End If

            If Len(PrincipalForename1) > 0 Then
                xeleFore1 = rxdocGovTalk.createElement("Fore")
                xtxtFore1 = rxdocGovTalk.createTextNode(PrincipalForename1)
            End If

            ' A second forename becomes a second Fore element after the first.
            If Len(PrincipalForename2) > 0 Then
                xeleFore2 = rxdocGovTalk.createElement("Fore")
                xtxtFore2 = rxdocGovTalk.createTextNode(PrincipalForename2)
            End If

            xeleSur = rxdocGovTalk.createElement("Sur")
            xeletestSur = rxdocGovTalk.createTextNode(PrincipalSurname)

            If Len(PrincipalEmail) > 0 Then
                xeleEmail = rxdocGovTalk.createElement("Email")

                ' ConvertEnumToString receives 4 for type values and 3 for Boolean flags, together
                ' with the string variable that is then written as the attribute value.
                ConvertEnumToString(4, PrincipalEmailType, strType)
                ConvertEnumToString(3, PrincipalEmailPreferred, strPreferred)

                xeleEmail.setAttribute("Preferred", strPreferred)
                xeleEmail.setAttribute("Type", strType)

                xtxtEmail = rxdocGovTalk.createTextNode(PrincipalEmail)
            End If

            ' A Telephone element always gets its Number child; Extension is added only when
            ' PrincipalPhoneExt has text.
            If Len(PrincipalPhoneNumber) > 0 Then


                xeletelePhone = rxdocGovTalk.createElement("Telephone")

                ConvertEnumToString(3, PrincipalPhoneMobile, strMobile)
                ConvertEnumToString(4, PrincipalPhoneType, strType)
                ConvertEnumToString(3, PrincipalPhonePreferred, strPreferred)


                xeletelePhone.setAttribute("Mobile", strMobile)
                xeletelePhone.setAttribute("Preferred", strPreferred)
                xeletelePhone.setAttribute("Type", strType)

                xeleNumber = rxdocGovTalk.createElement("Number")
                xtxtPhoneNumber = rxdocGovTalk.createTextNode(PrincipalPhoneNumber)


                If Len(PrincipalPhoneExt) > 0 Then
                    xeleExtension = rxdocGovTalk.createElement("Extension")
                    xtxtPhonepExt = rxdocGovTalk.createTextNode(PrincipalPhoneExt)
                End If
            End If

            If Len(PrincipalFaxNumber) > 0 Then

                xeleFax = rxdocGovTalk.createElement("Fax")

                ConvertEnumToString(3, PrincipalFaxMobile, strMobile)
                ConvertEnumToString(4, PrincipalFaxType, strType)
                ConvertEnumToString(3, PrincipalFaxPreferred, strPreferred)

                xeleFax.setAttribute("Mobile", strMobile)
                xeleFax.setAttribute("Preferred", strPreferred)
                xeleFax.setAttribute("Type", strType)

                xeleFaxNumber = rxdocGovTalk.createElement("Number")
                xtxtFaxNumber = rxdocGovTalk.createTextNode(PrincipalFaxNumber)

                ' Fax Extension nodes are created whenever a fax number exists, but they are
                ' attached below only when PrincipalFaxExt is non-empty.
                xeleFaxExt = rxdocGovTalk.createElement("Extension")
                xtxtFaxExt = rxdocGovTalk.createTextNode(PrincipalFaxExt)
            End If

            ' This is the attach phase. Each test below matches the test that created the node it
            ' uses, which keeps appendChild away from the Nothing placeholders.
            If Len(PrincipalForename1) > 0 And Len(PrincipalSurname) > 0 Then

                rxeleIRHeader.appendChild(xelePrincipal)
                xelePrincipal.appendChild(xeleContact)

                xeleContact.appendChild(xeleName)

                ' The title is attached before the forenames and surname, giving the order Ttl,
                ' Fore, Fore, Sur inside Name.
                If Len(PrincipalTitle) > 0 And Len(PrincipalSurname) > 0 Then
                    xeleTtl.appendChild(xtxtTitle)
                    xeleName.appendChild(xeleTtl)
                End If

                If Len(PrincipalForename1) > 0 Then
                    xeleFore1.appendChild(xtxtFore1)
                    xeleName.appendChild(xeleFore1)
                End If

                If Len(PrincipalForename2) > 0 Then
                    xeleFore2.appendChild(xtxtFore2)
                    xeleName.appendChild(xeleFore2)
                End If

                xeleSur.appendChild(xeletestSur)
                xeleName.appendChild(xeleSur)

                ' Contact children follow Name in a fixed order: Email, Telephone, then Fax, each
                ' present only when its value is non-empty.
                If Len(PrincipalEmail) > 0 Then
                    xeleEmail.appendChild(xtxtEmail)
                    xeleContact.appendChild(xeleEmail)
                End If

                If Len(PrincipalPhoneNumber) > 0 Then
                    xeleContact.appendChild(xeletelePhone)
                    xeleNumber.appendChild(xtxtPhoneNumber)

                    xeletelePhone.appendChild(xeleNumber)

                    If Len(PrincipalPhoneExt) > 0 Then
                        xeleExtension.appendChild(xtxtPhonepExt)
                        xeletelePhone.appendChild(xeleExtension)
                    End If
                End If

                If Len(PrincipalFaxNumber) > 0 Then
                    xeleContact.appendChild(xeleFax)
                    xeleFaxNumber.appendChild(xtxtFaxNumber)

                    xeleFax.appendChild(xeleFaxNumber)

                    ' With a fax number but no extension, the Fax element holds only Number, even
                    ' though an Extension node was created.
                    If Len(PrincipalFaxExt) > 0 Then
                        xeleFaxExt.appendChild(xtxtFaxExt)
                        xeleFax.appendChild(xeleFaxExt)
                    End If
                End If
            End If
        End If

        Return True

        Exit Function
' Same handling as the other builders: a source equal to the assembly name is relabelled with this
' method, then the error is rethrown with its original number and description.
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".BuildPrincipal"

            .Raise(Err.Number, _
                .Source, _
                Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Adds an Agent element under the given IRheader, always with AgentID, followed by optional
    ''' Company, Address and Contact. It does not test AgentId itself; BuildIRHeader makes that
    ''' check before calling. Name, company and address-line values come through getters that cut
    ''' them to 35 characters.
    ''' </summary>
    Public Function BuildAgent(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                ByRef rxeleIRHeader As MSXML2.IXMLDOMElement) _
                                                As Boolean

        Dim strType As String
        Dim strMobile As String
        Dim strPreferred As String

        Dim xeleAgent As MSXML2.IXMLDOMElement = Nothing
        Dim xeleAgentId As MSXML2.IXMLDOMElement = Nothing
        Dim xeleAgentCompany As MSXML2.IXMLDOMElement
        Dim xeleAddress As MSXML2.IXMLDOMElement
        Dim xeleLine1 As MSXML2.IXMLDOMElement
        Dim xeleLine2 As MSXML2.IXMLDOMElement
        Dim xeleLine3 As MSXML2.IXMLDOMElement
        Dim xeleLine4 As MSXML2.IXMLDOMElement
        Dim xelePostCode As MSXML2.IXMLDOMElement
        Dim xeleCountry As MSXML2.IXMLDOMElement

        Dim xeleContact As MSXML2.IXMLDOMElement
        Dim xeleTitle As MSXML2.IXMLDOMElement
        Dim xeleName As MSXML2.IXMLDOMElement
        Dim xeleFore1 As MSXML2.IXMLDOMElement
        Dim xeleFore2 As MSXML2.IXMLDOMElement
        Dim xeleSur As MSXML2.IXMLDOMElement
        Dim xeleEmail As MSXML2.IXMLDOMElement
        Dim xeleTel As MSXML2.IXMLDOMElement
        Dim xeleNumber As MSXML2.IXMLDOMElement
        Dim xeleExtension As MSXML2.IXMLDOMElement
        Dim xeleFax As MSXML2.IXMLDOMElement
        Dim xeleFaxNumber As MSXML2.IXMLDOMElement
        Dim xeleFaxExt As MSXML2.IXMLDOMElement


        Dim xtxtAgentID As MSXML2.IXMLDOMText = Nothing
        Dim xtxtCompany As MSXML2.IXMLDOMText
        Dim xtxtLine1 As MSXML2.IXMLDOMText
        Dim xtxtLine2 As MSXML2.IXMLDOMText
        Dim xtxtLine3 As MSXML2.IXMLDOMText
        Dim xtxtLine4 As MSXML2.IXMLDOMText
        Dim xtxtPostCode As MSXML2.IXMLDOMText
        Dim xtxtCountry As MSXML2.IXMLDOMText
        Dim xtxtTitle As MSXML2.IXMLDOMText = Nothing
        Dim xtxtFore1 As MSXML2.IXMLDOMText
        Dim xtxtFore2 As MSXML2.IXMLDOMText
        Dim xtxtSur As MSXML2.IXMLDOMText
        Dim xtxtEmail As MSXML2.IXMLDOMText
        Dim xtxtPhoneNumber As MSXML2.IXMLDOMText
        Dim xtxtPhoneExt As MSXML2.IXMLDOMText
        Dim xtxtFaxNumber As MSXML2.IXMLDOMText
        Dim xtxtFaxExt As MSXML2.IXMLDOMText

        xeleAgentCompany = Nothing
        xtxtCompany = Nothing
        xeleAddress = Nothing
        xeleLine1 = Nothing
        xtxtLine1 = Nothing
        xeleLine2 = Nothing
        xtxtLine2 = Nothing
        xeleLine3 = Nothing
        xtxtLine3 = Nothing
        xeleLine4 = Nothing
        xtxtLine4 = Nothing
        xelePostCode = Nothing
        xtxtPostCode = Nothing
        xeleCountry = Nothing
        xtxtCountry = Nothing
        xeleContact = Nothing
        xeleName = Nothing
        xeleTitle = Nothing
        xeleFore1 = Nothing
        xtxtFore1 = Nothing
        xeleFore2 = Nothing
        xtxtFore2 = Nothing
        xeleSur = Nothing
        xtxtSur = Nothing
        xeleEmail = Nothing
        xtxtEmail = Nothing
        xeleTel = Nothing
        xeleNumber = Nothing
        xtxtPhoneNumber = Nothing
        xeleExtension = Nothing
        xtxtPhoneExt = Nothing
        xeleFax = Nothing
        xeleFaxNumber = Nothing
        xtxtFaxNumber = Nothing
        xeleFaxExt = Nothing
        xtxtFaxExt = Nothing

        On Error GoTo ErrLabel

        strType = ""
        strPreferred = ""
        strMobile = ""

        ' Agent and AgentID are always created, so a direct call with an empty AgentId still
        ' writes an empty AgentID element.
        xeleAgent = rxdocGovTalk.createElement("Agent")

        xeleAgentId = rxdocGovTalk.createElement("AgentID")
        xtxtAgentID = rxdocGovTalk.createTextNode(Me.AgentId)

        If Len(AgentCompany) > 0 Then
            xeleAgentCompany = rxdocGovTalk.createElement("Company")
            xtxtCompany = rxdocGovTalk.createTextNode(AgentCompany)

        End If


        ' Address appears if any of its six parts has text, because the sum of lengths is above 0
        ' exactly when one part is non-empty. For example, an 8-character post code alone gives
        ' 0+0+0+0+8+0 = 8 and an Address holding just PostCode.
        If Len(AgentAddressLine1) + _
            Len(AgentAddressLine2) + _
            Len(AgentAddressLine3) + _
        Len(AgentAddressLine4) + _
        Len(AgentAddressPostCode) + _
        Len(AgentAddressCountry) > 0 Then

            xeleAddress = rxdocGovTalk.createElement("Address")
            If Len(AgentAddressLine1) > 0 Then
                xeleLine1 = rxdocGovTalk.createElement("Line")
                xtxtLine1 = rxdocGovTalk.createTextNode(AgentAddressLine1)
            End If


            If Len(AgentAddressLine2) > 0 Then
                xeleLine2 = rxdocGovTalk.createElement("Line")
                xtxtLine2 = rxdocGovTalk.createTextNode(AgentAddressLine2)
            End If


            If Len(AgentAddressLine3) > 0 Then
                xeleLine3 = rxdocGovTalk.createElement("Line")
                xtxtLine3 = rxdocGovTalk.createTextNode(AgentAddressLine3)
            End If


            If Len(AgentAddressLine4) > 0 Then
                xeleLine4 = rxdocGovTalk.createElement("Line")
                xtxtLine4 = rxdocGovTalk.createTextNode(AgentAddressLine4)
            End If

            If Len(AgentAddressPostCode) > 0 Then
                xelePostCode = rxdocGovTalk.createElement("PostCode")
                xtxtPostCode = rxdocGovTalk.createTextNode(AgentAddressPostCode)
            End If

            If Len(AgentAddressCountry) > 0 Then
                xeleCountry = rxdocGovTalk.createElement("Country")
                xtxtCountry = rxdocGovTalk.createTextNode(AgentAddressCountry)
            End If
        End If


        ' Contact and Name are built when either the first forename or the surname has text,
        ' whereas the principal needs both.
        If Len(AgentForename1) + Len(AgentSurname) > 0 Then
            xeleContact = rxdocGovTalk.createElement("Contact")
            xeleName = rxdocGovTalk.createElement("Name")
            ' A title goes out only with a surname; a title with only a forename is dropped.
            If Len(AgentTitle) > 0 Then
                If Len(AgentSurname) > 0 Then
                    xeleTitle = rxdocGovTalk.createElement("Ttl")
                    xtxtTitle = rxdocGovTalk.createTextNode(AgentTitle)
                End If
            End If

            If Len(AgentForename1) > 0 Then
                xeleFore1 = rxdocGovTalk.createElement("Fore")
                xtxtFore1 = rxdocGovTalk.createTextNode(AgentForename1)
            End If

            If Len(AgentForename2) > 0 Then
                xeleFore2 = rxdocGovTalk.createElement("Fore")
                xtxtFore2 = rxdocGovTalk.createTextNode(AgentForename2)
            End If

            If Len(Me.AgentSurname) > 0 Then
                xeleSur = rxdocGovTalk.createElement("Sur")
                xtxtSur = rxdocGovTalk.createTextNode(AgentSurname)
            End If
        End If

        ' Email, Telephone and Fax nodes are built whenever their values are set. They are
        ' attached only inside the Contact branch below, so an agent with no forename and no
        ' surname gets no email, phone or fax in the output.
        If Len(AgentEmail) > 0 Then
            xeleEmail = rxdocGovTalk.createElement("Email")

            ConvertEnumToString(4, AgentEmailType, strType)
            ConvertEnumToString(3, AgentEmailPreferred, strPreferred)

            xeleEmail.setAttribute("Preferred", strPreferred)
            xeleEmail.setAttribute("Type", strType)

            xtxtEmail = rxdocGovTalk.createTextNode(AgentEmail)
        End If

        ' This test is the same as the > 0 used elsewhere, since Len never returns a negative.
        If Len(AgentPhoneNumber) <> 0 Then

            xeleTel = rxdocGovTalk.createElement("Telephone")

            ConvertEnumToString(3, AgentPhoneMobile, strMobile)
            ConvertEnumToString(4, AgentPhoneType, strType)
            ConvertEnumToString(3, AgentPhonePreferred, strPreferred)

            xeleTel.setAttribute("Mobile", strMobile)
            xeleTel.setAttribute("Preferred", strPreferred)
            xeleTel.setAttribute("Type", strType)

            xeleNumber = rxdocGovTalk.createElement("Number")
            xtxtPhoneNumber = rxdocGovTalk.createTextNode(AgentPhoneNumber)
            ' Unlike the principal fax, the agent Extension nodes for phone and fax are created
            ' only when the extension has text.
            If Len(AgentPhoneExt) > 0 Then
                xeleExtension = rxdocGovTalk.createElement("Extension")
                xtxtPhoneExt = rxdocGovTalk.createTextNode(AgentPhoneExt)
            End If
        End If

        If Len(AgentFaxNumber) > 0 Then
            xeleFax = rxdocGovTalk.createElement("Fax")

            ConvertEnumToString(3, AgentFaxMobile, strMobile)
            ConvertEnumToString(4, Me.AgentFaxType, strType)
            ConvertEnumToString(3, AgentFaxPreferred, strPreferred)

            xeleFax.setAttribute("Mobile", strMobile)
            xeleFax.setAttribute("Preferred", strPreferred)
            xeleFax.setAttribute("Type", strType)

            xeleFaxNumber = rxdocGovTalk.createElement("Number")
            xtxtFaxNumber = rxdocGovTalk.createTextNode(AgentFaxNumber)
            If Len(AgentFaxExt) > 0 Then
                xeleFaxExt = rxdocGovTalk.createElement("Extension")
                xtxtFaxExt = rxdocGovTalk.createTextNode(AgentFaxExt)
            End If

        End If


        ' In the attach phase, Agent goes under IRheader first, then AgentID, Company, Address and
        ' Contact in that order. Each test repeats its creation test, so no Nothing placeholder is
        ' appended.
        rxeleIRHeader.appendChild(xeleAgent)
        xeleAgentId.appendChild(xtxtAgentID)
        xeleAgent.appendChild(xeleAgentId)

        If Len(AgentCompany) > 0 Then
            xeleAgentCompany.appendChild(xtxtCompany)
            xeleAgent.appendChild(xeleAgentCompany)
        End If

        ' This is the same six-length sum as in the build phase. The getters cut the values the
        ' same way each time, so the result matches.
        If Len(AgentAddressLine1) + _
            Len(AgentAddressLine2) + _
            Len(AgentAddressLine3) + _
            Len(AgentAddressLine4) + _
            Len(AgentAddressPostCode) + _
            Len(AgentAddressCountry) > 0 Then

            xeleAgent.appendChild(xeleAddress)

            If Len(AgentAddressLine1) > 0 Then
                xeleLine1.appendChild(xtxtLine1)
                xeleAddress.appendChild(xeleLine1)
            End If

            If Len(AgentAddressLine2) > 0 Then
                xeleLine2.appendChild(xtxtLine2)
                xeleAddress.appendChild(xeleLine2)
            End If

            If Len(AgentAddressLine3) > 0 Then
                xeleLine3.appendChild(xtxtLine3)
                xeleAddress.appendChild(xeleLine3)
            End If

            If Len(AgentAddressLine4) > 0 Then
                xeleLine4.appendChild(xtxtLine4)
                xeleAddress.appendChild(xeleLine4)
            End If

            If Len(AgentAddressPostCode) > 0 Then
                xelePostCode.appendChild(xtxtPostCode)
                xeleAddress.appendChild(xelePostCode)
            End If

            If Len(AgentAddressCountry) > 0 Then
                xeleCountry.appendChild(xtxtCountry)
                xeleAddress.appendChild(xeleCountry)
            End If
        End If

        ' Name, Email, Telephone and Fax all sit inside this branch, in that order under Contact.
        If Len(AgentForename1) + _
        Len(AgentSurname) > 0 Then
            xeleAgent.appendChild(xeleContact)

            xeleContact.appendChild(xeleName)

            ' The same title-needs-surname rule as in the build phase, so xeleTitle has always
            ' been created by the time it is used here.
            If Len(AgentTitle) > 0 And Len(AgentSurname) > 0 Then
                xeleTitle.appendChild(xtxtTitle)
                xeleName.appendChild(xeleTitle)

            End If

            If Len(AgentForename1) > 0 Then
                xeleFore1.appendChild(xtxtFore1)
                xeleName.appendChild(xeleFore1)
            End If

            If Len(AgentForename2) > 0 Then
                xeleFore2.appendChild(xtxtFore2)
                xeleName.appendChild(xeleFore2)
            End If

            If Len(AgentSurname) > 0 Then
                xeleSur.appendChild(xtxtSur)
                xeleName.appendChild(xeleSur)
            End If

            If Len(AgentEmail) > 0 Then
                xeleEmail.appendChild(xtxtEmail)
                xeleContact.appendChild(xeleEmail)
            End If

            If Len(AgentPhoneNumber) <> 0 Then
                xeleContact.appendChild(xeleTel)
                xeleNumber.appendChild(xtxtPhoneNumber)
                xeleTel.appendChild(xeleNumber)

                If Len(AgentPhoneExt) > 0 Then
                    xeleExtension.appendChild(xtxtPhoneExt)
                    xeleTel.appendChild(xeleExtension)
                End If
            End If

            If Len(AgentFaxNumber) > 0 Then
                xeleContact.appendChild(xeleFax)
                xeleFaxNumber.appendChild(xtxtFaxNumber)
                xeleFax.appendChild(xeleFaxNumber)

                If Len(AgentFaxExt) > 0 Then
                    xeleFaxExt.appendChild(xtxtFaxExt)
                    xeleFax.appendChild(xeleFaxExt)
                End If

            End If
        End If

        Return True

        Exit Function
' An error anywhere in the build or attach phase is relabelled with this method if its source is
' the assembly name, then rethrown unchanged otherwise.
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".BuildAgent"

            .Raise(Err.Number,
                .Source,
                Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Ends the IRheader with DefaultCurrency, then an IRmark for the kinds listed below, then
    ''' Sender. The IRmark is written with Type "generic" and empty text. The same kind list guards
    ''' both creating and attaching the IRmark, so the two lists must stay identical.
    ''' </summary>
    Public Function BuildManifest(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                    ByRef rxeleIRHeader As MSXML2.IXMLDOMElement) _
                                                         As Boolean

        Dim xeleDefaultCurrency As MSXML2.IXMLDOMElement = Nothing
        Dim xeleIRMark As MSXML2.IXMLDOMElement
        Dim xeleSender As MSXML2.IXMLDOMElement
        Dim xtxtDefaultCurrency As MSXML2.IXMLDOMText = Nothing
        xeleIRMark = Nothing
        Dim xtxtIRMark As MSXML2.IXMLDOMText = Nothing

        On Error GoTo ErrLabel


        xeleDefaultCurrency = rxdocGovTalk.createElement("DefaultCurrency")
        xtxtDefaultCurrency = rxdocGovTalk.createTextNode(DefaultCurrency)
        ' IRmark kinds are CIS verification, CIS monthly, the five P45 and P46 kinds, FPS, EPS,
        ' NVR and EYU. WNU, P38A and any other kind get no IRmark.
        If gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification Or
            gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Or
            gobjGlobalData.FBIType = qgFBIType.qgFBIP451 Or
            gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Or
            gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Or
            gobjGlobalData.FBIType = qgFBIType.qgFBIP46Pension Or
            gobjGlobalData.FBIType = qgFBIType.qgFBIP46Expat Or
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS Or
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS Or
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_NVR Or
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU Then
            xeleIRMark = rxdocGovTalk.createElement("IRmark")
            xtxtIRMark = rxdocGovTalk.createTextNode("")
            xeleIRMark.setAttribute("Type", "generic")
        End If

        ' The Sender text comes from the Sender property and is written for every kind, as the
        ' last IRheader child.
        xeleSender = rxdocGovTalk.createElement("Sender")
        Dim xtxtSenderdoc As MSXML2.IXMLDOMText
        xtxtSenderdoc = rxdocGovTalk.createTextNode(Sender)

        xeleDefaultCurrency.appendChild(xtxtDefaultCurrency)
        rxeleIRHeader.appendChild(xeleDefaultCurrency)

        ' This must list exactly the same kinds as the creation test above. A kind added only here
        ' would call appendChild on the Nothing left in xeleIRMark.
        If gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification Or
            gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Or
            gobjGlobalData.FBIType = qgFBIType.qgFBIP451 Or
            gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Or
            gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Or
            gobjGlobalData.FBIType = qgFBIType.qgFBIP46Pension Or
            gobjGlobalData.FBIType = qgFBIType.qgFBIP46Expat Or
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS Or
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS Or
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_NVR Or
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU Then
            xeleIRMark.appendChild(xtxtIRMark)
            rxeleIRHeader.appendChild(xeleIRMark)
        End If

        xeleSender.appendChild(xtxtSenderdoc)
        rxeleIRHeader.appendChild(xeleSender)

        Return True

        Exit Function
' Relabels an error whose source is the assembly name with this method, then rethrows it with the
' original number and description.
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & ".BuildManifest"

            .Raise(Err.Number, _
                .Source, _
                Err.Description)

        End With
    End Function
#End Region

End Class
