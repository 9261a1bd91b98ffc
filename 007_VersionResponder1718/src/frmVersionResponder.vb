' Checks a web service for a newer payroll build or an unread bulletin and, when one exists,
' offers to download and install it. The Load handler parses a comma-separated command-line token
' into a PIN, product code, proxy credentials, current version, tax year, variant and user key,
' then queries the service and ends the process when there is nothing to offer. cmdYes first
' starts DownLoadApp.exe, and Timer1 watches marker files under datafiles until the download
' finishes; mblnClosing then turns the next Yes click into an install. cmdNo stores a reminder
' date a week ahead and the download path in tblConfiguration, then ends. Failures in Load are
' appended to a per-user text log.
Imports System.IO
Imports System.Data.SqlClient

Public Class frmVersionResponder

    Public Const gstr_DATE_FORMAT As String = "dd/MM/yyyy"
    ''' <summary>
    ''' Month-first pattern used when the reminder date is written as literal text into the SQL in
    ''' cmdNo.
    ''' </summary>
    Public Const gstr_US_DATE_FORMAT As String = "MM/dd/yyyy"

    ''' <summary>
    ''' False while the form offers a download. It becomes True once a download has been started or
    ''' found complete, and from then on cmdYes installs instead of downloading and cmdNo reports
    ''' where the file is.
    ''' </summary>
    Private mblnClosing As Boolean

    ''' <summary>
    ''' Server path returned by VersionResponse.Filename. Its last "/" segment becomes the local
    ''' file name, and the Shown handler ends the program if it is Nothing or empty.
    ''' </summary>
    Private mstrFilename As String
    Private mstrInfoPage As String
    Private mstrLatestVersion As String
    Private mstrCurrentVersion As String
    ''' <summary>
    ''' Stays Nothing until cmdYes builds it, which is why cmdNo saves If(mstrDownLoadPath, "")
    ''' instead.
    ''' </summary>
    Private mstrDownLoadPath As String
    Private mstrPINNumber As String
    ''' <summary>
    ''' Sent unchanged to DownLoadApp.exe as its third "¬"-separated argument.
    ''' </summary>
    Private mlngFileSize As Long
    Private mstrProductCode As String
    Private mstrTaxYear As String
    ''' <summary>
    ''' Proxy used only by cmdYes for LogDownload. It is a default WebProxy and is separate from the
    ''' myProxy that Load builds from the command line.
    ''' </summary>
    Private myWebProxy As New Net.WebProxy

    Private Sub frmVersionResponder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strLoginName As String = ""
        Dim lngStartPos As Integer
        Dim lngEndPos As Long
        Dim str_Domain As String = ""
        Dim str_UserName As String = ""
        Dim str_Password As String = ""
        Dim str_Proxy As String = ""

        Dim lngUserBulletin As Long
        Dim lngLatestBulletin As Long
        Dim blnHideBulletin As Boolean
        Dim str_LoginNM As String = ""
        Dim lng_USERPK As Long
        Dim myProxy As New Net.WebProxy
        Dim myCredential As New Net.NetworkCredential

        Try

            Dim strSplit() As String
            ' Only the text before the first space is parsed. Expected layout, as traced below:
            ' "123456,P1,user,pass,dom,proxy,5.2,1718,TALMEVIK,BULLETIN,42". A missing comma makes
            ' IndexOf return -1 and Substring throw ArgumentOutOfRangeException. That is logged to
            ' VersionRespError0.txt, because lng_USERPK is still 0 at that point.
            strSplit = Split(Command, " ")

            Dim strCommand As String = strSplit(0)

            ' The PIN is the first six characters of the first field. A shorter first token
            ' throws, is logged and ends the program.
            mstrPINNumber = strCommand.Substring(0, 6)

            lngStartPos = strCommand.IndexOf(",", 0)
            mstrPINNumber = strCommand.Substring(0, 6)

            ' Each of these steps cuts the token just past the comma found, so the next IndexOf
            ' finds the end of the next field.
            strCommand = strCommand.Substring(lngStartPos + 1, strCommand.Length - lngStartPos - 1)

            lngStartPos = strCommand.IndexOf(",", 0)
            mstrProductCode = strCommand.Substring(0, lngStartPos)

            strCommand = strCommand.Substring(lngStartPos + 1, strCommand.Length - lngStartPos - 1)

            lngStartPos = strCommand.IndexOf(",", 0)
            str_UserName = strCommand.Substring(0, lngStartPos)

            strCommand = strCommand.Substring(lngStartPos + 1, strCommand.Length - lngStartPos - 1)

            lngStartPos = strCommand.IndexOf(",", 0)
            str_Password = strCommand.Substring(0, lngStartPos)

            strCommand = strCommand.Substring(lngStartPos + 1, strCommand.Length - lngStartPos - 1)

            lngStartPos = strCommand.IndexOf(",", 0)
            str_Domain = strCommand.Substring(0, lngStartPos)

            strCommand = strCommand.Substring(lngStartPos + 1, strCommand.Length - lngStartPos - 1)

            lngStartPos = strCommand.IndexOf(",", 0)
            str_Proxy = strCommand.Substring(0, lngStartPos)

            strCommand = strCommand.Substring(lngStartPos + 1, strCommand.Length - lngStartPos - 1)

            ' With a domain, requests go through a proxy at the given host on port 80 using the
            ' supplied credentials. Without one, a single request is made to the configured
            ' service URL with the current user's default credentials. Those credentials are then
            ' copied onto myProxy, which has no address set. A failed request throws into the
            ' general Catch.
            If str_Domain.Length > 0 Then
                myCredential = New Net.NetworkCredential(str_UserName, str_Password, str_Domain)
                myProxy = New Net.WebProxy(str_Proxy, 80)
                myProxy.Credentials = myCredential
            Else
                Dim str_ValidationURL As String = My.Settings.VersionResponder1718_qtacserver_VersionResponse_VersionResponse
                Dim webReq As Net.HttpWebRequest = Net.HttpWebRequest.Create(str_ValidationURL)
                webReq.Credentials = New Net.NetworkCredential(str_UserName, str_Password, str_Domain)
                webReq.Credentials = Net.CredentialCache.DefaultCredentials
                Dim respCheck As Net.HttpWebResponse = webReq.GetResponse
                myProxy.Credentials = webReq.Credentials
            End If

            mblnClosing = False

            lngStartPos = strCommand.IndexOf(",", 0)
            ' ".0" is appended so the version always has a second dot for the revision parsing
            ' below. "5.2" becomes "5.2.0".
            mstrCurrentVersion = strCommand.Substring(0, lngStartPos) & ".0"

            Dim str_TaxYear As String
            ' With the remainder "5.2,1718,TALMEVIK,BULLETIN,42": lngStartPos is 3 and lngEndPos
            ' is 8, so the tax year is Substring(4, 4), giving "1718".
            lngEndPos = strCommand.IndexOf(",", lngStartPos + 1)
            str_TaxYear = strCommand.Substring(lngStartPos + 1, lngEndPos - lngStartPos - 1)
            mstrTaxYear = str_TaxYear

            ' Repeats the same search, so lngEndPos is unchanged and the variant begins at
            ' lngEndPos + 1.
            lngEndPos = strCommand.IndexOf(",", lngStartPos + 1)
            Dim strVariant As String = strCommand.Substring(lngEndPos + 1)

            Dim alngLen As Integer = strVariant.IndexOf(",", 0)
            Dim avariant As String = strVariant.Substring(0, alngLen)
            ' Kept in myVariant so cmdYes can pick the matching service call after Load has
            ' finished.
            myVariant = avariant

            DisplayFormIcon(Me, avariant)

            ' The offset is lngEndPos + 2 plus the variant's length, which skips the comma after
            ' the variant. In the example that is 8 + 2 + 8 = 18, leaving "BULLETIN,42".
            Dim strNear As String = strCommand.Substring(lngEndPos + 2 + avariant.Length)
            Dim strCoName As String
            Dim str_Bulletin As String = ""
            ' The tail is split at its comma only when "TIN" appears past its first character.
            ' "BULLETIN" matches at index 5, so "BULLETIN,42" gives the name BULLETIN and key 42.
            ' Otherwise the first character is dropped: "x42" gives key 42 and an empty name.
            If strNear.IndexOf("TIN", 0) > 0 Then
                Dim lngLastIndexOf As Integer = strNear.IndexOf(",", 0)
                strCoName = strNear.Substring(0, lngLastIndexOf)
                lng_USERPK = CLng(strNear.Substring(lngLastIndexOf + 1))
            Else
                strCoName = ""
                lng_USERPK = CLng(strNear.Substring(1))
            End If

            Dim strRemotePath As String = My.Computer.Name

            ' Stored for the SetConnection calls that cmdYes and cmdNo make later.
            TaxYear = str_TaxYear

            ' Bulletin mode shows at most the bulletin dialog and then ends the program, so the
            ' version check below is never reached.
            If strCoName = "BULLETIN" Then
                ' TALMEVIK queries the service with the bare tax year, and GALRALIA with
                ' "Galralia" prefixed. DIAMOND and BELDENEX end immediately.
                Select Case avariant
                    Case "TALMEVIK"
                        Dim BulletinChecker As qtacserver.VersionResponse.VersionResponse = New qtacserver.VersionResponse.VersionResponse
                        ' 30000 ms, so each service call waits up to 30 seconds.
                        BulletinChecker.Timeout = 30000
                        BulletinChecker.Proxy = myProxy
                        str_Bulletin = BulletinChecker.BulletinPath(str_TaxYear)
                        strLoginName = BulletinChecker.BulletinNumber(str_TaxYear)
                        ' The bulletin number arrives as text and is reused to build the page
                        ' name: path & "Bulletin7.html" for number 7. Non-numeric text makes CLng
                        ' throw into the general Catch.
                        lngLatestBulletin = CLng(strLoginName)
                        str_Bulletin = str_Bulletin & "Bulletin" & strLoginName & ".html"
                        str_LoginNM = BulletinChecker.BulletinSubject(str_TaxYear)

                    Case "DIAMOND", "BELDENEX"
                        End

                    Case "GALRALIA"
                        Dim BulletinChecker As qtacserver.VersionResponse.VersionResponse = New qtacserver.VersionResponse.VersionResponse
                        BulletinChecker.Timeout = 30000
                        BulletinChecker.Proxy = myProxy
                        str_Bulletin = BulletinChecker.BulletinPath("Galralia" & str_TaxYear)
                        strLoginName = BulletinChecker.BulletinNumber("Galralia" & str_TaxYear)
                        lngLatestBulletin = CLng(strLoginName)
                        str_Bulletin = str_Bulletin & "Bulletin" & strLoginName & ".html"
                        str_LoginNM = BulletinChecker.BulletinSubject("Galralia" & str_TaxYear)

                End Select

                ' Fills lngUserBulletin and blnHideBulletin from tblUser. If no row is found, they
                ' keep 0 and False.
                Call ReturnLatestBulletinNumber(lngUserBulletin, lng_USERPK, blnHideBulletin, str_TaxYear)

                ' For example, a server number of 12 against a stored 11 shows the dialog, while
                ' 12 against 12 does not. A user who has hidden bulletins never sees it.
                If lngLatestBulletin > lngUserBulletin Then
                    If blnHideBulletin = False Then
                        Dim frmMsg As New frmMsg
                        frmMsg.PKUser = lng_USERPK
                        frmMsg.BulletinPath = str_Bulletin
                        frmMsg.BulletinNumber = lngLatestBulletin
                        frmMsg.AppVariant = avariant
                        If str_LoginNM.Length > 0 Then
                            frmMsg.lblSubject.Text = str_LoginNM
                            frmMsg.Text = str_LoginNM
                        End If
                        frmMsg.ShowDialog()
                    End If

                End If

                End

            End If

            ' Fetches the latest version, the download file name (built from the tax year, the PIN
            ' and this machine's name), the info page and the file size. For any other variant
            ' these fields stay Nothing, and the Length checks below then throw into the general
            ' Catch.
            Select Case avariant
                Case "TALMEVIK"
                    Dim VRBuild As qtacserver.VersionResponse.VersionResponse = New qtacserver.VersionResponse.VersionResponse
                    VRBuild.Timeout = 30000
                    VRBuild.Proxy = myProxy
                    mstrLatestVersion = VRBuild.CurrentVersion(str_TaxYear)
                    mstrFilename = VRBuild.Filename(str_TaxYear, mstrPINNumber.Substring(0, 6), strRemotePath)
                    mstrInfoPage = VRBuild.BulletinPath(str_TaxYear) + "bulletin" + VRBuild.BulletinNumber(str_TaxYear) + ".html"
                    mlngFileSize = VRBuild.FileSize(str_TaxYear)

                Case "DIAMOND", "BELDENEX"
                    End

                Case "GALRALIA"
                    Dim VRBuild As qtacserver.VersionResponse.VersionResponse = New qtacserver.VersionResponse.VersionResponse
                    VRBuild.Timeout = 30000
                    VRBuild.Proxy = myProxy
                    mstrLatestVersion = VRBuild.CurrentVersion("Galralia" & str_TaxYear)
                    mstrFilename = VRBuild.Filename("Galralia" & str_TaxYear, mstrPINNumber.Substring(0, 6), strRemotePath)
                    mstrInfoPage = VRBuild.BulletinPath("Galralia" & str_TaxYear) + "bulletin" + VRBuild.BulletinNumber("Galralia" & str_TaxYear) + ".html"
                    mlngFileSize = VRBuild.FileSize("Galralia" & str_TaxYear)

            End Select

            ' When all three values come back empty, a firewall hint is shown and Load returns
            ' without ending. Shown then finds the empty file name and ends the program.
            If mstrLatestVersion.Length = 0 And mstrFilename.Length = 0 And mstrInfoPage.Length = 0 Then
                MsgBox("Your Firewall may be blocking this application from accessing the internet." & vbNewLine & vbNewLine & _
                "This is a known problem with Mcafee Firewall. " & vbNewLine & vbNewLine & _
                "You need to set VersionResponderTALMEVIK0910.exe to 'Allow all' from 'Out bound access only' in program exceptions.")
                Exit Sub
            End If

            ' The tax year is expanded with "20" prefixes, so "1718" reads "Payroll 2017-2018".
            lblText.Text = "Your current version of " + avariant + " Payroll 20" + str_TaxYear.Substring(0, 2) + "-20" + str_TaxYear.Substring(2, 2) + " is " + mstrCurrentVersion + vbNewLine + vbNewLine + _
                  "An updated version of Payroll (" + mstrLatestVersion + ") is available for download." + vbNewLine + vbNewLine + _
                  "We recommend that you install this update now. You will be able to choose " + vbNewLine + _
                  "to RUN the install immediately or SAVE the update file for later installation." + vbNewLine + vbNewLine + _
                  "Do you want to update " & avariant & str_TaxYear & " to v" & mstrLatestVersion & " now?"

            ' For the current version "5.2.0": intLen is 1, the major is 5, strRev is "2.0",
            ' intMinor is 1, and the revision is Substring(2, 1), which is "2".
            Dim intLen As Integer = mstrCurrentVersion.IndexOf(".", 0)

            Dim intCurrentVersion As Integer = CInt(mstrCurrentVersion.Substring(0, intLen))

            Dim strRev As String = mstrCurrentVersion.Substring(intLen + 1)
            Dim intMinor As Integer = strRev.IndexOf(".", 0)

            Dim intCurrentRevision As Integer = CInt(mstrCurrentVersion.Substring(intLen + 1, intMinor))

            ' For a latest version of "5.12.0": intLen is 1, the dot inside "12.0" is at 2,
            ' intStartPosition is 3 and intLength is 2, so the revision is "12". A latest version
            ' with a single dot, such as "5.3", gives a length of -1 and throws.
            intLen = mstrLatestVersion.IndexOf(".", 0)
            Dim intLatestVersion As Integer = CInt(mstrLatestVersion.Substring(0, intLen))
            Dim intLatestRevision As Integer
            Dim intStartPosition As Integer = intLen + mstrLatestVersion.Substring(intLen + 1).IndexOf(".", 0)
            Dim intLength As Integer = intStartPosition - intLen

            intLatestRevision = CInt(mstrLatestVersion.Substring(intLen + 1, intLength))

            ' Only the first two parts are compared, and the program ends only when the majors are
            ' equal. 5.2 against 5.2 ends; 5.1 against 5.2 shows the offer; so does any pair whose
            ' majors differ.
            If intCurrentVersion = intLatestVersion And intCurrentRevision >= intLatestRevision Then
                End
            End If

        Catch ex As System.ArgumentOutOfRangeException

            Dim objWriter As System.IO.StreamWriter
            Try
                ' The log is appended to App_Path()\datafiles\VersionRespError<userkey>.txt,
                ' opened with append set to True.
                objWriter = New System.IO.StreamWriter(App_Path() & "\datafiles\" & "VersionRespError" & CStr(lng_USERPK) & ".txt", True)
                objWriter.Write(Now() & " " & "frmVersionResponder_Load " & ex.Message & vbNewLine)
                objWriter.Close()
                objWriter = Nothing
            Catch Excep As System.ArgumentOutOfRangeException
                objWriter = Nothing
            End Try
            End

        Catch ex As System.Security.SecurityException

            Dim objWriter As System.IO.StreamWriter
            Try
                objWriter = New System.IO.StreamWriter(App_Path() & "\datafiles\" & "VersionRespError" & CStr(lng_USERPK) & ".txt", True)
                objWriter.Write(Now() & " " & "frmVersionResponder_Load " & ex.Message & vbNewLine)
                objWriter.Close()
                objWriter = Nothing
            Catch Excep As System.Security.SecurityException
                objWriter = Nothing
            End Try
            End

        Catch ex As Exception

            ' The message text is matched exactly. Every other failure is only logged before the
            ' program ends.
            Call WriteInnerException(ex, lng_USERPK, "frmVersionResponder_Load")
            If ex.Message = "Unable to connect to the remote server" Then
                MsgBox("Version Responder service is currently not available.")
            End If

            End

        End Try

    End Sub

    ''' <summary>
    ''' Appends one line (time, procedure name, message) to the same per-user log that Load uses.
    ''' Any failure while writing is swallowed, so a call never throws.
    ''' </summary>
    Private Sub WriteInnerException(ByVal exception As Exception, ByVal lngUserPK As Long, ByVal str_PROC_NAME As String)
        Dim objWriter As System.IO.StreamWriter
        Try
            objWriter = New System.IO.StreamWriter(App_Path() & "\datafiles\" & "VersionRespError" & CStr(lngUserPK) & ".txt", True)
            objWriter.Write(Now() & " " & str_PROC_NAME & " " & exception.Message & vbNewLine)
            objWriter.Close()
            objWriter = Nothing
        Catch Excep As Exception
            objWriter = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns the user's stored bulletin number and hide flag through the ByRef arguments. If
    ''' several rows are read, the last one wins. The Finally block sets the result to True whether
    ''' or not the query succeeded.
    ''' </summary>
    Private Function ReturnLatestBulletinNumber(ByRef rlngLatestBulletin As Long, _
                                                ByVal vlngUserPK As Long, ByRef rblnHideBulletin As Boolean, ByVal vstrTaxYear As String) As Boolean
        Dim blnConnected As Boolean
        Dim cmdCommand As New SqlCommand
        Dim cncSQL As SqlConnection = Nothing
        Dim lngLoop As Long
        Dim rdrReader As SqlDataReader

        Try
            lngLoop = 1
            ' Up to ten connection attempts. If all ten fail, the query still runs on whatever
            ' cncSQL holds, and the error is reported by the message box below.
            Do
                blnConnected = SetConnection(cncSQL, vstrTaxYear)
                If blnConnected = True Then
                    Exit Do
                End If
                lngLoop = lngLoop + 1
            Loop Until lngLoop > 10

            cmdCommand = New SqlCommand

            With cmdCommand
                ' The key is a Long, so only digits are concatenated into the SQL text.
                .CommandText = "select lngBulletinNumber,blnHideBulletinMsg from tblUser where lngPKUser = " & vlngUserPK
                .CommandType = CommandType.Text
                .Connection = cncSQL
            End With

            rdrReader = cmdCommand.ExecuteReader
            Do While rdrReader.Read
                rlngLatestBulletin = CLng(rdrReader.Item("lngBulletinNumber"))
                rblnHideBulletin = CBool(rdrReader.Item("blnHideBulletinMsg"))
            Loop
            cncSQL.Close()

        Catch ex As Exception

            MsgBox("Error in ReturnLatestBulletinNumber" & vbNewLine & ex.Message)

        Finally
            ReturnLatestBulletinNumber = True
        End Try

    End Function

    ''' <summary>
    ''' Has two modes, chosen by mblnClosing: start the download, or, once the download is done,
    ''' install it if nobody is logged on. lngErrLine records the last step reached and is shown
    ''' with short error messages.
    ''' </summary>
    Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYes.Click
        Dim cmdCommand As New SqlCommand
        Dim cmd As New SqlCommand
        Dim cncSQL As SqlConnection = Nothing

        Dim lngErrLine As Long

        Try

            Dim strFilename As String = mstrFilename
            Dim arrFirstSplit As String() = strFilename.Split("/")

            ' Takes the last "/" segment, so ".../Setup.exe" becomes "Setup.exe".
            Dim strNewName As String = arrFirstSplit(UBound(arrFirstSplit))

            lngErrLine = 1

            Dim myProcess As New System.Diagnostics.Process
            Dim strCommand As String
            mstrDownLoadPath = App_Path() & "Downloads\" & strNewName
            ' A mapped drive letter is replaced by its UNC path, so "X:\App\Downloads\Setup.exe"
            ' becomes "\\srv\share\App\Downloads\Setup.exe". When LetterToUNC returns the sentinel
            ' text "Drive Letter Not Found", the local path is kept.
            Dim strDriveLetter As String = mstrDownLoadPath.ToString.Substring(0, 2)
            Dim strUNCPath As String = LetterToUNC(strDriveLetter)

            If strUNCPath <> "Drive Letter Not Found" Then
                mstrDownLoadPath = strUNCPath & mstrDownLoadPath.ToString.Substring(2, mstrDownLoadPath.Length - 2)
            End If

            If mblnClosing = False Then

                lngErrLine = 2

                picProgress.Visible = True
                lblText.Text = "Update is Downloading ....." & vbNewLine & vbNewLine & "This may take a few minutes."

                ' Repaints the label and progress picture before the blocking service call below.
                System.Windows.Forms.Application.DoEvents()

                lngErrLine = 3

                Dim strSuccess As String = App_Path() & "datafiles\DownloadSuccessful.txt"

                ' Removes any stale success marker so Timer1 cannot report the old download as
                ' finished.
                If File.Exists(strSuccess) Then File.Delete(strSuccess)

                lngErrLine = 4

                strSuccess = App_Path() & "datafiles\FileAlreadyDownloaded.txt"

                ' The download is recorded on the service under the same tax-year key used in
                ' Load. Failures are swallowed; TALMEVIK shows an empty message box, GALRALIA
                ' shows nothing.
                Select Case myVariant
                    Case "TALMEVIK"
                        Dim VRBuild As qtacserver.VersionResponse.VersionResponse = New qtacserver.VersionResponse.VersionResponse()
                        VRBuild.Proxy = myWebProxy
                        VRBuild.Timeout = 30000
                        Try
                            VRBuild.LogDownload(mstrTaxYear, mstrPINNumber, mstrProductCode)
                        Catch
                            MsgBox("")
                        End Try
                        VRBuild = Nothing

                    Case "GALRALIA"
                        Dim VRBuild As qtacserver.VersionResponse.VersionResponse = New qtacserver.VersionResponse.VersionResponse()
                        VRBuild.Proxy = myWebProxy
                        VRBuild.Timeout = 30000
                        Try
                            VRBuild.LogDownload("Galralia" & mstrTaxYear, mstrPINNumber, mstrProductCode)
                        Catch
                        End Try
                        VRBuild = Nothing

                End Select

                ' The "already downloaded" marker is also cleared, leaving both files for Timer1
                ' to detect afresh.
                If File.Exists(strSuccess) Then File.Delete(strSuccess)

                lngErrLine = 5

                ' Arguments are the server file, the local target and the size, each followed by
                ' "¬".
                strCommand = mstrFilename & "¬" & mstrDownLoadPath & "¬" & mlngFileSize & "¬"

                myProcess = Process.Start(App_Path() & "DownLoadApp.exe ", strCommand)

                If myProcess.Responding = False Then
                End If

                lngErrLine = 6

                ' From here Timer1 polls the marker files and re-enables both buttons. Until then
                ' the user cannot click again.
                Timer1.Enabled = True
                Timer1.Start()

                cmdYes.Enabled = False
                cmdNo.Enabled = False

            Else

                lngErrLine = 7

                Dim blnConnected As Boolean
                Dim blnLoggedOn As Boolean = False
                Dim lngCount As Long = 1
                Dim strPayrollerName As String = ""
                Dim lngFrooty As Long

                ' Ten connection attempts, the same as in ReturnLatestBulletinNumber.
                Do
                    blnConnected = SetConnection(cncSQL, TaxYear)
                    If blnConnected = True Then Exit Do
                    lngCount = lngCount + 1
                Loop Until lngCount > 10

                lngErrLine = 8

                cmdCommand = New SqlCommand
                With cmdCommand
                    .CommandText = "Select * from tblUser where blnLoggedOn = 1"
                    .CommandType = CommandType.Text
                    .Connection = cncSQL
                End With

                lngErrLine = 9

                Dim rdrReader As SqlDataReader = cmdCommand.ExecuteReader

                ' Names are joined with " and ", for example "Ann and Bob". lngFrooty counts the
                ' logged-on users so the message below can choose singular or plural.
                Do While rdrReader.Read

                    If rdrReader.Item("blnLoggedOn") = True Then
                        blnLoggedOn = True
                        If strPayrollerName.Length = 0 Then
                            strPayrollerName = rdrReader.Item("struserName")
                        Else
                            strPayrollerName = strPayrollerName & " and " & rdrReader.Item("struserName")
                        End If
                        lngFrooty = lngFrooty + 1
                    End If

                Loop

                lngErrLine = 10

                If blnLoggedOn = False Then
                    ' With nobody logged on, the downloaded file is started through the shell and
                    ' the program ends at once.
                    myProcess = Process.Start(mstrDownLoadPath)
                    End
                Else
                    If lngFrooty = 1 Then
                        MsgBox("User " & strPayrollerName & " is logged on to the payroll. " _
                               & vbNewLine & vbNewLine & _
                               "Everyone must log off before an upgrade can be run.")
                    Else
                        MsgBox("Users " & strPayrollerName & " are logged on to the payroll. " & vbNewLine & vbNewLine & _
                               "Everyone must log off before an upgrade can be run.")
                    End If
                End If

                cncSQL.Close()
            End If

            ' Set after either branch. After a download is started this is already True, so the
            ' next enabled Yes click takes the install branch.
            mblnClosing = True


        Catch ex As Exception

            ' Any error starting with that 69-character text is ignored silently. Messages of 69
            ' characters or fewer are shown with the step number, and longer ones without it.
            If ex.Message.Length > 69 Then
                If ex.Message.Substring(0, 69) = "Could not complete operation since a file already exists in this path" Then
                Else
                    MsgBox("Error in cmdYes" & vbNewLine & ex.Message)
                End If
            Else
                MsgBox("Error in cmdYes" & vbNewLine & ex.Message & " Error Code : " & CStr(lngErrLine))
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Postpones the update: the reminder date is set to one week from now and the download path,
    ''' or "" before any download, is saved. Every path through this handler ends the program.
    ''' </summary>
    Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click
        Dim blnConnected As Boolean
        Dim cmdSQLCmd As New SqlCommand
        Dim cmdUpdate As New SqlCommand
        Dim cncSQL As SqlConnection = Nothing
        Dim lngLoop As Long
        Dim lngRows As Long
        Dim strMsg As String = ""

        Try
            lngLoop = 1
            Do
                blnConnected = SetConnection(cncSQL, TaxYear)
                If blnConnected = True Then Exit Do
                lngLoop = lngLoop + 1
            Loop Until lngLoop > 10

            cmdSQLCmd = New SqlCommand

            With cmdSQLCmd
                ' The date is written in month-first order inside quotes as a literal, not as a
                ' parameter.
                .CommandText = "Update tblConfiguration" & _
                               " set dtmVersionReminder = '" & Format(DateAdd(DateInterval.WeekOfYear, 1, Now), gstr_US_DATE_FORMAT) & "'" & _
                               " Where lngPKConfiguration = 1"
                .CommandType = CommandType.Text
                .Connection = cncSQL
            End With

            lngRows = cmdSQLCmd.ExecuteNonQuery
            cmdSQLCmd.Dispose()
            cmdSQLCmd = Nothing

            cmdUpdate = New SqlCommand

            With cmdUpdate
                .CommandText = "Update tblConfiguration" & _
                               " set strLatestDownloadedVersion = @strLatestDownloadedVersion" & _
                               " Where lngPKConfiguration = 1"
                .Parameters.AddWithValue("@strLatestDownloadedVersion", If(mstrDownLoadPath, ""))
                .CommandType = CommandType.Text
                .Connection = cncSQL
            End With
            lngRows = cmdUpdate.ExecuteNonQuery
            cncSQL.Close()

            ' Before any download it ends quietly. After one, it first tells the user where the
            ' file was saved.
            If mblnClosing = False Then

                End

            Else

                MsgBox("The latest version is in path " & mstrDownLoadPath & vbNewLine & _
                       "You can access it from Menu Admin - Install Latest Update.")

                mblnClosing = True

                End

            End If

        Catch ex As Exception
            MsgBox("Error in cmdNo" & vbNewLine & ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Polls two marker files that this form only deletes and never writes. The success file takes
    ''' precedence. While neither exists, the timer keeps ticking with no time limit.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If File.Exists(App_Path() & "datafiles\DownloadSuccessful.txt") Then
                picProgress.Visible = False
                lblText.Text = "Download complete." & vbNewLine & vbNewLine & _
                               "You must log off all users to install the update. " & vbNewLine & vbNewLine & _
                               "Do you wish to install the update now?" & vbNewLine & vbNewLine & _
                               "The update has been downloaded to " & vbNewLine & mstrDownLoadPath & vbNewLine & vbNewLine & _
                               "If this is a client installation of TALMEVIK then please run the update from the server."

                ' Arms install mode and re-enables the buttons, so the next Yes click checks for
                ' logged-on users and runs the file.
                mblnClosing = True
                picProgress.Visible = False
                cmdYes.Enabled = True
                cmdNo.Enabled = True

                Timer1.Enabled = False
                Timer1.Stop()

            Else
                ' This branch matches the success branch except for its wording and the first
                ' line, which it keeps visible.
                If File.Exists(App_Path() & "datafiles\FileAlreadyDownloaded.txt") Then

                    lblText.Text = "File already downloaded." & vbNewLine & vbNewLine & _
                                    "Do you wish to install the update?" & vbNewLine & vbNewLine & _
                                   "(You must close the payroll to install the update.)" & vbNewLine & vbNewLine & _
                                   "The update has been downloaded to " & vbNewLine & mstrDownLoadPath & vbNewLine & vbNewLine & _
                                   "If this is a client installation of TALMEVIK then please run the update from the server."

                    mblnClosing = True
                    picProgress.Visible = False
                    cmdYes.Enabled = True
                    cmdNo.Enabled = True

                    Timer1.Enabled = False
                    Timer1.Stop()

                End If
            End If

        Catch ex As Exception

            MsgBox("Error in Timer " & vbNewLine & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Ends the program when Load finished without a file name. This happens, for example, after
    ''' the firewall message, where Load returns instead of ending.
    ''' </summary>
    Private Sub frmVersionResponder_Shown(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles Me.Shown

        If mstrFilename Is Nothing Then End

        If mstrFilename.Length = 0 Then End

    End Sub

End Class
