Partial Module modFBI

	Public Function BuildP38AEmployee(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
		ByRef rxeleP38AReturn As MSXML2.IXMLDOMElement, _
		ByVal vcolP38As As VELRERIX.clsP38As) As Boolean

		'Builds the XML for the P38A in the govtalk format passed in.

		Dim lobjP38A As VELRERIX.clsP38A
		Dim lstrTempAddress As String
		Dim lstrTemp2Address As String
		Dim lstrTemp3Address As String
		Dim lstrTemp4Address As String
		Dim lintP38ACount As Integer

		Dim lstrForename1 As String
		Dim lstrForename2 As String
		'Elements
		Dim lxeleEmployee As MSXML2.IXMLDOMElement
		Dim lxeleName As MSXML2.IXMLDOMElement
		Dim lxeleAddress As MSXML2.IXMLDOMElement
		Dim lxeleForename1 As MSXML2.IXMLDOMElement
		Dim lxeleForename2 As MSXML2.IXMLDOMElement
		Dim lxeleSurname As MSXML2.IXMLDOMElement
		Dim lxeleAddressLine1 As MSXML2.IXMLDOMElement
		Dim lxeleAddressLine2 As MSXML2.IXMLDOMElement
		Dim lxeleAddressLine3 As MSXML2.IXMLDOMElement
		Dim lxeleAddressLine4 As MSXML2.IXMLDOMElement
		Dim lxeleAddressLine5 As MSXML2.IXMLDOMElement
		Dim lxeleCountry As MSXML2.IXMLDOMElement
		Dim lxeleNINO As MSXML2.IXMLDOMElement
		Dim lxeleWorkType As MSXML2.IXMLDOMElement
		Dim lxeleStartDate As MSXML2.IXMLDOMElement
		Dim lxeleEndDate As MSXML2.IXMLDOMElement
		Dim lxelePay As MSXML2.IXMLDOMElement
		Dim lxeleP38ACount As MSXML2.IXMLDOMElement
		'Text elements
		Dim lxtxtAddressLine1 As MSXML2.IXMLDOMText
		Dim lxtxtAddressLine2 As MSXML2.IXMLDOMText
		Dim lxtxtAddressLine3 As MSXML2.IXMLDOMText
		Dim lxtxtAddressLine4 As MSXML2.IXMLDOMText
		Dim lxtxtAddressLine5 As MSXML2.IXMLDOMText
		Dim lxtxtEmployer As MSXML2.IXMLDOMText
		Dim lxtxtPostcode As MSXML2.IXMLDOMText
		Dim lxtxtNINO As MSXML2.IXMLDOMText
		Dim lxtxtWorkType As MSXML2.IXMLDOMText
		Dim lxtxtStartDate As MSXML2.IXMLDOMText
		Dim lxtxtEndDate As MSXML2.IXMLDOMText
		Dim lxtxtForename1 As MSXML2.IXMLDOMText
		Dim lxtxtForename2 As MSXML2.IXMLDOMText
		Dim lxtxtSurname As MSXML2.IXMLDOMText
		Dim lxtxtPay As MSXML2.IXMLDOMText
		Dim lxtxtP38ACount As MSXML2.IXMLDOMText

		On Error GoTo ErrorTrap

		lstrForename1 = ""
		lstrForename2 = ""

		For Each lobjP38A In vcolP38As.CollectionObj

			With lobjP38A
				lintP38ACount = lintP38ACount + 1
				'Employee
				lxeleEmployee = rxdocGovTalk.createElement("Employee")
				' Only sections "A" and "B" are written as an attribute. Any other value leaves
				' the Employee element without a Section.
				If .Section = "A" Or .Section = "B" Then
					lxeleEmployee.setAttribute("Section", .Section)
				End If
				lxeleName = rxdocGovTalk.createElement("Name")

				lstrForename1 = ""
				lstrForename2 = ""
				If Len(.Forenames) > 0 And Len(.Surname) > 0 Then
					'split forename into forename1 and forename2
					Call GetForenames(.Forenames, lstrForename1, lstrForename2)
					If Len(lstrForename1) > 0 Then
						lxeleForename1 = rxdocGovTalk.createElement("Fore")
						lxtxtForename1 = rxdocGovTalk.createTextNode(lstrForename1)
					End If
					If Len(lstrForename2) > 0 Then
						lxeleForename2 = rxdocGovTalk.createElement("Fore")
						lxtxtForename2 = rxdocGovTalk.createTextNode(lstrForename2)
					End If
					lxeleSurname = rxdocGovTalk.createElement("Sur")
					lxtxtSurname = rxdocGovTalk.createTextNode(.Surname)
				End If
				'Address
				With lobjP38A
					If Len(Trim(.Address3)) = 0 And Len(Trim(.Address4)) > 0 Then
						'If there is no Address 3 move Address 4 into Address 3
						.Address3 = Trim(.Address4)
						.Address4 = ""
					End If
					If Len(Trim(.Address2)) = 0 And Len(Trim(.Address3)) > 0 Then
						'If there is no Address 2 move Address 3 into Address 2
						.Address2 = Trim(.Address3)
						.Address3 = ""
					End If
				End With

				' Elements and text nodes are created in this first pass but attached only in the
				' second pass below. Each "If Len(...) > 0" here needs a matching test there.
				If Len(.Address1) + Len(.Address2) + Len(.Address3) + _
					Len(.Address4) + Len(.Postcode) + Len(.Country) > 0 Then
					lxeleAddress = rxdocGovTalk.createElement("Address")
					If Len(.Address1) > 0 Then
						lxeleAddressLine1 = rxdocGovTalk.createElement("Line")
						lstrTempAddress = .Address1
						' The text node escapes "&", "<" and ">" itself when the document is saved.
						lstrTempAddress = Replace(lstrTempAddress, "''", """")
						lxtxtAddressLine1 = rxdocGovTalk.createTextNode(lstrTempAddress)

					End If
					If Len(.Address2) > 0 Then
						lxeleAddressLine2 = rxdocGovTalk.createElement("Line")
						lstrTemp2Address = .Address2
						lstrTemp2Address = Replace(lstrTemp2Address, "''", """")
						lxtxtAddressLine2 = rxdocGovTalk.createTextNode(lstrTemp2Address)
					End If
					If Len(.Address3) > 0 Then
						lxeleAddressLine3 = rxdocGovTalk.createElement("Line")
						lstrTemp3Address = .Address3
						lstrTemp3Address = Replace(lstrTemp3Address, "''", """")
						lxtxtAddressLine3 = rxdocGovTalk.createTextNode(lstrTemp3Address)
					End If
					If Len(.Address4) > 0 Then
						lxeleAddressLine4 = rxdocGovTalk.createElement("Line")
						lstrTemp4Address = .Address4
						lstrTemp4Address = Replace(lstrTemp4Address, "''", """")
						lxtxtAddressLine4 = rxdocGovTalk.createTextNode(lstrTemp4Address)
					End If
					If Len(.Postcode) > 0 Then
						lxeleAddressLine5 = rxdocGovTalk.createElement("PostCode")
						lxtxtPostcode = rxdocGovTalk.createTextNode(.Postcode)
					End If
					If Len(.Country) > 0 Then
						lxeleCountry = rxdocGovTalk.createElement("Country")
						lxtxtEmployer = rxdocGovTalk.createTextNode(.Country)
					End If
				End If
				' An 8-character NI number gets one trailing space, so it is sent as 9 characters.
				' Other lengths go through unchanged.
				If Len(.NINumber) = 8 Then
					.NINumber = .NINumber & " "
				End If

				If Len(.NINumber) > 0 Then
					lxeleNINO = rxdocGovTalk.createElement("NINO")
					lxtxtNINO = rxdocGovTalk.createTextNode(.NINumber)
				End If

				lxeleWorkType = rxdocGovTalk.createElement("WorkType")
				lxtxtWorkType = rxdocGovTalk.createTextNode(.WorkType)
				' Dates equal to DateNotDefined() are left out completely, not written as an empty
				' element.
				If .StartDate <> DateNotDefined() Then
					lxeleStartDate = rxdocGovTalk.createElement("StartDate")
					lxtxtStartDate = rxdocGovTalk.createTextNode( _
						FormatString(.StartDate, "yyyy-mm-dd"))
				End If
				If .EndDate <> DateNotDefined() Then
					lxeleEndDate = rxdocGovTalk.createElement("EndDate")
					lxtxtEndDate = rxdocGovTalk.createTextNode( _
						FormatString(.EndDate, "yyyy-mm-dd"))
				End If
				lxelePay = rxdocGovTalk.createElement("Pay")
				lxtxtPay = rxdocGovTalk.createTextNode(FormatString(.TotalPay, mstr_CURRENCY_FORMAT))

				' The order of these appendChild calls sets the element order in the output: Name,
				' Address, NINO, WorkType, StartDate, EndDate, Pay.
				rxeleP38AReturn.appendChild(lxeleEmployee)
				lxeleEmployee.appendChild(lxeleName)

				If Len(lstrForename1) > 0 Then
					lxeleForename1.appendChild(lxtxtForename1)
					lxeleName.appendChild(lxeleForename1)
				End If

				If Len(lstrForename2) > 0 Then
					lxeleForename2.appendChild(lxtxtForename2)
					lxeleName.appendChild(lxeleForename2)
				End If

				If Len(.Forenames) > 0 And Len(.Surname) > 0 Then
					lxeleSurname.appendChild(lxtxtSurname)
					lxeleName.appendChild(lxeleSurname)
				End If

				' This must stay the same test as the one that created the Address element above.
				' Otherwise appendChild is called on an element that was never created for this
				' employee.
				If Len(.Address1) + Len(.Address2) + Len(.Address3) + _
						Len(.Address4) + Len(.Postcode) + Len(.Country) > 0 Then
					lxeleEmployee.appendChild(lxeleAddress)
					If Len(.Address1) > 0 Then
						lxeleAddressLine1.appendChild(lxtxtAddressLine1)
						lxeleAddress.appendChild(lxeleAddressLine1)
					End If
					If Len(.Address2) > 0 Then
						lxeleAddressLine2.appendChild(lxtxtAddressLine2)
						lxeleAddress.appendChild(lxeleAddressLine2)
					End If
					If Len(.Address3) > 0 Then
						lxeleAddressLine3.appendChild(lxtxtAddressLine3)
						lxeleAddress.appendChild(lxeleAddressLine3)
					End If
					If Len(.Address4) > 0 Then
						lxeleAddressLine4.appendChild(lxtxtAddressLine4)
						lxeleAddress.appendChild(lxeleAddressLine4)
					End If
					If Len(.Postcode) > 0 Then
						lxeleAddressLine5.appendChild(lxtxtPostcode)
						lxeleAddress.appendChild(lxeleAddressLine5)
					End If
					If Len(.Country) > 0 Then
						lxeleCountry.appendChild(lxtxtEmployer)
						lxeleAddress.appendChild(lxeleCountry)
					End If
				End If
				If Len(.NINumber) > 0 Then
					lxeleNINO.appendChild(lxtxtNINO)
					lxeleEmployee.appendChild(lxeleNINO)
				End If

				lxeleWorkType.appendChild(lxtxtWorkType)
				lxeleEmployee.appendChild(lxeleWorkType)

				If .StartDate <> DateNotDefined() Then
					lxeleStartDate.appendChild(lxtxtStartDate)
					lxeleEmployee.appendChild(lxeleStartDate)
				End If

				If .EndDate <> DateNotDefined() Then
					lxeleEndDate.appendChild(lxtxtEndDate)
					lxeleEmployee.appendChild(lxeleEndDate)
				End If

				lxelePay.appendChild(lxtxtPay)
				lxeleEmployee.appendChild(lxelePay)
			End With

		Next
		'Add P38A Count
		lxeleP38ACount = rxdocGovTalk.createElement("P38ACount")
		' The count follows all Employee elements and equals the number of loop passes. An empty
		' collection gives a P38ACount of 0.
		lxtxtP38ACount = rxdocGovTalk.createTextNode(lintP38ACount)
		lxeleP38ACount.appendChild(lxtxtP38ACount)
		rxeleP38AReturn.appendChild(lxeleP38ACount)
		BuildP38AEmployee = True
		Exit Function

ErrorTrap:

		With Err
			' The source is renamed only when the error was raised in this assembly, and the error
			' is then raised again to the caller.
			If .Source = My.Application.Info.AssemblyName Then _
					.Source = "modFBI.BuildP38AEmployee"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function BuildP45(ByRef rxdocGovTalk As MSXML2.DOMDocument30, _
		ByRef robjGovTalkData As clsGovTalkData, _
		ByRef rlngP14Count As Integer, _
		ByRef rstrFileName As String, _
		ByVal vlngPKCompany As Integer, _
		ByVal vstrCompanyName As String, _
		ByVal vlngPKEmployee As Integer, _
		ByVal vlngFBIType As Integer, _
		ByRef rlngValidationCount As Integer, _
		ByVal vlngCompanyCount As Integer) _
		As Boolean

		'Builds the P45 XML and saves it to file.

		Dim lblnCreateEmpFile As Boolean
		Dim lblnErrors As Boolean
		Dim lobjContact As VELRERIX.clsContacts
		Dim lobjCompany As VELRERIX.clsCompanys
		Dim lobjFBIReg As VELRERIX.clsFBIRegistrations
		'Organisation elements
		Dim lxeleP45Data As MSXML2.IXMLDOMElement
		'NEW ELEMENTS FOR P45 CHANGE
		Dim lcolP451s As clsP451s 'Collection of employees for contractor
		Dim lcolP453s As clsP453s 'Collection of employees for self employer
		Dim lobjContact2 As VELRERIX.clsContacts

		Dim lobjMsg As GovGateway.clsGovTalkMessage
		Dim lobjIRHeader As clsIRheader
		Dim lstrMarkString As String
		Dim lstrMark As String
		Dim lstrFilePath As String
		Dim lxeleIRmark As MSXML2.IXMLDOMElement
		Dim lxeleIREnvelope As MSXML2.IXMLDOMElement
		Dim lxeleFBIBody As MSXML2.IXMLDOMElement
		Dim lxeleManifest As MSXML2.IXMLDOMElement
		Dim lstrCompanyName As String
		Dim lstrOutputFile As String
		Dim lstrOutputFilePath As String
		Dim lintMsg As Integer
		Dim lstrMessage As String

		On Error GoTo ErrorTrap

		lcolP451s = New clsP451s
		lcolP453s = New clsP453s

		lxeleIRmark = Nothing

		lstrMark = ""

		lstrOutputFile = ""
		lstrFilePath = ""

		' These message boxes appear only when the dev folder exists next to the executable.
		If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
			MsgBox("start P45 build")
		End If

		lobjCompany = New VELRERIX.clsCompanys
		If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, lobjCompany) Then
			robjGovTalkData = New clsGovTalkData

			lobjIRHeader = New clsIRheader
			Application.DoEvents()
			lobjFBIReg = New VELRERIX.clsFBIRegistrations
			If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgGoldIDOnly, lobjFBIReg, Nothing, 0) Then
				'have a fbireg object

				'prep the XML Sender and Evtransaction IDs
				If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
					MsgBox("start to prepare header")
				End If
				' Only the first FBI registration returned is used for the header, the contacts
				' and the IR header.
				PrepHeader(robjGovTalkData, lobjFBIReg.Item(1), gobjGlobalData.FBIType, vlngPKCompany)
				If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
					MsgBox("header prepared")
				End If

				'load contact
				lobjContact = New VELRERIX.clsContacts
				If gobjVELRERIX.TorteTecSelectEntity("Contact", lobjFBIReg.Item(1).FKContact, lobjContact) Then

				Else
				End If

				'check to see if there is a send on behalf of contact
				lobjContact2 = New VELRERIX.clsContacts
				If gobjVELRERIX.TorteTecSelectEntity("Contact", lobjCompany.Item(1).FKContact, lobjContact2) Then
				Else
				End If

				If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
					MsgBox("start to prepare IR header")
				End If

				' The results of both contact lookups above are not checked before Item(1) is read
				' here.
				PrepIRHeader(lobjIRHeader, lobjFBIReg.Item(1), lobjContact.Item(1), lobjContact2.Item(1), vlngPKCompany, "")
				If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
					MsgBox("IR header prepared")
				End If

				'contractor p45
				If gobjGlobalData.FBIType = qgFBIType.qgFBIP451 Then

					lcolP451s = New clsP451s
					If BuildP451Collection(lcolP451s, rlngValidationCount, vlngPKCompany, vlngPKEmployee, lobjCompany.Item(1).CompanyName) Then
					Else
						lblnErrors = True
					End If

				ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Then
					lcolP453s = New clsP453s
					If BuildP453Collection(lcolP453s, rlngValidationCount, vlngPKCompany, vlngPKEmployee) Then
					Else
						lblnErrors = True
					End If

				End If

				' lblnErrors is set only when a collection builder fails. If the FBI type is
				' neither P451 nor P453, the file is built with only the company section.
				If lblnErrors = False Then

					'p45 header
					lobjMsg = New GovGateway.clsGovTalkMessage
					' A new document replaces whatever the caller passed in. Because the parameter
					' is ByRef, the caller gets the marked document back.
					rxdocGovTalk = New MSXML2.DOMDocument30
					lobjMsg.Initialise(robjGovTalkData, lxeleIREnvelope, rxdocGovTalk)
					lobjIRHeader.BuildHeader(lxeleIREnvelope, rxdocGovTalk, lxeleIRmark, lxeleFBIBody)
					'now that we have the manifest level we can add to the xml
					lobjIRHeader.BuildManifest(rxdocGovTalk, lxeleIRmark)

					'epadmin
					BuildInYearCompany(rxdocGovTalk, lxeleFBIBody, lobjCompany.Item(1), lxeleP45Data)

					'contractor P45
					If gobjGlobalData.FBIType = qgFBIType.qgFBIP451 Then
						'move these collections into the govtalk docs
						BuildP451(rxdocGovTalk, lxeleP45Data, lxeleFBIBody, lcolP451s)
					ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Then
						BuildP453(rxdocGovTalk, lxeleP45Data, lxeleFBIBody, lcolP453s)

					End If
					'create xml string to be signed
					lstrMarkString = rxdocGovTalk.xml

					ReturnIRMark(lstrMarkString, "http://www.govtalk.gov.uk/taxation/PAYE/MOV/09-10/1", lstrMark)

					' The mark is inserted into the string, and the string is reloaded. The file
					' written below is this marked string, not a fresh serialisation of the DOM.
					AddIRMark(lstrMarkString, lstrMark)
					'load the tagged xml back in
					rxdocGovTalk.loadXML(lstrMarkString)

					lstrCompanyName = vstrCompanyName
					' The company name is cleaned before it becomes part of the file name. The
					' unchanged name is still used in the preview message.
					RemoveIllegalFileNameCharacters(lstrCompanyName)

					lstrOutputFile = ReturnFBIFileName(gobjGlobalData.FBIType, lstrCompanyName, vlngPKCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)

					' The output folder is created when missing, so the StreamWriter below does
					' not fail on a new path.
					lstrOutputFilePath = GetPathFromFileSpec(lstrOutputFile)
					With New System.IO.DirectoryInfo(lstrOutputFilePath)
						If Not .Exists Then .Create()
					End With

					With New System.IO.StreamWriter(lstrOutputFile)
						.WriteLine(lstrMarkString)
						Call .Dispose()
						.Close()
					End With

					'write out the list of employees
					With New System.IO.StreamWriter(Left(lstrOutputFile, Len(lstrOutputFile) - 4) & "Emp List XML " & ".txt", True)
						.WriteLine(gobjGlobalData.EmployeeList)
						Call .Dispose()
						.Close()
					End With

					' True is returned only after both files are written. A missing company or
					' registration leaves the result False.
					BuildP45 = True
				Else
					'The build has failed, any missing data reports have already been created
					'by the lower level classes from within here.
					BuildP45 = False
				End If 'If lblnErrors = False

			End If

			'Errors are only written to file when there is only one company
			'this allows us to process structures and reg only files.
			If vlngCompanyCount = 1 Then  'company count passed in
				' When validation errors exist, the report replaces the preview and the XML is not
				' offered to the user.
				If rlngValidationCount > 0 Then

					'errors present during the build so force the validation report to be run
					'for the user.  Don't display the XML file.
					Call RunEOYValidationReport(vlngPKCompany)

					lblnCreateEmpFile = False
				Else

					'No Validation Errors, display XML file.
					If BuildP45 AndAlso Not gobjGlobalData.CurrentUser.HideXMLMsg Then
						lstrMessage = "XML Built for " & vstrCompanyName & "." & vbNewLine & "Do you wish to preview the XML File?"
						lintMsg = MsgBox(lstrMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
						' The file opens with whatever program Windows links to its extension.
						If lintMsg = vbYes Then Process.Start(lstrOutputFile)
					End If


					lblnCreateEmpFile = True
				End If

				'Validation errors may be deleted once the build has completed and after the build has
				'checked that the build process has an EOY run set up to clear down any registered employees
				'during the FBI for PAYW so in order to prevent this check from failing on a subsequent FBI build
				'we delete any validation errors that have been created to prevent the checks from raising
				'erroneous errors.
				gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", vlngPKCompany)
			End If
		End If

		Exit Function

ErrorTrap:

		With Err
			' Source is compared case-insensitively with "NORSAVEL" before it is renamed to this
			' function.
			If UCase(.Source) = "NORSAVEL" Then _
				.Source = "modFBI.BuildP45"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	Public Function BuildP46ForCompany(ByVal vlngCurrentCompany As Long, _
			ByVal vstrCompany As String, _
			ByVal vblnJoinDateWhere As Boolean) _
			As Boolean

		Dim lobjGovTalk As clsGovTalkData
		'Organisation Member Declaration variables
		Dim lstrFileName As String

		lstrFileName = ""
		' The built document, GovTalk data and file name stay local, so only the success flag
		' reaches the caller.
		Dim lrxdocGovTalk As MSXML2.DOMDocument30 = Nothing

		lobjGovTalk = Nothing

		On Error GoTo ErrorTrap

		'Start with false standard
		BuildP46ForCompany = False

		'Build the member declaration file, passing in the company and employee id.
		If BuildP46XML(lrxdocGovTalk, lobjGovTalk, lstrFileName, vlngCurrentCompany, _
				vstrCompany, 0, 0, False, vblnJoinDateWhere) Then
			'The build has been compeleted successfully.
			'return the file name of the output file.
			BuildP46ForCompany = True
		Else
			'Something did not build.  If there was not an error in the member declaration
			'then there was not an output file created.
		End If

		Exit Function

ErrorTrap:

		With Err
			If UCase(.Source) = "NORSAVEL" Then _
				.Source = "modFBI.BuildP46ForCompany"
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

End Module
