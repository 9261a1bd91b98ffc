' Builds one HMRC Real Time Information submission (EAS, FPS, EPS, NVR or EYU) for a company as a
' GovTalk XML document, logs it in the database and writes it to a file. Control runs through
' these steps in order: the credential checks, the GovTalk and IR headers, an inserted RTILog row
' and its RTIDetails row, a type-specific Create routine that fills the body, and then
' compression, IRmark, file save and user prompts. Much state is shared through gobjGlobalData.
' This function resets UniqueID, SubmitFPSForCurrentEmployee, the EPS inactivity dates and
' RTILogTotals, sets FBIType, SenderID and Password, and later reads UniqueID back to name the
' file. The RTILog row has to be inserted before the body is built, because its key feeds
' RTIDetails, every Create routine and the unique ID.
Imports VELRERIX
Imports MSXML2
Imports System.IO


Partial Module modRTI


    ''' <summary>
    ''' Returns True when the XML file was written. In a non-global run that counted anomalies, only
    ''' an FPS that was built and is not flagged as a first FPS keeps True. The ByRef outputs are
    ''' rxdocGovTalk (the final document with IRmark), rstrFileName (the saved path) and
    ''' rlngPKRTILog (the new log key). rblnAnomaliesOccured tells whether the row counter rose
    ''' above zero, and is set only when FBI setup rows exist. A runtime error leaves as a raised
    ''' error, not as a False result.
    ''' </summary>
    Public Function BuildRTIXMLFile(ByRef rxdocGovTalk As MSXML2.DOMDocument30, ByRef robjGovTalkData As clsGovTalkData, ByRef rstrFileName As String,
                                    ByVal vlngPKCompany As Integer, ByVal vstrCompanyName As String,
                                    ByVal vlngRTISubmissionType As modEnums.qgRTISubmissionTypeEnum, ByRef rlngPKRTILog As Long, ByVal vlngPKLUPayFrequency As Long,
                                    ByVal vintPeriodStart As Integer, ByVal vintPeriodEnd As Integer, ByVal vblnSubmissionForCurrentEmployee As Boolean,
                                    ByVal vcolEmployees As clsEmployees, ByRef rcolSentEmployees As Collection, ByVal vblnGlobalRTI As Boolean,
                                    ByRef rblnAnomaliesOccured As Boolean, ByVal vblnCalculateEYUYTDFigures As Boolean, ByVal vlngPKEYU As Integer) As Boolean
        '20040112 Fault 8539
        '20060614 Fault 11114
        '20060811 Fault 11174 Pass in pay frequency
        '20070427 Fault 12758
        '20080125 Fault 13204 - RTI
        '20090430 Fault 13730
        '12042011 - Fault 15238
        '15112011 - Added vblnCalculateEYUYTDFigures as it fell out of synch
        '16012012 - RTI Government gateway 2012
        '20130516 - Changed to use new FBI xSD's

        Dim lintRowCounter As Integer
        Dim lblnOK As Boolean
        ' Cleared only when no FBIRegistration rows are found. That also skips the anomaly report,
        ' the dialogs and the EOYValidation cleanup at the end.
        Dim lblnOK2Continue As Boolean = True
        ' Starts False and is passed to CreateFPS. If it is True after a built FPS in a non-global
        ' run with anomalies, the new log row is deleted and False is returned.
        Dim lblnFirstFPS As Boolean = False
        ' Starts True and is handed unchanged to whichever EYU builder runs for the tax year.
        Dim lblnFirstEYU As Boolean = True
        Dim lintCount As Integer
        Dim llngPKDivision As Long
        Dim llngPKDepartment As Long
        Dim llngPKLocation As Long
        Dim lstrHeaderMessage As String = ""
        Dim lstrMessageBody As String = ""
        Dim lstrSelectedNode As String = ""
        Dim lstrDivDepLoc As String = ""
        Dim lstrRTIMessageType As String = ""
        Dim lstrFBISchemaLocation As String = ""
        Dim lstrIRMark As String = ""
        ' Reused for three jobs: warning text in the EPS branch, the whole document text while it
        ' is trimmed, compressed and marked, and the text of the preview prompt.
        Dim lstrError As String = ""
        Dim lstrCompanyName As String = ""
        Dim lblnProceed As Boolean = False
        Dim lblnFPS As Boolean = False
        Dim lblnPreviousEmployeeNotPaidForFullMonth As Boolean = False
        ' Doubles as a stop flag during the credential and EAS checks, where True means do not
        ' build. In that case the final Else resets it to False, so from the build step on it
        ' holds the real result.
        Dim lblnReturnValue As Boolean
        Dim lintAuditPKEmployee As Integer = 0
        Dim lblnEOTotalsOK As Boolean = False
        Dim lobjRTILog As clsRTILog = Nothing

        ' From here every runtime error jumps to ErrorHandler, which raises it again, so the
        ' caller sees an exception rather than a False return.
        On Error GoTo ErrorHandler

        ' These globals are reset on every call so that values from an earlier submission cannot
        ' reach this one's file name or log totals. UniqueID stays empty unless a branch below
        ' sets it, and ReturnFBIFileName receives it either way.
        gobjGlobalData.UniqueID = ""
        gobjGlobalData.SubmitFPSForCurrentEmployee = False
        gobjGlobalData.EPSInactivityDate = #1/1/1800#
        gobjGlobalData.RTILogTotals = New clsRTILog
        gobjGlobalData.RTILogTotals.InactivityFromDate = #1/1/1800#
        gobjGlobalData.RTILogTotals.InactivityToDate = #1/1/1800#

        'Ensure that we return the message type for error messages etc
        Select Case vlngRTISubmissionType
            ' Each case picks the message label stored on the log and the schema location that
            ' ReturnIRMark later uses for the mark. FPS uses a single schema whatever the tax
            ' year. Only FPS, EPS, NVR and EYU have cases here.
            Case modEnums.qgRTISubmissionTypeEnum.qgRTI_FPS
                gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBI_RTI_FPS
                lstrRTIMessageType = "FPS"
                lstrFBISchemaLocation = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1"
            Case modEnums.qgRTISubmissionTypeEnum.qgRTI_EPS
                gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EPS
                lstrRTIMessageType = "EPS"
                ' The EPS schema is chosen by the exact tax-year string. Any year not listed,
                ' including an empty string, takes the Case Else schema.
                Select Case gobjGlobalData.EPSTaxYear
                    Case "2013-2014"
                        lstrFBISchemaLocation = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/13-14/2"
                    Case "2014-2015"
                        lstrFBISchemaLocation = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/14-15/1"
                    Case "2015-2016"
                        lstrFBISchemaLocation = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/15-16/1"
                    Case "2016-2017"
                        lstrFBISchemaLocation = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/16-17/1"
                    Case Else
                        lstrFBISchemaLocation = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EmployerPaymentSummary/17-18/1"
                End Select
            Case modEnums.qgRTISubmissionTypeEnum.qgRTI_NVR
                gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBI_RTI_NVR
                lstrRTIMessageType = "NVR"
                lstrFBISchemaLocation = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/NINOverificationRequest/1"
            Case modEnums.qgRTISubmissionTypeEnum.qgRTI_EYU
                gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EYU
                lstrRTIMessageType = "EYU"
                ' The EYU schema follows the same year strings as the EYU builder select further
                ' down, so adding a year means adding a case in both places.
                Select Case gobjGlobalData.EYUTaxYear
                    Case "2012-2013"
                        lstrFBISchemaLocation = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/12-13/1"
                    Case "2013-2014"
                        lstrFBISchemaLocation = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/13-14/3"
                    Case "2014-2015"
                        lstrFBISchemaLocation = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/14-15/1"
                    Case "2015-2016"
                        lstrFBISchemaLocation = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/15-16/1"
                    Case Else
                        lstrFBISchemaLocation = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/EarlierYearUpdate/16-17/1"
                End Select
        End Select

        Dim lobjCompanies As New clsCompanys

        ' The company is read by key. If no row comes back, everything below is skipped and the
        ' function returns False without any message. The With block uses only the first row of
        ' the collection.
        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, lobjCompanies) Then
            With lobjCompanies(1)

                'Erase any existing XML
                robjGovTalkData = New clsGovTalkData

                Dim lobjIRheader As New clsIRheader

                'Let the user cancel during processing
                System.Windows.Forms.Application.DoEvents()

                'Get the sender id and authentication - use FBI Registration
                Dim lcolFBIRegistrations As New clsFBIRegistrations

                ' All FBIRegistration rows are loaded, but only the first feeds the headers and
                ' the contact lookup. The sender ID and password come from the company row, not
                ' from the registration.
                If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFldSelAll, lcolFBIRegistrations) Then

                    gobjGlobalData.SenderID = .SenderId
                    gobjGlobalData.Password = .AuthenicationValue

                    '***************************************************************************************
                    '*****************************                     *************************************
                    '*****************************    ERROR CHECKING   *************************************
                    '*****************************                     *************************************
                    '***************************************************************************************

                    Select Case True

                        ' Select Case True runs only the first case whose expression is True, so
                        ' exactly one warning names what is missing. The Case Else, with both
                        ' values present, continues silently.
                        Case gobjGlobalData.SenderID.Trim.Length = 0 And gobjGlobalData.Password.Trim.Length = 0

                            DisplayWarningMessage(.CompanyName & " File by Internet (FBI) User ID and Password are missing.")
                            lblnReturnValue = True

                        Case gobjGlobalData.SenderID.Trim.Length = 0 And gobjGlobalData.Password.Trim.Length > 0

                            DisplayWarningMessage(.CompanyName & " File by Internet (FBI) User ID is missing.")
                            lblnReturnValue = True

                        Case gobjGlobalData.SenderID.Trim.Length > 0 And (gobjGlobalData.Password.Trim.Length = 0)

                            DisplayWarningMessage(.CompanyName & " File by Internet (FBI) Password is missing.")
                            lblnReturnValue = True

                        Case Else

                    End Select

                    '***************************************************************************************

                    If Not lblnReturnValue Then

                        'Prepare the header
                        PrepHeader(robjGovTalkData, lcolFBIRegistrations(1), gobjGlobalData.FBIType, vlngPKCompany)

                        'Prepare the irHeader
                        Dim lcolContact As New clsContacts

                        lblnOK = gobjVELRERIX.TorteTecSelectEntity("Contact", lcolFBIRegistrations(1).FKContact, lcolContact)

                        Dim lcolCompanyContact As New clsContacts
                        ' PrepIRHeader takes two contacts: the one linked from the first FBI
                        ' registration and the company's own. Each lookup uses only the first row
                        ' of its collection.
                        lblnOK = gobjVELRERIX.TorteTecSelectEntity("Contact", .FKContact, lcolCompanyContact)

                        PrepIRHeader(lobjIRheader, lcolFBIRegistrations(1), lcolContact(1), lcolCompanyContact(1), vlngPKCompany, "")

                    End If 'Not blnReturnValue

                    '***************************************************************************************
                    '*****************************                     *************************************
                    '*****************************    ERROR CHECKING   *************************************
                    '*****************************                     *************************************
                    '***************************************************************************************

                    If Not lblnReturnValue Then
                        ' Only EAS gets a check before the build. A failing Validate_RTI_EAS stops
                        ' the build the same way missing credentials do. Whatever it leaves in
                        ' lintRowCounter is still read at the end to report anomalies.
                        If vlngRTISubmissionType = qgRTISubmissionTypeEnum.qgRTI_EAS Then

                            If Not Validate_RTI_EAS(vlngPKCompany, lintRowCounter) Then
                                lblnReturnValue = True
                            End If

                        End If
                    End If
                    '***************************************************************************************

                    If Not lblnReturnValue Then

                        'Now we have the header, IRmark, we can build the message, starting with the employer
                        Dim lobjGovTalkMessage As New GovGateway.clsGovTalkMessage
                        ' A fresh DOM document replaces whatever the caller passed in. The two
                        ' element variables start as Nothing and go through Initialise and then
                        ' BuildIRHeader before any Create routine receives lxmlGovTalkDetails, so
                        ' this order must be kept.
                        rxdocGovTalk = New MSXML2.DOMDocument30Class

                        Dim lxmlGovTalk As IXMLDOMElement = Nothing

                        With lobjGovTalkMessage
                            .Initialise(robjGovTalkData, lxmlGovTalk, rxdocGovTalk)
                        End With

                        Dim lxmlGovTalkDetails As IXMLDOMElement = Nothing
                        Dim lxmlBIGKey As IXMLDOMElement = Nothing

                        lobjIRheader.BuildIRHeader(lxmlGovTalk, rxdocGovTalk, lxmlBIGKey, lxmlGovTalkDetails)

                        lobjRTILog = New clsRTILog

                        'Inserting new RTILog entry.
                        'Get selected department.
                        '20040112 Fault 7995 - START
                        'Code added to work the same way as the CIS submission
                        Dim lfrmMain As NORSAVEL.frmMain = System.Windows.Forms.Application.OpenForms("frmMain")


                        '20030224 Fault 5576
                        If Not lfrmMain.SelectedTreeViewNode Is Nothing Then

                            lstrSelectedNode = lfrmMain.SelectedTreeViewNode

                            '20050222 Fault 1498
                            '20040112 Fault 7995 - Check that the node contains "Level" as its text will be shortened
                            If lstrSelectedNode.Contains("Level") Then
                                ' Only node text containing "Level" is turned into keys. The text
                                ' from GetSelectedDivDepLoc and the three key variables go to
                                ' GetDivDepLocPKForCompany. Any other node, or no node, leaves
                                ' division, department and location at 0 on the log.
                                lstrDivDepLoc = lfrmMain.GetSelectedDivDepLoc(lstrSelectedNode)
                                Call GetDivDepLocPKForCompany(llngPKDivision, llngPKDepartment, llngPKLocation, lstrDivDepLoc)
                            Else
                                llngPKDivision = 0
                                llngPKDepartment = 0
                                llngPKLocation = 0
                            End If

                        Else
                            llngPKDivision = 0
                            llngPKDepartment = 0
                            llngPKLocation = 0
                        End If
                        '20040112 Fault 7995 - END

                        With lobjRTILog

                            .FKCompany = vlngPKCompany
                            .FKDivision = llngPKDivision
                            .FKDepartment = llngPKDepartment
                            .FKLocation = llngPKLocation
                            ' A current-employee submission links the log to that employee's key;
                            ' any other run stores -1.
                            If (vblnSubmissionForCurrentEmployee = True) Then
                                .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                            Else
                                .FKEmployee = -1
                            End If

                            .RTIMessageType = lstrRTIMessageType
                            .DateCreated = Now
                            .DateSubmitted = #1/1/1800#
                            .DateResponseReceived = #1/1/1800#
                            .StartPeriod = vintPeriodStart
                            .EndPeriod = vintPeriodEnd
                            ' A new log starts with status "C", an empty error message and
                            ' correlation ID, and 1/1/1800 for both submission and response dates.
                            ' The EAS, EPS, NVR and EYU audit bodies below show this status and
                            ' the still-empty correlation ID.
                            .Status = "C"
                            .ErrorMessage = ""
                            .RTICorrelationID = ""
                            '20060614 Fault 11114 - Ensure that the pay frequency is populated
                            If vlngPKLUPayFrequency = 0 Then vlngPKLUPayFrequency = ReturnPayFrequencyFKForDescription("Monthly")
                            .FKLUPayFrequency = vlngPKLUPayFrequency

                            '20070427 Fault 12758
                            .PKsOfCompaniesWithSameTaxRef = gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef

                        End With

                        ' The insert returns the new key in rlngPKRTILog. Copying it onto the
                        ' object makes the later deletes act on this row, and the key is also the
                        ' foreign key for RTIDetails.
                        lblnOK = gobjVELRERIX.TorteTecInsertEntity("RTILog", lobjRTILog, rlngPKRTILog)

                        'Update the instantiated clsRTILog object with the PK of the inserted record.
                        lobjRTILog.PKRTILog = rlngPKRTILog


                        'Insert the details of each company with the same tax reference to clsRTIDetails - must insert after the record in clsRTILog is inserted because of the FK link.
                        '20070427 Fault 12758
                        If gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef Is Nothing Then gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef = ""

                        ' An empty or blank list means a single company, named by its name, a
                        ' space and its client number. Otherwise the companies sharing the current
                        ' company's tax district and tax reference are loaded, and
                        ' GetCompaniesWithSameTaxRef builds their names into lstrCompanyName. Both
                        ' paths read CurrentCompany from global data, not vlngPKCompany.
                        If gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef.Trim = "" Then
                            'There is only one company submitting under this tax ref

                            lstrCompanyName = gobjGlobalData.CurrentCompany.CompanyName & " " & gobjGlobalData.CurrentCompany.ClientNumber
                        Else
                            Dim lcolCompaniesWithSameTaxRef As New clsCompanys

                            lblnOK = gobjVELRERIX.TALMEVIKSelectCompaniesWithSameTaxRef(gobjGlobalData.CurrentCompany.FKTaxDistrict, gobjGlobalData.CurrentCompany.TaxRef, lcolCompaniesWithSameTaxRef)

                            'Get a list of the company names for the companies with the same tax ref.
                            Call GetCompaniesWithSameTaxRef(lcolCompaniesWithSameTaxRef, lstrCompanyName)
                        End If

                        Dim lobjRTIDetail As New clsRTIDetails

                        'Insert the record.
                        With lobjRTIDetail
                            .FKRTILog = rlngPKRTILog
                            .CompanyNames = lstrCompanyName
                        End With

                        lblnOK = gobjVELRERIX.TorteTecInsertEntity("RTIDetails", lobjRTIDetail)

                        Dim lstrPayFreq As String = ""
                        Dim lcolLUrs As New clsLUPayFrequencys
                        ' This lookup reads the pay frequency row for vlngPKLUPayFrequency. Its
                        ' first letter prefixes the periods in the
                        ' FPS audit header, for example periods 1 and 4 show as "<letter>1 -
                        ' <letter>4". If the description is empty, Substring raises an error that
                        ' goes to ErrorHandler. If the row is missing, the prefix is blank.
                        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngPKLUPayFrequency, lcolLUrs) Then
                            lstrPayFreq = lcolLUrs(1).PayFrequency.Substring(0, 1)
                        End If
                        lcolLUrs = Nothing

                        ' lblnProceed starts True, and a branch clears it when its builder reports
                        ' that nothing was built. EAS and NVR do not test their builders, so they
                        ' always go on to the audit record and the file save.
                        lblnProceed = True
                        Select Case vlngRTISubmissionType
                            Case qgRTISubmissionTypeEnum.qgRTI_EAS
                                CreateEAS(rxdocGovTalk, lxmlGovTalkDetails, vlngPKCompany, rlngPKRTILog)
                                ' The EAS unique ID is the log key in braces followed by a space;
                                ' for example, key 57 gives "{57} ".
                                gobjGlobalData.UniqueID = "{" & rlngPKRTILog & "} "
                                lstrHeaderMessage = "EAS created for " & .CompanyName
                                lstrMessageBody = "EAS - Status =" & lobjRTILog.Status & ", CorrelationID = " & lobjRTILog.RTICorrelationID
                            ' CreateFPS also receives lblnFirstFPS and lintRowCounter, which are
                            ' read again at the end. When it returns False, the header, unique ID
                            ' and body are still composed, but lblnProceed is False and the log
                            ' row is deleted, so no audit record or file follows.
                            Case modEnums.qgRTISubmissionTypeEnum.qgRTI_FPS

                                '20040112 Fault 8539 - START
                                'A boolean flag is returned to show whether anything was updated in the XML file.
                                'If something was updated it must be that the message was created successfully, otherwise it wasn't.
                                If CreateFPS(rxdocGovTalk, lxmlGovTalkDetails, vlngPKCompany, vlngPKLUPayFrequency, vintPeriodStart, vintPeriodEnd,
                                             lblnFirstFPS, rlngPKRTILog, vblnSubmissionForCurrentEmployee, vcolEmployees, lintRowCounter,
                                             rcolSentEmployees, vblnGlobalRTI) Then
                                    'Message has been created successfully
                                    lblnFPS = True
                                Else
                                    'No message has been created
                                    lblnProceed = False
                                End If
                                '20040112 Fault 8539 - END

                                If vblnSubmissionForCurrentEmployee = True Then
                                    ' For a current-employee FPS the global flag is raised, and
                                    ' the header names the employee by surname, forenames and
                                    ' staff number. Both branches build the same unique ID from
                                    ' pay frequency, start and end period and log key.
                                    gobjGlobalData.SubmitFPSForCurrentEmployee = True

                                    gobjGlobalData.UniqueID = GenerateUniqueID(vlngPKLUPayFrequency, vintPeriodStart,
                                                                                vintPeriodEnd, rlngPKRTILog)
                                    lstrHeaderMessage = "FPS created for Company:" & lobjCompanies(1).CompanyName & _
                                                        ", Employee:" & _
                                    gobjGlobalData.CurrentEmployee.Surname & ", " & gobjGlobalData.CurrentEmployee.Forenames & _
                                    ", Staff No:" & gobjGlobalData.CurrentEmployee.StaffNo & _
                                    " for " & lstrPayFreq & vintPeriodStart & " - " & lstrPayFreq & vintPeriodEnd
                                Else

                                    lstrHeaderMessage = "FPS created for Company:" & lobjCompanies(1).CompanyName & " for " & lstrPayFreq & vintPeriodStart & " - " & lstrPayFreq & vintPeriodEnd
                                    gobjGlobalData.UniqueID = GenerateUniqueID(vlngPKLUPayFrequency, vintPeriodStart,
                                                                                vintPeriodEnd, rlngPKRTILog)
                                End If

                                '20050204 Fault 10083 - List the period end
                                lstrMessageBody = "Pay Frequency = " & vlngPKLUPayFrequency & ", Start Period " & vintPeriodStart & ", End period = " & vintPeriodEnd & " tblRTILog.lngPKRTILog = " & rlngPKRTILog

                                'Delete the RTILog entry as the XML file wasn't created.
                                If Not lblnFPS Then lblnOK = gobjVELRERIX.TorteTecDeleteEntity("RTILog", lobjRTILog)

                            ' EPS success depends only on the CreateEPS result. On failure the log
                            ' row is deleted in both inner branches. Only outside a global run and
                            ' a global report is the user told why, from the EOY totals for the
                            ' period.
                            Case modEnums.qgRTISubmissionTypeEnum.qgRTI_EPS

                                If CreateEPS(rxdocGovTalk, lxmlGovTalkDetails, vlngPKCompany, vlngPKLUPayFrequency, vintPeriodStart,
                                             vintPeriodEnd, lintRowCounter, rlngPKRTILog, vblnGlobalRTI) Then
                                    gobjGlobalData.UniqueID = GenerateUniqueID(vlngPKLUPayFrequency,
                                                                                vintPeriodStart, vintPeriodEnd,
                                                                                rlngPKRTILog)
                                    lstrHeaderMessage = "EPS created for Company:" & lobjCompanies(1).CompanyName
                                    lstrMessageBody = "EPS - Status =" & lobjRTILog.Status & ", CorrelationID = " & lobjRTILog.RTICorrelationID

                                    'If the XML file was not created because the EOY totals were not performed, tell the user.
                                Else
                                    'The XML file was not built
                                    lblnProceed = False
                                    'If NOT performing global RTI then we need to delete the RTI Log record if the EPS 0 was not built - Fault 15238 
                                    If Not vblnGlobalRTI And Not gObjReportValues.GlobalReport Then
                                        Dim lblnEoyTotals As Boolean
                                        Dim lcolEoyTotals As New clsEoytotals
                                        Dim lobjEotTotal As clsEOYTotal
                                        lblnEOTotalsOK = False
                                        ' Scans the current company's EOY total rows for those
                                        ' whose MonthNumber equals the end period. lblnEoyTotals
                                        ' turns True if any such row has calculated IR returns
                                        ' above zero, and lblnEOTotalsOK if any has the P32 report
                                        ' run; with no matching row both stay False. Example: end
                                        ' period 3 and a month-3 row with returns of 120 and P32
                                        ' run gives only the first warning. The same row without
                                        ' P32 run gives only the P32 warning.
                                        If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", gobjGlobalData.CurrentCompany.PKCompany, lcolEoyTotals) Then
                                            For Each lobjEotTotal In lcolEoyTotals.CollectionObj
                                                If lobjEotTotal.MonthNumber = vintPeriodEnd Then
                                                    If lobjEotTotal.CalculatedIRReturns > 0.0 Then
                                                        lblnEoyTotals = True
                                                    End If
                                                    If lobjEotTotal.P32ReportRun Then
                                                        lblnEOTotalsOK = True
                                                    End If
                                                End If
                                            Next
                                        End If

                                        If lblnEoyTotals And lblnEOTotalsOK Then
                                            lstrError = "There are no statutory recovery amounts on the EOY totals for this period, and employees have been paid."
                                            DisplayWarningMessage(lstrError)
                                        End If

                                        If Not lblnEOTotalsOK Then
                                            lstrError = "The P32 report needs to be run for this period"
                                            DisplayWarningMessage(lstrError)
                                        End If

                                        If Not lobjRTILog Is Nothing Then
                                            '20050207 F10208 - P30b Should Not Be Sent If Null Return
                                            lblnOK = gobjVELRERIX.TorteTecDeleteEntity("RTILog", lobjRTILog)
                                        End If
                                        '20050207 F10208 - END
                                    Else
                                        'do not display a message as the RTI file is being produced from the EOY process.
                                        '20050207 F10208 - P30b Should Not Be Sent If Null Return
                                        If Not lobjRTILog Is Nothing Then
                                            lblnOK = gobjVELRERIX.TorteTecDeleteEntity("RTILog", lobjRTILog)
                                        End If
                                        '20050207 F10208 - END
                                    End If
                                End If

                            ' The NVR builder result is not tested and no header text is set, so
                            ' its audit record takes the non-EPS path. The unique ID is the
                            ' current employee key, a space and the log key in braces; for
                            ' example, employee 12 and log 57 give "12 {57}".
                            Case modEnums.qgRTISubmissionTypeEnum.qgRTI_NVR
                                CreateNVR(rxdocGovTalk, lxmlGovTalkDetails, vlngPKCompany, rlngPKRTILog)
                                lstrHeaderMessage = ""
                                lstrMessageBody = "NVR - Status =" & lobjRTILog.Status & ", CorrelationID = " & lobjRTILog.RTICorrelationID
                                gobjGlobalData.UniqueID = gobjGlobalData.CurrentEmployee.PKEmployee & " {" & rlngPKRTILog & "}"

                            ' Each tax year has its own builder with the same argument list. A
                            ' False result from any of them clears lblnProceed, so no audit record
                            ' or file is produced.
                            Case modEnums.qgRTISubmissionTypeEnum.qgRTI_EYU

                                ' Keep these years in step with the EYU schema select at the top,
                                ' which falls back to 16-17 with Case Else, as this select does.
                                Select Case gobjGlobalData.EYUTaxYear
                                    Case "2012-2013"
                                        If CreateEYU1213(rxdocGovTalk, lxmlGovTalkDetails, vlngPKCompany, vlngPKLUPayFrequency, vintPeriodStart, vintPeriodEnd,
                                                 lblnFirstEYU, rlngPKRTILog, vblnSubmissionForCurrentEmployee, vcolEmployees, lintRowCounter,
                                                 rcolSentEmployees, vblnGlobalRTI, vblnCalculateEYUYTDFigures, vlngPKEYU) Then

                                            lstrHeaderMessage = "EYU created for Company:" & lobjCompanies(1).CompanyName
                                            lstrMessageBody = "EYU - Status =" & lobjRTILog.Status & ", CorrelationID = " & lobjRTILog.RTICorrelationID

                                            gobjGlobalData.UniqueID = GenerateUniqueID(vlngPKLUPayFrequency, vintPeriodStart,
                                                                   vintPeriodEnd, rlngPKRTILog)
                                        Else

                                            lblnProceed = False
                                        End If
                                    Case "2013-2014"
                                        If CreateEYU1314(rxdocGovTalk, lxmlGovTalkDetails, vlngPKCompany, vlngPKLUPayFrequency, vintPeriodStart, vintPeriodEnd,
                                                 lblnFirstEYU, rlngPKRTILog, vblnSubmissionForCurrentEmployee, vcolEmployees, lintRowCounter,
                                                 rcolSentEmployees, vblnGlobalRTI, vblnCalculateEYUYTDFigures, vlngPKEYU) Then

                                            lstrHeaderMessage = "EYU created for Company:" & lobjCompanies(1).CompanyName
                                            lstrMessageBody = "EYU - Status =" & lobjRTILog.Status & ", CorrelationID = " & lobjRTILog.RTICorrelationID

                                            gobjGlobalData.UniqueID = GenerateUniqueID(vlngPKLUPayFrequency, vintPeriodStart,
                                                vintPeriodEnd, rlngPKRTILog)
                                        Else

                                            lblnProceed = False
                                        End If
                                    Case "2014-2015"
                                        If CreateEYU1415(rxdocGovTalk, lxmlGovTalkDetails, vlngPKCompany, vlngPKLUPayFrequency, vintPeriodStart, vintPeriodEnd,
                                                 lblnFirstEYU, rlngPKRTILog, vblnSubmissionForCurrentEmployee, vcolEmployees, lintRowCounter,
                                                 rcolSentEmployees, vblnGlobalRTI, vblnCalculateEYUYTDFigures, vlngPKEYU) Then

                                            lstrHeaderMessage = "EYU created for Company:" & lobjCompanies(1).CompanyName
                                            lstrMessageBody = "EYU - Status =" & lobjRTILog.Status & ", CorrelationID = " & lobjRTILog.RTICorrelationID

                                            gobjGlobalData.UniqueID = GenerateUniqueID(vlngPKLUPayFrequency, vintPeriodStart,
                                                vintPeriodEnd, rlngPKRTILog)
                                        Else

                                            lblnProceed = False
                                        End If

                                    Case "2015-2016"
                                        If CreateEYU1516(rxdocGovTalk, lxmlGovTalkDetails, vlngPKCompany, vlngPKLUPayFrequency, vintPeriodStart, vintPeriodEnd,
                                                 lblnFirstEYU, rlngPKRTILog, vblnSubmissionForCurrentEmployee, vcolEmployees, lintRowCounter,
                                                 rcolSentEmployees, vblnGlobalRTI, vblnCalculateEYUYTDFigures, vlngPKEYU) Then

                                            lstrHeaderMessage = "EYU created for Company:" & lobjCompanies(1).CompanyName
                                            lstrMessageBody = "EYU - Status =" & lobjRTILog.Status & ", CorrelationID = " & lobjRTILog.RTICorrelationID
                                            gobjGlobalData.UniqueID = GenerateUniqueID(vlngPKLUPayFrequency, vintPeriodStart,
                                                vintPeriodEnd, rlngPKRTILog)
                                        Else
                                            lblnProceed = False
                                        End If

                                    Case Else
                                        If CreateEYU1617(rxdocGovTalk, lxmlGovTalkDetails, vlngPKCompany, vlngPKLUPayFrequency, vintPeriodStart, vintPeriodEnd,
                                                 lblnFirstEYU, rlngPKRTILog, vblnSubmissionForCurrentEmployee, vcolEmployees, lintRowCounter,
                                                 rcolSentEmployees, vblnGlobalRTI, vblnCalculateEYUYTDFigures, vlngPKEYU) Then

                                            lstrHeaderMessage = "EYU created for Company:" & lobjCompanies(1).CompanyName
                                            lstrMessageBody = "EYU - Status =" & lobjRTILog.Status & ", CorrelationID = " & lobjRTILog.RTICorrelationID

                                            gobjGlobalData.UniqueID = GenerateUniqueID(vlngPKLUPayFrequency, vintPeriodStart, vintPeriodEnd, rlngPKRTILog)
                                        Else

                                            lblnProceed = False
                                        End If
                                End Select
                        End Select

                        ' Only a built message reaches the audit record, compression, IRmark and
                        ' file save. Otherwise the result is False and rxdocGovTalk keeps the
                        ' document without a mark.
                        If lblnProceed Then

                            'Insert the audit message.
                            If lstrHeaderMessage.StartsWith("EPS") Then
                                lblnOK = InsertAuditRecord(lobjCompanies(1).PKCompany, 0, lstrHeaderMessage, lstrMessageBody, "", gobjGlobalData.CurrentUser.UserName, False)
                            Else

                                If vlngRTISubmissionType = qgRTISubmissionTypeEnum.qgRTI_FPS Then
                                    If vblnSubmissionForCurrentEmployee Then
                                        lintAuditPKEmployee = CType(gobjGlobalData.CurrentEmployee.PKEmployee, Integer)
                                    Else
                                        lintAuditPKEmployee = 0
                                    End If
                                Else
                                    lintAuditPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                                End If

                                lblnOK = InsertAuditRecord(lobjCompanies(1).PKCompany, lintAuditPKEmployee, lstrHeaderMessage, lstrMessageBody, "", gobjGlobalData.CurrentUser.UserName, False)
                            End If

                            ' From here to the file write, the working copy is this string, not
                            ' the DOM. Left then drops the final two characters, and if the text
                            ' were shorter than two characters the negative length would raise an
                            ' error into ErrorHandler.
                            lstrError = rxdocGovTalk.xml
                            'Strip off the end of the file as all the records have been stored in memory
                            lstrError = Left(lstrError, (Len(lstrError) - 2))

                            ' Compression runs only when it is switched on in the configuration,
                            ' and only for EAS and FPS. It runs before ReturnIRMark, so the mark
                            ' is computed over the same compressed text that is saved.
                            If gobjGlobalData.CurrentConfiguration.RTICompression Then
                                If vlngRTISubmissionType = modEnums.qgRTISubmissionTypeEnum.qgRTI_EAS Or
                                   vlngRTISubmissionType = modEnums.qgRTISubmissionTypeEnum.qgRTI_FPS Then
                                    'Compress the employees before the IRMark is calculated
                                    CompressEmployees(lstrError, vlngRTISubmissionType)
                                End If
                            End If

                            'Produce the IRMark
                            ReturnIRMark(lstrError, lstrFBISchemaLocation, lstrIRMark)

                            'Add the IRMark
                            AddIRMark(lstrError, lstrIRMark)

                            ' Reloading the marked text makes the caller's rxdocGovTalk match the
                            ' saved file, IRmark included.
                            rxdocGovTalk.loadXML(lstrError)

                            'Save the IR Mark XML file
                            '20051006 Remove illegal characters from file name
                            lstrCompanyName = vstrCompanyName
                            ' The file name is built from the company name passed in, not from the
                            ' company row, after illegal characters are removed. ReturnFBIFileName
                            ' adds the FBI type, company key and UniqueID. lstrCompanyName is
                            ' reused here after holding the RTIDetails names.
                            RemoveIllegalFileNameCharacters(lstrCompanyName)
                            rstrFileName = ReturnFBIFileName(gobjGlobalData.FBIType, lstrCompanyName, vlngPKCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)
                            Dim lobjStreamWriter As StreamWriter

                            ' Constructing StreamWriter with a path creates the file or overwrites
                            ' an existing one. WriteLine adds a line break after the text, and
                            ' Close flushes it to disk. A failure here, such as a missing folder,
                            ' goes to ErrorHandler after the log row and audit record already
                            ' exist.
                            lobjStreamWriter = New StreamWriter(rstrFileName)
                            lobjStreamWriter.WriteLine(lstrError)
                            lobjStreamWriter.Close()

                            lblnReturnValue = True
                        Else
                            lblnReturnValue = False
                        End If

                    Else
                        lblnReturnValue = False
                    End If

                Else

                    DisplayWarningMessage("FBI Setup details are missing.")
                    lblnOK2Continue = False
                    lblnReturnValue = False

                End If

                ' This block runs whenever FBI setup rows were found, whether or not a message was
                ' built. lintRowCounter is never assigned in this function; only the EAS
                ' validation and the Create routines it is passed to can raise it.
                If lblnOK2Continue Then

                    If lintRowCounter > 0 Then
                        rblnAnomaliesOccured = True
                    Else
                        rblnAnomaliesOccured = False
                    End If

                    ' Global runs skip every dialog and the EOYValidation cleanup below, and
                    ' return whatever the build step set.
                    If Not vblnGlobalRTI Then
                        If lintRowCounter > 0 Then

                            '20040409 Fault 8473 - START
                            'The progress form needs to be closed so it doesn't prevent the employees form from being displayed.
                            'Without the closing statement nothing would happen until the progress form was closed.
                            Dim lfrmProgress As NORSAVEL.frmProgress = System.Windows.Forms.Application.OpenForms("frmprogress")
                            If Not lfrmProgress Is Nothing Then
                                lfrmProgress.Close()
                            End If
                            '20040409 Fault 8473 - END

                            '20051004 Fault 10504 prompt to run validation report
                            'Resubmissions are allowed so the validation report is not run for them.
                            If Not gobjGlobalData.ResubmitFPS Then

                                Call RunEOYValidationReport(vlngPKCompany)

                            End If

                            ' With anomalies, only an FPS can still return True: it must have been
                            ' built and must not be flagged as a first FPS. For a first FPS the
                            ' user is warned, the log row is reloaded by key and deleted, and
                            ' False is returned, though the written file stays on disk. Every
                            ' other type returns False here even when a file was written.
                            If vlngRTISubmissionType = qgRTISubmissionTypeEnum.qgRTI_FPS Then
                                If lblnFPS Then
                                    If lblnFirstFPS = True Then
                                        If Not vblnGlobalRTI Then DisplayWarningMessage("First FPS must contain all employees")
                                        Dim lcolRTILog As New clsRTILogs

                                        If gobjVELRERIX.TorteTecSelectEntity("RTILog", CType(rlngPKRTILog, Long), lcolRTILog) Then
                                            'Delete the created RTILog
                                            lobjRTILog = lcolRTILog(1)
                                            lblnOK = gobjVELRERIX.TorteTecDeleteEntity("RTILog", lobjRTILog)
                                        End If

                                        lblnReturnValue = False
                                    Else
                                        lblnReturnValue = True
                                    End If
                                Else
                                    lblnReturnValue = False
                                End If
                            Else
                                lblnReturnValue = False
                            End If
                        Else
                            ' Without anomalies, a built file offers a preview unless the user
                            ' hides XML messages or a global report is running. MsgBox returns 6
                            ' for Yes, and Process.Start then opens the file with the program
                            ' associated with its extension.
                            If lblnReturnValue Then
                                If gobjGlobalData.CurrentUser.HideXMLMsg = False Then
                                    If Not gObjReportValues.GlobalReport Then
                                        ' When the fixed developer folder exists on drive C, the
                                        ' prompt shows only the full file path instead of the
                                        ' usual question.
                                        If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
                                            lstrError = rstrFileName
                                            lintCount = MsgBox(lstrError, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                                            If lintCount = 6 Then
                                                System.Diagnostics.Process.Start(rstrFileName)
                                            End If
                                        Else

                                            lstrError = "XML Built for " & vstrCompanyName & "." & Chr(13) & Chr(10) & "Do you wish to preview the XML File?"
                                            lintCount = MsgBox(lstrError, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                                            If lintCount = 6 Then
                                                System.Diagnostics.Process.Start(rstrFileName)
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                '20080430 Fault 13730
                                'If the size of the employee collection > 0 then it must be a problem with creating a submission for the current employee.
                                If vcolEmployees.Count > 0 Then

                                ElseIf vlngRTISubmissionType = qgRTISubmissionTypeEnum.qgRTI_EPS Then
                                    '(list of errors displayed in function CreateEPS)

                                ElseIf Not lblnPreviousEmployeeNotPaidForFullMonth Then

                                    ' Missing credentials were already reported in the error check
                                    ' above, so the general "not built" warning appears only when
                                    ' both sender ID and password are present.
                                    If gobjGlobalData.SenderID.Trim.Length = 0 Or gobjGlobalData.Password.Trim.Length = 0 Then

                                    Else
                                        DisplayWarningMessage("The XML file was not built for this submission. " & _
                                                              "It could be because the employee(s) details have already been submitted to " & _
                                                              "HMRC for the specified pay periods.")
                                    End If

                                End If  'end count > 0

                            End If  'end blnreturn value

                        End If  'end count > 0

                        'Fault 13233 - Clear any stored entities for the company
                        Call gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", vlngPKCompany)

                    End If  'end not blnglobal rti

                End If  'end anomolies found/displayed

            End With
        End If

        ' Assigning to the function name sets the return value, and Exit Function stops control
        ' from falling into ErrorHandler.
        BuildRTIXMLFile = lblnReturnValue
        Exit Function

ErrorHandler:
        With Err()
            ' The source is replaced only for errors raised from NORSAVEL. Errors from anywhere
            ' else keep their source when raised again.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.BuildRTIXMLFile"
            End If
            ' Raise passes the same number and description on to the caller, so an error here
            ' never turns into a False return.
            .Raise(.Number, .Source, .Description)
        End With
    End Function


End Module
