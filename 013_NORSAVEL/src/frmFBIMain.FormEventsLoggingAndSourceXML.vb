Imports System.Xml
Imports System.IO.File
Imports MSXML2
Partial Friend Class frmFBIMain
    Inherits System.Windows.Forms.Form


    Private Sub cmdCopyXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopyXML.Click

        ' This routine allows the developer to copy the XML files created when testing to a folder visible to the reseller containers

        On Error GoTo ErrHandler

        ' The default folder is built on the first two characters of the application folder. For
        ' example, "C:\Program\App" gives "C:\XML\EOY Files".
        If Len(gobjGlobalData.FilePath) = 0 Then
            gobjGlobalData.FilePath = LeftString(My.Application.Info.DirectoryPath, 2) & "\XML\EOY Files"
        End If

        If Not IO.Directory.Exists(gobjGlobalData.FilePath & "\XML") Then
            IO.Directory.CreateDirectory(gobjGlobalData.FilePath & "\XML")
        End If
        gobjGlobalData.FileName = " "
        Dim iFileCount As Integer
        With New frmSelectFolder
            .txtFileName.Enabled = False
            .lblFileName.Enabled = False
            .Text = "Select Location to Copy XML Files To"
            With .cmdOK
                .Enabled = True
            End With
            .ShowDialog()
        End With

        CopyXMLFile("EOY " & Me.CompanyName_Renamed & ".xml", My.Application.Info.DirectoryPath & "\XML\", gobjGlobalData.FilePath)
        CopyXMLFile("\Submission.xml", My.Application.Info.DirectoryPath & "\XML\", gobjGlobalData.FilePath)

        ' Request files are numbered from 0. Copying stops at the first index for which
        ' CopyXMLFile returns False, so at most 101 request files are copied.
        For iFileCount = 0 To 100
            If Not CopyXMLFile("\Request" & iFileCount & ".xml", My.Application.Info.DirectoryPath & "\XML\", gobjGlobalData.FilePath) Then
                Exit For
            End If
        Next iFileCount

        CopyXMLFile("\Response " & Me.CompanyName_Renamed & ".xml", My.Application.Info.DirectoryPath & "\XML\", gobjGlobalData.FilePath)

        DisplayInformationMessage("XML Files copied to " & gobjGlobalData.FilePath)

        Exit Sub

ErrHandler:

        With Err()
            .Source = "frmFBIMain.cmdCopyXML_Click"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdSubmit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSubmit.Click

        Submit()

    End Sub

    Private Sub cmdViewXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewXML.Click

        ' Open the file containing the XML to be submitted and display it in the 'Request XML' pane

        ViewXML()

    End Sub

    Private Sub Form_Initialize_Renamed()

    End Sub

    Private Sub Form_Terminate_Renamed()

        ' Destroy instances of objects on termination of this form

        mobjProcessor = Nothing

    End Sub

    Private Sub frmFBIMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then

            ShowHelp(Me)

        End If

    End Sub

    Private Sub frmFBIMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrHandler

        ' Initialize various default control, form and object properties

        SubmissionCancelled = False
        ' In status-query mode a new submission cannot be started from this form.
        If QuerySubmissionStatus = True Then
            Me.cmdSubmit.Enabled = False
        End If

        Me.Text = "Government Gateway Client"
        tabXML.SelectedIndex = 0

        SetDefaults()

        DisplayFormIcon(Me)

        mlEventID = 0
        mlPollInterval = TIMER_INTERVAL
        mbXMLLoaded = False

        mobjProcessor = New clsSubmissionProcessor

        gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)

        ' mblnFirstFPS is True only when the current company is not RTI onboarded.
        If gobjGlobalData.CurrentCompany.RTIOnboarded = True Then
            mblnFirstFPS = False
        Else
            mblnFirstFPS = True
        End If

        BuildXMLTemplates()

        Exit Sub

ErrHandler:

        With Err()
            .Source = "frmFBIMain.frmFBIMain_Load"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' A new processor replaces the previous one. Event numbering restarts at 0 for the next
    ''' submission.
    ''' </summary>
    Private Sub Cleanup()
        On Error GoTo ErrHandler

        ' Clean up objects in preparation for another submission - user changes status of the 'Request' tab which in turn
        ' triggers a submission

        mobjProcessor = New clsSubmissionProcessor
        mlEventID = 0

        lvwEvents.Items.Clear()

        txtXMLReceive.Text = ""

        ' In status-query mode the information label is kept across submissions.
        If QuerySubmissionStatus = False Then
            lblInfo.Text = ""
        End If

        Exit Sub

ErrHandler:
        With Err()
            .Source = "frmFBIMain.Cleanup"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Adds a row holding only the event number and time. strEvent is not written to the row.
    ''' </summary>
    Private Sub LogEvent(ByRef strEvent As String)

        ' Creates custom created (rather than the built-in Submission Processor events) entries on the Status form
        ' for debugging purposes

        On Error GoTo ErrHandler

        Dim lvwListItem As ListViewItem
        Dim lvwSubItem As ListViewItem.ListViewSubItem

        lvwListItem = New ListViewItem(CStr(mlEventID))

        lvwSubItem = lvwListItem.SubItems.Add("")
        With lvwSubItem
            .Text = FormatString(Now, "hh:mm:ss")
        End With

        lvwEvents.Items.Add(lvwListItem)

        lvwSubItem = Nothing
        lvwListItem = Nothing

        ' mlEventID is shared with LogLastMessage, so rows from both are numbered in one sequence.
        mlEventID = mlEventID + 1

        Exit Sub

ErrHandler:

        With Err()
            .Source = "frmFBIMain.LogEvent"
            .Raise(.Number, .Source, Err.Description & ", Line: " & Err.Erl)
            .Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
        End With


    End Sub

    ''' <summary>
    ''' Adds one row for the processor's last request. The columns are event number, time, request
    ''' function_qualifier, response function_qualifier, HTTP status and text, correlation ID, and
    ''' state text. They are added in this fixed order, so the list columns depend on it.
    ''' </summary>
    Private Sub LogLastMessage()

        On Error GoTo ErrHandler

        Dim lvwListItem As ListViewItem
        Dim lvwSubItem As ListViewItem.ListViewSubItem
        Dim udtRequest As clsRequest

        lvwListItem = New ListViewItem(CStr(mlEventID))

        udtRequest = mobjProcessor.LastRequest
        lvwSubItem = lvwListItem.SubItems.Add("")
        With lvwSubItem
            .Text = FormatString(Now, "hh:mm:ss")
        End With


        lvwSubItem = lvwListItem.SubItems.Add("")
        With lvwSubItem
            .Text = udtRequest.Message.MsgFunction & "_" & udtRequest.Message.MsgQualifier
        End With

        lvwSubItem = lvwListItem.SubItems.Add("")
        With lvwSubItem
            .Text = udtRequest.Response.Message.MsgFunction & "_" & udtRequest.Response.Message.MsgQualifier
        End With

        lvwSubItem = lvwListItem.SubItems.Add("")
        With lvwSubItem
            .Text = udtRequest.Response.HTTPStatus & " " & udtRequest.Response.HTTPStatusText
        End With

        lvwSubItem = lvwListItem.SubItems.Add("")
        With lvwSubItem
            .Text = udtRequest.Response.Message.CorrelationID
        End With

        lvwSubItem = lvwListItem.SubItems.Add("")
        With lvwSubItem
            .Text = udtRequest.Response.StateText
        End With
        udtRequest = Nothing

        lvwEvents.Items.Add(lvwListItem)

        ' The number is only incremented after the row is added. An error part-way through leaves
        ' the number unchanged, so it is reused by the next row.
        mlEventID = mlEventID + 1

        lvwSubItem = Nothing
        lvwListItem = Nothing

        Exit Sub

ErrHandler:

        With Err()
            .Source = "frmFBIMain.LogLastMessage"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub ShowSourceXML()

        ' Can't show the source XML if the file starts with a byte order mark.
        ' E.g. files saved as UTF8 by Notepad will start with a mark consisting of 3 bytes - EF BB BF
        '      files saved as Unicode by Notepad will start with a mark consisting of 2 bytes - either FE FF (big endian) or FF FE
        ' Remove the marks if exist and provided the size limit is not exceeded, display the file

        On Error GoTo ErrHandler

        Dim iTmpHandle As Short
        Dim iCount As Integer
        Dim strTmp As String

        txtXMLSource.Text = ""
        iCount = 0
        mbXMLLoaded = False
        stbStatus.Text = ""

        iTmpHandle = FreeFile()

        ' Open the XML file and read up to MAX_FILESIZE characters

        FileOpen(iTmpHandle, My.Application.Info.DirectoryPath & "\XML\EOY " & Me.CompanyName_Renamed & ".xml", OpenMode.Input)

        If Not EOF(iTmpHandle) Then

            ' The byte order mark can only appear at the start of the file, so only the first line
            ' is checked.
            strTmp = LineInput(iTmpHandle)

            ' Detect and remove even-byte endian prefix if exists

            If LeftString(strTmp, Len(PREFIX_UNICODE_BIG)) = PREFIX_UNICODE_BIG Then

                strTmp = Mid(strTmp, Len(PREFIX_UNICODE_BIG) + 1)

                ' Detect and remove odd-byte endian prefix if exists

            ElseIf LeftString(strTmp, Len(PREFIX_UNICODE_LITTLE)) = PREFIX_UNICODE_LITTLE Then

                strTmp = Mid(strTmp, Len(PREFIX_UNICODE_LITTLE) + 1)

            ElseIf LeftString(strTmp, Len(PREFIX_UTF8)) = PREFIX_UTF8 Then

                strTmp = Mid(strTmp, Len(PREFIX_UTF8) + 1)

            End If

            ' The count is in characters, excluding line breaks and any removed byte order mark,
            ' so it is not the file's byte size.
            iCount = iCount + Len(strTmp)

            txtXMLSource.Text = txtXMLSource.Text & strTmp & vbNewLine

        End If

        ' Reading stops once the running character count reaches MAX_FILESIZE, so at most one line
        ' past the limit is read. For example, with 63,990 characters read so far, a 50-character
        ' line is still read, and the count becomes 64,040.
        Do While Not EOF(iTmpHandle) And iCount < MAX_FILESIZE

            strTmp = LineInput(iTmpHandle)

            iCount = iCount + Len(strTmp)

            txtXMLSource.Text = txtXMLSource.Text & strTmp & vbNewLine

        Loop

        FileClose(iTmpHandle)

        tabXML.SelectedIndex = 0

        ' When the limit is reached, the pane shows a notice instead of the XML, and mbXMLLoaded
        ' stays False. GetSourceXML then reads the file itself, so the notice or a partial file is
        ' never submitted.
        If iCount >= MAX_FILESIZE Then

            txtXMLSource.Text = "The source XML file is too big to be displayed.  You can still use this application to send the specified message to the Gateway, but you will not be able to view it."

        Else

            stbStatus.Text = ""
            mbXMLLoaded = True

        End If

        Exit Sub

ErrHandler:

        ' A read or open failure leaves mbXMLLoaded False, so a later submission loads the file
        ' directly instead of using this pane.
        txtXMLSource.Text = "The source XML '" & My.Application.Info.DirectoryPath & "\XML\EOY " & Me.CompanyName_Renamed & ".xml' could not be displayed: " & Err.Description
        stbStatus.Text = ""
        If iTmpHandle <> 0 Then FileClose(iTmpHandle)

    End Sub

    Private Function GetSourceXML() As String

        On Error GoTo ErrHandler

        ' Return the content of the XML file to submit to the gateway as a string

        Dim udtXMLDoc As DOMDocument30
        Dim strXML As String

        ' When True, the pane holds the whole file with line breaks rejoined as vbNewLine. Any
        ' edits made in the pane are what gets returned.
        If mbXMLLoaded = True Then

            ' XML has just been displayed on the Source pane

            strXML = txtXMLSource.Text

        Else

            ' XML file hasn't been displayed to the Source pane

            udtXMLDoc = New DOMDocument30Class

            ' The file is loaded without validation or external resolution, and whitespace is kept
            ' as written in the file.
            udtXMLDoc.validateOnParse = False
            udtXMLDoc.resolveExternals = False
            udtXMLDoc.preserveWhiteSpace = True

            If Not udtXMLDoc.load(My.Application.Info.DirectoryPath & "\XML\EOY " & Me.CompanyName_Renamed & ".xml") Then
                Err.Raise(udtXMLDoc.parseError.errorCode, , udtXMLDoc.parseError.reason)
            End If

            strXML = udtXMLDoc.xml

        End If

        GetSourceXML = strXML

        Exit Function

' After an error the message is shown, and the function returns Nothing.
ErrHandler:

        With Err()
            .Source = "frmFBIMain.GetSourceXML"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
        End With

    End Function

End Class
