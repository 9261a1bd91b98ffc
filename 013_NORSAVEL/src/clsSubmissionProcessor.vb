''' <summary>
''' Drives a multi-step message exchange with a gateway. Begin sends the first document. Each later
''' Process call builds the next message from the most recent request and its response, sends it,
''' and returns that response. Every sent request, with its response attached, is appended to
''' mcolRequests, and LastRequest reads the newest one, so BuildRequest and UpdateSubmissionState
''' rely on SubmitRequest having added it first. The gateway is created only in Begin, so Begin must
''' run before Process. meSubmissionState moves between init, processing, error and finished as
''' responses arrive, and State exposes it so the caller can decide whether to call Process again.
''' </summary>
Friend Class clsSubmissionProcessor

  Private Const mstr_MODULE_NAME As String = "clsSubmissionProcessor"

  Private Const MAX_ITERATIONS As Integer = 20

  ''' <summary>
  ''' Set to 1 by Begin and raised by one on each Process call, so after Begin and three Process
  ''' calls it reads 4.
  ''' </summary>
  Public mlNumIterations As Integer

  ''' <summary>
  ''' Every sent request in send order; a VB Collection is 1-based, so the newest is at index Count,
  ''' which is where LastRequest reads it.
  ''' </summary>
  Private mcolRequests As Collection
  Private mobjGateway As clsGateway
  ''' <summary>
  ''' Starts at SS_INIT and is changed by SubmitRequest on abort, by UpdateSubmissionState after
  ''' each answered send, by BuildRequest when a final response arrives, and by Process when a
  ''' response lacks a correlation ID.
  ''' </summary>
  Private meSubmissionState As SubmissionState
  ''' <summary>
  ''' XML unless SubmissionFormat is set; SubmitRequest applies it to every outgoing message, so
  ''' setting it between calls affects the next send.
  ''' </summary>
  Private meSubmissionFormat As clsMessage.MessageTransmissionFormat
    ''' <summary>
    ''' Raised before each send with the request by reference; a handler that sets bAbort to True
    ''' stops the send, marks the submission finished and causes an error to be raised.
    ''' </summary>
    Public Event BeforeSend(ByRef objRequest As clsRequest, ByRef bAbort As Boolean)


    Private Sub Class_Initialize_Renamed()
        meSubmissionState = SubmissionState.SS_INIT
        meSubmissionFormat = clsMessage.MessageTransmissionFormat.FORMAT_XML
        mcolRequests = New Collection
  End Sub

  Public Sub New()
    MyBase.New()

    Class_Initialize_Renamed()
  End Sub

  ''' <summary>
  ''' Resets the iteration count, builds a fresh gateway from the given URL and credentials, then
  ''' sends strXML as the first request and returns its response. Errors, including a user abort
  ''' raised inside SubmitRequest, are shown through DisplayErrorMessage, and the function then
  ''' returns Nothing.
  ''' </summary>
  Public Function Begin(ByVal strXML As String, ByVal strPassword As String, ByVal strUsername As String, ByVal strURL As String, ByRef rblnAbort As Boolean) As clsResponse

    On Error GoTo PROC_ERR

    Dim objRequest As clsRequest

    mlNumIterations = 1

    mobjGateway = New clsGateway

    'Need to be able to know what URL the test gateway is on so that the webcontrol can navigate to it
    mobjGateway.URL = strURL

    'Need to be able to respond to gateway password invalid for username error
    mobjGateway.Username = strUsername
    mobjGateway.Password = strPassword

    objRequest = New clsRequest

    objRequest.XML = strXML

    objRequest.Message.TransmissionFormat = meSubmissionFormat

    ' Only the HTML format gets the HTML transformation; every other format value falls back to
    ' XML.
    If meSubmissionFormat = clsMessage.MessageTransmissionFormat.FORMAT_HTML Then
      objRequest.Message.Transformation = "HTML"
    Else
      objRequest.Message.Transformation = "XML"
    End If

    ' Shows a trace message only when a folder with this name exists in the current directory;
    ' otherwise the line has no effect.
    If IO.Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("SubmitRequest")
    SubmitRequest(objRequest, rblnAbort)

    Begin = objRequest.Response

PROC_EXIT:
    Exit Function

