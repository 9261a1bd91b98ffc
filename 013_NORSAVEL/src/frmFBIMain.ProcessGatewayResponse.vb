' Handles one reply from the government gateway for the file-by-internet form: it shows the reply,
' saves it to a response file, and then either re-arms the poll timer, records a failure or
' records a success. The branch taken depends on the shared processor state in mobjProcessor, the
' submission type in mobjGovTalkData.FBIType and the form flags NoDelay, Schedule and
' QuerySubmissionStatus. On failure or success it loads the current company through gobjVELRERIX,
' writes a status of "F" or "S" plus an error text for the submission type, and renames the
' submission's XML files to their failed or sent form. Closing paths set
' gobjGlobalData.SendNextSubmission so the caller's queue can move on, then close or dispose the
' form.
Option Strict Off
Option Explicit On
Imports BRASAVEL
Imports VELRERIX
Imports NORMEVEX
Imports TelreNia1718
Imports DORVAVO
Imports EvlaLio

Partial Friend Class frmFBIMain
    Inherits System.Windows.Forms.Form

    ' Entity names the gateway-response code passes to gobjVELRERIX.
    Private Const CLASS_COMPANY As String = "Company"
    ''' <summary>
    ''' Entity-name strings passed as the first argument to the gobjVELRERIX select and update
    ''' calls; CLASS_COMPANY is used for every company load and save here, and CLASS_EMPLOYEE only
    ''' for the NVR employee save.
    ''' </summary>
    Private Const CLASS_EMPLOYEE As String = "Employee"
    Private Const CLASS_EOYTOTAL As String = "EOYTotal"
    Private Const CLASS_P35DETAIL As String = "P35Detail"
    Private Const CLASS_RTILOG As String = "RTILog"

#Region " Gateway Methods "
    ''' <summary>
    ''' Runs once per gateway reply; when it re-enables tmrPoll, the next reply comes back through
    ''' here, so one submission can pass through this method several times while
    ''' mobjProcessor.mlNumIterations grows.
    ''' </summary>
    Private Sub ProcessGatewayResponse(ByVal objResponse As clsResponse)
        ' -----------------------------------------------------------------------------------------------------
        ' Procedure   :    ProcessGatewayResponse
        ' Description :    Converts GovTalk XML into an object and processes it
        ' Remarks     :
        ' -----------------------------------------------------------------------------------------------------
        Dim blnReset As Boolean
        ' Holds the XML of an earlier processor iteration, and then the text between the first ">"
        ' and the next "<" after "Message code", shown to the user on success.
        Dim strResponseXML As String
        Dim blnRejected As Boolean
        Dim blnComplete As Boolean
        Dim lngCorrID As Long
        ' Seconds taken from the PollInterval attribute of the reply; stays 0 when the reply has
        ' no XML, which later counts as under 60 and so selects the short poll.
        Dim lngPollInterval As Integer
        Dim intDialogue As Integer
        Dim intNumMinutes As Integer
        Dim lngSubmissionNumber As Long
        Dim intPeriodNo As Integer
        Dim strErrorMsg As String
        ' Set when the success text contains 5040; it then stops the EOY Part3 status from being
        ' set to "S".
        Dim blnIgnoreError As Boolean
        Dim blnCheckPayRef As Boolean
        Dim lngMonth As Integer
        Dim lngEAMonth As Long

        ' The error text shown and stored; it is cut to 250 characters with LeftString before
        ' being written to any status field.
        Dim strErrorReturn As String
        Dim blnCorrID As Boolean
        Dim objCompanys As clsCompanys = New clsCompanys
        Dim objEmployees As clsEmployees
        Dim objP35Details As clsP35Details
        Dim objRTILogs As clsRTILogs
        Dim objRTILog As VELRERIX.clsRTILog
        Dim objEmployee As VELRERIX.clsEmployee
        Dim frmMain As frmMain
        Dim modallemployees As FormCollection
        Dim xmlDoc As MSXML2.DOMDocument30

        Dim strUserFriendlyMessageModal As String
        Dim strUserFriendlyMessageNonModal As String
        Dim strHyperLink As String
        Dim lngVal As Integer
        Dim lKind As MsgBoxStyle
        Dim strInfo As String
        Dim strXMLResponse As String
        Dim strPollInterval As String
        Dim i As Integer
        Dim intStart As Integer
        ' Marks that this reply has already been settled as pending, so the waiting progress bar
        ' and extra status update are skipped.
        Dim blnComplete2 As Boolean
        Dim strTimeStamp As String
        ' Closing is deferred to the end so the company refresh and anomaly report still run
        ' first; when set, the form is disposed after DoEvents.
        Dim blnCloseForm As Boolean
        Dim blnSuccess As Boolean
        strXMLResponse = ""
        strPollInterval = ""
        strInfo = ""
        blnComplete = False
        blnComplete2 = False
        strErrorReturn = ""
        strTimeStamp = ""

        ' Created up front so both authentication-failure branches can show it modally with a
        ' title and a further-information link.
        Dim frmMessage As New frmDisplayMessage

        ' Any runtime error, including a failed CInt on the poll interval or a company key, jumps
        ' to ErrLabel; no further state changes are made after that point.
        On Error GoTo ErrLabel
        strInfo = ""
        ' The company name is passed on as the company argument to RenameXMLFile, the file-name
        ' builder and the status updaters.
        strErrorMsg = CompanyName_Renamed
        ' With no response object nothing can be recorded, so the submission's XML file is renamed
        ' to its resumed form, the queue is released and the form is disposed at once.
        If objResponse Is Nothing Then
            txtXMLReceive.Text = "Error with response object."
            Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLFile, modEnums.qgXMLFileType.qgXMLResumed, strErrorMsg)
            Call System.Windows.Forms.Application.DoEvents()
            gobjGlobalData.SendNextSubmission = True
            Me.Dispose()
            Exit Sub
        End If
        ' When the message carries no XML only its plain text is shown, and neither strXMLResponse
        ' nor the poll interval is set.
        If Not (objResponse.Message Is Nothing) Then
            If objResponse.Message.XML = "" Then
                txtXMLReceive.Text = objResponse.Message.MsgText
            Else
                txtXMLReceive.Text = objResponse.Message.XML
                strXMLResponse = objResponse.Message.XML
                ' Both searches are case-sensitive; the interval is read as the text after
                ' "PollInterval" and before the literal "https".
                intStart = InStr(strXMLResponse, "PollInterval", CompareMethod.Binary)
                i = InStr(strXMLResponse, "https", CompareMethod.Binary)
                ' Skips the 12 characters of the name plus two more and drops four from the span,
                ' so the value must sit between exactly two characters on each side; for
                ' PollInterval="10">https with intStart 1 and i 19, Mid starts at 15 and takes
                ' 18-12-4 = 2 characters, giving "10".
                strPollInterval = Mid$(strXMLResponse, (intStart + Len("PollInterval") + 2), ((i - intStart) - Len("PollInterval") - 4))
                lngPollInterval = CInt(strPollInterval)
            End If
        End If
        ' Replies to a delete request are not saved; every other reply's XML is written to the
        ' response file named from the FBI type, company and unique ID, replacing any file already
        ' there.
        If objResponse.Message.MsgFunction = "delete" Then
        Else
            Dim strFileName As String
            strFileName = ReturnFBIFileName(mobjGovTalkData.FBIType, strErrorMsg, Me.mlngPKCompany, modEnums.qgXMLFileType.qgXMLResponseFile, gobjGlobalData.UniqueID)
            Dim fs As IO.StreamWriter = System.IO.File.CreateText(strFileName)
            fs.WriteLine(objResponse.Message.XML)
            fs.Close()
        End If

        ' Runs before any branch, so the last message is logged even when this reply later turns
        ' out to be an error.
        Call LogLastMessage()
        ' A status query that has had only one iteration is moved to 3; the success path later
        ' reads the processor item at mlNumIterations - 3 for status queries, so these two numbers
        ' must change together.
        If mobjProcessor.mlNumIterations = 1 And QuerySubmissionStatus = True Then
            mobjProcessor.mlNumIterations = 3
        End If
        ' In NoDelay mode a reply carrying a correlation ID is not waited on: the submission is
        ' recorded as over its iteration limit, its XML file is renamed to pending, the status is
        ' updated and the queue is released.
        If NoDelay = True And objResponse.Message.CorrelationID.Length > 0 Then
            Call IterationsExceeded(objResponse.Message.CorrelationID, strErrorMsg)
            Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLFile, modEnums.qgXMLFileType.qgXMLPending, strErrorMsg)
            ' A fresh collection is created before each UpdateStatus call so no company loaded
            ' earlier in this run is passed in.
            objCompanys = New clsCompanys
            Call UpdateStatus(objResponse.Message.CorrelationID, strErrorMsg, objResponse, objCompanys)
            blnComplete2 = True
            gobjGlobalData.SendNextSubmission = True
        End If
        ' The eighth or later reply to a submit request with waiting allowed stops polling,
        ' records the correlation ID as over the limit, moves the XML file to pending and closes
        ' the form at the end; with NoDelay set this test and the next two fail, so control
        ' reaches the final Else.
        If (mobjProcessor.mlNumIterations >= 8) And (objResponse.Message.MsgFunction = "submit") And NoDelay = False Then
            Call IterationsExceeded(objResponse.Message.CorrelationID, strErrorMsg)
            Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLFile, modEnums.qgXMLFileType.qgXMLPending, strErrorMsg)
            blnCloseForm = True
        Else
            ' Still in progress: neither error nor finished, waiting allowed. The timer is
            ' re-armed here so the next poll brings control back into this method.
            If (mobjProcessor.State <> modEnums.SubmissionState.SS_ERROR) And mobjProcessor.State <> modEnums.SubmissionState.SS_FINISHED And NoDelay = False And blnCheckPayRef = False Then
                ' Intervals under 60 seconds, scheduled runs and status queries poll every 5000 ms
                ' without asking; for a 120-second interval the user is asked, and Yes gives 120 ×
                ' 1000 = 120000 ms.
                If (lngPollInterval < 60 Or Schedule = True Or QuerySubmissionStatus = True) Then
                    mlPollInterval = 5000
                    ' The timer itself always ticks at TIMER_INTERVAL; mlPollInterval holds the
                    ' wait the timer code works against.
                    Me.tmrPoll.Interval = TIMER_INTERVAL
                    Me.tmrPoll.Enabled = True
                Else
                    intNumMinutes = MsgBox("The current response time for this message is " & strPollInterval & " seconds. Do you want to Wait for a Response?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                    If intNumMinutes = 6 Then ' Yes
                        mlPollInterval = lngPollInterval * 1000
                        Me.tmrPoll.Interval = TIMER_INTERVAL
                        Me.tmrPoll.Enabled = True
                    Else
                        ' Declining to wait is handled like running out of iterations: the
                        ' submission is left pending with its correlation ID so it can be queried
                        ' later.
                        Call IterationsExceeded(objResponse.Message.CorrelationID, strErrorMsg)
                        Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLFile, modEnums.qgXMLFileType.qgXMLPending, strErrorMsg)
                        objCompanys = New clsCompanys
                        Call UpdateStatus(objResponse.Message.CorrelationID, strErrorMsg, objResponse, objCompanys)
                        blnComplete2 = True
                    End If
                End If
                ' Only a submission that is still being waited on shows the progress bar and the
                ' waiting status; one declined above has already had its status written.
                If blnComplete2 = True Then
                Else
                    Call ShowProgressBar(True)
                    Me.stbStatus.Text = STATUS_WAITING
                    objCompanys = New clsCompanys
                    Call UpdateStatus(objResponse.Message.CorrelationID, strErrorMsg, objResponse, objCompanys)
                End If
            ElseIf mobjProcessor.State = modEnums.SubmissionState.SS_ERROR And mobjProcessor.State <> modEnums.SubmissionState.SS_FINISHED And NoDelay = False And blnCheckPayRef = False Then
                ' Two cases mean the gateway has no usable record for the correlation ID during a
                ' status query: the not-found text, or a schema message naming
                ' envelope:CorrelationID as invalid for its datatype.
                If (objResponse.Message.XML.Contains("The Gateway could not locate a record for the supplied correlation ID") = True And QuerySubmissionStatus = True) Or
                    ((objResponse.Message.XML.Contains("envelope:CorrelationID") = True) And (objResponse.Message.XML.Contains("is invalid according to its datatype") = True) And QuerySubmissionStatus = True) Then
                    strErrorReturn = ReturnErrorFromXML(objResponse.Message.XML)
                    ' With the RTI user interface enabled the warning appears in a dialog, and not
                    ' at all for scheduled runs; otherwise it goes into lblInfo in red.
                    If gobjGlobalData.CurrentUser.RTIUIEnabled Then
                        If Schedule = False Then
                            Call DisplayWarningMessage("The Gateway could not locate a record for the supplied correlation ID - the submission may have been deleted or the correlation ID may be invalid; If you have not received a response you should resubmit the document")
                        End If
                    Else
                        Me.lblInfo.Text = "The Gateway could not locate a record for the supplied correlation ID - the submission may have been deleted or the correlation ID may be invalid; If you have not received a response you should resubmit the document"
                        Me.lblInfo.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_RED)
                    End If
                    ' Only the four RTI types update the RTI log and move their working, pending
                    ' and scheduled XML files to the failed form; other types change nothing here.
                    Select Case mobjGovTalkData.FBIType

                        Case modEnums.qgFBIType.qgFBI_RTI_FPS,
                            modEnums.qgFBIType.qgFBI_RTI_NVR,
                            modEnums.qgFBIType.qgFBI_RTI_EPS,
                            modEnums.qgFBIType.qgFBI_RTI_EYU

                            UpdateRTILog("", "S", "", "", True)
                            Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLFile, modEnums.qgXMLFileType.qgXMLFailed, strErrorMsg)
                            Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLPending, modEnums.qgXMLFileType.qgXMLFailed, strErrorMsg)
                            Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLScheduled, modEnums.qgXMLFileType.qgXMLFailed, strErrorMsg)
                    End Select
                    ' Leaves at once, so the CurrentCompany refresh, the anomaly report and the
                    ' form disposal at the end of the method are all skipped for this case.
                    Exit Sub
                Else
                    objCompanys = New clsCompanys
                    ' Records the raw gateway error text against the correlation ID before the
                    ' user-facing text is worked out; this runs for every submission type, and the
                    ' RTI types get a second, truncated log update further down.
                    UpdateRTILog(objResponse.Message.CorrelationID, "F", objResponse.Message.ErrorText, gobjGlobalData.CurrentCompany.CompanyName, False)
                    If gobjGlobalData.CurrentUser.RTIUIEnabled = True Then
                        ' Any occurrence of 1046 or of Authentication Failure in the XML is
                        ' treated as an authentication error and replaces the gateway text with a
                        ' fixed message and a link for the modal dialog.
                        If (objResponse.Message.XML.Contains("1046") = True) Or (objResponse.Message.XML.Contains("Authentication Failure") = True) Then
                            strErrorReturn = "1046 Authentication Failure. For further information on resolving this error, please click the More Information button."
                            strUserFriendlyMessageModal = "1046 Authentication Failure"
                            strHyperLink = "https://www.support.example/knowledgebase/1046-error/"

                        Else
                            ' RTI replies are read from the body first; when that gives an empty
                            ' string the wider XML extractor is used instead, and other types use
                            ' the generic extractor only.
                            If mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_FPS Or
                            mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EPS Or
                            mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_NVR Or
                                 mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EYU Then
                                strErrorReturn = ReturnErrorFromRTIBody(objResponse.Message.XML)
                                If strErrorReturn.Length = 0 Then
                                    strErrorReturn = ReturnErrorFromRTIXML(objResponse.Message.XML)
                                End If
                            Else
                                strErrorReturn = ReturnErrorFromXML(objResponse.Message.XML)
                            End If
                        End If
                        ' The modal dialog is used only for 1046 texts, other errors go to the
                        ' warning box; scheduled runs and status queries show nothing, but the
                        ' form is still marked to close.
                        If Schedule = False And QuerySubmissionStatus = False Then
                            If strErrorReturn.Contains("1046") = True Then
                                frmMessage.strMessage = strErrorReturn
                                frmMessage.strHyperlink = strHyperLink
                                frmMessage.strFormTitle = strUserFriendlyMessageModal
                                frmMessage.ShowDialog()
                            Else
                                Call DisplayWarningMessage(strErrorReturn)
                            End If

                        End If
                        picTwirly.Visible = False
                        blnCloseForm = True

                    Else
                        ' Same error selection as above with no link or dialog text, since without
                        ' the RTI interface the error only appears in lblInfo.
                        If (objResponse.Message.XML.Contains("1046") = True) Or (objResponse.Message.XML.Contains("Authentication Failure") = True) Then
                            strErrorReturn = "1046 Authentication Failure"
                        Else
                            If mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_FPS Or
                                mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EPS Or
                                mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_NVR Or
                                mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EYU Then
                                strErrorReturn = ReturnErrorFromRTIBody(objResponse.Message.XML)
                                If strErrorReturn.Length = 0 Then
                                    strErrorReturn = ReturnErrorFromRTIXML(objResponse.Message.XML)
                                End If
                            Else
                                strErrorReturn = ReturnErrorFromXML(objResponse.Message.XML)
                            End If
                        End If
                    End If

                    Me.lblInfo.Text = strErrorReturn
                    Me.lblInfo.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_RED)
                    objCompanys = New clsCompanys
                    ' The company is loaded by PKCompany and read at index 1; if the load fails no
                    ' status is written and nothing is saved.
                    If gobjVELRERIX.TorteTecSelectEntity(CLASS_COMPANY, PKCompany, objCompanys) Then
                        With objCompanys(1)
                            Select Case mobjGovTalkData.FBIType
                                ' EOY parts keep status and error on the company record itself;
                                ' P38A uses its own correlation record, and the remaining types
                                ' write through their own update routines.
                                Case modEnums.qgFBIType.qgFBI_EOY_Part3
                                    .EOYStatus = "F"
                                    .EOYError = LeftString(strErrorReturn, 250)
                                Case modEnums.qgFBIType.qgFBI_EOY_Part1
                                    .EOYP14PartStatus = "F"
                                    .EOYP14PartError = LeftString(strErrorReturn, 250)
                                Case modEnums.qgFBIType.qgFBI_EOY_Part2
                                    .EOYP35PartStatus = "F"
                                    .EOYP35PartError = LeftString(strErrorReturn, 250)
                                Case modEnums.qgFBIType.qgFBI_P38A
                                    ' No P38A record is held yet, so one is created with the
                                    ' failure and inserted; a held record is changed in place and
                                    ' updated.
                                    If mobjP38ACorrelationID Is Nothing Then
                                        mobjP38ACorrelationID = New VELRERIX.clsP38ACorrelationID
                                        With mobjP38ACorrelationID
                                            .EOYP38AStatus = "F"
                                            .EOYP38AError = LeftString(strErrorReturn, 250)
                                        End With
                                        Call InsertRecordForP38ACorrelationID(mobjP38ACorrelationID)
                                    Else
                                        With mobjP38ACorrelationID
                                            .EOYP38AStatus = "F"
                                            .EOYP38AError = LeftString(strErrorReturn, 250)
                                        End With
                                        Call UpdateRecordForP38ACorrelationID(mobjP38ACorrelationID)
                                    End If
                                Case modEnums.qgFBIType.qgFBI_P45_P60
                                    Call UpdateP451Status("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_P46
                                    Call UpdateP453Status("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_P46_NVR_P45
                                    Call UpdateP46Status("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_P46_NVR_Non_Employee
                                    Call UpdateP46ExPatStatus("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_P46_NVR_Pension
                                    Call UpdateP46PensionStatus("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_WNU
                                    Call UpdateWNUStatus("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_CIS
                                    Call UpdateCISVerificationStatus("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_CIS_Monthly_Submission
                                    Call UpdateCISMonthlyStatus("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                ' RTI failures are logged with the truncated error, audited
                                ' against the RTI log key, and all three XML file forms are
                                ' renamed to failed.
                                Case modEnums.qgFBIType.qgFBI_RTI_FPS,
                                    modEnums.qgFBIType.qgFBI_RTI_NVR,
                                    modEnums.qgFBIType.qgFBI_RTI_EPS,
                                         modEnums.qgFBIType.qgFBI_RTI_EYU

                                    Call UpdateRTILog("", "F", LeftString(strErrorReturn, 250), strErrorMsg, False)
                                    Call InsertAuditForRTI(mobjGovTalkData.FBIType, PKTRILog, objCompanys(1).CompanyName)
                                    Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLFile, modEnums.qgXMLFileType.qgXMLFailed, strErrorMsg)
                                    Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLPending, modEnums.qgXMLFileType.qgXMLFailed, strErrorMsg)
                                    Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLScheduled, modEnums.qgXMLFileType.qgXMLFailed, strErrorMsg)
                            End Select
                        End With
                        ' Saves the company so the EOY status fields set above are kept; for the
                        ' other types the company is saved unchanged.
                        blnSuccess = gobjVELRERIX.TorteTecUpdateEntity(CLASS_COMPANY, objCompanys(1))
                    End If

                End If
            Else
                ' Reached when the state is finished, or when NoDelay was set; the error and
                ' finished states are told apart inside.
                Call ShowProgressBar(False)
                ' A status query must not offer a resubmission, so the Submit button is turned
                ' back on only for ordinary sends.
                If QuerySubmissionStatus = False Then
                    cmdSubmit.Enabled = True
                End If
                cmdCancel.Text = "Close"
                ' Gateway error reported after waiting: the message is built from the XML, shown
                ' according to the run mode, and stored against the company as in the error branch
                ' above.
                If ((mobjProcessor.State = modEnums.SubmissionState.SS_ERROR) And blnCheckPayRef = False) Then
                    If (objResponse.Message.XML.Contains("1046") = True) Or (objResponse.Message.XML.Contains("Authentication Failure") = True) Then
                        ' Authentication failures get a longer explanation whose first four
                        ' characters are 1046; the check further down relies on that prefix to
                        ' swap in the short dialog text.
                        strErrorReturn = "1046 Authentication Error - If you have previously successfully submitted for other " & vbCrLf &
                        "companies then check the Tax District and PAYE Reference for this company are correct" & vbCrLf & vbCrLf &
                        "If you have not yet submitted any online documents then also check that your " & vbCrLf &
                        "File-By-Internet User ID and Password are correct by using them to log on to the " & vbCrLf &
                        "HMRC Online Services at https://online.hmrc.gov.uk/" & vbCrLf & vbCrLf &
                        "If your User ID and Password are correct, and you believe the company " & vbCrLf &
                        "Tax District and PAYE Reference to be correct please contact HMRC."
                    Else
                        If mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_FPS Or
                            mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EPS Or
                            mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_NVR Or
                            mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EYU Then
                            strErrorReturn = ReturnErrorFromRTIBody(objResponse.Message.XML)
                            If strErrorReturn.Length = 0 Then
                                strErrorReturn = ReturnErrorFromRTIXML(objResponse.Message.XML)
                            End If
                        Else
                            strErrorReturn = ReturnErrorFromXML(objResponse.Message.XML)
                        End If
                    End If
                    ' strInfo keeps the longer form for lblInfo, while strErrorReturn may be
                    ' shortened for the dialog.
                    strInfo = strErrorReturn
                    ' An error text of exactly two spaces is taken to mean no gateway reply was
                    ' read, so a connection message replaces it and the form is marked to close.
                    If strErrorReturn = "  " Then
                        strErrorReturn = "Failed to connect to HMRC - please check your internet connection and " & vbCrLf &
                        "that any firewall allows access to https://secure.gateway.gov.uk/submission." & vbCrLf & vbCrLf &
                        "If your internet connection is OK and access to the online submission service " & vbCrLf &
                        "is not blocked then check the HMRC service availability."
                        strInfo = "Failed to connect to HMRC - please check your internet connection and that any firewall allows access to https://secure.gateway.gov.uk/submission." & vbCrLf & vbCrLf & "If your internet connection is OK and access to the online submission service is not blocked then check the HMRC service availability."
                        blnCloseForm = True
                    End If
                    If Schedule = False And QuerySubmissionStatus = False Then
                        ' For a 1046 text the dialog gets the short message and link, and lblInfo
                        ' gets the full explanation as one line.
                        If LeftString(strErrorReturn, 4) = "1046" Then
                            strErrorReturn = "1046 Authentication Failure. For further information on resolving this error, please click the More Information button."
                            strUserFriendlyMessageModal = "1046 Authentication Failure"
                            strHyperLink = "https://www.support.example/knowledgebase/1046-error/"
                            strInfo = "1046 Authentication Error - If you have previously successfully submitted for other companies then check the Tax District and PAYE Reference for this company are correct.If you have not yet submitted any online documents then also check that your File-By-Internet User ID and Password are correct by using them to log on to the HMRC Online Services at https://online.hmrc.gov.uk/If your User ID and Password are correct, and you believe the company Tax District and PAYE Reference to be correct please contact HMRC."
                            If strErrorReturn.Contains("1046") = True Then
                                frmMessage.strMessage = strErrorReturn
                                frmMessage.strHyperlink = strHyperLink
                                frmMessage.strFormTitle = strUserFriendlyMessageModal
                                frmMessage.ShowDialog()
                            Else
                                Call DisplayWarningMessage(strErrorReturn)
                            End If
                        Else
                            ' Any other error is shown as a warning; with the RTI interface
                            ' enabled the form is also marked to close.
                            If gobjGlobalData.CurrentUser.RTIUIEnabled Then
                                picTwirly.Visible = False
                                blnCloseForm = True
                            End If
                            Call DisplayWarningMessage(strErrorReturn)
                        End If
                    End If
                    ' lblInfo shows strInfo, which for authentication and connection failures is
                    ' the fuller text, not the possibly shortened strErrorReturn.
                    Me.lblInfo.Text = strInfo
                    Me.lblInfo.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_RED)
                    objCompanys = New clsCompanys
                    ' Same per-type failure recording as in the error branch above; the company is
                    ' saved only if it was loaded.
                    If gobjVELRERIX.TorteTecSelectEntity(CLASS_COMPANY, PKCompany, objCompanys) Then
                        With objCompanys(1)
                            Select Case mobjGovTalkData.FBIType
                                Case modEnums.qgFBIType.qgFBI_EOY_Part3
                                    .EOYStatus = "F"
                                    .EOYError = LeftString(strErrorReturn, 250)
                                Case modEnums.qgFBIType.qgFBI_EOY_Part1
                                    .EOYP14PartStatus = "F"
                                    .EOYP14PartError = LeftString(strErrorReturn, 250)
                                Case modEnums.qgFBIType.qgFBI_EOY_Part2
                                    .EOYP35PartStatus = "F"
                                    .EOYP35PartError = LeftString(strErrorReturn, 250)
                                Case modEnums.qgFBIType.qgFBI_P38A
                                    If mobjP38ACorrelationID Is Nothing Then
                                        mobjP38ACorrelationID = New VELRERIX.clsP38ACorrelationID
                                        With mobjP38ACorrelationID
                                            .EOYP38AStatus = "F"
                                            .EOYP38AError = LeftString(strErrorReturn, 250)
                                        End With
                                        Call InsertRecordForP38ACorrelationID(mobjP38ACorrelationID)
                                    Else
                                        With mobjP38ACorrelationID
                                            .EOYP38AStatus = "F"
                                            .EOYP38AError = LeftString(strErrorReturn, 250)
                                        End With
                                        Call UpdateRecordForP38ACorrelationID(mobjP38ACorrelationID)
                                    End If
                                Case modEnums.qgFBIType.qgFBI_P45_P60
                                    Call UpdateP451Status("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_P46
                                    Call UpdateP453Status("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_P46_NVR_P45
                                    Call UpdateP46Status("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_P46_NVR_Non_Employee
                                    Call UpdateP46ExPatStatus("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_P46_NVR_Pension
                                    Call UpdateP46PensionStatus("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_WNU
                                    Call UpdateWNUStatus("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_CIS
                                    Call UpdateCISVerificationStatus("", "F", LeftString(strErrorReturn, 250), strErrorMsg)
                                Case modEnums.qgFBIType.qgFBI_CIS_Monthly_Submission
                                    Call UpdateCISMonthlyStatus("", "F", LeftString(strErrorReturn, 250), strErrorMsg)

                                Case modEnums.qgFBIType.qgFBI_RTI_FPS,
                                    modEnums.qgFBIType.qgFBI_RTI_NVR,
                                    modEnums.qgFBIType.qgFBI_RTI_EPS,
                                    modEnums.qgFBIType.qgFBI_RTI_EYU

                                    Call UpdateRTILog("", "F", LeftString(strErrorReturn, 250), strErrorMsg, False)
                                    Call InsertAuditForRTI(mobjGovTalkData.FBIType, PKTRILog, objCompanys(1).CompanyName)
                                    Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLFile, modEnums.qgXMLFileType.qgXMLFailed, strErrorMsg)
                                    Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLPending, modEnums.qgXMLFileType.qgXMLFailed, strErrorMsg)
                                    Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLScheduled, modEnums.qgXMLFileType.qgXMLFailed, strErrorMsg)
                            End Select
                        End With
                        blnSuccess = gobjVELRERIX.TorteTecUpdateEntity(CLASS_COMPANY, objCompanys(1))
                    End If
                    ' A scheduled run closes the form here and releases the queue so the next
                    ' scheduled submission can start.
                    If Schedule = True Then
                        gobjGlobalData.SendNextSubmission = True

                        Me.Close()
                    End If
                Else
                    ' Finished submission; the confirmation is shown only to an interactive
                    ' sender, not on scheduled runs or status queries.
                    If (mobjProcessor.State = modEnums.SubmissionState.SS_FINISHED) Or (blnCheckPayRef = True) Then
                        If Schedule = False And QuerySubmissionStatus = False Then
                            If gobjGlobalData.CurrentUser.RTIUIEnabled = True Then
                                picTwirly.Visible = False
                                blnCloseForm = True
                            End If
                            Call DisplayInformationMessage("Message has been successfully sent")
                            cmdSubmit.Enabled = False
                        End If
                        If blnCheckPayRef Then
                        Else
                            ' The processor is indexed by iteration count; a status query reads
                            ' the item three before the current count, an ordinary send the one
                            ' just before it.
                            If QuerySubmissionStatus Then
                                strResponseXML = mobjProcessor(mobjProcessor.mlNumIterations - 3).Response.XML
                            Else
                                strResponseXML = mobjProcessor(mobjProcessor.mlNumIterations - 1).Response.XML
                            End If
                            ' The text is cut to start just after the first character of "Message
                            ' code"; if that text is absent the position is 0 and the whole XML is
                            ' kept.
                            intPeriodNo = InStr(strResponseXML, "Message code", CompareMethod.Binary)
                            strResponseXML = RightString(strResponseXML, Len(strResponseXML) - intPeriodNo)
                            ' Checked on the text after the cut, before it is narrowed further;
                            ' the flag only affects the EOY Part3 status below.
                            If strResponseXML.Contains("5040") Then
                                blnIgnoreError = True
                            End If
                            ' Both test-mode phrases must be present to mark the reply as a test
                            ' that would have passed; it is then recorded with status "F" and a
                            ' test note instead of "S".
                            If InStr(strResponseXML, "This submission would have been successfully processed if sent under non test conditions", CompareMethod.Binary) > 0 And InStr(strResponseXML, "The EOY Return has been processed and passed full validation", CompareMethod.Binary) > 0 Then
                                blnComplete = True
                            End If
                            ' Keeps the text between the first ">" and the next "<"; for essage
                            ' code="1">Accepted</... the result is "Accepted".
                            intPeriodNo = InStr(strResponseXML, ">", CompareMethod.Binary)
                            strResponseXML = RightString(strResponseXML, Len(strResponseXML) - intPeriodNo)
                            lngVal = InStr(strResponseXML, "<", CompareMethod.Binary)
                            strResponseXML = LeftString(strResponseXML, lngVal - 1)
                        End If
                        If blnCheckPayRef = True Then
                            Me.lblInfo.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_GREEN)
                        Else
                            ' A passed test run is shown in red because nothing was filed;
                            ' otherwise the message code text is shown in green with the
                            ' correlation ID.
                            If blnComplete = True Then
                                Me.lblInfo.Text = "This submission would have been successfully processed if sent under non test conditions." & vbCrLf & "The EOY Return has been processed and passed full validation"
                                Me.lblInfo.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_RED)
                            Else
                                Me.lblInfo.Text = strResponseXML & "." & vbCrLf & "The correlation ID for this submission was " & objResponse.Message.CorrelationID & " which may be needed in any query there may be from HMRC regarding the submission." & vbCrLf & "This correlation ID can also be obtained from the menu option File by Internet>Status Reports>EOY status."
                                Me.lblInfo.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_GREEN)
                            End If
                        End If
                        ' All three file forms, working, pending and scheduled, are renamed to
                        ' sent.
                        Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLFile, modEnums.qgXMLFileType.qgXMLSent, strErrorMsg)
                        Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLPending, modEnums.qgXMLFileType.qgXMLSent, strErrorMsg)
                        Call RenameXMLFile(modEnums.qgXMLFileType.qgXMLScheduled, modEnums.qgXMLFileType.qgXMLSent, strErrorMsg)
                        objCompanys = New clsCompanys
                        ' Success details are written to the loaded company, or through each
                        ' type's own update routine, and the company is saved after the Select.
                        If gobjVELRERIX.TorteTecSelectEntity(CLASS_COMPANY, PKCompany, objCompanys) Then
                            With objCompanys(1)
                                Select Case mobjGovTalkData.FBIType
                                    Case modEnums.qgFBIType.qgFBI_EOY_Part3
                                        objP35Details = New clsP35Details
                                        ' The P38A menu item is enabled only when the first P35
                                        ' detail row for this company has P38ADue set, and
                                        ' disabled when no row is found.
                                        If gobjVELRERIX.TorteTecSelectEntityByFK(CLASS_P35DETAIL, CLASS_COMPANY, PKCompany, objP35Details, "") Then
                                            If objP35Details.Item(1).P38ADue = True Then
                                                frmMDI.mnuFBI(modEnums.qgFBIType.qgFBI_P38A).Enabled = True
                                            Else
                                                frmMDI.mnuFBI(modEnums.qgFBIType.qgFBI_P38A).Enabled = False
                                            End If
                                        Else
                                            frmMDI.mnuFBI(modEnums.qgFBIType.qgFBI_P38A).Enabled = False
                                        End If
                                        ' A passed test clears the EOY correlation ID and leaves
                                        ' status "F" with a note; a real success sets "S" and
                                        ' clears the error unless 5040 was seen.
                                        If (blnComplete = True) Then
                                            .EOYCorreleationID = ""
                                            .EOYError = "Test message successfully transmitted"
                                            .EOYStatus = "F"
                                        Else
                                            If blnIgnoreError = False Then
                                                .EOYStatus = "S"
                                                .EOYError = ""
                                            End If
                                        End If
                                    Case modEnums.qgFBIType.qgFBI_EOY_Part1
                                        ' Part1 and Part2 test passes write to the overall EOY
                                        ' fields, not to their own part fields, so the part status
                                        ' stays as it was.
                                        If blnComplete = True Then
                                            .EOYCorreleationID = ""
                                            .EOYError = "Test message successfully transmitted"
                                            .EOYStatus = "F"

                                        Else
                                            .EOYP14PartStatus = "S"
                                            .EOYP14PartError = ""
                                        End If
                                    Case modEnums.qgFBIType.qgFBI_EOY_Part2
                                        If blnComplete = True Then
                                            .EOYCorreleationID = ""
                                            .EOYError = "Test message successfully transmitted"
                                            .EOYStatus = "F"
                                        Else
                                            .EOYP35PartStatus = "S"
                                            .EOYP35PartError = ""
                                        End If
                                    Case modEnums.qgFBIType.qgFBI_P38A
                                        ' The P38A record takes the new correlation ID with status
                                        ' "S", being inserted if none is held yet and updated
                                        ' otherwise.
                                        If mobjP38ACorrelationID Is Nothing Then
                                            mobjP38ACorrelationID = New VELRERIX.clsP38ACorrelationID
                                            With mobjP38ACorrelationID
                                                .EOYP38ACorreleationID = objResponse.Message.CorrelationID
                                                .EOYP38AStatus = "S"
                                                .EOYP38AError = ""
                                            End With
                                            Call InsertRecordForP38ACorrelationID(mobjP38ACorrelationID)
                                        Else
                                            With mobjP38ACorrelationID
                                                .EOYP38ACorreleationID = objResponse.Message.CorrelationID
                                                .EOYP38AStatus = "S"
                                                .EOYP38AError = ""
                                            End With
                                            Call UpdateRecordForP38ACorrelationID(mobjP38ACorrelationID)
                                        End If
                                    Case modEnums.qgFBIType.qgFBI_P45_P60
                                        Call UpdateP451Status(objResponse.Message.CorrelationID, "S", "", strErrorMsg)
                                    Case modEnums.qgFBIType.qgFBI_P46
                                        Call UpdateP453Status(objResponse.Message.CorrelationID, "S", "", strErrorMsg)
                                    Case modEnums.qgFBIType.qgFBI_P46_NVR_P45
                                        Call UpdateP46Status(objResponse.Message.CorrelationID, "S", "", strErrorMsg)
                                    Case modEnums.qgFBIType.qgFBI_P46_NVR_Non_Employee
                                        Call UpdateP46ExPatStatus(objResponse.Message.CorrelationID, "S", "", strErrorMsg)
                                    Case modEnums.qgFBIType.qgFBI_P46_NVR_Pension
                                        Call UpdateP46PensionStatus(objResponse.Message.CorrelationID, "S", "", strErrorMsg)
                                    Case modEnums.qgFBIType.qgFBI_WNU
                                        Call UpdateWNUStatus(objResponse.Message.CorrelationID, "S", "", strErrorMsg)
                                    Case modEnums.qgFBIType.qgFBI_CIS
                                        Call UpdateCISVerificationStatus(objResponse.Message.CorrelationID, "S", "", strErrorMsg)
                                    Case modEnums.qgFBIType.qgFBI_CIS_Monthly_Submission
                                        Call UpdateCISMonthlyStatus(objResponse.Message.CorrelationID, "S", "", strErrorMsg)
                                    Case modEnums.qgFBIType.qgFBI_RTI_FPS,
                                        modEnums.qgFBIType.qgFBI_RTI_NVR,
                                        modEnums.qgFBIType.qgFBI_RTI_EPS,
                                         modEnums.qgFBIType.qgFBI_RTI_EYU

                                        ' RTI successes update the log with the correlation ID and
                                        ' add an audit row keyed on the RTI log before the
                                        ' type-specific work below.
                                        Call UpdateRTILog(objResponse.Message.CorrelationID, "S", "", strErrorMsg, False)
                                        Call InsertAuditForRTI(mobjGovTalkData.FBIType, PKTRILog, objCompanys(1).CompanyName)
                                        ' The final-submission flag is used once: it is copied to
                                        ' the company and cleared so the next submission does not
                                        ' inherit it.
                                        If gobjGlobalData.FinalSubmission = True Then
                                            .FinalSubmissionSubmitted = True
                                            gobjGlobalData.FinalSubmission = False
                                        End If

                                        ' An accepted FPS marks employees and their P46, expat,
                                        ' previous employment, P45 and ASPP details as submitted
                                        ' for this RTI log; each call's result overwrites
                                        ' blnSuccess without being checked.
                                        If mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_FPS Then
                                            blnSuccess = gobjVELRERIX.TorteTecUpdateEmployeeFPSSubmittedFlag(PKTRILog)
                                            blnSuccess = gobjVELRERIX.TorteTecUpdateP46DeclarationRTIDetails(PKTRILog, "S")
                                            blnSuccess = gobjVELRERIX.TorteTecUpdateP46ExPatDeclarationRTIDetails(PKTRILog, "S")
                                            blnSuccess = gobjVELRERIX.TorteTecUpdatePreviousEmploymentRTIDetails(PKTRILog, "S")
                                            blnSuccess = gobjVELRERIX.TorteTecUpdateEmployeeP451RTIDetails(PKTRILog, "S")
                                            blnSuccess = gobjVELRERIX.TorteTecUpdateEmployeeASPPRTIDetails(PKTRILog, "S")
                                            ' The first accepted FPS onboards the company: all its
                                            ' employees are flagged, and blnReset makes the same
                                            ' onboarding spread to companies sharing the tax
                                            ' reference below.
                                            If objCompanys.Item(1).RTIOnboarded = False Then
                                                blnReset = True
                                                .RTIOnboarded = True
                                                blnSuccess = gobjVELRERIX.TorteTecUpdateEmployeeFPSSubmittedFlagForCompany(Me.mlngPKCompany)
                                                blnSuccess = gobjVELRERIX.TorteTecUpdateEmployeeP451RTIDetailsForCompany(Me.mlngPKCompany, PKTRILog.ToString, "S")
                                            End If
                                            ' Any EPS inactivity date is overwritten with the
                                            ' fixed date literal once an FPS is accepted.
                                            .EPSInactivityDate = #1/1/1800#
                                        ElseIf mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EPS Then
                                            ' The month defaults to 1 and is replaced by the log's
                                            ' EndPeriod when the RTI log loads; it picks the EOY
                                            ' total row, here and for the sister companies, that
                                            ' is linked to this log.
                                            lngMonth = 1
                                            objRTILogs = New clsRTILogs
                                            If gobjVELRERIX.TorteTecSelectEntity(CLASS_RTILOG, PKTRILog, objRTILogs) Then
                                                lngMonth = objRTILogs(1).EndPeriod
                                                .EPSInactivityDate = gobjGlobalData.EPSInactivityDate
                                                ' A future inactivity period is copied from the
                                                ' global RTI log totals onto the stored log and
                                                ' saved.
                                                If gobjGlobalData.EPSFuturePeriodOfInactivity Then
                                                    objRTILogs(1).InactivityFromDate = gobjGlobalData.RTILogTotals.InactivityFromDate
                                                    objRTILogs(1).InactivityToDate = gobjGlobalData.RTILogTotals.InactivityToDate
                                                    blnSuccess = gobjVELRERIX.TorteTecUpdateEntity(CLASS_RTILOG, objRTILogs(1))
                                                End If
                                            End If
                                            If Not gobjGlobalData.EmpAllIndOnlySet Then
                                                Dim objEOYTotals As New clsEoytotals
                                                If gobjVELRERIX.TorteTecSelectEntityByFK(CLASS_EOYTOTAL, CLASS_COMPANY, CInt(gobjGlobalData.CurrentCompany.PKCompany), objEOYTotals, "") Then
                                                    ' Only the first EOY total whose month matches is
                                                    ' linked to this log; the loop then stops.
                                                    For Each objEOYTotal As VELRERIX.clsEOYTotal In objEOYTotals.CollectionObj
                                                        If objEOYTotal.MonthNumber = lngMonth Then
                                                            objEOYTotal.FKRTILog = PKTRILog
                                                            blnSuccess = gobjVELRERIX.TorteTecUpdateEntity(CLASS_EOYTOTAL, objEOYTotal)
                                                            Exit For
                                                        End If
                                                    Next
                                                End If
                                            End If
                                            If gobjGlobalData.CurrentCompany.UseBankForHMRCREpayments = True And gobjGlobalData.CurrentCompany.BankAccountDetailsSentToHMRC = False Then
                                                'Flag set to true so that once an EPS reservation has been refreshed the entries are no longer carried over if reservation details are changed
                                                gobjGlobalData.CurrentCompany.BankAccountDetailsSentToHMRC = True
                                            End If
                                            ' A levy claim in status 1 moves to 2 in both the
                                            ' global company and the loaded record, so the save
                                            ' further down keeps the change.
                                            If gobjGlobalData.CurrentCompany.enmApprenticeLevyClaimStatus = 1 Then
                                                gobjGlobalData.CurrentCompany.enmApprenticeLevyClaimStatus = 2
                                                objCompanys.Item(1).enmApprenticeLevyClaimStatus = 2
                                            End If

                                            ' A first EA claim is value 1 with no submission date
                                            ' later than 1 January 1900, compared as Julian
                                            ' numbers; it moves to 2, is logged, and gets its
                                            ' period and date set.
                                            If objCompanys.Item(1).EmploymentAllowance = 1 And (CDate2Julian(objCompanys.Item(1).EmpAllowSubmissionDate) <= CDate2Julian(#1/1/1900#)) Then
                                                'EPS to claim EA submitted for the first time. Make company record readonly
                                                objCompanys.Item(1).EmploymentAllowance = 2
                                                'Log message and EASetAndEPSSubmittedPeriod set on first submission of claim
                                                UpdateRTILog(objResponse.Message.CorrelationID, "S", "EA claim submitted", strErrorMsg, False)

                                                ' No time stamp falls back to today, so the EA month
                                                ' is worked out from the current date.
                                                If gobjGlobalData.TimeStamp Is Nothing Then
                                                    gobjGlobalData.TimeStamp = Today
                                                End If
                                                If ReturnMonthFromPayslipDateForEA(CDate(gobjGlobalData.TimeStamp), lngEAMonth) Then
                                                    'copy over the billing month for first EPS submission of EA
                                                    If objCompanys.Item(1).HMRCPayment = 2 Then 'Quarterly EPS
                                                        ' Quarterly payers record the first month of the
                                                        ' quarter: month 5 gives 4, month 11 gives 10, month
                                                        ' 3 gives 1; a month above 12 leaves the period
                                                        ' unchanged, and other payers record the month
                                                        ' itself.
                                                        If lngEAMonth <= 3 Then
                                                            objCompanys.Item(1).EASetAndEPSSubmittedPeriod = 1
                                                        ElseIf lngEAMonth <= 6 Then
                                                            objCompanys.Item(1).EASetAndEPSSubmittedPeriod = 4
                                                        ElseIf lngEAMonth <= 9 Then
                                                            objCompanys.Item(1).EASetAndEPSSubmittedPeriod = 7
                                                        ElseIf lngEAMonth <= 12 Then
                                                            objCompanys.Item(1).EASetAndEPSSubmittedPeriod = 10
                                                        End If
                                                    Else
                                                        objCompanys.Item(1).EASetAndEPSSubmittedPeriod = lngEAMonth
                                                    End If
                                                End If
                                                objCompanys.Item(1).EmpAllowSubmissionDate = Today

                                            ElseIf objCompanys.Item(1).EmploymentAllowance = 3 Then
                                                'EPS to claim EA submitted for the first time. Make company record readonly
                                                objCompanys.Item(1).EmploymentAllowance = 4
                                                'Log message and EASetAndEPSSubmittedPeriod set on first submission of claim
                                                UpdateRTILog(objResponse.Message.CorrelationID, "S", "EA claim withdrawal submitted", strErrorMsg, False)
                                                'copy over the billing month for first EPS submission of EA withdrawal
                                                objCompanys.Item(1).EASetAndEPSSubmittedPeriod = 0
                                                ' A withdrawal, value 3, moves to 4, is logged,
                                                ' resets the period to 0 and stamps today's date.
                                                objCompanys.Item(1).EmpAllowSubmissionDate = Today

                                            End If

                                            ' A claim still at 1 that already has a date after
                                            ' 1900 was submitted before, so it is moved to 2 and
                                            ' re-dated.
                                            If objCompanys.Item(1).EmpAllowSubmissionDate > #1/1/1900# And objCompanys.Item(1).EmploymentAllowance = 1 Then
                                                'new EA claim would not have been allowed
                                                objCompanys.Item(1).EmploymentAllowance = 2
                                                objCompanys.Item(1).EmpAllowSubmissionDate = Today
                                            End If

                                        ElseIf mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_NVR Then
                                            ' An accepted NVR stores its correlation ID and status
                                            ' "S" on the current employee and saves that employee.
                                            With gobjGlobalData.CurrentEmployee
                                                .NVRCorrID = objResponse.Message.CorrelationID
                                                .NVRStatus = "S"
                                            End With
                                            blnSuccess = gobjVELRERIX.TorteTecUpdateEntity(CLASS_EMPLOYEE, gobjGlobalData.CurrentEmployee)
                                        End If

                                End Select
                            End With
                            ' The company is saved with everything set in the Select, including
                            ' onboarding, EA and levy changes.
                            blnSuccess = gobjVELRERIX.TorteTecUpdateEntity(CLASS_COMPANY, objCompanys(1))
                            'update other onboarded companies with same tax ref if they have variable rate payments
                            If Not (gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef Is Nothing) Then
                                ' The list of company keys sharing the tax reference is used only
                                ' after a first onboarding or an EPS, and only when it is not
                                ' blank.
                                If (blnReset = True And gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef.Trim.Length > 0) Or (mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EPS And gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef.Trim.Length > 0) Then
                                    Dim companiesArray() As String = gobjGlobalData.RTIPKsOfCompaniesWithSameTaxRef.Split(","c)
                                    Dim lngCompanyPK As Integer
                                    Dim objC As clsCompanys
                                    Dim objWriter As Object
                                    Dim objEOYTotals As clsEoytotals
                                    For n As Integer = 0 To companiesArray.Length - 1
                                        ' Each comma-separated entry must convert with CInt; an
                                        ' entry that does not raises an error and ends in
                                        ' ErrLabel.
                                        lngCompanyPK = CInt(companiesArray(n))
                                        ' Other companies on the list are marked onboarded; the
                                        ' current company was already handled above.
                                        If lngCompanyPK <> gobjGlobalData.CurrentCompany.PKCompany Then
                                            'update rtionboarded flag
                                            objC = New clsCompanys
                                            If gobjVELRERIX.TorteTecSelectEntity(CLASS_COMPANY, lngCompanyPK, objC) Then
                                                objC.Item(1).RTIOnboarded = True
                                                blnSuccess = gobjVELRERIX.TorteTecUpdateEntity(CLASS_COMPANY, objC.Item(1))
                                            End If
                                        End If
                                        ' The EPS link to the matching month's EOY total runs for
                                        ' every listed key, the current company included; with
                                        ' EmpAllIndOnlySet the link is set in memory but not
                                        ' saved.
                                        If mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_RTI_EPS Then
                                            objEOYTotals = New clsEoytotals
                                            If gobjVELRERIX.TorteTecSelectEntityByFK(CLASS_EOYTOTAL, CLASS_COMPANY, lngCompanyPK, objEOYTotals, "") Then
                                                For Each objWriter In objEOYTotals.CollectionObj
                                                    If objWriter.MonthNumber = lngMonth Then
                                                        objWriter.FKRTILog = PKTRILog
                                                        If Not gobjGlobalData.EmpAllIndOnlySet Then
                                                            blnSuccess = gobjVELRERIX.TorteTecUpdateEntity(CLASS_EOYTOTAL, objWriter)
                                                        End If
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                        End If
                                    Next
                                End If
                            End If

                        End If
                        ' Scheduled runs close the form after success and release the queue for
                        ' the next submission.
                        If Schedule = True Then
                            gobjGlobalData.SendNextSubmission = True

                            Me.Close()
                        End If
                    End If
                End If
            End If
        End If
        ' Whatever company was loaded last in this run becomes the global current company, so
        ' later forms see the statuses written here.
        If objCompanys Is Nothing Then
            objCompanys = New clsCompanys
        Else
            If objCompanys.Count > 0 Then
                gobjGlobalData.CurrentCompany = objCompanys(1)
            End If
        End If

        ' The anomaly report runs only when more than one anomaly was counted and the processor is
        ' no longer processing.
        If mlngAnomalyCount > 1 Then
            If Not (mobjProcessor.State = modEnums.SubmissionState.SS_PROCESSING) Then
                RunAnomalyReport()
            End If
        End If

        xmlDoc = Nothing
        objCompanys = Nothing
        objEmployees = Nothing
        objP35Details = Nothing
        objRTILogs = Nothing
        objRTILog = Nothing
        objEmployee = Nothing
        frmMain = Nothing
        modallemployees = Nothing
        ' DoEvents lets pending UI messages run before SendNextSubmission is raised and the form
        ' is disposed.
        If blnCloseForm Then
            Call System.Windows.Forms.Application.DoEvents()
            gobjGlobalData.SendNextSubmission = True
            Me.Dispose()
        End If
        Exit Sub
' The error source and Erl are added to the description and shown; execution does not resume, so
' nothing after the failing line runs and the form stays open.
ErrLabel:
        With Err()
            .Source = "frmFBIMain.ProcessGatewayResponse"
            .Description = .Description & ", Line: " & Erl
        End With
        Call DisplayErrorMessage(Err())
    End Sub


#End Region


End Class
