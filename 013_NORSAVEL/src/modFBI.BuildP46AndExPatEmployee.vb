' Builds the P46 and P46Expat elements of a GovTalk XML document from an employee object and
' attaches each one under an in-year-movements element supplied by the caller. Both functions work
' in two phases. First they create every element and text node they might need for name, address,
' works number, NINO, birth date and gender. Then they append those nodes in a fixed order, under
' conditions that repeat the creation tests. Before building, each function moves later address
' lines into empty earlier ones and pads an eight-character NINO, writing both changes back into
' the object it was given, and any error is re-raised with the function's name as its source.
Partial Module modFBI
  ''' <summary>
  ''' Uses rxdocGovTalk as the factory for every node. On return, rxeleP46 holds the new P46
  ''' element, already appended to rxeleInYearMovements. Returns True on success; a failure leaves
  ''' by a raised error, not a False result.
  ''' </summary>
  Public Function BuildP46Employee(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleInYearMovements As MSXML2.IXMLDOMElement, objP46 As clsP46, ByRef rxeleP46 As MSXML2.IXMLDOMElement) As Boolean
    ' P46 SECTION

    Dim xeleP46Name As MSXML2.IXMLDOMElement = Nothing
    ' Element variables start as Nothing, and the optional ones stay Nothing unless their field is
    ' non-empty, which is why each later appendChild sits behind the same length test used at
    ' creation.
    Dim xeleP46NameTitle As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46NameForename1 As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46NameForename2 As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46NameSurname As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46Address As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46AddressLine1 As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46AddressLine2 As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46AddressLine3 As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46AddressLine4 As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46AddressPostCode As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46AddressCountry As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46WorksNumber As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46NINO As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46BirthDate As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46Gender As MSXML2.IXMLDOMElement = Nothing

    ' Text nodes are created alongside their elements but are joined to them only during the
    ' assembly phase.
    Dim xtxtP46NameTitle As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46NameForename1 As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46NameForename2 As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46NameSurname As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46AddressLine1 As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46AddressLine2 As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46AddressLine3 As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46AddressLine4 As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46AddressPostCode As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46AddressCountry As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46WorksNumber As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46NINO As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46BirthDate As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46Gender As MSXML2.IXMLDOMText = Nothing

    Dim strAddress1 As String, strAddress2 As String, strAddress3 As String, strAddress4 As String
    Dim strStatement As String

    ' error Handler
    On Error GoTo ErrorHandler

    strStatement = ""
    ' P46
    rxeleP46 = rxdocGovTalk.createElement("P46")
    ' Set values of P46 statement
    Select Case objP46.P46Class
      ' Maps the numeric P46Class to a statement letter: 1 gives A, 2 gives B, and 3 and 4 both
      ' give C. Any other value matches no case, so strStatement keeps the empty string it was
      ' given and the attribute is written with empty text.
      Case 1
        strStatement = "A"
      Case 2
        strStatement = "B"
      Case 3, 4
        strStatement = "C"
    End Select

    ' Statement is the only attribute set on the P46 element, and it is set before the element is
    ' attached to the parent.
    rxeleP46.setAttribute("Statement", strStatement)

    ' P46 section - name
    xeleP46Name = rxdocGovTalk.createElement("Name")
    ' Title is optional. Its element and text exist only when Title is non-empty, and assembly
    ' tests the same condition, since otherwise it would call appendChild on Nothing.
    If Len(objP46.Title) > 0 Then
      xeleP46NameTitle = rxdocGovTalk.createElement("Ttl")
      xtxtP46NameTitle = rxdocGovTalk.createTextNode(objP46.Title)
    End If
    ' Forename1's element and text are always created, even for an empty name, but assembly
    ' attaches them only when Forename1 has length. Forename2 reuses the Fore tag, so a second
    ' forename appears as a second Fore sibling.
    xeleP46NameForename1 = rxdocGovTalk.createElement("Fore")
    xtxtP46NameForename1 = rxdocGovTalk.createTextNode(objP46.Forename1)

    If Len(objP46.Forename2) > 0 Then
      xeleP46NameForename2 = rxdocGovTalk.createElement("Fore")
      xtxtP46NameForename2 = rxdocGovTalk.createTextNode(objP46.Forename2)
    End If

    ' Surname is created and later appended unconditionally, so a Sur element is always present,
    ' holding empty text if Surname is empty.
    xeleP46NameSurname = rxdocGovTalk.createElement("Sur")
    xtxtP46NameSurname = rxdocGovTalk.createTextNode(objP46.Surname)

    '22.28.02
    'Move the address down
    With objP46
      If Len(Trim$(.EmployeeAddressLine3)) = 0 And _
        Len(Trim$(.EmployeeAddressLine4)) > 0 Then
        .EmployeeAddressLine3 = Trim$(.EmployeeAddressLine4)
        .EmployeeAddressLine4 = ""
      End If

      If Len(Trim$(.EmployeeAddressLine2)) = 0 And _
        Len(Trim$(.EmployeeAddressLine3)) > 0 Then
        .EmployeeAddressLine2 = Trim$(.EmployeeAddressLine3)
        .EmployeeAddressLine3 = ""
      End If

    End With
    ' 22/02/02

    If Len(objP46.EmployeeAddressLine1) + _
      Len(objP46.EmployeeAddressLine2) + _
      Len(objP46.EmployeeAddressLine3) + _
      Len(objP46.EmployeeAddressLine4) + _
      Len(objP46.EmployeePostcode) + _
      Len(objP46.EmployeeCountry) > 0 Then

      ' employee address
      xeleP46Address = rxdocGovTalk.createElement("Address")
      ' The Address element exists only when the untrimmed lengths of the four lines, postcode and
      ' country sum above zero. Inside it, each part gets its own element only if non-empty, so a
      ' record holding just a country yields an Address containing only Country. Assembly
      ' recomputes the same sum after the line moves, so both tests see the same values.
      If Len(objP46.EmployeeAddressLine1) > 0 Then
        xeleP46AddressLine1 = rxdocGovTalk.createElement("Line")
        ' replace offending characters and strings
        strAddress1 = objP46.EmployeeAddressLine1
        strAddress1 = Replace(strAddress1, "&", "&amp;")
        strAddress1 = Replace(strAddress1, "''", "&quot;")
        strAddress1 = Replace(strAddress1, "<", "&lt;")
        strAddress1 = Replace(strAddress1, ">", "&gt;")

        xtxtP46AddressLine1 = rxdocGovTalk.createTextNode(objP46.EmployeeAddressLine1)
      End If

      If Len(objP46.EmployeeAddressLine2) > 0 Then
        xeleP46AddressLine2 = rxdocGovTalk.createElement("Line")
        strAddress2 = objP46.EmployeeAddressLine2
        strAddress2 = Replace(strAddress2, "&", "&amp;")
        strAddress2 = Replace(strAddress2, "''", "&quot;")
        strAddress2 = Replace(strAddress2, "<", "&lt;")
        strAddress2 = Replace(strAddress2, ">", "&gt;")
        xtxtP46AddressLine2 = rxdocGovTalk.createTextNode(objP46.EmployeeAddressLine2)
      End If

      If Len(objP46.EmployeeAddressLine3) > 0 Then
        xeleP46AddressLine3 = rxdocGovTalk.createElement("Line")
        strAddress3 = objP46.EmployeeAddressLine3
        strAddress3 = Replace(strAddress3, "&", "&amp;")
        strAddress3 = Replace(strAddress3, "''", "&quot;")
        strAddress3 = Replace(strAddress3, "<", "&lt;")
        strAddress3 = Replace(strAddress3, ">", "&gt;")
        xtxtP46AddressLine3 = rxdocGovTalk.createTextNode(objP46.EmployeeAddressLine3)
      End If

      If Len(objP46.EmployeeAddressLine4) > 0 Then
        xeleP46AddressLine4 = rxdocGovTalk.createElement("Line")
        strAddress4 = objP46.EmployeeAddressLine4
        strAddress4 = Replace(strAddress4, "&", "&amp;")
        strAddress4 = Replace(strAddress4, "''", "&quot;")
        strAddress4 = Replace(strAddress4, "<", "&lt;")
        strAddress4 = Replace(strAddress4, ">", "&gt;")
        xtxtP46AddressLine4 = rxdocGovTalk.createTextNode(objP46.EmployeeAddressLine4)
      End If

      If Len(objP46.EmployeePostcode) > 0 Then
        xeleP46AddressPostCode = rxdocGovTalk.createElement("PostCode")
        xtxtP46AddressPostCode = rxdocGovTalk.createTextNode(objP46.EmployeePostcode)
      End If

      If Len(objP46.EmployeeCountry) > 0 Then
        xeleP46AddressCountry = rxdocGovTalk.createElement("Country")
        xtxtP46AddressCountry = rxdocGovTalk.createTextNode(objP46.EmployeeCountry)
      End If
    End If
    ' WorksNumber is optional and is left out entirely when WkNo is empty.
    If Len(objP46.WkNo) > 0 Then
      xeleP46WorksNumber = rxdocGovTalk.createElement("WorksNumber")
      xtxtP46WorksNumber = rxdocGovTalk.createTextNode(objP46.WkNo)
    End If
    ' An eight-character NINO gets one trailing space, making nine, e.g. "AB123456" becomes
    ' "AB123456 ". This is written back into objP46 before the length test below, so the padded
    ' value is what is emitted; other lengths pass unchanged.
    If Len(objP46.NINO) = 8 Then
      objP46.NINO = objP46.NINO & " "
    End If
    If Len(objP46.NINO) > 0 Then
      xeleP46NINO = rxdocGovTalk.createElement("NINO")
      xtxtP46NINO = rxdocGovTalk.createTextNode(objP46.NINO)
    End If
    ' BirthDate and Gender are always created and always appended, whatever DOB and Sex hold.
    xeleP46BirthDate = rxdocGovTalk.createElement("BirthDate")
    ' DOB passes through FormatString with a "yyyy-mm-dd" pattern, and the element receives
    ' whatever text that call returns.
    xtxtP46BirthDate = rxdocGovTalk.createTextNode(FormatString(objP46.DOB, "yyyy-mm-dd"))
    xeleP46Gender = rxdocGovTalk.createElement("Gender")
    xtxtP46Gender = rxdocGovTalk.createTextNode(objP46.Sex)

    ' assemble p46 header
    rxeleInYearMovements.appendChild(rxeleP46)

    ' assemble P46 name
    rxeleP46.appendChild(xeleP46Name)
    ' By this point the P46 element is already attached to rxeleInYearMovements, with Name under
    ' it, so an error in any later step leaves a partly filled P46 inside the parent when the
    ' handler re-raises.
    If Len(objP46.Title) > 0 Then
      xeleP46NameTitle.appendChild(xtxtP46NameTitle)
      xeleP46Name.appendChild(xeleP46NameTitle)
    End If

    ' Tests Forename1 again instead of relying on its node, because that node was created even
    ' when the name is empty.
    If Len(objP46.Forename1) > 0 Then
      xeleP46NameForename1.appendChild(xtxtP46NameForename1)
      xeleP46Name.appendChild(xeleP46NameForename1)
    End If

    If Len(objP46.Forename2) > 0 Then
      xeleP46NameForename2.appendChild(xtxtP46NameForename2)
      xeleP46Name.appendChild(xeleP46NameForename2)
    End If

    xeleP46NameSurname.appendChild(xtxtP46NameSurname)
    xeleP46Name.appendChild(xeleP46NameSurname)

    ' assemble P46 address
    If Len(objP46.EmployeeAddressLine1) + _
       Len(objP46.EmployeeAddressLine2) + _
       Len(objP46.EmployeeAddressLine3) + _
       Len(objP46.EmployeeAddressLine4) + _
       Len(objP46.EmployeePostcode) + _
       Len(objP46.EmployeeCountry) > 0 Then

      rxeleP46.appendChild(xeleP46Address)
      If Len(objP46.EmployeeAddressLine1) > 0 Then
        xeleP46AddressLine1.appendChild(xtxtP46AddressLine1)
        xeleP46Address.appendChild(xeleP46AddressLine1)
      End If
      If Len(objP46.EmployeeAddressLine2) > 0 Then
        xeleP46AddressLine2.appendChild(xtxtP46AddressLine2)
        xeleP46Address.appendChild(xeleP46AddressLine2)
      End If
      If Len(objP46.EmployeeAddressLine3) > 0 Then
        xeleP46AddressLine3.appendChild(xtxtP46AddressLine3)
        xeleP46Address.appendChild(xeleP46AddressLine3)
      End If
      If Len(objP46.EmployeeAddressLine4) > 0 Then
        xeleP46AddressLine4.appendChild(xtxtP46AddressLine4)
        xeleP46Address.appendChild(xeleP46AddressLine4)
      End If
      If Len(objP46.EmployeePostcode) > 0 Then
        xeleP46AddressPostCode.appendChild(xtxtP46AddressPostCode)
        xeleP46Address.appendChild(xeleP46AddressPostCode)
      End If
      If Len(objP46.EmployeeCountry) > 0 Then
        xeleP46AddressCountry.appendChild(xtxtP46AddressCountry)
        xeleP46Address.appendChild(xeleP46AddressCountry)
      End If
    End If

    ' WorksNumber and NINO repeat their creation tests. NINO was padded earlier, so this test sees
    ' the padded value.
    If Len(objP46.WkNo) > 0 Then
      xeleP46WorksNumber.appendChild(xtxtP46WorksNumber)
      rxeleP46.appendChild(xeleP46WorksNumber)
    End If

    If Len(objP46.NINO) > 0 Then
      xeleP46NINO.appendChild(xtxtP46NINO)
      rxeleP46.appendChild(xeleP46NINO)
    End If

    ' BirthDate and Gender are always the last two children of P46.
    xeleP46BirthDate.appendChild(xtxtP46BirthDate)
    rxeleP46.appendChild(xeleP46BirthDate)
    xeleP46Gender.appendChild(xtxtP46Gender)
    rxeleP46.appendChild(xeleP46Gender)

    ' Reached only when every step has succeeded; no other path sets the function value to True.
    BuildP46Employee = True

    ' error Handler
    Exit Function
ErrorHandler:
    With Err
      ' When Err.Source is only the application's assembly name, it is replaced with the module
      ' and function name so the re-raised error shows where it occurred. Errors carrying any
      ' other source keep it.
      If .Source = My.Application.Info.AssemblyName Then
        .Source = "modFBI.BuildP46Employee"
      End If
      ' Re-raises with the original number and description, so the caller sees the same error.
      ' Control passes to the caller's handler rather than returning a value.
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function

  ''' <summary>
  ''' Has the same contract as BuildP46Employee, but produces a P46Expat element from a clsP46Expat
  ''' object and hands it back through rxeleP46ExPat.
  ''' </summary>
  Public Function BuildP46ExPatEmployee(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef rxeleInYearMovements As MSXML2.IXMLDOMElement, objP46Expat As clsP46Expat, ByRef rxeleP46ExPat As MSXML2.IXMLDOMElement) As Boolean
    ' P46 Expat SECTION

    Dim xeleP46ExPatName As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatNameTitle As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatNameForename1 As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatNameForename2 As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatNameSurname As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatAddress As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatAddressLine1 As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatAddressLine2 As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatAddressLine3 As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatAddressLine4 As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatAddressPostCode As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatAddressCountry As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatEEAOrCommonwealthCitizen As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatWorksNumber As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatNINO As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatBirthDate As MSXML2.IXMLDOMElement = Nothing
    Dim xeleP46ExPatGender As MSXML2.IXMLDOMElement = Nothing

    Dim xtxtP46ExPatNameTitle As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatNameForename1 As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatNameForename2 As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatNameSurname As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatAddressLine1 As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatAddressLine2 As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatAddressLine3 As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatAddressLine4 As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatAddressPostCode As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatAddressCountry As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatEEAOrCommonwealthCitizen As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatWorksNumber As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatNINO As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatBirthDate As MSXML2.IXMLDOMText = Nothing
    Dim xtxtP46ExPatGender As MSXML2.IXMLDOMText = Nothing

    Dim strAddress1 As String, strAddress2 As String, strAddress3 As String, strAddress4 As String

    ' error Handler
    On Error GoTo ErrorHandler

    '1.13.04
    ' P46Expat
    rxeleP46ExPat = rxdocGovTalk.createElement("P46Expat")
    ' The statement is taken as text from the object, except that "2" is rewritten as "C". Any
    ' other value, including an empty one, is copied into the attribute unchanged.
    If objP46Expat.Statement = "2" Then
      rxeleP46ExPat.setAttribute("Statement", "C")
    Else
      rxeleP46ExPat.setAttribute("Statement", objP46Expat.Statement)
    End If

    ' P46Expat section - name
    xeleP46ExPatName = rxdocGovTalk.createElement("Name")
    ' Name handling repeats BuildP46Employee: Title and Forename2 only when non-empty, and Surname
    ' always.
    If Len(objP46Expat.Title) > 0 Then
      xeleP46ExPatNameTitle = rxdocGovTalk.createElement("Ttl")
      xtxtP46ExPatNameTitle = rxdocGovTalk.createTextNode(objP46Expat.Title)
    End If
    ' Created even when Forename1 is empty; assembly attaches it only if Forename1 has length.
    xeleP46ExPatNameForename1 = rxdocGovTalk.createElement("Fore")
    xtxtP46ExPatNameForename1 = rxdocGovTalk.createTextNode(objP46Expat.Forename1)

    If Len(objP46Expat.Forename2) > 0 Then
      xeleP46ExPatNameForename2 = rxdocGovTalk.createElement("Fore")
      xtxtP46ExPatNameForename2 = rxdocGovTalk.createTextNode(objP46Expat.Forename2)
    End If

    xeleP46ExPatNameSurname = rxdocGovTalk.createElement("Sur")
    xtxtP46ExPatNameSurname = rxdocGovTalk.createTextNode(objP46Expat.Surname)

    '22.28.02
    'Move the address down
    With objP46Expat
      If Len(Trim$(.EmployeeAddressLine3)) = 0 And _
        Len(Trim$(.EmployeeAddressLine4)) > 0 Then
        .EmployeeAddressLine3 = Trim$(.EmployeeAddressLine4)
        .EmployeeAddressLine4 = ""
      End If

      If Len(Trim$(.EmployeeAddressLine2)) = 0 And _
        Len(Trim$(.EmployeeAddressLine3)) > 0 Then
        .EmployeeAddressLine2 = Trim$(.EmployeeAddressLine3)
        .EmployeeAddressLine3 = ""
      End If

    End With

    ' This six-field length sum decides whether an Address element is built. It must match the sum
    ' tested again at assembly, or appendChild would be called on an Address that was never
    ' created.
    If Len(objP46Expat.EmployeeAddressLine1) + _
     Len(objP46Expat.EmployeeAddressLine2) + _
     Len(objP46Expat.EmployeeAddressLine3) + _
     Len(objP46Expat.EmployeeAddressLine4) + _
     Len(objP46Expat.EmployeePostcode) + _
     Len(objP46Expat.EmployeeCountry) > 0 Then

      ' employee address
      xeleP46ExPatAddress = rxdocGovTalk.createElement("Address")
      If Len(objP46Expat.EmployeeAddressLine1) > 0 Then
        xeleP46ExPatAddressLine1 = rxdocGovTalk.createElement("Line")
        ' replace offending characters and strings
        strAddress1 = objP46Expat.EmployeeAddressLine1
        strAddress1 = Replace(strAddress1, "&", "&amp;")
        strAddress1 = Replace(strAddress1, "''", "&quot;")
        strAddress1 = Replace(strAddress1, "<", "&lt;")
        strAddress1 = Replace(strAddress1, ">", "&gt;")

        xtxtP46ExPatAddressLine1 = rxdocGovTalk.createTextNode(objP46Expat.EmployeeAddressLine1)
      End If
      If Len(objP46Expat.EmployeeAddressLine2) > 0 Then
        xeleP46ExPatAddressLine2 = rxdocGovTalk.createElement("Line")
        strAddress2 = objP46Expat.EmployeeAddressLine2
        strAddress2 = Replace(strAddress2, "&", "&amp;")
        strAddress2 = Replace(strAddress2, "''", "&quot;")
        strAddress2 = Replace(strAddress2, "<", "&lt;")
        strAddress2 = Replace(strAddress2, ">", "&gt;")
        xtxtP46ExPatAddressLine2 = rxdocGovTalk.createTextNode(objP46Expat.EmployeeAddressLine2)
      End If
      If Len(objP46Expat.EmployeeAddressLine3) > 0 Then
        xeleP46ExPatAddressLine3 = rxdocGovTalk.createElement("Line")
        strAddress3 = objP46Expat.EmployeeAddressLine3
        strAddress3 = Replace(strAddress3, "&", "&amp;")
        strAddress3 = Replace(strAddress3, "''", "&quot;")
        strAddress3 = Replace(strAddress3, "<", "&lt;")
        strAddress3 = Replace(strAddress3, ">", "&gt;")
        xtxtP46ExPatAddressLine3 = rxdocGovTalk.createTextNode(objP46Expat.EmployeeAddressLine3)
      End If
      If Len(objP46Expat.EmployeeAddressLine4) > 0 Then
        xeleP46ExPatAddressLine4 = rxdocGovTalk.createElement("Line")
        strAddress4 = objP46Expat.EmployeeAddressLine4
        strAddress4 = Replace(strAddress4, "&", "&amp;")
        strAddress4 = Replace(strAddress4, "''", "&quot;")
        strAddress4 = Replace(strAddress4, "<", "&lt;")
        strAddress4 = Replace(strAddress4, ">", "&gt;")
        xtxtP46ExPatAddressLine4 = rxdocGovTalk.createTextNode(objP46Expat.EmployeeAddressLine4)
      End If
      If Len(objP46Expat.EmployeePostcode) > 0 Then
        xeleP46ExPatAddressPostCode = rxdocGovTalk.createElement("PostCode")
        xtxtP46ExPatAddressPostCode = rxdocGovTalk.createTextNode(objP46Expat.EmployeePostcode)
      End If

      If Len(objP46Expat.EmployeeCountry) > 0 Then
        xeleP46ExPatAddressCountry = rxdocGovTalk.createElement("Country")
        xtxtP46ExPatAddressCountry = rxdocGovTalk.createTextNode(objP46Expat.EmployeeCountry)
      End If

    End If

    ' Citizenship is sent only as a positive flag. True creates EEAOrCommonwealthCitizen with the
    ' text "yes"; any other value leaves the element out rather than sending a negative.
    If objP46Expat.EEAOrCommonwealth = True Then
      xeleP46ExPatEEAOrCommonwealthCitizen = rxdocGovTalk.createElement("EEAOrCommonwealthCitizen")
      xtxtP46ExPatEEAOrCommonwealthCitizen = rxdocGovTalk.createTextNode("yes")
    End If

    If Len(objP46Expat.WkNo) > 0 Then
      xeleP46ExPatWorksNumber = rxdocGovTalk.createElement("WorksNumber")
      xtxtP46ExPatWorksNumber = rxdocGovTalk.createTextNode(objP46Expat.WkNo)
    End If
    ' Same NINO padding as BuildP46Employee: an eight-character value gains a trailing space,
    ' written back into objP46Expat before the length test below.
    If Len(objP46Expat.NINO) = 8 Then
      objP46Expat.NINO = objP46Expat.NINO & " "
    End If
    If Len(objP46Expat.NINO) > 0 Then
      xeleP46ExPatNINO = rxdocGovTalk.createElement("NINO")
      xtxtP46ExPatNINO = rxdocGovTalk.createTextNode(objP46Expat.NINO)
    End If

    xeleP46ExPatBirthDate = rxdocGovTalk.createElement("BirthDate")
    ' DOB goes through FormatString with the same "yyyy-mm-dd" pattern used for P46, and BirthDate
    ' is always emitted.
    xtxtP46ExPatBirthDate = rxdocGovTalk.createTextNode(FormatString(objP46Expat.DOB, "yyyy-mm-dd"))
    xeleP46ExPatGender = rxdocGovTalk.createElement("Gender")
    xtxtP46ExPatGender = rxdocGovTalk.createTextNode(objP46Expat.Sex)

    ' assemble p46 Expat header
    rxeleInYearMovements.appendChild(rxeleP46ExPat)

    ' assemble P46 Expat name
    rxeleP46ExPat.appendChild(xeleP46ExPatName)
    If Len(objP46Expat.Title) > 0 Then
      xeleP46ExPatNameTitle.appendChild(xtxtP46ExPatNameTitle)
      xeleP46ExPatName.appendChild(xeleP46ExPatNameTitle)
    End If
    If Len(objP46Expat.Forename1) > 0 Then
      xeleP46ExPatNameForename1.appendChild(xtxtP46ExPatNameForename1)
      xeleP46ExPatName.appendChild(xeleP46ExPatNameForename1)
    End If

    ' Forename2, like Title, was created only when non-empty, so this test must match that one.
    If Len(objP46Expat.Forename2) > 0 Then
      xeleP46ExPatNameForename2.appendChild(xtxtP46ExPatNameForename2)
      xeleP46ExPatName.appendChild(xeleP46ExPatNameForename2)
    End If
    xeleP46ExPatNameSurname.appendChild(xtxtP46ExPatNameSurname)
    xeleP46ExPatName.appendChild(xeleP46ExPatNameSurname)

    ' assemble P46 Expat address
    If Len(objP46Expat.EmployeeAddressLine1) + _
      Len(objP46Expat.EmployeeAddressLine2) + _
      Len(objP46Expat.EmployeeAddressLine3) + _
      Len(objP46Expat.EmployeeAddressLine4) + _
      Len(objP46Expat.EmployeePostcode) + _
      Len(objP46Expat.EmployeeCountry) > 0 Then

      rxeleP46ExPat.appendChild(xeleP46ExPatAddress)
      If Len(objP46Expat.EmployeeAddressLine1) > 0 Then
        xeleP46ExPatAddressLine1.appendChild(xtxtP46ExPatAddressLine1)
        xeleP46ExPatAddress.appendChild(xeleP46ExPatAddressLine1)
      End If
      If Len(objP46Expat.EmployeeAddressLine2) > 0 Then
        xeleP46ExPatAddressLine2.appendChild(xtxtP46ExPatAddressLine2)
        xeleP46ExPatAddress.appendChild(xeleP46ExPatAddressLine2)
      End If
      If Len(objP46Expat.EmployeeAddressLine3) > 0 Then
        xeleP46ExPatAddressLine3.appendChild(xtxtP46ExPatAddressLine3)
        xeleP46ExPatAddress.appendChild(xeleP46ExPatAddressLine3)
      End If
      If Len(objP46Expat.EmployeeAddressLine4) > 0 Then
        xeleP46ExPatAddressLine4.appendChild(xtxtP46ExPatAddressLine4)
        xeleP46ExPatAddress.appendChild(xeleP46ExPatAddressLine4)
      End If
      If Len(objP46Expat.EmployeePostcode) > 0 Then
        xeleP46ExPatAddressPostCode.appendChild(xtxtP46ExPatAddressPostCode)
        xeleP46ExPatAddress.appendChild(xeleP46ExPatAddressPostCode)
      End If
      If Len(objP46Expat.EmployeeCountry) > 0 Then
        xeleP46ExPatAddressCountry.appendChild(xtxtP46ExPatAddressCountry)
        xeleP46ExPatAddress.appendChild(xeleP46ExPatAddressCountry)
      End If
    End If

    ' Placed after Address and before WorksNumber, which fixes its position among the P46Expat
    ' children. It repeats the creation test so that a Nothing element is never appended.
    If objP46Expat.EEAOrCommonwealth = True Then
      xeleP46ExPatEEAOrCommonwealthCitizen.appendChild(xtxtP46ExPatEEAOrCommonwealthCitizen)
      rxeleP46ExPat.appendChild(xeleP46ExPatEEAOrCommonwealthCitizen)
    End If

    If Len(objP46Expat.WkNo) > 0 Then
      xeleP46ExPatWorksNumber.appendChild(xtxtP46ExPatWorksNumber)
      rxeleP46ExPat.appendChild(xeleP46ExPatWorksNumber)
    End If

    If Len(objP46Expat.NINO) > 0 Then
      xeleP46ExPatNINO.appendChild(xtxtP46ExPatNINO)
      rxeleP46ExPat.appendChild(xeleP46ExPatNINO)
    End If

    ' BirthDate and Gender close the P46Expat element, in that order.
    xeleP46ExPatBirthDate.appendChild(xtxtP46ExPatBirthDate)
    rxeleP46ExPat.appendChild(xeleP46ExPatBirthDate)
    xeleP46ExPatGender.appendChild(xtxtP46ExPatGender)
    rxeleP46ExPat.appendChild(xeleP46ExPatGender)

    ' Marks success. Failures come back to the caller as the error raised in the handler below.
    BuildP46ExPatEmployee = True

    ' error Handler
    Exit Function
ErrorHandler:
    With Err
      ' Performs the same source rewrite as BuildP46Employee, naming this function instead.
      If .Source = My.Application.Info.AssemblyName Then
        .Source = "modFBI.BuildP46ExPatEmployee"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

End Module