PROC_ERR:
    With Err
      .Source = "clsSubmissionProcessor.Begin"
      DisplayErrorMessage(Err)
    End With
    Resume PROC_EXIT

  End Function

  ''' <summary>
  ''' Advances one step after Begin: builds the follow-up message from the last request and
  ''' response, sends it and returns the new response. When BuildRequest returns Nothing, nothing is
  ''' sent and Process returns Nothing. An error whose description mentions an unset object
  ''' reference resumes at the next statement instead of ending the call; other errors are shown,
  ''' and the call returns whatever Process held so far.
  ''' </summary>
  Public Function Process(ByRef rblnAbort As Boolean) As clsResponse

    On Error GoTo PROC_ERR

    Dim objRequest As clsRequest

    mlNumIterations = mlNumIterations + 1

    objRequest = BuildRequest()

    If Not objRequest Is Nothing Then
      SubmitRequest(objRequest, rblnAbort)

      Process = objRequest.Response

      ' A list response is accepted without a correlation ID; any other response with an empty ID
      ' forces SS_ERROR, overriding whatever UpdateSubmissionState just set.
      If objRequest.Response.Message.MsgFunction = "list" Then
      ElseIf objRequest.Response.Message.CorrelationID = "" Then
        meSubmissionState = SubmissionState.SS_ERROR
        ' This means we got to here with no CorrelationID which means that something went WRONG during the submission
        ' Most likely an empty poll was ignored.
      End If
    End If

PROC_EXIT:
    Exit Function

PROC_ERR:
    With Err

      If .Description.ToLower.Contains("object reference not set to an instance of an object") Then
        Resume Next
      End If

      .Source = "clsSubmissionProcessor.Process"

      DisplayErrorMessage(Err)

    End With
    Resume PROC_EXIT

  End Function

  ''' <summary>
  ''' Has no error handler, so a user abort or a gateway failure propagates to the PROC_ERR of Begin
  ''' or Process.
  ''' </summary>
  Private Sub SubmitRequest(ByRef objRequest As clsRequest, ByRef rblnAbort As Boolean)

    Dim blnAbort As Boolean
    Dim objResponse As clsResponse
    Dim strXML As String
    Dim lTagPos As Integer


    strXML = objRequest.Message.XML

    ' InStr is 1-based and returns 0 when the tag is absent, in which case the XML is sent
    ' untrimmed.
    lTagPos = InStr(strXML, "</Transformation>")

    If objRequest.Message.MsgQualifier = "poll" Or objRequest.Message.MsgFunction = "delete" Then
      ' Cuts the document just after the closing Transformation tag and closes the envelope with
      ' an empty Keys section. Example: if the tag starts at 1-based position 101, lTagPos - 1 is
      ' its 0-based index 100, and adding the tag's 17 characters keeps the first 117 characters,
      ' ending on its '>'.
      If lTagPos > 0 Then
        'Remove any extra GovTalk Details
        strXML = strXML.Substring(0, lTagPos - 1 + Len("</Transformation>")) & "</MessageDetails></Header><GovTalkDetails><Keys/></GovTalkDetails></GovTalkMessage>"
        ' Both the message and the request are given the trimmed text so the two stay the same.
        objRequest.Message.XML = strXML
        objRequest.XML = strXML
      End If
    End If

    ' blnAbort is local and starts False on every call, so a handler's decision applies only to
    ' this send; it is separate from rblnAbort, which the gateway can set.
    RaiseEvent BeforeSend(objRequest, blnAbort)

    If blnAbort Then
      meSubmissionState = SubmissionState.SS_FINISHED

      Err.Raise(-2147221502, My.Application.Info.Title, "The submission was aborted by the user.")
    Else
      ' Reapplied here because the message may have come from a template or from an earlier
      ' request with another format.
      objRequest.Message.TransmissionFormat = meSubmissionFormat

      If IO.Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("Gateway.Send")
      objResponse = mobjGateway.Send(objRequest.Message, rblnAbort)

      objRequest.Response = objResponse

      If IO.Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("Before UpdateSubmissionState")
      ' Must be added before UpdateSubmissionState runs, because that method reads this request
      ' back through LastRequest.
      mcolRequests.Add(objRequest)

      'Change state based on response

      If rblnAbort = False Then
        ' The state is left as it was when the gateway reports an abort through rblnAbort.
        UpdateSubmissionState()
      End If
      If IO.Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("After UpdateSubmissionState")

    End If

  End Sub

  ''' <summary>
  ''' Starts from the poll template and, when the last request has a response message, sets the next
  ''' message's qualifier, function and fields from it. With no previous request or response, the
  ''' bare template is returned, and a failing template read gives Nothing. Example: after an
  ''' acknowledgement to a submit, the next request is a poll for submit carrying the
  ''' acknowledgement's correlation ID, which SubmitRequest then trims.
  ''' </summary>
  Private Function BuildRequest() As clsRequest

    On Error GoTo PROC_ERR

    Dim objRequest As clsRequest

    objRequest = New clsRequest

    If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("Start of BuildRequest")
    If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("objRequest.XML = TemplatePollDocument")
    objRequest.XML = TemplatePollDocument
    If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("After objRequest.XML = TemplatePollDocument")

    If Not LastRequest Is Nothing Then
      If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("If Not LastRequest Is Nothing Then")

      If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("LastRequest XML = " & LastRequest.XML)

      If Not LastRequest.Response Is Nothing Then
        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("If Not LastRequest.Response Is Nothing Then")
        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("LastRequest.Response XML = " & LastRequest.Response.XML)
        If Not LastRequest.Response.Message Is Nothing Then
          If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("If Not LastRequest.Response.Message Is Nothing Then")
          If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("LastRequest.Response.Message XML = " & LastRequest.Response.Message.XML)
          With LastRequest.Response.Message
            If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("With LastRequest.Response.Message")

            ' A non-empty endpoint in the response redirects every later send through the gateway
            ' to that URL.
            If .ResponseEndPoint <> "" Then
              If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("If (.ResponseEndPoint <> '') Then")
              'Change the URL to the service endpoint provided by the polling service
              '(needed for HMRC NAV conformance testing)
              If Not mobjGateway Is Nothing Then
                If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("mobjGateway.URL = .ResponseEndPoint")
                mobjGateway.URL = .ResponseEndPoint
              End If
            End If

            If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("Select Case .MsgQualifier")
            ' An acknowledgement of a delete requests the delete again, an acknowledgement of a
            ' submit polls, a response to a submit moves on to a delete, and a response to a list
            ' or delete finishes. An error, a list acknowledgement or an unknown qualifier keeps
            ' the poll template. A finished state still returns a request, so State has to be
            ' checked before calling Process again.
            Select Case .MsgQualifier
              Case "acknowledgement"
                Select Case .MsgFunction
                  Case "list"
                  Case "delete"
                    ' Request delete next time
                    objRequest.XML = TemplateDeleteDocument
                    objRequest.Message.MsgQualifier = "request"
                    objRequest.Message.MsgFunction = "delete"

                  Case "submit"
                    If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("QUALIFIER_ACK Case FUNCTION_SUBMIT")
                    ' Poll next time
                    objRequest.Message.MsgQualifier = "poll"
                    objRequest.Message.MsgFunction = "submit"
                End Select
              Case "error"
              Case "response"
                Select Case .MsgFunction
                  Case "list"
                    ' We have finished
                    Me.meSubmissionState = SubmissionState.SS_FINISHED
                  Case "delete"
                    ' We have finished
                    Me.meSubmissionState = SubmissionState.SS_FINISHED
                  Case "submit"
                    ' Request delete next time
                    objRequest.XML = TemplateDeleteDocument
                    objRequest.Message.MsgFunction = "delete"
                    objRequest.Message.MsgQualifier = "request"
                End Select
              Case Else
                ' Don't do anything
            End Select
            ' The test flag is written as 0 or 1 only when the global data object exists;
            ' otherwise the template's value stands.
            If Not gobjGlobalData Is Nothing Then 'Bug: 18995
              If gobjGlobalData.FBITest = False Then
                objRequest.Message.GatewayTest = CStr(0)
              ElseIf gobjGlobalData.FBITest = True Then
                objRequest.Message.GatewayTest = CStr(1)
              End If
            End If
            ' The correlation ID comes from the response, while role, sender, class, endpoint,
            ' authentication and keys are copied from the previous request.
            objRequest.Message.CorrelationID = .CorrelationID
            objRequest.Message.RoleValue = LastRequest.Message.RoleValue
            objRequest.Message.SenderID = LastRequest.Message.SenderID
            objRequest.Message.Class_Renamed = LastRequest.Message.Class_Renamed
            'apply the text format setting, not hard coded for PAYE schemas
            objRequest.Message.TransmissionFormat = meSubmissionFormat
            objRequest.Message.ResponseEndPoint = LastRequest.Message.ResponseEndPoint
            objRequest.Message.AuthenticationMethod = LastRequest.Message.AuthenticationMethod
            objRequest.Message.Keys = LastRequest.Message.Keys

            ' Always XML here, unlike Begin, which uses HTML for the HTML format.
            objRequest.Message.Transformation = "XML"

          End With
        Else
          If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("LastRequest.Response.Message Is Nothing")
        End If
      End If
    End If

    BuildRequest = objRequest

