' Builds employee parts of an XML document through MSXML DOM calls: BuildP453Employee adds a
' P45Part3 element and BuildInYearEmployee adds a P45Part1 element, each as a new child of the
' movements element passed in, and each also hands the new part back through its ByRef part
' parameter. Both functions work in two passes: first they create every element and text node from
' the record, then they attach them in a fixed order, so each attach test has to match its
' creation test. Both rewrite the record's address lines and NINO before reading them. On any
' error both re-raise, so a call either returns True or throws.
Option Strict Off
Option Explicit On

Partial Module modFBI


    ''' <summary>
    ''' Creates a P45Part3 element from objP453 and appends it under rxeleInYearMovements. Name
    ''' always holds Sur, and the part always holds BirthDate and Gender. Ttl, a second Fore,
    ''' Address, WorksNumber and NINO appear only when their source values are non-empty. Before
    ''' reading them for output, the function writes compacted address lines and any padded NINO
    ''' back to objP453's own properties.
    ''' </summary>
    Public Function BuildP453Employee(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                      ByRef rxeleInYearMovements As MSXML2.IXMLDOMElement, _
                                      ByVal objP453 As clsP453, _
                                      ByRef rxeleP453Part As MSXML2.IXMLDOMElement) As Boolean
        ' Element and text variables come in pairs, one pair per output field. A pair stays
        ' Nothing when its field is skipped, and the attach pass must then skip it by the same
        ' test, or appendChild is called on Nothing.
        Dim objP453Name As MSXML2.IXMLDOMElement = Nothing
        Dim objP453Title As MSXML2.IXMLDOMElement = Nothing
        Dim objP453Fore1 As MSXML2.IXMLDOMElement
        Dim objP453Fore2 As MSXML2.IXMLDOMElement
        Dim objP453Sur As MSXML2.IXMLDOMElement
        Dim objP453Address As MSXML2.IXMLDOMElement
        Dim objP453AddressLine1 As MSXML2.IXMLDOMElement
        Dim objP453AddressLine2 As MSXML2.IXMLDOMElement
        Dim objP453AddressLine3 As MSXML2.IXMLDOMElement
        Dim objP453AddressLine4 As MSXML2.IXMLDOMElement
        Dim objP453PostCode As MSXML2.IXMLDOMElement
        Dim objP453Country As MSXML2.IXMLDOMElement
        Dim objP453WorksNumber As MSXML2.IXMLDOMElement
        Dim objP453NINO As MSXML2.IXMLDOMElement
        Dim objP453BirthDate As MSXML2.IXMLDOMElement
        Dim objP453Gender As MSXML2.IXMLDOMElement
        Dim strAddress1 As String
        Dim strAddress2 As String
        Dim strAddress3 As String
        Dim strAddress4 As String

        Dim objP453TitleText As MSXML2.IXMLDOMText = Nothing
        Dim objP453Fore1Text As MSXML2.IXMLDOMText
        Dim objP453Fore2Text As MSXML2.IXMLDOMText
        Dim objP453SurText As MSXML2.IXMLDOMText
        Dim objP453AddressLine1Text As MSXML2.IXMLDOMText
        Dim objP453AddressLine2Text As MSXML2.IXMLDOMText
        Dim objP453AddressLine3Text As MSXML2.IXMLDOMText
        Dim objP453AddressLine4Text As MSXML2.IXMLDOMText
        Dim objP453PostCodeText As MSXML2.IXMLDOMText
        Dim objP453CountryText As MSXML2.IXMLDOMText
        Dim objP453WorksNumberText As MSXML2.IXMLDOMText
        Dim objP453NINOText As MSXML2.IXMLDOMText
        Dim objP453BirthDateText As MSXML2.IXMLDOMText
        Dim objP453GenderText As MSXML2.IXMLDOMText

        objP453Fore1 = Nothing
        objP453Fore1Text = Nothing
        objP453Fore2 = Nothing
        objP453Fore2Text = Nothing
        objP453Sur = Nothing
        objP453SurText = Nothing
        objP453AddressLine1 = Nothing
        objP453AddressLine1Text = Nothing
        objP453AddressLine2 = Nothing
        objP453AddressLine2Text = Nothing
        objP453AddressLine3 = Nothing
        objP453AddressLine3Text = Nothing
        objP453AddressLine4 = Nothing
        objP453AddressLine4Text = Nothing
        objP453PostCode = Nothing
        objP453PostCodeText = Nothing
        objP453Country = Nothing
        objP453CountryText = Nothing
        objP453NINO = Nothing
        objP453NINOText = Nothing
        objP453WorksNumber = Nothing
        objP453WorksNumberText = Nothing
        objP453Address = Nothing
        objP453BirthDate = Nothing
        objP453BirthDateText = Nothing
        objP453Gender = Nothing
        objP453GenderText = Nothing

        ' Used only by the error handler to name this function as the error source.
        Const strPROC_NAME As String = "modFBI.BuildP453Employee"

        ' Every failure from here to Return True jumps to ErrorHandler at the end of the function.
        On Error GoTo ErrorHandler

        ' Creating the part does not insert it anywhere. It joins the tree only at the start of
        ' the attach pass, after every node it needs has been built.
        rxeleP453Part = rxdocGovTalk.createElement("P45Part3")

        objP453Name = rxdocGovTalk.createElement("Name")

        ' Ttl is optional: with an empty Title, objP453Title and its text stay Nothing.
        If Len(objP453.Title) > 0 Then
            objP453Title = rxdocGovTalk.createElement("Ttl")
            objP453TitleText = rxdocGovTalk.createTextNode(objP453.Title)
        End If

        ' The first Fore element is created even when Forename1 is empty. The attach pass tests
        ' Forename1 and leaves it out in that case, so Name can end up with no Fore at all.
        objP453Fore1 = rxdocGovTalk.createElement("Fore")
        objP453Fore1Text = rxdocGovTalk.createTextNode(objP453.Forename1)

        If Len(objP453.Forename2) > 0 Then
            objP453Fore2 = rxdocGovTalk.createElement("Fore")
            objP453Fore2Text = rxdocGovTalk.createTextNode(objP453.Forename2)
        End If

        ' Sur is created and later attached without any length test, so Name always holds a Sur
        ' element, even an empty one.
        objP453Sur = rxdocGovTalk.createElement("Sur")
        objP453SurText = rxdocGovTalk.createTextNode(objP453.Surname)

        ' Moves later address lines up into blank earlier ones, judging blankness after Trim. For
        ' example, lines ("1 High St", "", "", "Town") become ("1 High St", "", "Town", "") here,
        ' and then ("1 High St", "Town", "", "") after the next test.
        With objP453
            If Len(Trim(.EmployeeAddressLine3)) = 0 And Len(Trim(.EmployeeAddressLine4)) > 0 Then
                .EmployeeAddressLine3 = Trim(.EmployeeAddressLine4)
                .EmployeeAddressLine4 = ""
            End If
            If Len(Trim(.EmployeeAddressLine2)) = 0 And Len(Trim(.EmployeeAddressLine3)) > 0 Then
                .EmployeeAddressLine2 = Trim(.EmployeeAddressLine3)
                .EmployeeAddressLine3 = ""
            End If
        End With


        ' The lengths of the four lines, postcode and country are summed. If all six are empty the
        ' sum is 0 and no Address element is made. If only Country is set, Address holds just
        ' Country.
        If Len(objP453.EmployeeAddressLine1) + Len(objP453.EmployeeAddressLine2) + _
           Len(objP453.EmployeeAddressLine3) + Len(objP453.EmployeeAddressLine4) + _
           Len(objP453.EmployeePostcode) + Len(objP453.EmployeeCountry) > 0 Then

            objP453Address = rxdocGovTalk.createElement("Address")

            ' A Line element is made only for a non-empty line, measured without Trim. A line of
            ' spaces that was not replaced during compaction therefore still produces a Line whose
            ' text is those spaces.
            If Len(objP453.EmployeeAddressLine1) > 0 Then
                objP453AddressLine1 = rxdocGovTalk.createElement("Line")
                strAddress1 = objP453.EmployeeAddressLine1
                strAddress1 = Replace(strAddress1, "&", "&amp;")
                strAddress1 = Replace(strAddress1, "''", "&quot;")
                strAddress1 = Replace(strAddress1, "<", "&lt;")
                strAddress1 = Replace(strAddress1, ">", "&gt;")
                objP453AddressLine1Text = rxdocGovTalk.createTextNode(objP453.EmployeeAddressLine1)
            End If

            If Len(objP453.EmployeeAddressLine2) > 0 Then
                objP453AddressLine2 = rxdocGovTalk.createElement("Line")
                strAddress2 = objP453.EmployeeAddressLine2
                strAddress2 = Replace(strAddress2, "&", "&amp;")
                strAddress2 = Replace(strAddress2, "''", "&quot;")
                strAddress2 = Replace(strAddress2, "<", "&lt;")
                strAddress2 = Replace(strAddress2, ">", "&gt;")
                objP453AddressLine2Text = rxdocGovTalk.createTextNode(objP453.EmployeeAddressLine2)
            End If

            If Len(objP453.EmployeeAddressLine3) > 0 Then
                objP453AddressLine3 = rxdocGovTalk.createElement("Line")
                strAddress3 = objP453.EmployeeAddressLine3
                strAddress3 = Replace(strAddress3, "&", "&amp;")
                strAddress3 = Replace(strAddress3, "''", "&quot;")
                strAddress3 = Replace(strAddress3, "<", "&lt;")
                strAddress3 = Replace(strAddress3, ">", "&gt;")
                objP453AddressLine3Text = rxdocGovTalk.createTextNode(objP453.EmployeeAddressLine3)
            End If

            If Len(objP453.EmployeeAddressLine4) > 0 Then
                objP453AddressLine4 = rxdocGovTalk.createElement("Line")
                strAddress4 = objP453.EmployeeAddressLine4
                strAddress4 = Replace(strAddress4, "&", "&amp;")
                strAddress4 = Replace(strAddress4, "''", "&quot;")
                strAddress4 = Replace(strAddress4, "<", "&lt;")
                strAddress4 = Replace(strAddress4, ">", "&gt;")
                objP453AddressLine4Text = rxdocGovTalk.createTextNode(objP453.EmployeeAddressLine4)
            End If

            ' PostCode and Country sit inside Address after the lines, each made only when its
            ' value is non-empty.
            If Len(objP453.EmployeePostcode) > 0 Then
                objP453PostCode = rxdocGovTalk.createElement("PostCode")
                objP453PostCodeText = rxdocGovTalk.createTextNode(objP453.EmployeePostcode)
            End If

            If Len(objP453.EmployeeCountry) > 0 Then
                objP453Country = rxdocGovTalk.createElement("Country")
                objP453CountryText = rxdocGovTalk.createTextNode(objP453.EmployeeCountry)
            End If

        End If

        ' WorksNumber is optional and carries WkNo unchanged.
        If Len(objP453.WkNo) > 0 Then
            objP453WorksNumber = rxdocGovTalk.createElement("WorksNumber")
            objP453WorksNumberText = rxdocGovTalk.createTextNode(objP453.WkNo)
        End If

        ' A NINO of exactly 8 characters gets an A appended and is stored back in objP453.NINO,
        ' making it 9 characters. Any other length is left as it is.
        If Len(objP453.NINO) = 8 Then
            objP453.NINO = objP453.NINO & "A"
        End If
        ' This test runs after the padding, so an empty NINO yields no element and any padded
        ' value is emitted.
        If Len(objP453.NINO) > 0 Then
            objP453NINO = rxdocGovTalk.createElement("NINO")
            objP453NINOText = rxdocGovTalk.createTextNode(objP453.NINO)
        End If

        ' Here BirthDate is always created, unlike in BuildInYearEmployee. DOB is passed to
        ' modGeneric.FormatString with the pattern "yyyy-mm-dd".
        objP453BirthDate = rxdocGovTalk.createElement("BirthDate")
        objP453BirthDateText = rxdocGovTalk.createTextNode(modGeneric.FormatString(objP453.DOB, "yyyy-mm-dd"))

        ' Gender is always present, and its text is Sex as given.
        objP453Gender = rxdocGovTalk.createElement("Gender")
        objP453GenderText = rxdocGovTalk.createTextNode(objP453.Sex)

        ' The attach pass begins here. The part goes under the movements element first, and its
        ' children are then appended in the order Name, Address, WorksNumber, NINO, BirthDate,
        ' Gender. That order sets their order in the output.
        rxeleInYearMovements.appendChild(rxeleP453Part)
        rxeleP453Part.appendChild(objP453Name)

        ' This repeats the creation test. Title has not changed since then, so objP453Title is set
        ' whenever this branch runs.
        If Len(objP453.Title) > 0 Then
            objP453Title.appendChild(objP453TitleText)
            objP453Name.appendChild(objP453Title)
        End If

        ' Forename1 is tested only here, which is what drops the unconditionally created first
        ' Fore when it is empty.
        If Len(objP453.Forename1) > 0 Then
            objP453Fore1.appendChild(objP453Fore1Text)
            objP453Name.appendChild(objP453Fore1)
        End If

        If Len(objP453.Forename2) > 0 Then
            objP453Fore2.appendChild(objP453Fore2Text)
            objP453Name.appendChild(objP453Fore2)
        End If

        objP453Sur.appendChild(objP453SurText)
        objP453Name.appendChild(objP453Sur)

        ' Same sum as at creation. The address properties are not touched in between, so
        ' objP453Address exists whenever this branch runs.
        If Len(objP453.EmployeeAddressLine1) + Len(objP453.EmployeeAddressLine2) + _
           Len(objP453.EmployeeAddressLine3) + Len(objP453.EmployeeAddressLine4) + _
           Len(objP453.EmployeePostcode) + Len(objP453.EmployeeCountry) > 0 Then

            rxeleP453Part.appendChild(objP453Address)

            ' Lines are appended in the order 1 to 4, then PostCode, then Country, each under the
            ' same test that created it.
            If Len(objP453.EmployeeAddressLine1) > 0 Then
                objP453AddressLine1.appendChild(objP453AddressLine1Text)
                objP453Address.appendChild(objP453AddressLine1)
            End If

            If Len(objP453.EmployeeAddressLine2) > 0 Then
                objP453AddressLine2.appendChild(objP453AddressLine2Text)
                objP453Address.appendChild(objP453AddressLine2)
            End If

            If Len(objP453.EmployeeAddressLine3) > 0 Then
                objP453AddressLine3.appendChild(objP453AddressLine3Text)
                objP453Address.appendChild(objP453AddressLine3)
            End If

            If Len(objP453.EmployeeAddressLine4) > 0 Then
                objP453AddressLine4.appendChild(objP453AddressLine4Text)
                objP453Address.appendChild(objP453AddressLine4)
            End If

            If Len(objP453.EmployeePostcode) > 0 Then
                objP453PostCode.appendChild(objP453PostCodeText)
                objP453Address.appendChild(objP453PostCode)
            End If

            If Len(objP453.EmployeeCountry) > 0 Then
                objP453Country.appendChild(objP453CountryText)
                objP453Address.appendChild(objP453Country)
            End If

        End If

        ' Same WkNo test as at creation, so the WorksNumber pair is set here.
        If Len(objP453.WkNo) > 0 Then
            objP453WorksNumber.appendChild(objP453WorksNumberText)
            rxeleP453Part.appendChild(objP453WorksNumber)
        End If

        ' The test reads the already-padded NINO, matching the creation test.
        If Len(objP453.NINO) > 0 Then
            objP453NINO.appendChild(objP453NINOText)
            rxeleP453Part.appendChild(objP453NINO)
        End If

        ' BirthDate and Gender are attached without any test, as the last two children of the
        ' part.
        objP453BirthDate.appendChild(objP453BirthDateText)
        rxeleP453Part.appendChild(objP453BirthDate)
        objP453Gender.appendChild(objP453GenderText)
        rxeleP453Part.appendChild(objP453Gender)

        ' This is the only normal exit. Because the handler below always re-raises, the function
        ' never returns False.
        Return True

' Reached only through On Error. If the error's Source equals this assembly's name, it is replaced
' with strPROC_NAME so the raised error names this function. Errors from other sources keep their
' Source. Raise then rethrows with the original number and description.
ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = strPROC_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same two-pass build as BuildP453Employee, but it produces P45Part1 and may add a
    ''' DeceasedIndicator attribute. It pads an 8-character NINO with a space instead of A, and
    ''' leaves out BirthDate when DOB equals the date literal in the test below. It ends the part
    ''' with a LeavingDate element. The new element is returned through rxeleP351Part.
    ''' </summary>
    Public Function BuildInYearEmployee(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
                                 ByRef rxeleInYearMovements As MSXML2.IXMLDOMElement, _
                                 ByVal objP451 As clsP451, _
                                 ByRef rxeleP351Part As MSXML2.IXMLDOMElement) As Boolean
        ' Element and text variables pair up per output field, as in BuildP453Employee, with an
        ' extra pair for LeavingDate.
        Dim objP451Name As MSXML2.IXMLDOMElement = Nothing
        Dim objP451Title As MSXML2.IXMLDOMElement = Nothing
        Dim objP451Fore1 As MSXML2.IXMLDOMElement
        Dim objP451Fore2 As MSXML2.IXMLDOMElement
        Dim objP451Sur As MSXML2.IXMLDOMElement
        Dim objP451Address As MSXML2.IXMLDOMElement
        Dim objP451AddressLine1 As MSXML2.IXMLDOMElement
        Dim objP451AddressLine2 As MSXML2.IXMLDOMElement
        Dim objP451AddressLine3 As MSXML2.IXMLDOMElement
        Dim objP451AddressLine4 As MSXML2.IXMLDOMElement
        Dim objP451PostCode As MSXML2.IXMLDOMElement
        Dim objP451Country As MSXML2.IXMLDOMElement
        Dim objP451WorksNumber As MSXML2.IXMLDOMElement
        Dim objP451NINO As MSXML2.IXMLDOMElement
        Dim objP451BirthDate As MSXML2.IXMLDOMElement
        Dim objP451Gender As MSXML2.IXMLDOMElement
        Dim objP451LeavingDate As MSXML2.IXMLDOMElement
        Dim strAddress1 As String
        Dim strAddress2 As String
        Dim strAddress3 As String
        Dim strAddress4 As String

        Dim objP451TitleText As MSXML2.IXMLDOMText = Nothing
        Dim objP451Fore1Text As MSXML2.IXMLDOMText
        Dim objP451Fore2Text As MSXML2.IXMLDOMText
        Dim objP451SurText As MSXML2.IXMLDOMText
        Dim objP451AddressLine1Text As MSXML2.IXMLDOMText
        Dim objP451AddressLine2Text As MSXML2.IXMLDOMText
        Dim objP451AddressLine3Text As MSXML2.IXMLDOMText
        Dim objP451AddressLine4Text As MSXML2.IXMLDOMText
        Dim objP451PostCodeText As MSXML2.IXMLDOMText
        Dim objP451CountryText As MSXML2.IXMLDOMText
        Dim objP451WorksNumberText As MSXML2.IXMLDOMText
        Dim objP451NINOText As MSXML2.IXMLDOMText
        Dim objP451BirthDateText As MSXML2.IXMLDOMText
        Dim objP451GenderText As MSXML2.IXMLDOMText
        Dim objP451LeavingDateText As MSXML2.IXMLDOMText

        objP451Fore1 = Nothing
        objP451Fore1Text = Nothing
        objP451Fore2 = Nothing
        objP451Fore2Text = Nothing
        objP451Sur = Nothing
        objP451SurText = Nothing
        objP451AddressLine1 = Nothing
        objP451AddressLine1Text = Nothing
        objP451AddressLine2 = Nothing
        objP451AddressLine2Text = Nothing
        objP451AddressLine3 = Nothing
        objP451AddressLine3Text = Nothing
        objP451AddressLine4 = Nothing
        objP451AddressLine4Text = Nothing
        objP451PostCode = Nothing
        objP451PostCodeText = Nothing
        objP451Country = Nothing
        objP451CountryText = Nothing
        objP451NINO = Nothing
        objP451NINOText = Nothing
        objP451WorksNumber = Nothing
        objP451WorksNumberText = Nothing
        objP451LeavingDate = Nothing
        objP451LeavingDateText = Nothing
        objP451Address = Nothing
        objP451BirthDate = Nothing
        objP451BirthDateText = Nothing
        objP451Gender = Nothing
        objP451GenderText = Nothing

        ' Used only by the error handler to name this function as the error source.
        Const strPROC_NAME As String = "modFBI.BuildInYearEmployee"

        On Error GoTo ErrorHandler

        ' Created detached; it is inserted under rxeleInYearMovements only when the attach pass
        ' starts.
        rxeleP351Part = rxdocGovTalk.createElement("P45Part1")

        ' The attribute is written only when DeceasedIndicator is true. Otherwise the part carries
        ' no such attribute at all, rather than a "no" value.
        If objP451.DeceasedIndicator Then _
            rxeleP351Part.setAttribute("DeceasedIndicator", "yes")

        objP451Name = rxdocGovTalk.createElement("Name")

        If Len(objP451.Title) > 0 Then
            objP451Title = rxdocGovTalk.createElement("Ttl")
            objP451TitleText = rxdocGovTalk.createTextNode(objP451.Title)
        End If

        ' As in the P45Part3 build, the first Fore is always created but attached only when
        ' Forename1 is non-empty.
        objP451Fore1 = rxdocGovTalk.createElement("Fore")
        objP451Fore1Text = rxdocGovTalk.createTextNode(objP451.Forename1)

        If Len(objP451.Forename2) > 0 Then
            objP451Fore2 = rxdocGovTalk.createElement("Fore")
            objP451Fore2Text = rxdocGovTalk.createTextNode(objP451.Forename2)
        End If

        objP451Sur = rxdocGovTalk.createElement("Sur")
        objP451SurText = rxdocGovTalk.createTextNode(objP451.Surname)

        With objP451
            If Len(Trim(.EmployeeAddressLine3)) = 0 And Len(Trim(.EmployeeAddressLine4)) > 0 Then
                .EmployeeAddressLine3 = Trim(.EmployeeAddressLine4)
                .EmployeeAddressLine4 = ""
            End If
            If Len(Trim(.EmployeeAddressLine2)) = 0 And Len(Trim(.EmployeeAddressLine3)) > 0 Then
                .EmployeeAddressLine2 = Trim(.EmployeeAddressLine3)
                .EmployeeAddressLine3 = ""
            End If
        End With

        ' With all six address values empty the sum is 0, and no Address element is created or
        ' attached.
        If Len(objP451.EmployeeAddressLine1) + Len(objP451.EmployeeAddressLine2) + _
           Len(objP451.EmployeeAddressLine3) + Len(objP451.EmployeeAddressLine4) + _
           Len(objP451.EmployeePostcode) + Len(objP451.EmployeeCountry) > 0 Then

            objP451Address = rxdocGovTalk.createElement("Address")

            If Len(objP451.EmployeeAddressLine1) > 0 Then
                objP451AddressLine1 = rxdocGovTalk.createElement("Line")
                strAddress1 = objP451.EmployeeAddressLine1
                strAddress1 = Replace(strAddress1, "&", "&amp;")
                strAddress1 = Replace(strAddress1, "''", "&quot;")
                strAddress1 = Replace(strAddress1, "<", "&lt;")
                strAddress1 = Replace(strAddress1, ">", "&gt;")
                objP451AddressLine1Text = rxdocGovTalk.createTextNode(objP451.EmployeeAddressLine1)
            End If

            If Len(objP451.EmployeeAddressLine2) > 0 Then
                objP451AddressLine2 = rxdocGovTalk.createElement("Line")
                strAddress2 = objP451.EmployeeAddressLine2
                strAddress2 = Replace(strAddress2, "&", "&amp;")
                strAddress2 = Replace(strAddress2, "''", "&quot;")
                strAddress2 = Replace(strAddress2, "<", "&lt;")
                strAddress2 = Replace(strAddress2, ">", "&gt;")
                objP451AddressLine2Text = rxdocGovTalk.createTextNode(objP451.EmployeeAddressLine2)
            End If

            If Len(objP451.EmployeeAddressLine3) > 0 Then
                objP451AddressLine3 = rxdocGovTalk.createElement("Line")
                strAddress3 = objP451.EmployeeAddressLine3
                strAddress3 = Replace(strAddress3, "&", "&amp;")
                strAddress3 = Replace(strAddress3, "''", "&quot;")
                strAddress3 = Replace(strAddress3, "<", "&lt;")
                strAddress3 = Replace(strAddress3, ">", "&gt;")
                objP451AddressLine3Text = rxdocGovTalk.createTextNode(objP451.EmployeeAddressLine3)
            End If

            If Len(objP451.EmployeeAddressLine4) > 0 Then
                objP451AddressLine4 = rxdocGovTalk.createElement("Line")
                strAddress4 = objP451.EmployeeAddressLine4
                strAddress4 = Replace(strAddress4, "&", "&amp;")
                strAddress4 = Replace(strAddress4, "''", "&quot;")
                strAddress4 = Replace(strAddress4, "<", "&lt;")
                strAddress4 = Replace(strAddress4, ">", "&gt;")
                objP451AddressLine4Text = rxdocGovTalk.createTextNode(objP451.EmployeeAddressLine4)
            End If

            If Len(objP451.EmployeePostcode) > 0 Then
                objP451PostCode = rxdocGovTalk.createElement("PostCode")
                objP451PostCodeText = rxdocGovTalk.createTextNode(objP451.EmployeePostcode)
            End If

            If Len(objP451.EmployeeCountry) > 0 Then
                objP451Country = rxdocGovTalk.createElement("Country")
                objP451CountryText = rxdocGovTalk.createTextNode(objP451.EmployeeCountry)
            End If

        End If

        ' WorksNumber is optional and carries WkNo unchanged.
        If Len(objP451.WkNo) > 0 Then
            objP451WorksNumber = rxdocGovTalk.createElement("WorksNumber")
            objP451WorksNumberText = rxdocGovTalk.createTextNode(objP451.WkNo)
        End If

        ' An 8-character NINO gets a trailing space, giving 9 characters, and the padded value
        ' stays in objP451.NINO. Other lengths pass unchanged.
        If Len(objP451.NINO) = 8 Then objP451.NINO = objP451.NINO & " "

        If Len(objP451.NINO) > 0 Then
            objP451NINO = rxdocGovTalk.createElement("NINO")
            objP451NINOText = rxdocGovTalk.createTextNode(objP451.NINO)
        End If

        ' BirthDate is made only when DOB differs from this literal. The attach pass repeats the
        ' identical comparison, so the two tests must stay in step.
        If objP451.DOB <> #1/1/1901# Then
            objP451BirthDate = rxdocGovTalk.createElement("BirthDate")
            objP451BirthDateText = rxdocGovTalk.createTextNode(modGeneric.FormatString(objP451.DOB, "yyyy-mm-dd"))
        End If

        ' Gender is always present, with Sex as its text.
        objP451Gender = rxdocGovTalk.createElement("Gender")
        objP451GenderText = rxdocGovTalk.createTextNode(objP451.Sex)

        ' LeavingDate is always present. Its text comes from ThisEmpEndDate directly, not through
        ' modGeneric.FormatString as DOB does.
        objP451LeavingDate = rxdocGovTalk.createElement("LeavingDate")
        objP451LeavingDateText = rxdocGovTalk.createTextNode(objP451.ThisEmpEndDate)

        ' Children are attached in the order Name, Address, WorksNumber, NINO, BirthDate, Gender,
        ' LeavingDate, and that order fixes their order in the output.
        rxeleInYearMovements.appendChild(rxeleP351Part)
        rxeleP351Part.appendChild(objP451Name)

        If Len(objP451.Title) > 0 Then
            objP451Title.appendChild(objP451TitleText)
            objP451Name.appendChild(objP451Title)
        End If

        If Len(objP451.Forename1) > 0 Then
            objP451Fore1.appendChild(objP451Fore1Text)
            objP451Name.appendChild(objP451Fore1)
        End If

        If Len(objP451.Forename2) > 0 Then
            objP451Fore2.appendChild(objP451Fore2Text)
            objP451Name.appendChild(objP451Fore2)
        End If

        ' Sur is attached unconditionally, so Name always ends with it.
        objP451Sur.appendChild(objP451SurText)
        objP451Name.appendChild(objP451Sur)

        ' The address values are unchanged since creation, so objP451Address is set whenever this
        ' branch runs.
        If Len(objP451.EmployeeAddressLine1) + Len(objP451.EmployeeAddressLine2) + _
           Len(objP451.EmployeeAddressLine3) + Len(objP451.EmployeeAddressLine4) + _
           Len(objP451.EmployeePostcode) + Len(objP451.EmployeeCountry) > 0 Then

            rxeleP351Part.appendChild(objP451Address)

            If Len(objP451.EmployeeAddressLine1) > 0 Then
                objP451AddressLine1.appendChild(objP451AddressLine1Text)
                objP451Address.appendChild(objP451AddressLine1)
            End If

            If Len(objP451.EmployeeAddressLine2) > 0 Then
                objP451AddressLine2.appendChild(objP451AddressLine2Text)
                objP451Address.appendChild(objP451AddressLine2)
            End If

            If Len(objP451.EmployeeAddressLine3) > 0 Then
                objP451AddressLine3.appendChild(objP451AddressLine3Text)
                objP451Address.appendChild(objP451AddressLine3)
            End If

            If Len(objP451.EmployeeAddressLine4) > 0 Then
                objP451AddressLine4.appendChild(objP451AddressLine4Text)
                objP451Address.appendChild(objP451AddressLine4)
            End If

            If Len(objP451.EmployeePostcode) > 0 Then
                objP451PostCode.appendChild(objP451PostCodeText)
                objP451Address.appendChild(objP451PostCode)
            End If

            If Len(objP451.EmployeeCountry) > 0 Then
                objP451Country.appendChild(objP451CountryText)
                objP451Address.appendChild(objP451Country)
            End If

        End If

        If Len(objP451.WkNo) > 0 Then
            objP451WorksNumber.appendChild(objP451WorksNumberText)
            rxeleP351Part.appendChild(objP451WorksNumber)
        End If

        ' This reads the padded NINO, matching the creation test.
        If Len(objP451.NINO) > 0 Then
            objP451NINO.appendChild(objP451NINOText)
            rxeleP351Part.appendChild(objP451NINO)
        End If

        ' Same DOB comparison as at creation, so objP451BirthDate is set whenever this branch
        ' runs.
        If objP451.DOB <> #1/1/1901# Then
            objP451BirthDate.appendChild(objP451BirthDateText)
            rxeleP351Part.appendChild(objP451BirthDate)
        End If
        objP451Gender.appendChild(objP451GenderText)
        rxeleP351Part.appendChild(objP451Gender)
        ' LeavingDate is always the last child of the part.
        objP451LeavingDate.appendChild(objP451LeavingDateText)
        rxeleP351Part.appendChild(objP451LeavingDate)

        ' This is the only normal exit. The handler below always re-raises.
        Return True

' Reached only through On Error. A Source equal to this assembly's name is replaced with
' strPROC_NAME, and the error is raised again with its original number and description.
ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = strPROC_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Module
