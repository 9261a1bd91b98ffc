' These handlers send a prepared GovTalk XML document to the gateway, poll for the reply, and let
' the user inspect each request and response. SubmitXML takes mxdocGovTalk and picks the test or
' live URL. It claims a single-submission flag in the shared Configuration record, calls
' mobjProcessor.Begin, and releases the flag before passing any response to
' ProcessGatewayResponse. Each outgoing request raises BeforeSend, which saves a numbered copy,
' while tmrPoll advances pgbPoll and calls Process once the poll interval has elapsed.
' IterationsExceeded writes an awaiting-processing message, with status "P", to the record that
' matches the submission type.
Imports System.IO
Imports System.Xml
Imports System.Threading
Imports NORSAVEL.modEnums.GovMsgQualifier
Imports VELRERIX
Imports BELDAVO
Imports TelreNia1718

Imports DORVAVO.modEnums.qgFBIType
Imports TelreNia1718.modEnums

Partial Friend Class frmFBIMain
    Inherits System.Windows.Forms.Form

    ' Speed of timer (determines speed of polling with
    ' respect to the value of pgbPoll.Min and pgbPoll.Max)

    ' mobjProcessor handles the transmission of clsRequest objects
    ' and returns a single clsResponse object.

    ' Timer used to give feedback to the user

    Private Sub lvwEvents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwEvents.Click

        ' Any error, such as a focused row with fewer than six subitems, jumps to the empty
        ' handler and is ignored.
        On Error GoTo ErrLabel

        Dim objEvent As ListViewItem

        objEvent = lvwEvents.FocusedItem
        ' Detail text from the sixth column (SubItems index 5) goes to lblInfo, except when the
        ' configured test website equals the one fixed address compared here.
        If Not objEvent Is Nothing And gobjGlobalData.TestWebsite <> "https://www.tpvs.hmrc.gov.uk/EOY/post.slt" Then

            lblInfo.Text = objEvent.SubItems(5).Text
            objEvent = Nothing

        End If

        Exit Sub

ErrLabel:

    End Sub

    Private Sub lvwEvents_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwEvents.DoubleClick

        On Error GoTo ErrLabel

        Dim objEvent As ListViewItem
        Dim fbiReceived As frmFBIReceived

        objEvent = lvwEvents.FocusedItem
        If Not objEvent Is Nothing Then
            fbiReceived = New frmFBIReceived()
            ' The row position is used directly as the request index, so the list rows must stay
            ' in the same order as the processor's request collection.
            With mobjProcessor.Request(objEvent.Index)
                ' When the response carries no XML, its plain message text is shown instead, so
                ' the dialog always has something to display.
                If .Response.Message.XML = "" Then
                    fbiReceived.mstrXMLResponse = .Response.Message.MsgText
                Else
                    fbiReceived.mstrXMLResponse = .Response.Message.XML
                End If
                fbiReceived.mstrXMLSource = .Message.XML
                fbiReceived.mstrErrors = .Response.StateText
                ' The dialog is modal, so the references below are cleared only after the user
                ' closes it.
                fbiReceived.ShowDialog()
            End With
            objEvent = Nothing
            fbiReceived = Nothing
        End If

        Exit Sub

ErrLabel:

    End Sub

    ''' <summary>
    ''' Saves a copy of every outgoing request before it is sent; bAbort is left unchanged here, so
    ''' the handler never cancels the send.
    ''' </summary>
    Private Sub mobjProcessor_BeforeSend(ByRef objRequest As clsRequest, ByRef bAbort As Boolean) Handles mobjProcessor.BeforeSend

        On Error GoTo ErrLabel

        'Save the request to file.

        Dim iCount As Integer
        Dim xdocGovTalk As MSXML2.DOMDocument30

        iCount = 0
        xdocGovTalk = New MSXML2.DOMDocument30

        ' Loading the request into a DOM document and saving it writes it under the application
        ' folder. For example, with mlngRequestCount at 2 the file is xml\Request2.xml and the
        ' counter becomes 3.
        xdocGovTalk.loadXML(objRequest.XML)
        xdocGovTalk.save(My.Application.Info.DirectoryPath & "\xml\Request" & mlngRequestCount & ".xml")

        mlngRequestCount = mlngRequestCount + 1

        If mobjProcessor.LastRequest Is Nothing Then

        End If
        Exit Sub