PROC_EXIT:
    Exit Function

PROC_ERR:
    With Err

      If .Description.ToLower.Contains("object reference not set to an instance of an object") Then
        Resume Next
      End If

      .Source = "clsSubmissionProcessor.BuildRequest"
      Call DisplayErrorMessage(Err)
    End With
    Resume PROC_EXIT

  End Function

  ''' <summary>
  ''' Derives meSubmissionState from LastRequest and its response after each send. A response
  ''' already marked error or finished wins outright. Otherwise, a mismatched correlation ID or
  ''' function marks both the processor and the response as errors, with an explanatory text.
  ''' </summary>
  Private Sub UpdateSubmissionState()

    On Error GoTo PROC_ERR

    If IO.Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("Start of UpdateSubmissionState")

    If LastRequest.Response.State = SubmissionState.SS_ERROR Or LastRequest.Response.State = SubmissionState.SS_FINISHED Then
      ' leave our requests state alone
      meSubmissionState = LastRequest.Response.State
    Else

      'In an asynchronous submission we need to send out a poll request object and deal with the response in the next iteration of the loop.
      'The submission engine mustn't therefore alter the state and callback to the UI until it receives a fully populated (response) message object from GW
      'We should also check for a change in action or correlation ID,
      'that would have resulted in an aborted PAYE16002, Neither of which should be the case
      '(we should be communicating as a trusted party agent with a known ID, they may also poll for certain errors)

      If LastRequest.Message.CorrelationID <> "" Then
        ' A request with an empty ID accepts any ID in the response; only a non-empty one must be
        ' matched.
        If LastRequest.Message.CorrelationID <> LastRequest.Response.Message.CorrelationID Then
          meSubmissionState = SubmissionState.SS_ERROR
          LastRequest.Response.State = SubmissionState.SS_ERROR
          LastRequest.Response.StateText = "The response Correlation ID did not match the Correlation ID of the request."
          Exit Sub
        End If
      End If

      If LastRequest.Message.MsgFunction <> LastRequest.Response.Message.MsgFunction Then
        meSubmissionState = SubmissionState.SS_ERROR
        LastRequest.Response.State = SubmissionState.SS_ERROR
        LastRequest.Response.StateText = "The response function did not match the requested function."
        Exit Sub
      End If

      ' Example: a poll for submit answered by an acknowledgement gives SS_PROCESSING; a delete
      ' answered by a response gives SS_FINISHED. An unknown qualifier leaves the state as it was.
      Select Case LastRequest.Response.Message.MsgQualifier
        Case "acknowledgement"
          'We need to send the response in next time
          meSubmissionState = SubmissionState.SS_PROCESSING
        Case "error"
          'stops any further processing
          meSubmissionState = SubmissionState.SS_ERROR
        Case "response"
          Select Case LastRequest.Message.MsgFunction
            Case "list", "delete"
              ' We have finished
              meSubmissionState = SubmissionState.SS_FINISHED
            Case "submit"
              ' Doesn't happen
              meSubmissionState = SubmissionState.SS_PROCESSING

          End Select
        Case Else

      End Select
    End If

    If IO.Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("End of UpdateSubmissionState")

PROC_EXIT:
    Exit Sub

PROC_ERR:
    With Err
      .Source = "clsSubmissionProcessor.UpdateSubmissionState"
      Call DisplayErrorMessage(Err)
    End With
    Resume PROC_EXIT

  End Sub

  Public ReadOnly Property State() As SubmissionState
    Get
      State = meSubmissionState
    End Get
  End Property

  ''' <summary>
  ''' The newest stored request, or Nothing when none has been sent or the lookup fails.
  ''' </summary>
  Public ReadOnly Property LastRequest() As clsRequest
    Get

      On Error GoTo PROC_ERR

      If mcolRequests.Count > 0 Then
        LastRequest = mcolRequests.Item(mcolRequests.Count)
      Else
        LastRequest = Nothing
      End If

