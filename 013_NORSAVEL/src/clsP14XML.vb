' Holds one employee's year-end P14 figures as string properties and writes them into an MSXML
' GovTalk document as a P14 element. The setters normalise values as they come in: money amounts
' pass through RoundDecimalPlaces or TruncateDecimalPlaces, the older NI earnings bands get a
' ".00" suffix, and the title and date of birth are cleaned. BuildP14 is the entry point. It
' creates the P14 element under the supplied return element and calls the four section builders,
' and the order of those calls fixes the order of the P14's children. NI rows come from a separate
' collection of objects of this same class, so this instance supplies the personal and pay data
' and those items supply only NI figures.
Option Strict On
Option Explicit On

Imports MSXML2

''' <summary>
''' Callers fill an instance through its properties before calling BuildP14. The builders read the
''' properties rather than the fields, so formatting done in a getter (DOB, ThisEmpWidowsAndOrphans)
''' is what reaches the XML.
''' </summary>
Friend Class clsP14XML

    ''' <summary>
    ''' Every error handler uses this to replace an error source that is just the assembly name with
    ''' "clsP14XML.&lt;function&gt;", so a re-raised error shows which builder failed.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "clsP14XML"

    Private mstrTitle As String
    Private mstrForename1 As String
    Private mstrForename2 As String
    Private mstrSurname As String
    ''' <summary>
    ''' Holds the raw date-of-birth text given to the DOB setter; it is passed through FormatString
    ''' with "yyyy-mm-dd" only when DOB is read.
    ''' </summary>
    Private mstrDOB As String
    Private mstrSex As String
    Private mstrNINO As String
    Private mstrWkNo As String
    Private mstrTableLetter As String
    ''' <summary>
    ''' These earnings-band amounts are rounded to whole units with ".00" appended by their setters.
    ''' BuildNI reads them from each item of the NI collection it is given, not from the object
    ''' building the P14.
    ''' </summary>
    Private mstrAtLEL As String
    Private mstrLELtoPT As String
    Private mstrPTtoUAP As String
    Private mstrUAPtoUEL As String
    Private mstrPayableByBoth As String
    Private mstrPayableByEmployee As String
    Private mstrRebateForBoth As String
    Private mstrRebateForEmployee As String
    Private mstrRefundER As String
    Private mstrRefundEE As String
    Private mstrSSP As String
    Private mstrSMP As String
    Private mstrSAP As String
    Private mstrPrevEmpTaxablePay As String
    Private mstrPrevEmpTax As String
    Private mstrThisEmpTaxablePay As String
    Private mstrThisEmpTax As String
    Private mstrThisEmpStartDate As String
    Private mstrThisEmpEndDate As String
    Private mstrThisEmpStudentLoan As String
    Private mstrThisEmpTaxCredit As String
    ''' <summary>
    ''' Stored unrounded; the ThisEmpWidowsAndOrphans getter rounds it to two places on every read
    ''' instead of on write.
    ''' </summary>
    Private mstrThisEmpWidowsAndOrphans As String
    ''' <summary>
    ''' BuildPayAndIncome compares this with GovW1M1IndNull; any other value adds a W1M1Ind
    ''' attribute to the Code element, provided a tax code is present.
    ''' </summary>
    Private mlngThisEmpW1M1Indicator As modEnums.GovW1M1Ind
    Private mstrThisEmpWeek53Indicator As String
    Private mstrThisEmpTaxCode As String
    Private mstrTotalTaxablePay As String
    Private mstrTotalTax As String
    Private mstrSCON As String
    Private mlngPKEmployee As Integer
    Private mstrEmployeeAddressLine1 As String
    Private mstrEmployeeAddressLine2 As String
    Private mstrEmployeeAddressLine3 As String
    Private mstrEmployeeAddressLine4 As String
    Private mstrEmployeePostcode As String
    Private mstrEmployeeCountry As String
    Private mstrOSPP As String
    Private mstrASPP As String
    ''' <summary>
    ''' These are stored exactly as their setters receive them, without the rounding and ".00"
    ''' suffix that AtLEL, LELtoPT, PTtoUAP and UAPtoUEL get.
    ''' </summary>
    Private mstrLELToSecT As String
    Private mstrSecTToPriT As String
    Private mstrPriTToUAP As String

#Region "Public P14 Properties"

    Public Property PriTToUAP() As String
        Get
            PriTToUAP = mstrPriTToUAP
        End Get
        Set(ByVal Value As String)
            mstrPriTToUAP = Value
        End Set
    End Property

    Public Property SecTToPriT() As String
        Get
            SecTToPriT = mstrSecTToPriT
        End Get
        Set(ByVal Value As String)
            mstrSecTToPriT = Value
        End Set
    End Property
    Public Property LELToSecT() As String
        Get
            LELToSecT = mstrLELToSecT
        End Get
        Set(ByVal Value As String)
            mstrLELToSecT = Value
        End Set
    End Property

    Public Property ASPP() As String
        Get
            ASPP = mstrASPP
        End Get
        Set(ByVal Value As String)
            ' Passed through RoundDecimalPlaces with two places on write, like the other statutory
            ' payment amounts; BuildSSPSMP writes the stored text unchanged.
            mstrASPP = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property OSPP() As String
        Get
            OSPP = mstrOSPP
        End Get
        Set(ByVal Value As String)
            mstrOSPP = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property EmployeePostcode() As String
        Get
            EmployeePostcode = mstrEmployeePostcode
        End Get
        Set(ByVal Value As String)
            mstrEmployeePostcode = Value
        End Set
    End Property

    Public Property EmployeeCountry() As String
        Get
            EmployeeCountry = mstrEmployeeCountry
        End Get
        Set(ByVal Value As String)
            mstrEmployeeCountry = Value
        End Set
    End Property

    Public Property EmployeeAddressLine4() As String
        Get
            EmployeeAddressLine4 = mstrEmployeeAddressLine4
        End Get
        Set(ByVal Value As String)
            mstrEmployeeAddressLine4 = Value
        End Set
    End Property

    Public Property EmployeeAddressLine3() As String
        Get
            EmployeeAddressLine3 = mstrEmployeeAddressLine3
        End Get
        Set(ByVal Value As String)
            mstrEmployeeAddressLine3 = Value
        End Set
    End Property

    Public Property EmployeeAddressLine2() As String
        Get
            EmployeeAddressLine2 = mstrEmployeeAddressLine2
        End Get
        Set(ByVal Value As String)
            mstrEmployeeAddressLine2 = Value
        End Set
    End Property

    Public Property EmployeeAddressLine1() As String
        Get
            EmployeeAddressLine1 = mstrEmployeeAddressLine1
        End Get
        Set(ByVal Value As String)
            mstrEmployeeAddressLine1 = Value
        End Set
    End Property

    Public Property PKEmployee() As Integer
        Get
            PKEmployee = mlngPKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngPKEmployee = Value
        End Set
    End Property

    Public Property SCON() As String
        Get
            SCON = mstrSCON
        End Get
        Set(ByVal Value As String)
            mstrSCON = Value
        End Set
    End Property

    Public Property Title() As String
        Get
            Title = mstrTitle
        End Get
        Set(ByVal Value As String)
            ' The literal "(None)" clears the title. BuildPersonnelDetails tests Len(Title), so it
            ' then leaves out the Ttl element.
            If Value = "(None)" Then
                mstrTitle = ""
            Else
                ' Dots become spaces, outer spaces are trimmed, and at most four characters are
                ' kept. For example "Mrs." becomes "Mrs " and then "Mrs", while "Prof. Dr" becomes
                ' "Prof  Dr" and then "Prof". Value is ByVal, so reassigning it here does not
                ' change the caller's variable.
                Value = Left(Trim(Replace(Value, ".", " ")), 4)
                mstrTitle = Value
            End If
        End Set
    End Property

    Public Property Forename1() As String
        Get
            Forename1 = mstrForename1
        End Get
        Set(ByVal Value As String)
            mstrForename1 = Value
        End Set
    End Property

    Public Property Forename2() As String
        Get
            Forename2 = mstrForename2
        End Get
        Set(ByVal Value As String)
            mstrForename2 = Value
        End Set
    End Property

    Public Property Surname() As String
        Get
            Surname = mstrSurname
        End Get
        Set(ByVal Value As String)
            mstrSurname = Value
        End Set
    End Property

    Public Property DOB() As String
        Get
            ' The text is formatted on every read, so the stored value can be any form that
            ' FormatString accepts. BuildPersonnelDetails runs IsDate and CDate on this formatted
            ' result, not on the raw field.
            DOB = FormatString(mstrDOB, "yyyy-mm-dd")
        End Get
        Set(ByVal Value As String)
            ' 1 January 1800 is stored as an empty string. CDate runs first on every input, so
            ' text that is not a date, including an empty string, raises an error here instead of
            ' being stored.
            If CDate(Value) = #1/1/1800# Then Value = ""
            mstrDOB = Value
        End Set
    End Property

    Public Property Sex() As String
        Get
            Sex = mstrSex
        End Get
        Set(ByVal Value As String)
            mstrSex = Value
        End Set
    End Property

    Public Property NINO() As String
        Get
            NINO = mstrNINO
        End Get
        Set(ByVal Value As String)
            mstrNINO = Value
        End Set
    End Property

    Public Property WkNo() As String
        Get
            WkNo = mstrWkNo
        End Get
        Set(ByVal Value As String)
            mstrWkNo = Value
        End Set
    End Property

    Public Property TableLetter() As String
        Get
            TableLetter = mstrTableLetter
        End Get
        Set(ByVal Value As String)
            mstrTableLetter = Value
        End Set
    End Property

    Public Property AtLEL() As String
        Get
            AtLEL = mstrAtLEL
        End Get
        Set(ByVal Value As String)
            ' The value is rounded to whole units and then given a fixed ".00" suffix, so if
            ' RoundDecimalPlaces returns "123" for 123.45, the stored text is "123.00". The suffix
            ' is always appended, so this relies on the rounded text having no decimal point of
            ' its own.
            mstrAtLEL = RoundDecimalPlaces(Value, 0)
            mstrAtLEL = mstrAtLEL & ".00"
        End Set
    End Property

    Public Property LELtoPT() As String
        Get
            LELtoPT = mstrLELtoPT
        End Get
        Set(ByVal Value As String)
            ' Same whole-unit rounding and ".00" suffix as AtLEL, and the same holds for PTtoUAP
            ' and UAPtoUEL below.
            mstrLELtoPT = RoundDecimalPlaces(Value, 0)
            mstrLELtoPT = mstrLELtoPT & ".00"
        End Set
    End Property

    Public Property PTtoUAP() As String
        Get
            PTtoUAP = mstrPTtoUAP
        End Get
        Set(ByVal Value As String)
            mstrPTtoUAP = RoundDecimalPlaces(Value, 0)
            mstrPTtoUAP = mstrPTtoUAP & ".00"
        End Set
    End Property

    Public Property UAPtoUEL() As String
        Get
            UAPtoUEL = mstrUAPtoUEL
        End Get
        Set(ByVal Value As String)
            mstrUAPtoUEL = RoundDecimalPlaces(Value, 0)
            mstrUAPtoUEL = mstrUAPtoUEL & ".00"
        End Set
    End Property

    Public Property PayableByBoth() As String
        Get
            PayableByBoth = mstrPayableByBoth
        End Get
        Set(ByVal Value As String)
            ' The NIC amounts are rounded to two places, so they keep their pence, whereas the
            ' earnings bands above are cut to whole units.
            mstrPayableByBoth = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property PayableByEmployee() As String
        Get
            PayableByEmployee = mstrPayableByEmployee
        End Get
        Set(ByVal Value As String)
            mstrPayableByEmployee = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property RebateForBoth() As String
        Get
            RebateForBoth = mstrRebateForBoth
        End Get
        Set(ByVal Value As String)
            mstrRebateForBoth = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property RebateForEmployee() As String
        Get
            RebateForEmployee = mstrRebateForEmployee
        End Get
        Set(ByVal Value As String)
            mstrRebateForEmployee = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property RefundEE() As String
        Get
            RefundEE = mstrRefundEE
        End Get
        Set(ByVal Value As String)
            mstrRefundEE = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property RefundER() As String
        Get
            RefundER = mstrRefundER
        End Get
        Set(ByVal Value As String)
            mstrRefundER = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property SSP() As String
        Get
            SSP = mstrSSP
        End Get
        Set(ByVal Value As String)
            mstrSSP = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property SMP() As String
        Get
            SMP = mstrSMP
        End Get
        Set(ByVal Value As String)
            mstrSMP = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property SAP() As String
        Get
            SAP = mstrSAP
        End Get
        Set(ByVal Value As String)
            mstrSAP = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property PrevEmpTaxablePay() As String
        Get
            PrevEmpTaxablePay = mstrPrevEmpTaxablePay
        End Get
        Set(ByVal Value As String)
            mstrPrevEmpTaxablePay = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property PrevEmpTax() As String
        Get
            PrevEmpTax = mstrPrevEmpTax
        End Get
        Set(ByVal Value As String)
            mstrPrevEmpTax = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property ThisEmpTaxablePay() As String
        Get
            ThisEmpTaxablePay = mstrThisEmpTaxablePay
        End Get
        Set(ByVal Value As String)
            mstrThisEmpTaxablePay = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property ThisEmpTax() As String
        Get
            ThisEmpTax = mstrThisEmpTax
        End Get
        Set(ByVal Value As String)
            mstrThisEmpTax = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property ThisEmpStudentLoan() As String
        Get
            ThisEmpStudentLoan = mstrThisEmpStudentLoan
        End Get
        Set(ByVal Value As String)
            Dim strDue As String
            ' TruncateDecimalPlaces is used here rather than RoundDecimalPlaces before ".00" is
            ' appended. If it drops the fraction, 456.99 is stored as "456.00", where the band
            ' setters would pass it through rounding instead.
            strDue = TruncateDecimalPlaces(Value, 0)
            mstrThisEmpStudentLoan = strDue & ".00"
        End Set
    End Property

    Public Property ThisEmpStartDate() As String
        Get
            ThisEmpStartDate = mstrThisEmpStartDate
        End Get
        Set(ByVal Value As String)
            mstrThisEmpStartDate = Value
        End Set
    End Property

    Public Property ThisEmpEndDate() As String
        Get
            ThisEmpEndDate = mstrThisEmpEndDate
        End Get
        Set(ByVal Value As String)
            mstrThisEmpEndDate = Value
        End Set
    End Property

    Public Property ThisEmpWidowsAndOrphans() As String
        Get
            ' Rounding happens on each read, so BuildPayAndIncome writes the rounded text to
            ' WidOrph while the field keeps whatever the setter received.
            ThisEmpWidowsAndOrphans = RoundDecimalPlaces(mstrThisEmpWidowsAndOrphans, 2)
        End Get
        Set(ByVal Value As String)
            mstrThisEmpWidowsAndOrphans = Value
        End Set
    End Property

    Public Property ThisEmpW1M1Indicator() As modEnums.GovW1M1Ind
        Get
            ThisEmpW1M1Indicator = mlngThisEmpW1M1Indicator
        End Get
        Set(ByVal Value As modEnums.GovW1M1Ind)
            mlngThisEmpW1M1Indicator = Value
        End Set
    End Property

    Public Property ThisEmpWeek53Indicator() As String
        Get
            ThisEmpWeek53Indicator = mstrThisEmpWeek53Indicator
        End Get
        Set(ByVal Value As String)
            mstrThisEmpWeek53Indicator = Value
        End Set
    End Property

    Public Property ThisEmpTaxCode() As String
        Get
            ThisEmpTaxCode = mstrThisEmpTaxCode
        End Get
        Set(ByVal Value As String)
            mstrThisEmpTaxCode = Value
        End Set
    End Property

    Public Property TotalTaxablePay() As String
        Get
            TotalTaxablePay = mstrTotalTaxablePay
        End Get
        Set(ByVal Value As String)
            mstrTotalTaxablePay = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

    Public Property TotalTax() As String
        Get
            TotalTax = mstrTotalTax
        End Get
        Set(ByVal Value As String)
            mstrTotalTax = RoundDecimalPlaces(Value, 2)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Creates the P14 element and attaches it to rxeleEOYReturn before filling it. The children
    ''' are added by the four builders in this call order, so reordering the calls reorders the XML.
    ''' The NI collection is passed straight through to BuildNI.
    ''' </summary>
    Public Function BuildP14(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleEOYReturn As IXMLDOMElement, vcolP14XMLNIContribs As clsP14XMLs) As Boolean

        Dim xeleP14 As IXMLDOMElement
        Const ThisFunc = "BuildP14"

        ' A failure anywhere below lands in ErrLabel. A builder's own handler will normally have
        ' relabelled the source already, so this handler only changes errors that still carry the
        ' assembly name.
        On Error GoTo ErrLabel

        xeleP14 = rxdocGovTalk.createElement("P14")
        rxeleEOYReturn.appendChild(xeleP14)

        BuildPersonnelDetails(rxdocGovTalk, xeleP14)
        BuildNI(rxdocGovTalk, xeleP14, vcolP14XMLNIContribs)
        BuildSSPSMP(rxdocGovTalk, xeleP14)
        BuildPayAndIncome(rxdocGovTalk, xeleP14)

        ' This function never returns False: success returns True and every failure is raised
        ' again. Callers must therefore handle errors rather than test the result; the same holds
        ' for every builder in this class.
        Return True

        Exit Function