' An "access is denied" error makes Resume repeat the failing statement. iCount goes 0 to 6,
' allowing six retries, and the seventh such failure falls through to DisplayErrorMessage like any
' other error.
ErrLabel:
        With Err()
            .Source = "frmFBIMain.mobjProcessor_BeforeSend"
            If Err().Description.ToLower.Contains("access is denied") And iCount <= 5 Then
                iCount = iCount + 1
                Resume
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub


    Private Sub tmrPoll_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrPoll.Tick
        Dim boErr As Boolean = False
        Dim dblValue As Double

        Dim objResponse As clsResponse

        Dim strErr As String

        On Error GoTo ErrLabel

        ' Increment the elapsed time.
        lElapsed = lElapsed + TIMER_INTERVAL

        ' Calculate new progress bar value, which is the
        ' maximum times the number of seconds elapsed, divided by the
        ' time between polls.
        dblValue = ((pgbPoll.Maximum * lElapsed) / mlPollInterval)
        ' Only update the bar if the new value satisfies the bar's constraints.
        If (dblValue >= pgbPoll.Minimum And dblValue <= pgbPoll.Maximum) Then
            ' The bar value is Maximum times elapsed over the poll interval. For example, Maximum
            ' 100, lElapsed 3000 and mlPollInterval 10000 give 30. A value outside the bar's
            ' range, such as 110 once the interval is passed, leaves the bar unchanged.
            pgbPoll.Value = dblValue
        Else
            ' The message box appears only when a folder with this name exists relative to the
            ' current directory; the same check gates every diagnostic box in this file.
            If Directory.Exists("TALMEVIK DEV MSG") Then
                MsgBox("Updating progress bar. dblValue = " & dblValue & ", pgbpoll.maximum = " & pgbPoll.Maximum & ", pgbpoll.minimum = " & pgbPoll.Minimum)
            End If
        End If

        ' Has enough time elapsed so that we need to poll again?
        If lElapsed >= mlPollInterval Then

            ' The timer is stopped before the blocking Process call so no further ticks fire while
            ' it runs; this handler does not turn it back on.
            tmrPoll.Enabled = False

            ' Give feedback to user
            stbStatus.Text = STATUS_SENDING
            ' Repainting here makes the sending status visible before the form blocks on Process.
            Me.Refresh()

            ' Reset the elapsed time
            lElapsed = 0

            ' Process sets boErr on failure; the sub then exits with the timer still disabled and
            ' no response handled.
            objResponse = mobjProcessor.Process(boErr)

            If boErr Then
                Exit Sub
            End If

            ProcessGatewayResponse(objResponse)
        End If

        Exit Sub