PROC_EXIT:
      Exit Property

PROC_ERR:
      LastRequest = Nothing
      Resume PROC_EXIT
    End Get
  End Property

  ''' <summary>
  ''' 1-based and unchecked: an index below 1 or above the count raises from the collection.
  ''' </summary>
  Default Public ReadOnly Property Request(ByVal Index As Integer) As clsRequest
    Get
      Request = mcolRequests.Item(Index)
    End Get
  End Property


  ''' <summary>
  ''' Reads the poll template file line by line and ends each line with a newline, so an empty file
  ''' gives an empty string.
  ''' </summary>
  Private ReadOnly Property TemplatePollDocument() As String
    Get

      Dim Cnt As Integer

      On Error GoTo PROC_ERR

      Dim lFile As Short
      Dim strOutput As String
      Dim strInput As String

      strOutput = ""

      If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("TemplatePollDocument - lFile = FreeFile()")
      lFile = FreeFile()
      '
      If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("TemplatePollDocument - FileOpen(lFile, My.Application.Info.DirectoryPath & '\xml\WorkingSubmissionPoll.xml', OpenMode.Input)")
      FileOpen(lFile, My.Application.Info.DirectoryPath & "\xml\WorkingSubmissionPoll.xml", OpenMode.Input)
      '
      If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("TemplatePollDocument - Do While Not EOF(lFile)")
      Do While Not EOF(lFile)

        strInput = LineInput(lFile)
        strOutput = strOutput & strInput & vbNewLine

      Loop
      '
      If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("TemplatePollDocument - FileClose(lFile)")
      FileClose(lFile)
      '
PROC_ERR:
      ' The success path falls through to this label with no error, so neither branch runs. For
      ' error numbers 75 or 55, it waits ten seconds and retries the failing statement, up to nine
      ' retries; on the tenth failure the error is shown and whatever text was read is returned.
      If Err.Number = 75 Or Err.Number = 55 Then
        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV SUBMISSION MSG") Then MsgBox("TemplatePollDocument - Err.Description - " & Err.Description)
        'Probably busy - try again
        Cnt = Cnt + 1
        If Cnt < 10 Then
          System.Threading.Thread.Sleep(10000)
          Resume
        End If

        Err.Source = "clsSubmissionProcessor.TemplatePollDocument"
        DisplayErrorMessage(Err)
      ElseIf Err.Number > 0 Then
        Err.Source = "clsSubmissionProcessor.TemplatePollDocument"
        DisplayErrorMessage(Err)
      End If

      Return strOutput

    End Get

  End Property

  ''' <summary>
  ''' Reads the delete template the same way as the poll template but with no error handling, so a
  ''' failure propagates to the handler in BuildRequest.
  ''' </summary>
  Private ReadOnly Property TemplateDeleteDocument() As String
    Get

      Dim lFile As Short
      Dim strOutput As String
      Dim strInput As String

      strOutput = ""

      lFile = FreeFile()
      FileOpen(lFile, My.Application.Info.DirectoryPath & "\xml\WorkingDeleteRequest.xml", OpenMode.Input)

      Do While Not EOF(lFile)

        strInput = LineInput(lFile)
        strOutput = strOutput & strInput & vbNewLine

      Loop

      FileClose(lFile)
      Return strOutput

    End Get

  End Property


  ''' <summary>
  ''' Write-only; set it before Begin for it to apply to the first message.
  ''' </summary>
  Public WriteOnly Property SubmissionFormat() As clsMessage.MessageTransmissionFormat
    Set(ByVal Value As clsMessage.MessageTransmissionFormat)
      meSubmissionFormat = Value
    End Set
  End Property

End Class