ErrLabel:
        With Err
            ' Only a source equal to the assembly name is rewritten, so a more specific source set
            ' further down is kept. The error is then raised again with its original number and
            ' description.
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & "." & ThisFunc
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Works in two passes. First it creates every element and text node it needs; then it appends
    ''' them to rxeleP14 in a fixed order: Name, Address, DOB, Sex, NINO, WkNo. Each append is
    ''' guarded by the same test that guarded the creation, because appending a variable still set
    ''' to Nothing would raise. The method also writes back to EmployeeAddressLine2 to 4 and to NINO
    ''' on this object, so those changes last after the call.
    ''' </summary>
    Public Function BuildPersonnelDetails(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleP14 As IXMLDOMElement) As Boolean

        Dim blnIsDate As Boolean
        Dim xeleName As IXMLDOMElement
        Dim xeleTitle As IXMLDOMElement
        Dim xeleTitleText As IXMLDOMText
        Dim xeleForename1 As IXMLDOMElement
        Dim xeleFore1Text As IXMLDOMText
        Dim xeleForename2 As IXMLDOMElement
        Dim xeleFore2Text As IXMLDOMText
        Dim xeleSurname As IXMLDOMElement
        Dim xeleSurText As IXMLDOMText
        Dim xeleAddress As IXMLDOMElement
        Dim xeleAddLine1 As IXMLDOMElement
        Dim xeleAddL1Text As IXMLDOMText
        Dim xeleAddLine2 As IXMLDOMElement
        Dim xeleAddL2Text As IXMLDOMText
        Dim xeleAddLine3 As IXMLDOMElement
        Dim xeleAddL3Text As IXMLDOMText
        Dim xeleAddLine4 As IXMLDOMElement
        Dim xeleAddL4Text As IXMLDOMText
        Dim xelePostcode As IXMLDOMElement
        Dim xelePostcodeText As IXMLDOMText
        Dim xeleCountry As IXMLDOMElement
        Dim xeleCountryText As IXMLDOMText
        Dim xeleDOB As IXMLDOMElement
        Dim xeleDOBText As IXMLDOMText
        Dim xeleSex As IXMLDOMElement
        Dim xeleSexText As IXMLDOMText
        Dim xeleNINO As IXMLDOMElement
        Dim xeleNINOText As IXMLDOMText
        Dim xeleWkNo As IXMLDOMElement
        Dim xeleWkNoText As IXMLDOMText
        Const ThisFunc = "BuildPersonnelDetails"

        ' Each conditionally created node stays Nothing unless its branch runs. The append pass
        ' repeats the creation conditions rather than testing these variables for Nothing.
        xeleName = Nothing
        xeleTitle = Nothing
        xeleTitleText = Nothing
        xeleForename1 = Nothing
        xeleFore1Text = Nothing
        xeleForename2 = Nothing
        xeleFore2Text = Nothing
        xeleSurname = Nothing
        xeleSurText = Nothing
        xeleNINO = Nothing
        xeleNINOText = Nothing
        xeleWkNo = Nothing
        xeleWkNoText = Nothing
        xeleDOB = Nothing
        xeleDOBText = Nothing
        xeleSex = Nothing
        xeleSexText = Nothing
        xeleAddLine2 = Nothing
        xeleAddL1Text = Nothing
        xeleAddL2Text = Nothing
        xeleAddLine3 = Nothing
        xeleAddLine4 = Nothing
        xeleAddL3Text = Nothing
        xeleAddL4Text = Nothing
        xeleCountry = Nothing
        xeleCountryText = Nothing
        xelePostcode = Nothing
        xelePostcodeText = Nothing
        xeleAddress = Nothing
        xeleAddLine1 = Nothing


        On Error GoTo ErrLabel

        '<Name> <Ttl>Mr</Ttl> <Fore>Janet</Fore> <Fore>Robin</Fore> <Sur>Smith</Sur> </Name>

        xeleName = rxdocGovTalk.createElement("Name")

        ' When the setter received "(None)", Title is already empty, so this test is what drops
        ' Ttl in that case.
        If Len(Title) > 0 Then
            xeleTitle = rxdocGovTalk.createElement("Ttl")
            xeleTitleText = rxdocGovTalk.createTextNode(Title)
        End If

        ' Fore is always created for Forename1 but appended below only when Forename1 is
        ' non-empty, so an empty first forename produces no Fore element.
        xeleForename1 = rxdocGovTalk.createElement("Fore")
        xeleFore1Text = rxdocGovTalk.createTextNode(Forename1)

        If Len(Forename2) > 0 Then
            xeleForename2 = rxdocGovTalk.createElement("Fore")
            xeleFore2Text = rxdocGovTalk.createTextNode(Forename2)
        End If

        ' Sur is created and appended unconditionally, so Name always ends with a Sur element,
        ' even when Surname is empty.
        xeleSurname = rxdocGovTalk.createElement("Sur")
        xeleSurText = rxdocGovTalk.createTextNode(Surname)

        If Len(Trim(EmployeeAddressLine3)) = 0 And Len(Trim(EmployeeAddressLine4)) > 0 Then
            EmployeeAddressLine3 = Trim(EmployeeAddressLine4)
            EmployeeAddressLine4 = ""
        End If

        If Len(Trim(EmployeeAddressLine2)) = 0 And Len(Trim(EmployeeAddressLine3)) > 0 Then
            EmployeeAddressLine2 = Trim(EmployeeAddressLine3)
            EmployeeAddressLine3 = ""
        End If

        ' The Address element is built only if at least one of the six parts has any characters.
        ' Len is not trimmed, so a part holding only spaces counts. The same sum is tested again
        ' in the append pass, and the two tests must stay identical.
        If Len(EmployeeAddressLine1) + Len(EmployeeAddressLine2) + Len(EmployeeAddressLine3) + Len(EmployeeAddressLine4) + Len(EmployeePostcode) + Len(EmployeeCountry) > 0 Then
            xeleAddress = rxdocGovTalk.createElement("Address")

            If Len(EmployeeAddressLine1) > 0 Then
                xeleAddLine1 = rxdocGovTalk.createElement("Line")
                xeleAddL1Text = rxdocGovTalk.createTextNode(EmployeeAddressLine1)
            End If

            If Len(EmployeeAddressLine2) > 0 Then
                xeleAddLine2 = rxdocGovTalk.createElement("Line")
                xeleAddL2Text = rxdocGovTalk.createTextNode(EmployeeAddressLine2)
            End If

            If Len(EmployeeAddressLine3) > 0 Then
                xeleAddLine3 = rxdocGovTalk.createElement("Line")
                xeleAddL3Text = rxdocGovTalk.createTextNode(EmployeeAddressLine3)
            End If

            If Len(EmployeeAddressLine4) > 0 Then
                xeleAddLine4 = rxdocGovTalk.createElement("Line")
                xeleAddL4Text = rxdocGovTalk.createTextNode(EmployeeAddressLine4)
            End If

            If Len(EmployeePostcode) > 0 Then
                xelePostcode = rxdocGovTalk.createElement("PostCode")
                xelePostcodeText = rxdocGovTalk.createTextNode(EmployeePostcode)
            End If

            If Len(EmployeeCountry) > 0 Then
                xeleCountry = rxdocGovTalk.createElement("Country")
                xeleCountryText = rxdocGovTalk.createTextNode(EmployeeCountry)
            End If

        End If

        ' The 1/1/1901 date is written only when there is no NINO; with a NINO it is left out. Any
        ' other value is written if IsDate accepts it. blnIsDate starts False, so a failed IsDate
        ' omits the element. Text IsDate rejects, such as an empty DOB, is left out before CDate
        ' is reached.
        If Not IsDate(DOB) Then
            blnIsDate = False
        ElseIf CDate(DOB) = #1/1/1901# And Len(NINO) = 0 Then
            blnIsDate = True
        ElseIf CDate(DOB) = #1/1/1901# Then
            blnIsDate = False
        ElseIf IsDate(DOB) Then
            blnIsDate = True
        End If

        If blnIsDate Then
            xeleDOB = rxdocGovTalk.createElement("DOB")
            xeleDOBText = rxdocGovTalk.createTextNode(DOB)
        End If

        xeleSex = rxdocGovTalk.createElement("Sex")
        xeleSexText = rxdocGovTalk.createTextNode(Sex)

        ' A NINO of exactly eight characters gets one trailing space, making nine. The padded
        ' value is written back through the property, so a later call sees length nine and does
        ' not pad again.
        If Len(NINO) = 8 Then
            NINO = NINO & " "
        End If
        ' An empty NINO leaves the element out; a length other than eight is written unchanged.
        If Len(NINO) > 0 Then
            xeleNINO = rxdocGovTalk.createElement("NINO")
            xeleNINOText = rxdocGovTalk.createTextNode(NINO)
        End If


        ' WkNo is written only when it is non-empty, whereas Sex above is always written, even
        ' when empty.
        If Len(WkNo) > 0 Then
            xeleWkNo = rxdocGovTalk.createElement("WkNo")
            xeleWkNoText = rxdocGovTalk.createTextNode(WkNo)
        End If


        ' Name is attached first and filled afterwards. The order of P14's children is set by the
        ' sequence of these appendChild calls, not by the order in which the nodes were created
        ' above.
        rxeleP14.appendChild(xeleName)

        If Len(Title) > 0 Then
            xeleTitle.appendChild(xeleTitleText)
            xeleName.appendChild(xeleTitle)
        End If

        If Len(Forename1) > 0 Then
            xeleForename1.appendChild(xeleFore1Text)
            xeleName.appendChild(xeleForename1)
        End If

        If Len(Forename2) > 0 Then
            xeleForename2.appendChild(xeleFore2Text)
            xeleName.appendChild(xeleForename2)
        End If

        xeleSurname.appendChild(xeleSurText)
        xeleName.appendChild(xeleSurname)

        ' This must match the test used when the address nodes were created. If it passed here but
        ' not there, xeleAddress would be Nothing and the append would raise.
        If Len(EmployeeAddressLine1) + Len(EmployeeAddressLine2) + Len(EmployeeAddressLine3) + Len(EmployeeAddressLine4) + Len(EmployeePostcode) + Len(EmployeeCountry) > 0 Then
            rxeleP14.appendChild(xeleAddress)

            If Len(EmployeeAddressLine1) > 0 Then
                xeleAddLine1.appendChild(xeleAddL1Text)
                xeleAddress.appendChild(xeleAddLine1)
            End If

            If Len(EmployeeAddressLine2) > 0 Then
                xeleAddLine2.appendChild(xeleAddL2Text)
                xeleAddress.appendChild(xeleAddLine2)
            End If

            If Len(EmployeeAddressLine3) > 0 Then
                xeleAddLine3.appendChild(xeleAddL3Text)
                xeleAddress.appendChild(xeleAddLine3)
            End If

            If Len(EmployeeAddressLine4) > 0 Then
                xeleAddLine4.appendChild(xeleAddL4Text)
                xeleAddress.appendChild(xeleAddLine4)
            End If

            If Len(EmployeePostcode) > 0 Then
                xelePostcode.appendChild(xelePostcodeText)
                xeleAddress.appendChild(xelePostcode)
            End If

            If Len(EmployeeCountry) > 0 Then
                xeleCountry.appendChild(xeleCountryText)
                xeleAddress.appendChild(xeleCountry)
            End If
        End If

        ' The flag computed earlier is reused instead of repeating the date tests, so both passes
        ' are bound to agree on the DOB element.
        If blnIsDate Then
            xeleDOB.appendChild(xeleDOBText)
            rxeleP14.appendChild(xeleDOB)
        End If

        xeleSex.appendChild(xeleSexText)
        rxeleP14.appendChild(xeleSex)

        If Len(NINO) > 0 Then
            xeleNINO.appendChild(xeleNINOText)
            rxeleP14.appendChild(xeleNINO)
        End If

        If Len(WkNo) > 0 Then
            xeleWkNo.appendChild(xeleWkNoText)
            rxeleP14.appendChild(xeleWkNo)
        End If

        Return True

        Exit Function
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & "." & ThisFunc
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Writes one NICs element per item in vcolP14XMLNIContribs, in the collection's order, taking
    ''' every value from that item rather than from this object. Each NICs element carries the
    ''' item's TableLetter as its Tab attribute and holds Earn with the four band amounts, then
    ''' Both, Emp and an optional SCON. An empty collection adds nothing, and the method still
    ''' returns True.
    ''' </summary>
    Public Function BuildNI(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleP14 As IXMLDOMElement, vcolP14XMLNIContribs As clsP14XMLs) As Boolean

        Dim objP14XMLNIContrib As clsP14XML
        Dim xeleNIC As IXMLDOMElement
        Dim xeleEarning As IXMLDOMElement
        Dim xeleAtLEL As IXMLDOMElement
        Dim xeleAtLELText As IXMLDOMText
        Dim xeleLELtoPT As IXMLDOMElement
        Dim xeleLELToPTText As IXMLDOMText
        Dim xelePTtoUAP As IXMLDOMElement
        Dim xelePTtoUAPText As IXMLDOMText
        Dim xeleUAPtoUEL As IXMLDOMElement
        Dim xeleUAPtoUELText As IXMLDOMText
        Dim xeleBothNIC As IXMLDOMElement
        Dim xeleBothNICText As IXMLDOMText
        Dim xeleEmpNIC As IXMLDOMElement
        Dim xeleEmpNICText As IXMLDOMText
        Dim xeleSCON As IXMLDOMElement
        Dim xeleSCONText As IXMLDOMText
        Const ThisFunc = "BuildNI"

        xeleNIC = Nothing
        xeleEarning = Nothing
        xeleAtLEL = Nothing
        xeleAtLELText = Nothing
        xeleLELtoPT = Nothing
        xeleLELToPTText = Nothing
        xelePTtoUAP = Nothing
        xelePTtoUAPText = Nothing
        xeleUAPtoUEL = Nothing
        xeleUAPtoUELText = Nothing
        xeleBothNIC = Nothing
        xeleBothNICText = Nothing
        xeleEmpNIC = Nothing
        xeleEmpNICText = Nothing
        xeleSCON = Nothing
        xeleSCONText = Nothing

        On Error GoTo ErrLabel

        ' The element variables are reused on each pass, but createElement makes new nodes every
        ' time, so nodes appended in earlier passes stay in the document.
        For Each objP14XMLNIContrib In vcolP14XMLNIContribs.CollectionObj

            With objP14XMLNIContrib

                xeleNIC = rxdocGovTalk.createElement("NICs")
                xeleNIC.setAttribute("Tab", .TableLetter)

                xeleEarning = rxdocGovTalk.createElement("Earn")

                xeleAtLEL = rxdocGovTalk.createElement("AtLEL")
                xeleAtLELText = rxdocGovTalk.createTextNode(.AtLEL)

                xeleLELtoPT = rxdocGovTalk.createElement("LELtoPT")
                xeleLELToPTText = rxdocGovTalk.createTextNode(.LELtoPT)

                xelePTtoUAP = rxdocGovTalk.createElement("PTtoUAP")
                xelePTtoUAPText = rxdocGovTalk.createTextNode(.PTtoUAP)

                xeleUAPtoUEL = rxdocGovTalk.createElement("UAPtoUEL")
                xeleUAPtoUELText = rxdocGovTalk.createTextNode(.UAPtoUEL)

                xeleBothNIC = rxdocGovTalk.createElement("Both")
                xeleBothNICText = rxdocGovTalk.createTextNode(.PayableByBoth)

                xeleEmpNIC = rxdocGovTalk.createElement("Emp")
                xeleEmpNICText = rxdocGovTalk.createTextNode(.PayableByEmployee)

                ' SCON is written only when it is longer than one character, so an empty or
                ' single-character SCON is left out. When this is skipped, xeleSCON may still
                ' point to the previous item's node, which is why the append below repeats this
                ' exact test rather than checking for Nothing.
                If Len(.SCON) > 1 Then
                    xeleSCON = rxdocGovTalk.createElement("SCON")
                    xeleSCONText = rxdocGovTalk.createTextNode(.SCON)
                End If

                ' NICs is attached to the P14 before its children are added. The children then
                ' follow in a fixed order: Earn with AtLEL, LELtoPT, PTtoUAP and UAPtoUEL, then
                ' Both, then Emp.
                rxeleP14.appendChild(xeleNIC)
                xeleNIC.appendChild(xeleEarning)
                xeleAtLEL.appendChild(xeleAtLELText)
                xeleEarning.appendChild(xeleAtLEL)
                xeleLELtoPT.appendChild(xeleLELToPTText)
                xeleEarning.appendChild(xeleLELtoPT)
                xelePTtoUAP.appendChild(xelePTtoUAPText)
                xeleEarning.appendChild(xelePTtoUAP)
                xeleUAPtoUEL.appendChild(xeleUAPtoUELText)
                xeleEarning.appendChild(xeleUAPtoUEL)
                xeleBothNIC.appendChild(xeleBothNICText)
                xeleNIC.appendChild(xeleBothNIC)
                xeleEmpNIC.appendChild(xeleEmpNICText)
                xeleNIC.appendChild(xeleEmpNIC)

                If Len(.SCON) > 1 Then
                    xeleSCON.appendChild(xeleSCONText)
                    xeleNIC.appendChild(xeleSCON)
                End If

            End With

        Next

        Return True
        Exit Function
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & "." & ThisFunc
            .Raise(.Number, .Source, .Description)
        End With
    End Function


    ''' <summary>
    ''' Appends five statutory-payment elements directly under rxeleP14 in a fixed order. Each one
    ''' is always present and carries the text stored by its setter, so nothing is skipped for zero
    ''' or empty amounts.
    ''' </summary>
    Public Function BuildSSPSMP(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleP14 As IXMLDOMElement) As Boolean
        ' XML will need to be built up as illustrated below.
        ' 
        ' <SSP>0.00</SSP>
        ' <SMP>0.00</SMP>
        ' <OSPP>0.00</OSPP>
        ' <ASPP>0.00</ASPP>
        ' <SAP>0.00</SAP>

        Dim xeleSSP As IXMLDOMElement
        Dim xeleSSPText As IXMLDOMText

        Dim xeleSMP As IXMLDOMElement
        Dim xeleSMPText As IXMLDOMText

        Dim xeleOSPP As IXMLDOMElement
        Dim xeleOSPPText As IXMLDOMText

        Dim xeleASPP As IXMLDOMElement
        Dim xeleASPPText As IXMLDOMText

        Dim xeleSAP As IXMLDOMElement
        Dim xeleSAPText As IXMLDOMText
        Const ThisFunc = "BuildSSPSMP"

        ' No node variables are reset here because every element is created and appended
        ' unconditionally.
        On Error GoTo ErrLabel

        xeleSSP = rxdocGovTalk.createElement("SSP")
        xeleSSPText = rxdocGovTalk.createTextNode(SSP)

        xeleSMP = rxdocGovTalk.createElement("SMP")
        xeleSMPText = rxdocGovTalk.createTextNode(SMP)

        xeleOSPP = rxdocGovTalk.createElement("OSPP")
        xeleOSPPText = rxdocGovTalk.createTextNode(OSPP)

        xeleASPP = rxdocGovTalk.createElement("ASPP")
        xeleASPPText = rxdocGovTalk.createTextNode(ASPP)

        xeleSAP = rxdocGovTalk.createElement("SAP")
        xeleSAPText = rxdocGovTalk.createTextNode(SAP)

        xeleSSP.appendChild(xeleSSPText)
        rxeleP14.appendChild(xeleSSP)

        xeleSMP.appendChild(xeleSMPText)
        rxeleP14.appendChild(xeleSMP)

        xeleOSPP.appendChild(xeleOSPPText)
        rxeleP14.appendChild(xeleOSPP)

        xeleASPP.appendChild(xeleASPPText)
        rxeleP14.appendChild(xeleASPP)

        xeleSAP.appendChild(xeleSAPText)
        rxeleP14.appendChild(xeleSAP)

        Return True

        Exit Function
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & "." & ThisFunc
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Builds a PayAndTax element with a PrevEmp section and a ThisEmp section. PrevEmp holds
    ''' TaxablePay and Tax. ThisEmp holds TaxablePay, Tax, optional Start and EndDate, StLoan, an
    ''' optional Code, an optional Week53Indicator and WidOrph. As in BuildPersonnelDetails, nodes
    ''' are created first and appended afterwards, and each optional node's creation test is
    ''' repeated before its append.
    ''' </summary>
    Public Function BuildPayAndIncome(ByRef rxdocGovTalk As DOMDocument30, ByRef rxeleP14 As IXMLDOMElement) As Boolean

        Dim xeleP45 As IXMLDOMElement
        Dim xelePrevEmp As IXMLDOMElement
        Dim xelePrevEmpTaxablePay As IXMLDOMElement
        Dim xelePrevEmpTaxablePayText As IXMLDOMText
        Dim xelePrevEmpTax As IXMLDOMElement
        Dim xelePrevEmpTaxText As IXMLDOMText
        Dim xeleThisEmp As IXMLDOMElement
        Dim xeleThisEmpTaxablePay As IXMLDOMElement
        Dim xeleThisEmpTaxablePayText As IXMLDOMText
        Dim xeleThisEmpTax As IXMLDOMElement
        Dim xeleThisEmpTaxText As IXMLDOMText
        Dim xeleStartDate As IXMLDOMElement
        Dim xeleStartDateText As IXMLDOMText
        Dim xeleEndDate As IXMLDOMElement
        Dim xeleEndDateText As IXMLDOMText
        Dim xeleStLoan As IXMLDOMElement
        Dim xeleStLoanText As IXMLDOMText
        Dim xeleCode As IXMLDOMElement
        Dim xeleCodeText As IXMLDOMText
        Dim strCodingIndicator As String
        Dim xeleWeek53Indicator As IXMLDOMElement
        Dim xeleWeek53IndicatorText As IXMLDOMText
        Dim xeleWidOrph As IXMLDOMElement
        Dim xeleWidOrphText As IXMLDOMText
        Const ThisFunc = "BuildPayAndIncome"

        xeleStartDate = Nothing
        xeleStartDateText = Nothing
        xeleEndDate = Nothing
        xeleEndDateText = Nothing
        xeleCode = Nothing
        xeleCodeText = Nothing
        xeleWeek53Indicator = Nothing
        xeleWeek53IndicatorText = Nothing

        On Error GoTo ErrLabel
        ' Starts empty and is only given a value when a W1M1Ind attribute is to be written.
        strCodingIndicator = ""

        'PayAndTax - P45
        xeleP45 = rxdocGovTalk.createElement("PayAndTax")
        '------------------------------------------------------------------------------------------------
        ' Prev Employment
        '------------------------------------------------------------------------------------------------
        xelePrevEmp = rxdocGovTalk.createElement("PrevEmp")
        ' Previous-employment pay and tax are always written, whatever their stored text.
        xelePrevEmpTaxablePay = rxdocGovTalk.createElement("TaxablePay")
        xelePrevEmpTaxablePayText = rxdocGovTalk.createTextNode(PrevEmpTaxablePay)
        xelePrevEmpTax = rxdocGovTalk.createElement("Tax")
        xelePrevEmpTaxText = rxdocGovTalk.createTextNode(PrevEmpTax)

        '------------------------------------------------------------------------------------------------
        ' This Employment
        '------------------------------------------------------------------------------------------------
        xeleThisEmp = rxdocGovTalk.createElement("ThisEmp")
        xeleThisEmpTaxablePay = rxdocGovTalk.createElement("TaxablePay")
        xeleThisEmpTaxablePayText = rxdocGovTalk.createTextNode(ThisEmpTaxablePay)
        xeleThisEmpTax = rxdocGovTalk.createElement("Tax")
        xeleThisEmpTaxText = rxdocGovTalk.createTextNode(ThisEmpTax)
        ' Start is written only when the date text sorts after the formatted DateNotDefined()
        ' value, is not "00:00:00" and is not empty. The > is a string comparison, so it orders
        ' dates correctly only when ThisEmpStartDate has the same yyyy-mm-dd shape. A value equal
        ' to the formatted sentinel fails the strict test and is left out.
        If ThisEmpStartDate > FormatString(CStr(DateNotDefined()), "yyyy-mm-dd") And _
            ThisEmpStartDate <> "00:00:00" And Len(ThisEmpStartDate) <> 0 Then
            xeleStartDate = rxdocGovTalk.createElement("Start")
            xeleStartDateText = rxdocGovTalk.createTextNode(ThisEmpStartDate)
        End If

        ' The end date gets the same three tests; they are repeated word for word before the
        ' append and must stay in step with this copy.
        If ThisEmpEndDate > FormatString(CStr(DateNotDefined()), "yyyy-mm-dd") And _
            ThisEmpEndDate <> "00:00:00" And Len(ThisEmpEndDate) <> 0 Then
            xeleEndDate = rxdocGovTalk.createElement("EndDate")
            xeleEndDateText = rxdocGovTalk.createTextNode(ThisEmpEndDate)
        End If

        'New Student Loan Amount
        xeleStLoan = rxdocGovTalk.createElement("StLoan")
        ' StLoan is always written; its text already ends in ".00" from the ThisEmpStudentLoan
        ' setter.
        xeleStLoanText = rxdocGovTalk.createTextNode(ThisEmpStudentLoan)

        'New Tax Code and attributes
        If Len(ThisEmpTaxCode) > 0 Then
            xeleCode = rxdocGovTalk.createElement("Code")
            xeleCodeText = rxdocGovTalk.createTextNode(ThisEmpTaxCode)
        End If

        ' The tax-code length test is needed as well: xeleCode exists only when a tax code is
        ' present, so setting the attribute without one would act on Nothing and raise. With a
        ' code and a GovW1M1IndNull indicator, Code is written without a W1M1Ind attribute.
        If ThisEmpW1M1Indicator <> modEnums.GovW1M1Ind.GovW1M1IndNull And Len(ThisEmpTaxCode) > 0 Then
            ' strCodingIndicator is passed to ConvertEnumToString, and whatever text it holds
            ' afterwards becomes the attribute value.
            ConvertEnumToString(8, ThisEmpW1M1Indicator, strCodingIndicator)
            xeleCode.setAttribute("W1M1Ind", strCodingIndicator)
        End If

        ' CDbl needs numeric text, so an empty or non-numeric ThisEmpWeek53Indicator raises here
        ' and is re-raised from ErrLabel; callers must set a number such as "0". A value of zero
        ' or less leaves the element out, and a positive value is written as its original text,
        ' not as the parsed number.
        If CDbl(ThisEmpWeek53Indicator) > 0 Then
            xeleWeek53Indicator = rxdocGovTalk.createElement("Week53Indicator")
            xeleWeek53IndicatorText = rxdocGovTalk.createTextNode(ThisEmpWeek53Indicator)
        End If

        xeleWidOrph = rxdocGovTalk.createElement("WidOrph")
        xeleWidOrphText = rxdocGovTalk.createTextNode(ThisEmpWidowsAndOrphans)

        ' Everything below is attached under PayAndTax, and element order in the output follows
        ' the sequence of these calls.
        rxeleP14.appendChild(xeleP45)

        'Previous Employment Information
        xeleP45.appendChild(xelePrevEmp)
        xelePrevEmpTaxablePay.appendChild(xelePrevEmpTaxablePayText)
        xelePrevEmp.appendChild(xelePrevEmpTaxablePay)
        xelePrevEmpTax.appendChild(xelePrevEmpTaxText)
        xelePrevEmp.appendChild(xelePrevEmpTax)

        'This Employment Information
        xeleP45.appendChild(xeleThisEmp)
        xeleThisEmpTaxablePay.appendChild(xeleThisEmpTaxablePayText)
        xeleThisEmp.appendChild(xeleThisEmpTaxablePay)
        xeleThisEmpTax.appendChild(xeleThisEmpTaxText)
        xeleThisEmp.appendChild(xeleThisEmpTax)

        ' This repeats the creation test. If the two ever differed, xeleStartDate could be Nothing
        ' here and appendChild would raise.
        If ThisEmpStartDate > FormatString(CStr(DateNotDefined()), "yyyy-mm-dd") And _
            ThisEmpStartDate <> "00:00:00" And Len(ThisEmpStartDate) <> 0 Then
            xeleStartDate.appendChild(xeleStartDateText)
            xeleThisEmp.appendChild(xeleStartDate)
        End If

        If ThisEmpEndDate > FormatString(CStr(DateNotDefined()), "yyyy-mm-dd") And _
                    ThisEmpEndDate <> "00:00:00" And Len(ThisEmpEndDate) <> 0 Then
            xeleEndDate.appendChild(xeleEndDateText)
            xeleThisEmp.appendChild(xeleEndDate)
        End If

        'Student Loan Info
        xeleStLoan.appendChild(xeleStLoanText)
        xeleThisEmp.appendChild(xeleStLoan)

        'New - Code amendments Tax Code and attributes
        If Len(ThisEmpTaxCode) > 0 Then
            ' Code is appended only under the same tax-code test that created it, and any W1M1Ind
            ' attribute set earlier goes with it.
            xeleCode.appendChild(xeleCodeText)
            xeleThisEmp.appendChild(xeleCode)
        End If

        ' This parses the same text again, so it gives the same answer as the creation check;
        ' nothing changes the field in between.
        If CDbl(ThisEmpWeek53Indicator) > 0 Then
            xeleWeek53Indicator.appendChild(xeleWeek53IndicatorText)
            xeleThisEmp.appendChild(xeleWeek53Indicator)
        End If

        ' WidOrph is always the last ThisEmp child and carries the value rounded by its getter at
        ' read time.
        xeleWidOrph.appendChild(xeleWidOrphText)
        xeleThisEmp.appendChild(xeleWidOrph)

        Return True

        Exit Function
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = mstr_MODULE_NAME & "." & ThisFunc
            .Raise(.Number, .Source, .Description)
        End With
    End Function

End Class