' One specific error number skips the message box, but every error is still logged. Afterwards the
' submit button is re-enabled and the status and progress bar are cleared so the user can try
' again.
ErrLabel:
        strErr = Err().Description
        Select Case Err().Number
            Case -2147221502
            Case Else
                MsgBox(Err().Number & vbNewLine & My.Application.Info.Title & mstrMODULENAME & Err().Source & vbNewLine & Err().Description, MsgBoxStyle.Exclamation, "Government Gateway Client - Error")
        End Select
        ' Resume Next keeps a failure during this clean-up from jumping back into the handler.
        On Error Resume Next
        LogEvent(strErr)
        cmdSubmit.Enabled = True
        stbStatus.Text = ""
        pgbPoll.Visible = False
    End Sub

    ''' <summary>
    ''' Hiding the bar also blanks the status text; showing it leaves the text alone.
    ''' </summary>
    Private Sub ShowProgressBar(ByVal bShow As Boolean)
        pgbPoll.Visible = bShow
        If Not bShow Then stbStatus.Text = ""
    End Sub

    ''' <summary>
    ''' Builds the same error box as the tmrPoll_Tick handler: number, then title, module name and
    ''' source, then description.
    ''' </summary>
    Private Sub ReportError(ByVal ErrNum As Integer, ByVal ErrSrc As String, ByVal ErrDesc As String)
        MsgBox(ErrNum & vbNewLine & My.Application.Info.Title & mstrMODULENAME & ErrSrc & vbNewLine & ErrDesc, MsgBoxStyle.Exclamation, "Government Gateway Client - Error")
    End Sub

    ''' <summary>
    ''' Uses the same gateway choice as SubmitXML: under FBITest, TestWebsite or a fixed test
    ''' address when it is Nothing; otherwise RTILiveURL. It then empties the events list, both XML
    ''' boxes and the status bar.
    ''' </summary>
    Private Sub SetDefaults()

        On Error GoTo ErrLabel

        Dim strDefaultGateway As String

        ' We want the test gateway address
        If gobjGlobalData.FBITest Then
            If gobjGlobalData.TestWebsite Is Nothing Then
                strDefaultGateway = "https://test-transaction-engine.tax.service.gov.uk/submission"
            Else
                strDefaultGateway = gobjGlobalData.TestWebsite
            End If

            ' We want the live gateway address
        Else
            strDefaultGateway = gobjGlobalData.RTILiveURL
        End If

        ' Set the defaults
        txtGatewayURL.Text = strDefaultGateway

        ' Clear out the events listview
        lvwEvents.Items.Clear()
        txtXMLSource.Text = ""
        txtXMLReceive.Text = ""
        stbStatus.Text = ""

        Exit Sub

