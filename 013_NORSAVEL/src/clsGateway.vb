''' <summary>
''' Posts a clsMessage synchronously over HTTP to the stored URL with the stored username and
''' password, and returns the HTTP status and reply in a clsResponse. Set URL, Username and Password
''' first, because Send and its retry read those fields directly. Send picks the Content-Type from
''' the message's transmission format. On failure it marks the response as an error, warns the user
''' and sets the caller's abort flag, except for one error code that hands the message to
''' UntrustedCertificateResend, which posts twice on a fresh request object.
''' </summary>
Friend Class clsGateway

    Private mstrURL As String
    Private mstrPassword As String
    Private mstrUsername As String


    Public Property URL() As String
        Get
            URL = mstrURL
        End Get
        Set(ByVal Value As String)
            mstrURL = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Password = mstrPassword
        End Get
        Set(ByVal Value As String)
            mstrPassword = Value
        End Set
    End Property

    Public Property Username() As String
        Get
            Username = mstrUsername
        End Get
        Set(ByVal Value As String)
            mstrUsername = Value
        End Set
    End Property

    ''' <summary>
    ''' A clsResponse is returned for every handled error code. rblnAbort is only ever set to True
    ''' here, so if the caller reuses a flag, a successful send leaves its earlier value unchanged.
    ''' </summary>
    Public Function Send(ByVal objMessage As clsMessage, ByRef rblnAbort As Boolean) As clsResponse

        Dim objHTTP As MSXML2.XMLHTTP30
        Dim objResponse As clsResponse
        Dim strErrorDescription As String
        Dim strErrorSource As String
        Dim lngErrorNumber As Integer

        Dim strred As String
        Dim strPassword As String
        Dim strdomain As String
        Dim strIP As String
        Dim strIPPN As String
        Dim strServer As String


        strred = ""
        strPassword = ""
        strdomain = ""
        strIP = ""
        strIPPN = ""
        strServer = ""


        On Error GoTo ErrorHandler

        objHTTP = New MSXML2.XMLHTTP30
        objResponse = New clsResponse

        ' When a folder with this name exists in the application directory, message boxes report
        ' each stage of the send and block until they are dismissed.
        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("objHTTP.Open")
        End If

        strred = gobjGlobalData.CurrentConfiguration.UserName
        strPassword = gobjGlobalData.CurrentConfiguration.Password
        strdomain = gobjGlobalData.CurrentConfiguration.Domain
        strIP = gobjGlobalData.CurrentConfiguration.IPAddress
        strIPPN = gobjGlobalData.CurrentConfiguration.PortNumber
        strServer = gobjGlobalData.CurrentConfiguration.Server


        ' The False argument makes the request synchronous, so send returns only after the reply
        ' arrives and status can be read right after it.
        objHTTP.open("POST", mstrURL, False, mstrUsername, mstrPassword)

        ' HTML-format messages are sent as form-encoded bodies, and every other format is labelled
        ' text/xml.
        If objMessage.TransmissionFormat = clsMessage.MessageTransmissionFormat.FORMAT_HTML Then
            objHTTP.setRequestHeader("Content-Type", "application/x-www-form-urlencoded")
        Else
            objHTTP.setRequestHeader("Content-Type", "text/xml")
        End If

        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("HTTP.Send")
        End If

        objHTTP.send(objMessage.GetMessageForTransmission)

        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("HTTP Sent")
        End If


        objResponse.HTTPStatus = objHTTP.status
        objResponse.HTTPStatusText = objHTTP.statusText

        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox(objResponse.HTTPStatus & " " & objResponse.HTTPStatusText)
        End If


        ' Assigns through clsResponse's parameterized ResponseText property, with the reply text
        ' as the argument and the transmission format as the assigned value.
        objResponse.ResponseText(objHTTP.responseText) = objMessage.TransmissionFormat

        Send = objResponse

        objHTTP = Nothing

TidyUpAndExit:
        Exit Function

ErrorHandler:

        lngErrorNumber = Err.Number
        strErrorDescription = Err.Description
        strErrorSource = Err.Source

        ' An error raised while handling, including one re-raised by UntrustedCertificateResend,
        ' jumps to RaiseError and goes to the caller with the line number appended.
        On Error GoTo RaiseError

        objResponse.State = modEnums.SubmissionState.SS_ERROR

        Select Case lngErrorNumber

            Case &H800C0005
                objResponse.StateText = "The message could not be sent.  This may mean that the Gateway server is currently offline or that the URL is incorrect."
                Send = objResponse
                Call DisplayWarningMessage("The message could not be sent.  This may mean that the Gateway server is currently offline or that the URL is incorrect.")
                rblnAbort = True

            ' No warning and no abort flag here, so the caller gets whatever
            ' UntrustedCertificateResend returns.
            Case &H800C0008
                Send = UntrustedCertificateResend(objMessage)

            Case Else
                Call DisplayWarningMessage("The message could not be sent.  This may mean that the Gateway server is currently offline or that the URL is incorrect.")
                rblnAbort = True
                Send = objResponse
                objResponse.StateText = lngErrorNumber & ": " & strErrorDescription

        End Select

        GoTo TidyUpAndExit

RaiseError:
        Err.Raise(Err.Number, Err.Source, Err.Description & ", line: " & Err.Erl, Nothing, Nothing)

    End Function

    Private Function UntrustedCertificateResend(ByVal objMessage As clsMessage) As clsResponse

        Dim objHTTP As MSXML2.XMLHTTP30
        Dim objResponse As clsResponse
        Dim strDummy As String
        Dim strErrorDescription As String
        Dim strErrorSource As String
        Dim lngErrorNumber As Integer

        On Error GoTo ErrorHandler

        objHTTP = New MSXML2.XMLHTTP30
        objResponse = New clsResponse
        strDummy = ""


        ' The first POST carries strDummy and its reply is discarded. The request is then reopened
        ' and the message's XML property is sent, without the Content-Type header that Send sets.
        objHTTP.open("POST", mstrURL, False, mstrUsername, mstrPassword)
        objHTTP.send(strDummy)
        objHTTP.open("POST", mstrURL, False, mstrUsername, mstrPassword)
        objHTTP.send(objMessage.XML)

        objResponse.HTTPStatus = objHTTP.status
        objResponse.HTTPStatusText = objHTTP.statusText
        ' Unlike Send, the reply is stored in the XML property rather than through ResponseText.
        objResponse.XML = objHTTP.responseText

        UntrustedCertificateResend = objResponse

        objHTTP = Nothing
        Exit Function

ErrorHandler:

        lngErrorNumber = Err.Number
        strErrorDescription = Err.Description
        strErrorSource = Err.Source

        ' Resume Next stops a failure while filling in the response from interrupting the handler.
        On Error Resume Next

        objResponse.State = modEnums.SubmissionState.SS_ERROR

        Select Case lngErrorNumber

            ' If the retry fails with either code, the error response is returned with no warning
            ' and no abort flag.
            Case &H800C0005, &H800C0008
                objResponse.StateText = "The message could not be sent.  This may mean that the Gateway server is currently offline or that the URL is incorrect."
                UntrustedCertificateResend = objResponse

            ' Other errors are re-raised with the original number, source and description, and
            ' Send's RaiseError handler then raises them once more.
            Case Else
                objResponse.StateText = lngErrorNumber & ": " & strErrorDescription
                On Error GoTo 0
                Err.Raise(lngErrorNumber, strErrorSource, strErrorDescription & ", line: " & Err.Erl, Nothing, Nothing)

        End Select

    End Function

End Class