ErrLabel:
        With Err()
            .Source = "frmFBIMain.SetDefaults"
            ' Erl adds the number of the last numbered line reached before the error, or 0 when
            ' the failing code has no line numbers.
            .Description = .Description & ", Line: " & Erl()
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Names are joined by plain concatenation, so vstrCopyFrom and vstrCopyTo must end with a path
    ''' separator. A missing source file returns True without copying, and an existing target is
    ''' overwritten.
    ''' </summary>
    Private Function CopyXMLFile(ByVal vstrFileName As String, ByVal vstrCopyFrom As String, ByVal vstrCopyTo As String) As Boolean

        On Error GoTo ErrLabel
        Dim intCount As Integer
        If File.Exists(vstrCopyFrom & vstrFileName) Then
            If Directory.Exists(vstrCopyTo) Then
                File.Copy(vstrCopyFrom & vstrFileName, vstrCopyTo & vstrFileName, True)
            Else
                Directory.CreateDirectory(vstrCopyTo)
                File.Copy(vstrCopyFrom & vstrFileName, vstrCopyTo & vstrFileName, True)
            End If
        End If

        CopyXMLFile = True
        Exit Function

ErrLabel:
        With Err()
            ' For error 70 the target's attributes are reset to Normal and the copy is retried
            ' once. On a second failure intCount reaches 2, a warning is shown, and Resume Next
            ' skips the copy so the function still returns True. Other errors are raised again to
            ' the caller with source and line.
            If Err().Number = 70 Then
                File.SetAttributes(vstrCopyTo & vstrFileName, FileAttributes.Normal)
                intCount += 1
                If intCount > 1 Then
                    DisplayWarningMessage("Could not copy file " & vstrFileName)
                    Resume Next
                End If
                Resume
            End If
            .Source = "frmFBIMain.CopyXMLFile"
            .Raise(Err().Number, .Source, Err().Description & ", Line: " & Erl())
        End With
    End Function

    Public Function SubmitXML() As Boolean

        Dim objResponse As clsResponse

        Dim objGovTalkData As clsGovTalkData = Nothing

        Dim strGatewayURL As String
        Dim strXMLHead As String
        Dim strXML As String

        Dim xdocGovTalk As MSXML2.DOMDocument30 = Nothing

        Dim boErr As Boolean = False
        Dim retval As Boolean
        Dim boLockHeld As Boolean = False

        Dim qgEmployees As VELRERIX.clsEmployees = Nothing
        Dim qgEmployee As VELRERIX.clsEmployee = Nothing
        Dim qgConfigurations As VELRERIX.clsConfigurations = Nothing
        Dim qgConfiguration As VELRERIX.clsConfiguration = Nothing

        On Error GoTo ErrLabel
        strXMLHead = ""

        Cursor.Current = Cursors.WaitCursor

        If Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("PIN check")

        ' When the third PIN group is either of these two values, the demonstration-mode warning
        ' is shown and the form closes before anything is sent.
        If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8966 Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8666 Then
            DisplayWarningMessage("Efiling cannot be performed in demonstration mode.")
            Me.Close()
            Exit Function
        End If

        If Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("ReturnIEVersion")

        cmdSubmit.Enabled = False

        If Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("clean up")
        Cleanup()

        ' Switches the tab control to its third page (index 2) before sending.
        tabXML.SelectedIndex = 2

        If Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("refresh")
        Me.Refresh()

        ' Only run this section of code if an XML document has
        ' been created
        If Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("RETURN XML")

        ' Without a built document nothing is sent and the submit button stays disabled.
        If mxdocGovTalk Is Nothing Then
            cmdSubmit.Enabled = False
        Else

            ' Strip out last two characters of XML document
            strXML = mxdocGovTalk.xml
            ' Drops the final two characters of the serialised document; a 500-character string is
            ' sent as its first 498.
            strXML = LeftString(strXML, Len(strXML) - 2)

            mobjProcessor.SubmissionFormat = clsMessage.MessageTransmissionFormat.FORMAT_XML

            ' Set up values
            If gobjGlobalData.FBITest Then
                ' We want the test gateway address
                If gobjGlobalData.TestWebsite Is Nothing Then
                    strGatewayURL = "https://test-transaction-engine.tax.service.gov.uk/submission"
                Else
                    strGatewayURL = gobjGlobalData.TestWebsite
                End If
            Else
                ' We want the live gateway address
                strGatewayURL = gobjGlobalData.RTILiveURL
            End If

            If Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("Processor.Begin")
            ' For a status query with the poll qualifier, every "/submission" in the URL becomes
            ' "/poll", so ".../submission" turns into ".../poll".
            If QuerySubmissionStatus Then
                If mobjGovTalkData.MessageQualifier = GovMsgQualifier.GovMsgQualifierPoll Then
                    strGatewayURL = strGatewayURL.Replace("/submission", "/poll")
                End If
            End If


            'Only allow single submission at a time
            qgConfigurations = New clsConfigurations
            ' The first Configuration row holds SubmissionInProgress and the submitter's user key,
            ' which act as a lock shared by all users of the database. If this read fails, nothing
            ' is sent and objResponse stays Nothing.
            If gobjVELRERIX.TorteTecSelectEntities("Configuration", clsQTACBL.TorteTecFieldSelectionEnum.gfsComplete, qgConfigurations) Then
                qgConfiguration = qgConfigurations.Item(1)
                If qgConfiguration.SubmissionInProgress Then
                    Dim boSuccess As Boolean
                    boSuccess = False
                    ' While another submission holds the flag, the row is re-read up to five
                    ' times, ten seconds apart, on the UI thread. The form can therefore be
                    ' unresponsive for about fifty seconds, and the flag is claimed on the first
                    ' read that finds it free.
                    For iRow As Integer = 1 To 5
                        Thread.Sleep(10000)
                        qgConfigurations = New clsConfigurations
                        If gobjVELRERIX.TorteTecSelectEntities("Configuration", clsQTACBL.TorteTecFieldSelectionEnum.gfsComplete, qgConfigurations) Then
                            qgConfiguration = qgConfigurations.Item(1)
                            If Not qgConfiguration.SubmissionInProgress Then
                                qgConfiguration.SubmissionInProgress = True
                                qgConfiguration.FKUserOfSubmitter = gobjGlobalData.CurrentUser.PKUser
                                retval = gobjVELRERIX.TorteTecUpdateEntity("Configuration", qgConfiguration)
                                boLockHeld = True
                                objResponse = mobjProcessor.Begin(strXML, GovTalkData.AuthValue, GovTalkData.AuthSenderId, strGatewayURL, boErr)
                                boSuccess = True
                                Exit For
                            End If
                        End If
                    Next
                    ' After five busy reads the holder's name is looked up from the last row read,
                    ' and boErr is set so the branch below can close the form.
                    If Not boSuccess Then
                        Dim strUser As String = ""
                        Dim qgUser As clsUsers = New clsUsers
                        If gobjVELRERIX.TorteTecSelectEntity("User", qgConfiguration.FKUserOfSubmitter, qgUser) Then
                            DisplayWarningMessage("User: " & qgUser.Item(1).UserName & " is currently submitting an RTI document. Please try again later.")
                        End If
                        boErr = True
                    End If
                Else
                    ' The flag was free on the first read, so it is claimed at once with the
                    ' current user as submitter.
                    With qgConfiguration
                        qgConfiguration.SubmissionInProgress = True
                        .FKUserOfSubmitter = gobjGlobalData.CurrentUser.PKUser
                    End With
                    retval = gobjVELRERIX.TorteTecUpdateEntity("Configuration", qgConfiguration)
                    boLockHeld = True
                    'SEND THE MESSAGE
                    objResponse = mobjProcessor.Begin(strXML, GovTalkData.AuthValue, GovTalkData.AuthSenderId, strGatewayURL, boErr)
                End If
            End If

            'And turn it back off
            qgConfigurations = New clsConfigurations
            ' The flag is cleared only when this call set it, so a user who never claimed it
            ' cannot release another user's submission. The release happens straight after Begin
            ' returns, before the response is processed.
            If boLockHeld AndAlso gobjVELRERIX.TorteTecSelectEntities("Configuration", clsQTACBL.TorteTecFieldSelectionEnum.gfsComplete, qgConfigurations) Then
                qgConfiguration = qgConfigurations.Item(1)
                With qgConfiguration
                    qgConfiguration.SubmissionInProgress = False
                    .FKUserOfSubmitter = 0
                End With
                retval = gobjVELRERIX.TorteTecUpdateEntity("Configuration", qgConfiguration)
                boLockHeld = False
            End If
            qgConfiguration = Nothing
            qgConfigurations = Nothing

            ' On success a returned response goes to ProcessGatewayResponse. On error, users with
            ' RTIUIEnabled have their references cleared and the form closed.
            If Not boErr Then
                If objResponse IsNot Nothing Then
                    ProcessGatewayResponse(objResponse)
                End If
            Else
                If gobjGlobalData.CurrentUser.RTIUIEnabled Then
                    If Not objGovTalkData Is Nothing Then
                        objGovTalkData = Nothing
                    End If
                    If Not xdocGovTalk Is Nothing Then
                        xdocGovTalk = Nothing
                    End If
                    If Not qgEmployees Is Nothing Then
                        qgEmployees = Nothing
                    End If
                    If Not qgEmployee Is Nothing Then
                        qgEmployee = Nothing
                    End If
                    If Not qgConfigurations Is Nothing Then
                        qgConfigurations = Nothing
                    End If
                    If Not qgConfiguration Is Nothing Then
                        qgConfiguration = Nothing
                    End If
                    Me.Close()
                End If
            End If
        End If

        If Not objGovTalkData Is Nothing Then
            objGovTalkData = Nothing
        End If
        If Not xdocGovTalk Is Nothing Then
            xdocGovTalk = Nothing
        End If
        If Not qgEmployees Is Nothing Then
            qgEmployees = Nothing
        End If
        If Not qgEmployee Is Nothing Then
            qgEmployee = Nothing
        End If
        If Not qgConfigurations Is Nothing Then
            qgConfigurations = Nothing
        End If
        If Not qgConfiguration Is Nothing Then
            qgConfiguration = Nothing
        End If
        Exit Function

' After showing the error with its line, any flag claimed by this call is released. Resume Next
' keeps a failure in that release from re-entering the handler.
ErrLabel:
        With Err()
            .Source = "frmFBIMain.SubmitXML"
            .Description = .Description & ", Line: " & Erl()
            DisplayErrorMessage(Err)
        End With
        If boLockHeld Then
            On Error Resume Next
            qgConfigurations = New clsConfigurations
            If gobjVELRERIX.TorteTecSelectEntities("Configuration", clsQTACBL.TorteTecFieldSelectionEnum.gfsComplete, qgConfigurations) Then
                qgConfigurations.Item(1).SubmissionInProgress = False
                qgConfigurations.Item(1).FKUserOfSubmitter = 0
                retval = gobjVELRERIX.TorteTecUpdateEntity("Configuration", qgConfigurations.Item(1))
            End If
            boLockHeld = False
        End If
    End Function

    Private Sub tmrQueryStatus_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrQueryStatus.Tick
        ' Each tick delegates to QueryStatus; this handler does no timing or error handling of its
        ' own.
        QueryStatus()
    End Sub

    Private Sub tmrRunSubmission_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrRunSubmission.Tick

        On Error GoTo ErrLabel
        ' The timer is stopped first so one enable gives at most one run, and SubmitXML is called
        ' only when Schedule is set.
        tmrRunSubmission.Enabled = False

        ' run the batch
        If Schedule Then SubmitXML()

        Exit Sub

ErrLabel:
        With Err()
            .Source = "frmFBIMain.tmrRunSubmission_Timer"
            .Description = .Description & ", Line: " & Erl()
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Function IterationsExceeded(ByVal vstrCorrelationID As String, ByVal vstrCompany As String) As Boolean

        On Error GoTo ErrLabel

        Dim boErr As Boolean
        Dim qgCompanies As VELRERIX.clsCompanys
        Dim qgP38ACorrelationIDs As VELRERIX.clsP38ACorrelationIDs
        ' The same message text is shown in lblInfo and stored with every status written below.
        Dim strErr As String = "Submission received and awaiting processing. " & vbNewLine & "- correlation ID " & vstrCorrelationID
        lblInfo.Text = strErr
        lblInfo.BackColor = ColorTranslator.FromOle(&H80C0FF)
        Dim strAccepted As String
        ' A non-empty correlation ID gives status "P"; an empty one stores a blank status.
        If Len(vstrCorrelationID) > 0 Then
            strAccepted = "P"
        Else
            strAccepted = ""
        End If
        ' Outside scheduled or status-query runs nothing is stored and the message is only shown
        ' as a warning.
        If Schedule Or QuerySubmissionStatus Then
            qgCompanies = New VELRERIX.clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", PKCompany, qgCompanies) Then
                With qgCompanies.Item(1)
                    ' The submission type chooses the fields written. The three company
                    ' end-of-year pairs and the P38A record take the full message, while the
                    ' Update helpers receive it cut to 250 characters together with the
                    ' correlation ID and company.
                    Select Case mobjGovTalkData.FBIType
                        Case modEnums.qgFBIType.qgFBI_EOY_Part3
                            .EOYStatus = strAccepted
                            .EOYError = strErr
                        Case modEnums.qgFBIType.qgFBI_EOY_Part1
                            .EOYP14PartStatus = strAccepted
                            .EOYP14PartError = strErr
                        Case modEnums.qgFBIType.qgFBI_EOY_Part2
                            .EOYP35PartStatus = strAccepted
                            .EOYP35PartError = strErr
                        Case modEnums.qgFBIType.qgFBI_P38A
                            qgP38ACorrelationIDs = New clsP38ACorrelationIDs
                            ' The P38A record is loaded here and saved below; when
                            ' PKP38ACorrelationID is 0 this select is made but the in-memory
                            ' mobjP38ACorrelationID is saved instead.
                            If gobjVELRERIX.TorteTecSelectEntity("P38ACorrelationID", PKP38ACorrelationID, qgP38ACorrelationIDs) Then
                                qgP38ACorrelationIDs.Item(1).EOYP38AError = strErr
                                qgP38ACorrelationIDs.Item(1).EOYP38AStatus = strAccepted
                            End If
                        Case modEnums.qgFBIType.qgFBIP451
                            UpdateP451Status(vstrCorrelationID, strAccepted, LeftString(strErr, 250), vstrCompany)
                        Case modEnums.qgFBIType.qgFBIP453
                            UpdateP453Status(vstrCorrelationID, strAccepted, LeftString(strErr, 250), vstrCompany)
                        Case modEnums.qgFBIType.qgFBIP46
                            UpdateP46Status(vstrCorrelationID, strAccepted, LeftString(strErr, 250), vstrCompany)
                        Case modEnums.qgFBIType.qgFBIP46Expat
                            UpdateP46ExPatStatus(vstrCorrelationID, strAccepted, LeftString(strErr, 250), vstrCompany)
                        Case modEnums.qgFBIType.qgFBIWNU
                            UpdateWNUStatus(vstrCorrelationID, strAccepted, LeftString(strErr, 250), vstrCompany)
                        Case modEnums.qgFBIType.qgFBICISVerification
                            UpdateCISVerificationStatus(vstrCorrelationID, strAccepted, LeftString(strErr, 250), vstrCompany)
                        Case modEnums.qgFBIType.qgFBICISMonthly
                            UpdateCISMonthlyStatus(vstrCorrelationID, strAccepted, LeftString(strErr, 250), vstrCompany)
                    End Select

                End With

                ' For P38A only the correlation record is saved: for key 0 the in-memory object
                ' with a blank status, otherwise the row loaded above. Every other type saves the
                ' company row, including types whose status the Update helpers write.
                If mobjGovTalkData.FBIType = modEnums.qgFBIType.qgFBI_P38A Then
                    If PKP38ACorrelationID = 0 Then
                        mobjP38ACorrelationID.EOYP38AError = strErr
                        mobjP38ACorrelationID.EOYP38AStatus = ""
                        boErr = gobjVELRERIX.TorteTecUpdateEntity("P38ACorrelationID", mobjP38ACorrelationID)
                    Else
                        boErr = gobjVELRERIX.TorteTecUpdateEntity("P38ACorrelationID", qgP38ACorrelationIDs.Item(1))
                    End If
                Else
                    boErr = gobjVELRERIX.TorteTecUpdateEntity("Company", qgCompanies.Item(1))
                End If

                ' Scheduled runs close the form once the status has been stored.
                If Schedule Then Me.Close()
            End If

        Else
            DisplayWarningMessage(strErr)
        End If
        qgCompanies = Nothing
        qgP38ACorrelationIDs = Nothing
        Exit Function

' Errors are shown with this method's name and line, and the function then returns its default
' result.
ErrLabel:
        With Err()
            .Source = "frmFBIMain.IterationsExceeded"
            .Description = .Description & ", Line: " & Erl()
            DisplayErrorMessage(Err)
        End With
    End Function

End Class
