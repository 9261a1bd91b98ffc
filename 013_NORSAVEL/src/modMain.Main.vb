' Starts the payroll application. It confirms that the settings file beside the executable exists,
' copies that file's options into the shared global data object, opens the database through the
' shared data-access object, and loads the configuration and tax year. It then fixes the thread
' culture to en-GB, shows the variant's splash, and compares the executable's minor version with
' the database's, either stopping or running an external upgrade program. Registration then
' chooses between a signed-on path, a demo setup and a PIN re-entry form, and reminder dialogs and
' an external responder process may follow before the main form opens. gobjGlobalData and
' gobjVELRERIX carry all state between these steps, and any runtime error jumps to the handler at
' the end of Main.
Option Strict Off
Option Explicit On

Imports System.IO
Imports ADODB
Imports VELRERIX
Imports VELRERIX.clsQTACBL
Imports VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum

Partial Module modMain

    ''' <summary>
    ''' Runs the whole startup in one pass. Each End statement below terminates the process at once,
    ''' while Exit Sub or reaching the end returns normally. The data-access object gets its time
    ''' delay and cursor location before ConnectToDatabase is called. The culture is switched to
    ''' en-GB before any of the day/month date strings further down are parsed or formatted.
    ''' </summary>
    Public Sub Main()

        Dim blnOK As Boolean
        Dim blnContinue As Boolean
        Dim objCompanys As clsCompanys
        Dim objRegistration As New clsRegistration
        Dim objConfigurations As clsConfigurations
        Dim objLUTaxYears As New clsLUTaxYears
        Dim strMsg As String
        Dim dateMinWOTDate As Date
        Dim objUser As clsUser
        Dim strOSVersion As String
        Dim lngSuccess As Long
        ' strString is reused: first as the text buffer for the TimeDelay and UmbrellaTimeDelay
        ' settings, later as the "TRUE" marker recording that a backup was taken before an
        ' upgrade.
        Dim strString As String = ""
        Dim intReply As Integer
        Dim strQC21payslip2 As String = ""
        Dim strUseCrystalP60 As String = ""
        Dim strCrystalP45 As String = ""
        Dim frmBackup1 As frmBackup
        Dim lngHandle As Integer
        Dim strDays As String
        Dim strRegistrationPINNumber As String = ""
        Dim blnProductRegistered As Boolean
        Dim intDaysLeft As Integer
        Dim blnPinNumberValid As Boolean
        Dim strPINNumber As String = ""
        Dim frmHMRC1 As frmHMRC
        Dim lngTimeDay As Long
        Dim frmStartup1 As frmStartup
        Dim objUsers As clsUsers
        Dim strMailerCreationProgram As String = ""
        Dim strVersionResponderArgs As String
        Dim strProductID As String
        Dim strRegistrationCode As String = ""
        Dim strPINOSVersion As String = ""
        Dim strString1 As String = ""
        Dim frmMDI1 As frmMDI
        Dim strDatabaseName As String = ""
        Dim strLinkToIRPayslipMessage As String = ""
        Dim strToolName As String = ""
        Dim strOperatingSystem As String = ""
        Dim strProduct As String = ""
        Dim strHostName As String = ""
        Dim strDatabaseIPAddress As String = ""
        Dim strDatabaseVersion As String
        Dim strUpgradedDatabaseVersion As String = ""
        Dim strEXEVersion As String
        Dim strAriesFax As String = ""
        Dim strRegistered As String = ""
        Dim strHMRCEMP9 As String = ""
        Dim strWork As String = ""
        Dim strReportHistory As String = ""
        Dim blnMailer As Boolean
        Dim VersionResponder As Process
        Dim strUserName As String = ""
        Dim strPassword As String = ""
        Dim strDomain As String = ""
        Dim strIPAddress As String = ""
        Dim strStartUpScreenDisplayStyle As String = ""
        Dim rsCompanies As Recordset
        Dim objCursorLocationEnum As CursorLocationEnum
        Dim objReportOPHZ1 As qgOPHZ1 = qgOPHZ1.qgCET
        Dim objReportP45 As qgReportAlignment
        ' The initial 1 is not copied to the global when the RTISubDelay key is absent, because
        ' the assignment sits inside the successful-read branch.
        Dim intRTISubDelay As Integer = 1
        Dim lngEXEMinorVersion As Integer
        Dim lngDatabaseMinorVersion As Integer
        Dim lngRevision As Long
        Dim lngReturnCode As Integer
        Dim lngSecondOfMinute As Integer
        ' From here any runtime error, including one raised inside a called procedure that does
        ' not handle it, transfers to Main_Error. There is no Resume, so Main ends once the
        ' handler has reported the error.
        On Error GoTo Main_Error


        ' Today is captured once. The demo day count, the default demo end date and the
        ' system-date prompt all use this value rather than reading the clock again.
        dateMinWOTDate = Today
        gobjGlobalData = New clsGlobalData
        gobjMessage = New NORMEVEX.Message.clsMessage

        gobjGlobalData.TALMEVIKSystemDate = Today
        gobjGlobalData.DateSeparator = DateSeparator()
        ' Builds the tax-year label from the literal year, a hyphen and that year plus one. Val
        ' turns the text into a number, so the addition is arithmetic before ToString joins it to
        ' the label.
        gobjGlobalData.EYUTaxYear = "2016-" & (Val("2016") + 1).ToString

        gobjGlobalData.EmployeeSelectionType = enmEmployeeTypeSelection.qgETSAll

        ' When a "TALMEVIK DEV MSG" folder sits beside the executable, each of these checks shows
        ' a step-by-step message box. Without the folder they do nothing.
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("Start Main")
        End If

        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("Check Payroll ini")
        End If

        ' Every later GetINIFileString call reads this file, so a missing file shows a message and
        ' End stops the process before any form opens.
        If Not My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini") Then

            ' Only the executable's file name is tested below, not its folder, so a folder whose
            ' name contains one of the markers does not change the chosen text.
            strStartUpScreenDisplayStyle = System.IO.Path.GetFileName(System.Windows.Forms.Application.ExecutablePath)

            ' The help-desk text is chosen by the executable's file name. Contains is
            ' case-sensitive and the tests run in this order, so a name containing "GALRALIA" wins
            ' over one also containing "DD", and only a lower-case "pastel" matches.
            If strStartUpScreenDisplayStyle.Contains("GALRALIA") Then
                strMsg = My.Application.Info.DirectoryPath _
                            & "\Payroll.ini is missing" & vbCrLf & vbCrLf _
                            & "Please contact the Help Desk for assistance on 0117 4960111."

            Else
                If strStartUpScreenDisplayStyle.Contains("DD") Then
                    strMsg = My.Application.Info.DirectoryPath _
                                & "\Payroll.ini is missing" & vbCrLf & vbCrLf _
                                & "Please contact the Help Desk for assistance on 0808 1570222."
                Else
                    If strStartUpScreenDisplayStyle.Contains("pastel") Then
                        strMsg = My.Application.Info.DirectoryPath _
                                    & "\Payroll.ini is missing" & vbCrLf & vbCrLf _
                                    & "Please contact the Help Desk for assistance on 0161 4960333."

                    Else
                        strMsg = My.Application.Info.DirectoryPath _
                                    & "\Payroll.ini is missing" & vbCrLf & vbCrLf _
                                    & "Please contact the Help Desk for assistance on 0117 4960444."

                    End If
                End If
            End If


            MsgBox(strMsg, MsgBoxStyle.Exclamation, "Payroll.ini Check")
            End
        End If

        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("Before frmInitial.Show()")
        End If

        ' The initial form is shown modelessly, and the DoEvents below lets it paint before the
        ' blocking work that follows. It is closed only inside the SetApplicationVariant success
        ' branch.
        frmInitial.Show()

        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("After frmInitial.Show()")
        End If


        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("Before System.Windows.Forms.Application.DoEvents()")
        End If

        System.Windows.Forms.Application.DoEvents()

        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("After System.Windows.Forms.Application.DoEvents()")
        End If


        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("Before Get database name")
        End If


        blnOK = GetDatabaseName(strDatabaseName)


        ' Drops the last four characters and upper-cases the rest, e.g. "Payroll.dat" gives
        ' "PAYROLL". A name shorter than four characters makes the length negative, so Left raises
        ' an error and control goes to Main_Error.
        gobjGlobalData.AppVariant = UCase(Left(strDatabaseName, Len(strDatabaseName) - 4))


        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("Get time delay")
        End If

        ' Val reads the leading number of the setting and gives 0 for text that does not start
        ' with one, e.g. "450" gives 450 and "abc" gives 0. Without the key the delay is 300, and
        ' the value is handed to the data-access object before connecting.
        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                            "Database", "TimeDelay", strString) Then
            lngTimeDay = Val(strString)
        Else
            lngTimeDay = 300
        End If

        ' A missing key sets the umbrella delay to 0 rather than keeping an earlier value.
        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                            "Database", "UmbrellaTimeDelay", strString) Then
            gobjGlobalData.UmbrellaTimeDelay = Val(strString)
        Else
            gobjGlobalData.UmbrellaTimeDelay = 0
        End If


        ' The flag settings here and below follow one rule: exactly "Y" (case-sensitive) sets
        ' True, any other value sets False, and a missing key leaves the global's existing value
        ' untouched. GrossUpIfNegativeTax alone is forced to False when its key is missing.
        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                    "Database", "MarginAdj", strWork) Then
            If strWork = "Y" Then
                gobjGlobalData.MarginAdj = True
            Else
                gobjGlobalData.MarginAdj = False
            End If
        End If

        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                    "Database", "ShowEYUOption", strWork) Then
            If strWork = "Y" Then
                gobjGlobalData.ShowEYUOption = True
            Else
                gobjGlobalData.ShowEYUOption = False
            End If
        End If

        ' The payslip name format is copied as raw text with no check, and a missing key keeps the
        ' previous format.
        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                   "Database", "PayslipNameFormat", strWork) Then
            gobjGlobalData.PayslipNameFormat = strWork
        End If


        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                "Database", "GrossUpIfNegativeTax", strString1) Then
            If strString1 = "Y" Then
                gobjGlobalData.GrossUpIfNegativeTax = True
            Else
                gobjGlobalData.GrossUpIfNegativeTax = False
            End If
        Else
            gobjGlobalData.GrossUpIfNegativeTax = False
        End If

        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
        "Database", "NoRightMarginQC01", strRegistered) Then
            If strRegistered = "Y" Then
                gobjGlobalData.NoRightMarginQC01 = True
            Else
                gobjGlobalData.NoRightMarginQC01 = False
            End If
        End If

        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                            "Database", "NewMailerPayslip", strAriesFax) Then
            If strAriesFax = "Y" Then
                gobjGlobalData.NewMailerPayslip = True
            Else
                gobjGlobalData.NewMailerPayslip = False
            End If
        End If

        ' RTISubDelay is assigned only when the key is read, so without the key the global keeps
        ' whatever value it already had.
        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                            "Database", "RTISubDelay", intRTISubDelay) Then
            gobjGlobalData.RTISubDelay = intRTISubDelay
        End If

        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("Get cursor location")
        End If

        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                            "Database", "IRRemPrinter", strProduct) Then
            If strProduct = "Y" Then
                gobjGlobalData.IRRemPrinter = True
            Else
                gobjGlobalData.IRRemPrinter = False
            End If
        End If

        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                           "Database", "QC01Landscape", strOperatingSystem) Then
            If strOperatingSystem = "Y" Then
                gobjGlobalData.QC01Landscape = True
            Else
                gobjGlobalData.QC01Landscape = False
            End If
        End If

        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                            "Database", "IgnorePaperOrientation", strToolName) Then
            If strToolName = "Y" Then
                gobjGlobalData.IgnorePaperOrientation = True
            Else
                gobjGlobalData.IgnorePaperOrientation = False
            End If
        End If

        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                    "Database", "DisableDisposeReport", strDatabaseIPAddress) Then
            If strDatabaseIPAddress = "Y" Then
                gobjGlobalData.DisableDisposeReport = True
            Else
                gobjGlobalData.DisableDisposeReport = False
            End If
        End If

        ' The comparison ignores case, so "client" and "Server" both match. Any other text and a
        ' missing key both give a client-side cursor; for example "server " with a trailing space
        ' is not "SERVER" and so yields client.
        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                    "Database", "CursorLocation", strHostName) Then
            If strHostName.ToUpper = "CLIENT" Then
                objCursorLocationEnum = CursorLocationEnum.adUseClient
            Else
                If strHostName.ToUpper = "SERVER" Then
                    objCursorLocationEnum = CursorLocationEnum.adUseServer
                Else
                    objCursorLocationEnum = CursorLocationEnum.adUseClient
                End If
            End If
        Else
            objCursorLocationEnum = CursorLocationEnum.adUseClient
        End If

        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                            "Database", "UseCrystalDotmatrixPayslip", strPINNumber) Then
            If strPINNumber = "Y" Then
                gobjGlobalData.UseCrystalDotmatrixPayslip = True
            Else
                gobjGlobalData.UseCrystalDotmatrixPayslip = False
            End If
        End If

        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("After Get database name")
        End If

        ' A temporary variant holding only a generic title is installed before the connection
        ' attempt. The application title is replaced further down once SetApplicationVariant
        ' succeeds.
        gobjGlobalData.CurrentVariant = New clsVariant
        gobjGlobalData.CurrentVariant.ApplicationTitle = "Payroll Database Connection"

        ' The shared data-access object is created here and receives the delay and cursor setting
        ' before any database call is made through it.
        gobjVELRERIX = New clsQTACBL
        gobjVELRERIX.TimeDelay = lngTimeDay
        gobjVELRERIX.CursorLocationProperty = objCursorLocationEnum

        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("Prepare to connect to DB")
        End If

        ' All remaining startup runs only after a successful connection. A failure falls to the
        ' final Else, shows a message and returns without opening the main form.
        If ConnectToDatabase() Then

            If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("Connection successful")
            End If


            objConfigurations = New clsConfigurations
            ' The configuration table is read in full and its first row (the collection is indexed
            ' from 1) becomes the current configuration. Later steps read the version, demo dates,
            ' suppression flags and credentials from it.
            If gobjVELRERIX.TorteTecSelectEntities("Configuration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objConfigurations) Then
                gobjGlobalData.CurrentConfiguration = objConfigurations(1)
            End If

            objLUTaxYears = New clsLUTaxYears
            ' The tax year comes from the first entry the latest-selection returns. If this
            ' query's stored procedure is missing, the resulting error is the one Main_Error
            ' answers by launching the upgrade program.
            If gobjVELRERIX.TorteTecSelectEntityLatest("LUTaxYear", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objLUTaxYears) Then
                gobjGlobalData.TaxYear = objLUTaxYears(1).TaxYear
            End If


            If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("SetApplicationVariant()")
            End If

            'Set up information relating to the application
            If SetApplicationVariant() Then
                ' Everything up to the DoEvents at the end of this block, including the culture
                ' change and the splash, runs only when SetApplicationVariant returns True.
                gobjGlobalData.ApplicationTitle = gobjGlobalData.CurrentVariant.ApplicationTitle
                'Unload the splash screen
                frmInitial.Close()

                ' The short date pattern is tested before the culture is replaced below, so the
                ' warning reflects the PC's own regional setting. After the replacement this test
                ' could not fail.
                If System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern <> "dd/MM/yyyy" Then
                    Dim frmwebll As New frmWebLinkMsg
                    frmwebll.lblHeaderTitle.Text = "Warning Message"
                    frmwebll.txtMsg.Text = "  The date settings on this PC are not in the correct UK format." & vbNewLine _
                                            & "  Please adjust before continuing." & vbNewLine & vbNewLine _
                                            & "  If you are not sure how to do this please click here."
                    frmwebll.txtLinkLabel.Text = "http://www.payroll.example/knowledgebase/region-settings/"
                    frmwebll.ShowDialog()
                    frmwebll = Nothing
                End If

                'set the date format to dd/mm/yyyy
                System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-GB")
                ' With the en-GB culture and these patterns in place, later CDate and date-to-text
                ' conversions on this thread read and write day/month/year. The cut-off dates and
                ' the demo end date below rely on that order.
                System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.DateSeparator = "/"
                System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.LongDatePattern = "dd/MM/yyyy"
                System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"

                If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("Check if product is registered.")
                End If

                'Check if product is registered
                blnOK = IsProductRegistered(objRegistration)

                ' Each variant shows its own splash form and picks a help file name. The same
                ' variant test closes the matching splash after the reports load.
                Select Case gobjGlobalData.CurrentVariant.VariantType
                    Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                        frmSplash.Show()
                        lngHandle = frmSplash.Handle.ToInt32
                        strReportHistory = My.Application.Info.DirectoryPath & "\TalmevikHelp.chm"

                    Case modEnums.qgAppVariantEnum.qgAppVariantDDPay
                        frmSplashDD.Show()
                        lngHandle = frmSplashDD.Handle.ToInt32
                        strReportHistory = My.Application.Info.DirectoryPath & "\DDPayHelp.chm"

                    Case GalneRen.Payroll.Enums.VariantType.Galralia
                        frmSplashGalralia.Show()
                        lngHandle = frmSplashGalralia.Handle.ToInt32
                        strReportHistory = My.Application.Info.DirectoryPath & "\GalraliaPayHelp.chm"

                    Case GalneRen.Payroll.Enums.VariantType.Pastel
                        frmSplashPastel.Show()
                        lngHandle = frmSplashPastel.Handle.ToInt32
                        strReportHistory = My.Application.Info.DirectoryPath & "\PastelPayHelp.chm"

                End Select

                Select Case gobjGlobalData.CurrentVariant.VariantType
                    Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                        strReportHistory = My.Application.Info.DirectoryPath & "\TalmevikHelp.chm"

                    Case modEnums.qgAppVariantEnum.qgAppVariantDDPay
                        strReportHistory = My.Application.Info.DirectoryPath & "\DDPayHelp.chm"

                    Case GalneRen.Payroll.Enums.VariantType.Galralia
                        strReportHistory = My.Application.Info.DirectoryPath & "\GalraliaPayHelp.chm"

                End Select


                If Dir(strReportHistory) <> "" Then
                End If

                System.Windows.Forms.Application.DoEvents()

            End If

            ' A blank user object is installed so that later reads of CurrentUser have an object,
            ' including on paths that never show the sign-on dialog.
            gobjGlobalData.CurrentUser = New clsUser

            ' Both helpers return version text and set the minor-version variables compared below.
            ' lngRevision is reset to 0 before each EXE call.
            strDatabaseVersion = DatabaseMajorMinorVersion(lngDatabaseMinorVersion)

            lngRevision = 0

            strEXEVersion = EXEMajorMinorVersion(lngEXEMinorVersion, lngRevision)

            ' A SKIPDBVERSIONTEST folder beside the executable bypasses the comparison and the
            ' upgrade entirely and only shows the version numbers.
            If Not (Directory.Exists(My.Application.Info.DirectoryPath & "\SKIPDBVERSIONTEST")) Then

                If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("Test version to see if database needs upgrading")
                End If

                ' Only the minor numbers are compared. An executable older than the database
                ' cannot continue: the user is offered the update page, an audit record is written
                ' whatever the reply, and End stops the process.
                If lngEXEMinorVersion < lngDatabaseMinorVersion Then
                    If gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.Galralia Then
                        strMsg = "The database version is more recent than the EXE version." & vbCrLf & vbCrLf & "You are running an old EXE version."
                        strPINOSVersion = "0117 4960111"
                    Else
                        If gobjGlobalData.CurrentVariant.VariantType = modEnums.qgAppVariantEnum.qgAppVariantDDPay Then
                            strMsg = "The database version is more recent than the EXE version." & vbCrLf _
                                                 & "You are running an old EXE version." & vbCrLf & vbCrLf _
                                                 & "Please contact the Help Desk on 0808 1570222 for the latest version of the EXE program."


                        Else
                            If gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.Pastel Then
                                strMsg = "The database version is more recent than the EXE version." & vbCrLf _
                                                     & "You are running an old EXE version." & vbCrLf & vbCrLf _
                                                     & "Please contact the Help Desk on 0161 4960333 for the latest version of the EXE program."


                            Else
                                strPINOSVersion = "0117 4960444"
                                strMsg = "The database version is more recent than the EXE version." & vbCrLf & vbCrLf _
                                                 & "You are running an old EXE version."

                            End If

                        End If
                    End If
                    ' Appends the download question to whichever variant text was chosen. The
                    ' reply decides only whether the update page opens.
                    strMsg = strMsg & vbCrLf & vbCrLf _
                                        & "Do you wish to obtain the latest version of " _
                                        & Application.ProductName & " ?"

                    intReply = MsgBox(strMsg, MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)

                    If intReply = vbYes Then

                        ' A missing registration object, or one without a first PIN group, gives
                        ' the fixed code. Otherwise the code is group 1 followed by the first two
                        ' characters of group 2, and Substring raises an error if group 2 is
                        ' shorter than two characters.
                        If Not (objRegistration Is Nothing) Then
                            If objRegistration.RegistrationPINGroup1 Is Nothing Then
                                strRegistrationCode = "100000"
                            Else
                                strRegistrationCode = objRegistration.RegistrationPINGroup1 & objRegistration.RegistrationPINGroup2.Substring(0, 2)
                            End If
                        Else
                            strRegistrationCode = "100000"
                        End If
                        ' The form is created to supply a window handle to ShellExecute, which
                        ' asks the shell to open the page with its default handler.
                        frmHMRC1 = New frmHMRC

                        If gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.Galralia Then
                            ShellExecute(frmHMRC1.Handle.ToInt32, "open", "http://www.payroll.example/knowledgebase/update-guide/", vbNullString, "", 0)
                            frmHMRC1 = Nothing
                        Else
                            ShellExecute(frmHMRC1.Handle.ToInt32, "open", "http://www.payroll.example/knowledgebase/update-guide/", vbNullString, "", 0)
                            frmHMRC1 = Nothing
                        End If


                    End If


                    ' DatabaseVersion() and EXEVersion() are called again for the full version
                    ' strings, while strDatabaseVersion still holds the text read before the
                    ' check.
                    blnOK = InsertAuditRecord(-1, -1, "*** The database version is newer than the EXE version." _
                                                      & " Database version: " & DatabaseVersion() _
                                                      & " Old Database version " & strDatabaseVersion _
                                                      & ". EXE Version: " _
                                                      & EXEVersion() _
                                                      & " ***", "", "", "", True)

                    End
                End If

                ' A newer executable means the database is upgraded before use, and the user is
                ' first asked about taking a backup.
                If lngEXEMinorVersion > lngDatabaseMinorVersion Then
                    strDays = "The database is about to be updated." & vbCrLf _
                            & vbCrLf _
                            & "Would you like to take a backup before this update ?"

                    lngReturnCode = MsgBox(strDays, MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question,
                                            gobjGlobalData.ApplicationTitle)

                    ' blnContinue is cleared only when the backup form reports other users logged
                    ' on; the other replies leave it True and so lead to the upgrade.
                    blnContinue = True

                    Select Case lngReturnCode

                        Case MsgBoxResult.Yes

                            frmBackup1 = New frmBackup
                            With frmBackup1
                                .cmdRestore.Enabled = False
                                .ShowDialog()
                                ' Other users being logged on cancels the upgrade. A backup taken
                                ' is remembered in strString so that the archive date is updated
                                ' once the upgrade has succeeded.
                                If .OtherUsersLoggedOn Then blnContinue = False
                                If .BackupTaken Then
                                    strString = "TRUE"
                                End If
                            End With
                            frmBackup1 = Nothing

                        Case MsgBoxResult.No

                        Case MsgBoxResult.Cancel

                            Tidyup()

                    End Select

                    If blnContinue Then
                        ' The connection is closed before the external upgrade program starts and
                        ' is reopened only after that program exits, so this process holds no
                        ' connection during the upgrade.
                        gobjVELRERIX.TorteTecCloseConnection()

                        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("Run database upgrade")
                        End If


                        VersionResponder = New Process
                        strProductID = My.Application.Info.DirectoryPath
                        ' Process.Start raises an error when the program file is absent, which
                        ' lands in Main_Error. When the program is running, WaitForExit blocks
                        ' startup until the upgrade finishes.
                        VersionResponder = Process.Start(strProductID & "\DatabaseUpgrade1718EXE.exe")


                        If Not VersionResponder.Responding Then
                            strMsg = "The Database Upgrade could not be run"
                            DisplayWarningMessage(strMsg)
                            End
                        Else
                            VersionResponder.WaitForExit()
                        End If


                        'attempt to connect
                        If Not ConnectToDatabase() Then
                            ' Without a new connection the process stops. Otherwise the
                            ' configuration is read again, so later checks see the upgraded
                            ' database's values.
                            MsgBox("Could not connect to database")
                            End
                        End If

                        objConfigurations = New clsConfigurations
                        If gobjVELRERIX.TorteTecSelectEntities("Configuration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objConfigurations) Then
                            gobjGlobalData.CurrentConfiguration = objConfigurations(1)
                        End If

                        ' The archive date is updated only after reconnecting, and only when the
                        ' backup form reported a backup.
                        If strString = "TRUE" Then
                            UpdateTheArchiveDate()
                        End If

                        ' The versions are read again after the upgrade. If the minor numbers
                        ' still differ, a warning and an audit record are written and End stops
                        ' the process, so the main form never opens on a mismatched database.
                        strUpgradedDatabaseVersion = DatabaseMajorMinorVersion(lngDatabaseMinorVersion)

                        lngRevision = 0

                        strEXEVersion = EXEMajorMinorVersion(lngEXEMinorVersion, lngRevision)

                        If lngEXEMinorVersion <> lngDatabaseMinorVersion Then
                            If gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.Galralia Then
                                strMsg = "The database version is older than the EXE version." & vbCrLf _
                                                     & "Please contact the Help Desk on 0117 4960111 for the latest version of the Database Upgrade program."


                            Else
                                If gobjGlobalData.CurrentVariant.VariantType = modEnums.qgAppVariantEnum.qgAppVariantDDPay Then
                                    strMsg = "The database version is older than the EXE version." & vbCrLf _
                                                         & "Please contact the Help Desk on 0808 1570222 for the latest version of the Database Upgrade program."


                                Else
                                    If gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.Pastel Then
                                        strMsg = "The database version is older than the EXE version." & vbCrLf _
                                                                 & "Please contact the Help Desk on 0161 4960333 for the latest version of the Database Upgrade program."


                                    Else
                                        strMsg = "The database version is older than the EXE version." & vbCrLf _
                                                & "Please contact the Help Desk on 0117 4960444 for the latest version of the Database Upgrade program."

                                    End If

                                End If
                            End If

                            DisplayWarningMessage(strMsg)


                            blnOK = InsertAuditRecord(-1, -1, "*** The database version is older than the EXE version." _
                                                              & " Database version: " & DatabaseVersion() _
                                                              & " Old Database version " & strDatabaseVersion _
                                                              & ". EXE Version: " _
                                                              & EXEVersion() _
                                                              & " ***", "", "", "", True)

                            End
                        End If

                        ' Reached only when the upgrade brought the minor numbers level. The audit
                        ' text records both the new and the old database version.
                        blnOK = InsertAuditRecord(-1, -1, "*** Database Upgraded to " & DatabaseVersion() _
                                                        & " from " & strDatabaseVersion _
                                                        & ". EXE Version is " _
                                                        & EXEVersion() _
                                                        & " ***", "", "", "", True)


                    End If
                End If

            Else

                ' Shown only in the skip-folder case: it displays the configuration's version
                ' beside the application's, and the minor numbers have already been computed
                ' above.
                MsgBox("Database full version number    = " & gobjGlobalData.CurrentConfiguration.Version & vbNewLine _
                            & "Application full version number = " _
                            & My.Application.Info.Version.Major & "." _
                            & My.Application.Info.Version.Minor & "." _
                            & My.Application.Info.Version.Revision & vbNewLine _
                            & "Database Minor version          = " & lngDatabaseMinorVersion & vbNewLine _
                            & "Application Minor version       = " & lngEXEMinorVersion)

            End If

            lngSecondOfMinute = Second(Now)

            If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("Load frmMDI")
            End If


            frmMDI1 = New frmMDI

            If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("After Load frmMDI")
            End If

            ' These report and form settings are read after the version checks. As with the
            ' earlier flags, a missing key keeps the existing global value.
            If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                        "Database", "ReportOPHZ1", objReportOPHZ1) Then
                gobjGlobalData.ReportOPHZ1 = objReportOPHZ1
            End If

            If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                        "Database", "ReportP45", objReportP45) Then
                gobjGlobalData.ReportP45 = objReportP45
            End If

            If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
                        "Database", "QC21payslip2", strQC21payslip2) Then
                If strQC21payslip2 = "Y" Then
                    gobjGlobalData.SelfSeal2 = True
                Else
                    gobjGlobalData.SelfSeal2 = False
                End If
            End If

            If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
            "Database", "UseCrystalP60", strUseCrystalP60) Then
                If strUseCrystalP60 = "Y" Then
                    gobjGlobalData.CrystalP60 = True
                Else
                    gobjGlobalData.CrystalP60 = False
                End If
            End If

            If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
            "Database", "UseCrystalP45", strCrystalP45) Then
                If strCrystalP45 = "Y" Then
                    gobjGlobalData.CrystalP45 = True
                Else
                    gobjGlobalData.CrystalP45 = False
                End If
            End If

            If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini",
              "Database", "UseTalmevikPrinterForm", strHMRCEMP9) Then
                ' Unlike the other flags, UCase lets "y" count as well as "Y".
                If UCase(strHMRCEMP9) = "Y" Then
                    gobjGlobalData.UseTalmevikPrinterForm = True
                Else
                    gobjGlobalData.UseTalmevikPrinterForm = False
                End If
            End If


            If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("Is product registered and does it have a valid PIN Number ?")
            End If

            'Is product registered and does it have a valid PIN Number ?
            CheckRegistration(objRegistration, blnProductRegistered, strRegistrationPINNumber,
                                                    blnPinNumberValid, intDaysLeft)
            ' The user collection is created once here and filled by the user selections in both
            ' registration branches below.
            objUsers = New clsUsers

            strOSVersion = GetOSVersion()

            ' Reports are loaded only when the configuration asks for it and the OS text names
            ' neither of the two older Windows versions tested.
            If gobjGlobalData.CurrentConfiguration.ReportInitialise And
                                strOSVersion <> "Windows 98" And
                                        strOSVersion <> "Windows Millennium" Then

                If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("Before LoadReport")
                End If

                LoadReport()

                If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("After LoadReport")
                End If

            End If

            ' Closes the same splash that was opened for the variant earlier; the reports were
            ' loaded while it was still showing.
            Select Case gobjGlobalData.CurrentVariant.VariantType
                Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                    frmSplash.Close()

                Case modEnums.qgAppVariantEnum.qgAppVariantDDPay
                    frmSplashDD.Close()

                Case GalneRen.Payroll.Enums.VariantType.Galralia
                    frmSplashGalralia.Close()

                Case GalneRen.Payroll.Enums.VariantType.Pastel
                    frmSplashPastel.Close()


            End Select

            ' Registered with a valid PIN leads to sign-on, logo clean-up, the demo countdown and
            ' the title. Any other combination goes to the Else, which handles a first run with no
            ' companies, demo setup for an unregistered copy, and an invalid PIN.
            If blnProductRegistered And blnPinNumberValid Then

                If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("Product is registered and does have a valid PIN Number ?")
                End If


                'Show logon screen
                frmSignon.ShowDialog()


                If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("delete TalmevikLogo")
                End If


                'remove the temporary logo file
                strMsg = My.Application.Info.DirectoryPath & "\"

                ' Deletes numbered logo files for the signed-on user, e.g. user 7 gives
                ' "7TalmevikLogo1.bmp", "7TalmevikLogo2.bmp" and so on. It stops at the first
                ' missing number, so files after a gap, or beyond 1000, stay.
                For lngSuccess = 1 To 1000

                    ' strMsg is reused here as the application folder with a trailing backslash.
                    ' PKUser is read from the current user once the sign-on dialog has closed.
                    strLinkToIRPayslipMessage = CStr(gobjGlobalData.CurrentUser.PKUser) & "TalmevikLogo" & lngSuccess & ".bmp"
                    strToolName = strMsg & strLinkToIRPayslipMessage

                    If File.Exists(strToolName) Then
                        File.Delete(strToolName)
                    Else
                        Exit For
                    End If
                Next lngSuccess

                If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("Pin Number check")
                End If


                ' CStr makes this a text comparison against group 3, so only the exact digit
                ' strings match.
                If objRegistration.RegistrationPINGroup3 = CStr(8666) Or
                    objRegistration.RegistrationPINGroup3 = CStr(8966) Then 'Demo license

                    If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("Pin Number check2")
                    End If


                    ' The day count is the difference of the two OLE Automation date numbers,
                    ' rounded by CInt. For example, an end date 30 days after the start-up date
                    ' gives 30 and the message offers 30 days, while an end date equal to it gives
                    ' 0 and reports the trial as expired.
                    intDaysLeft = CInt(gobjGlobalData.CurrentConfiguration.DemoEndDate.ToOADate - dateMinWOTDate.ToOADate)

                    If intDaysLeft > 0 Then
                        DisplayInformationMessage("You have " & intDaysLeft & " days remaining of your trial period.")
                    Else
                        DisplayInformationMessage("Your trial period has expired." & vbNewLine & vbNewLine _
                                                  & "Please contact TALMEVIK Sales on 0117 496 0555 to purchase a full license.")
                    End If

                End If

                If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("Pin Number check3")
                End If

                ' The title follows PIN group 3 of the global registration details, not of the
                ' local objRegistration.
                SetApplicationTitle(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3)

                If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("Set application title")
                End If

            Else
                ' When the company selection returns no rows, the startup form runs and then every
                ' supervisor user is passed to SetUserToLoggedIn in turn.
                objCompanys = New clsCompanys

                gobjVELRERIX.TorteTecSelectEntities("company", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objCompanys)

                If objCompanys.Count = 0 Then
                    'There are no companies so show start up form which in turn will call setup forms
                    frmStartup1 = New frmStartup
                    frmStartup1.ShowDialog()
                    frmStartup1 = Nothing


                    If gobjVELRERIX.TorteTecSelectEntities("User", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objUsers) Then

                        For Each objUser In objUsers.CollectionObj

                            If objUser.Supervisor Then
                                Call SetUserToLoggedIn(objUser)
                            End If
                        Next

                    End If
                End If

                ' Registration is read again after the optional startup form, and the flags tested
                ' below come from this second reading.
                CheckRegistration(objRegistration, blnProductRegistered, strRegistrationPINNumber,
                                                        blnPinNumberValid, intDaysLeft)

                'If there is no pin number then set demo mode
                'so that the auto enrolment is displayed
                If blnProductRegistered Then
                    ' Demo mode follows registration alone; an invalid PIN is handled separately
                    ' below and sets DemoMode to False.
                    gobjGlobalData.DemoMode = False
                Else
                    gobjGlobalData.DemoMode = True
                    gobjGlobalData.AutoEnrolmentPIN = True
                End If

                'Need a current employee object
                If gobjGlobalData.CurrentEmployee Is Nothing Then
                    ' Ensures an employee object exists for later code; the same guard appears
                    ' again after the main form opens.
                    gobjGlobalData.CurrentEmployee = New clsEmployee
                End If


                If Not blnProductRegistered Then

                    If Not blnProductRegistered Then
                        ' A configuration still carrying the placeholder demo end date gets one 45
                        ' days after the start-up date, formatted dd/MM/yyyy, read back under the
                        ' en-GB culture, and saved. A variant outside the four listed keeps the
                        ' placeholder, but the row is still written.
                        If gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1800# Then
                            Select Case gobjGlobalData.CurrentVariant.VariantType

                                Case GalneRen.Payroll.Enums.VariantType.TALMEVIK, modEnums.qgAppVariantEnum.qgAppVariantDDPay,
                                        GalneRen.Payroll.Enums.VariantType.Galralia, GalneRen.Payroll.Enums.VariantType.Pastel
                                    gobjGlobalData.CurrentConfiguration.DemoEndDate =
                                        FormatString(CStr(DateAdd(DateInterval.Day, 45, dateMinWOTDate)), "dd/MM/yyyy")

                            End Select
                            Call gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)
                        End If

                        ' As in the no-company path, every supervisor is passed to
                        ' SetUserToLoggedIn, and this branch shows no sign-on dialog.
                        If gobjVELRERIX.TorteTecSelectEntities("User", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objUsers) Then
                            For Each objUser In objUsers.CollectionObj
                                If objUser.Supervisor Then
                                    Call SetUserToLoggedIn(objUser)
                                End If
                            Next
                        End If

                        ' A fresh registration object replaces the checked one, with only group 3
                        ' set. It becomes the global registration details, and its group 3 is what
                        ' strPINNumber receives further down.
                        objRegistration = New clsRegistration
                        objRegistration.RegistrationPINGroup3 = 9995
                        gobjGlobalData.RegistrationDetails = objRegistration


                        ' Limits the unregistered copy to five employees through the global
                        ' maximum.
                        gobjGlobalData.MaxEmployees = 5
                    End If

                Else 'pin number exists

                    ' An invalid PIN stops startup unless the registration form is completed.
                    ' Cancelling ends the process; otherwise the user signs on and the main form
                    ' opens at once.
                    If Not blnPinNumberValid Then

                        strLinkToIRPayslipMessage = "Warning : PIN number is invalid and therefore processing options cannot be determined. To avoid file" &
                                            " corruption enter a valid PIN number before allowing any users to use " & gobjGlobalData.CurrentVariant.ApplicationTitle

                        MsgBox(strLinkToIRPayslipMessage, MsgBoxStyle.Critical, gobjGlobalData.CurrentVariant.ApplicationTitle)

                        gobjGlobalData.DemoMode = False

                        Dim frmR As New frmRegistration

                        frmR.CalledFromMainForm = True

                        frmR.ShowDialog()

                        If frmR.CancelForm Then
                            frmR = Nothing
                            End
                        Else
                            frmR = Nothing

                            'Logon
                            frmSignon.ShowDialog()

                            ' Exit Sub skips every later step, including the system-date prompt,
                            ' the reminder dialogs, the responder launches and the table
                            ' processing.
                            ShowMainForm()
                            Exit Sub
                        End If
                    End If
                End If
            End If

            If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("Before use system date check")
            End If


            ' When the configuration uses the system date, the captured date is shown for
            ' confirmation, and a No reply calls Tidyup.
            If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                strLinkToIRPayslipMessage = "The system date is  " & dateMinWOTDate & ". Do you wish to continue?"
                lngReturnCode = MsgBox(strLinkToIRPayslipMessage, MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                If lngReturnCode = vbNo Then
                    Tidyup()
                End If
            End If

            ' The cut-off is built from a day/month prefix plus the first four characters of the
            ' literal, which are its year. CDate reads it day first because of the en-GB culture
            ' set earlier, and the end-of-year message is considered only after that point.
            If Now > CDate("01/03/" & Left("2018-04-05", 4)) Then

                If gobjGlobalData.CurrentConfiguration.SuppressEOYMessage Then
                    'do nothing
                Else

                    rsCompanies = New Recordset
                    blnOK = ReturnCompaniesUserCanViewFaster(rsCompanies, False)
                    ' A recordset at both BOF and EOF has no rows, so nothing is shown. Otherwise
                    ' the loop stops at the first company whose migration field is 0, showing the
                    ' message once.
                    If rsCompanies.BOF And rsCompanies.EOF Then
                        'do nothing
                    Else
                        rsCompanies.MoveFirst()

                        Do Until rsCompanies.EOF

                            If (rsCompanies.Fields("lngMigrationToNextTaxYear").Value = 0) Then 'Currently migrated to this tax year

                                Dim frmoe As New frmOrderMessage
                                frmoe.SuppressEOYMessage = True
                                frmoe.ShowDialog()
                                frmoe = Nothing
                                'now exit the loop if we have got the message.
                                Exit Do

                            End If
                            rsCompanies.MoveNext()
                        Loop
                    End If
                    ' ADO raises an error when Close is called on a recordset that is not open,
                    ' hence the state test.
                    If rsCompanies.State = ObjectStateEnum.adStateOpen Then
                        rsCompanies.Close()
                    End If
                End If
            End If

            ' A second pair of cut-offs is built the same way. Once the first has passed, the
            ' order message appears when the licence expiry falls before the second, the message
            ' is not suppressed, and the variant is the one named in the test.
            If Now > CDate("01/02/" & Left("2018-04-05", 4)) Then

                If gobjGlobalData.RegistrationDetails.LicenseExpiryDate < CDate("01/05/" & Left("2018-04-05", 4)) Then

                    If gobjGlobalData.CurrentConfiguration.SuppressOrderMessage = True Or Not (gobjGlobalData.CurrentVariant.VariantType = GalneRen.Payroll.Enums.VariantType.TALMEVIK) Then
                        'Do nothing
                    Else
                        Dim frmoe As New frmOrderMessage
                        frmoe.SuppressOrderMessage = True
                        frmoe.ShowDialog()
                        frmoe = Nothing

                    End If
                End If
            End If

            'now check to see if the version reminder has expired
            With gobjGlobalData.CurrentConfiguration
                'does the date for the version reminder expire ?
                If CDate2Julian(.VersionReminder) < CDate2Julian(Now) Then
                    ' The result drives both responder launches below.
                    blnMailer = True
                Else
                    blnMailer = False
                End If
            End With

            ' The label chosen here is passed to the responder as its ninth comma-separated field.
            Select Case gobjGlobalData.CurrentVariant.VariantType

                Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                    strMailerCreationProgram = "TALMEVIK"


                Case modEnums.qgAppVariantEnum.qgAppVariantDDPay
                    strMailerCreationProgram = "DIAMOND"
                    ' now force blnMailer to false so that the code will always ignore the bulletin, as we don't want to send them the bulletin
                    blnMailer = False

                Case GalneRen.Payroll.Enums.VariantType.Galralia
                    strMailerCreationProgram = "GALRALIA"

                Case GalneRen.Payroll.Enums.VariantType.Pastel
                    strMailerCreationProgram = "PASTEL"

            End Select

            ' In the unregistered path objRegistration is the replacement built above, so these
            ' read its group 3 and its unset groups 1 and 2.
            strPINNumber = objRegistration.RegistrationPINGroup3
            strRegistrationPINNumber = objRegistration.RegistrationPINGroup1 & objRegistration.RegistrationPINGroup2

            ' The credentials and address come from the configuration row and are placed into the
            ' responder's argument string.
            strUserName = gobjGlobalData.CurrentConfiguration.UserName
            strPassword = gobjGlobalData.CurrentConfiguration.Password
            strDomain = gobjGlobalData.CurrentConfiguration.Domain
            strIPAddress = gobjGlobalData.CurrentConfiguration.IPAddress

            ' VB concatenation treats Nothing as an empty string, so when groups 1 and 2 are unset
            ' the length is 0 and the placeholder text is sent instead.
            If strRegistrationPINNumber.Length = 0 Then
                strRegistrationPINNumber = "NoRegNumber"
            End If


            ' The first launch needs an expired reminder and a supervisor as current user; its
            ' tenth field is left empty.
            If blnMailer And gobjGlobalData.CurrentUser.Supervisor Then
                If File.Exists(My.Application.Info.DirectoryPath & "\VersionResponder1718.exe ") Then
                    ' Field order: registration number, PIN group 3, user name, password, domain,
                    ' IP address, EXE version text, the fixed 1718 marker, variant label, an empty
                    ' slot and the user key.
                    strVersionResponderArgs = strRegistrationPINNumber & "," & strPINNumber & "," &
                        strUserName & "," & strPassword & "," & strDomain & "," & strIPAddress & "," & strEXEVersion & "," & "1718" & "," & strMailerCreationProgram & ",," &
                        CStr(gobjGlobalData.CurrentUser.PKUser)
                    VersionResponder = New Process()
                    VersionResponder = Process.Start(My.Application.Info.DirectoryPath &
                                            "\VersionResponder1718.exe ", strVersionResponderArgs)
                    If Not VersionResponder.Responding Then
                        System.Windows.Forms.Application.DoEvents()
                    End If
                End If
            End If
            'no need to show the bulletin if it is diamond
            ' there is code placed earlier in this subroutine that always sets the bulletin to false for diamond so the code will fall past the section below to display the bulletin
            If gobjGlobalData.CurrentVariant.VariantType = modEnums.qgAppVariantEnum.qgAppVariantDDPay Then
            Else
                ' The bulletin launch has no supervisor test, so any user triggers it once the
                ' reminder has expired. It differs from the first call only by BULLETIN in the
                ' tenth field, which means a supervisor causes both launches.
                If blnMailer Then
                    If File.Exists(My.Application.Info.DirectoryPath & "\VersionResponder1718.exe ") Then
                        strVersionResponderArgs = strRegistrationPINNumber & "," & strPINNumber & "," & strUserName & "," & strPassword & "," &
                            strDomain & "," & strIPAddress & "," & strEXEVersion & "," & "1718" & "," & strMailerCreationProgram & ",BULLETIN," & CStr(gobjGlobalData.CurrentUser.PKUser)
                        VersionResponder = New Process()
                        VersionResponder = Process.Start(My.Application.Info.DirectoryPath &
                        "\VersionResponder1718.exe ", strVersionResponderArgs)

                        If Not VersionResponder.Responding Then
                        End If
                    End If
                End If
            End If


            'ADD THIS TO ENSURE THAT THE SIMPLE PAYROLLS TABLE IS UP TO DATE
            Call ProcessSimplicityTables()

            ' Both run after the database has been settled and before the main form opens.
            Call DisplayEmployeesWithIncorrectTax()

            ' The main form is shown before the reset below because that reset finds the form
            ' among the open forms.
            ShowMainForm()

            'set up the forms AFTER we have loaded the database. ie the payroll month, reference number
            'only do it for Q Pay mode
            If Not gobjGlobalData.CurrentUser.QPayMode Then
                ' The OpenForms lookup by name gives Nothing when no form named frmMain is open,
                ' so in that case the reset is skipped rather than failing.
                Dim fcols As FormCollection = Application.OpenForms()
                Dim frmM As frmMain

                frmM = DirectCast(fcols("frmMain"), frmMain)
                If Not frmM Is Nothing Then
                    frmM.Reset_Renamed()
                End If

                frmM = Nothing
            End If

            If gobjGlobalData.CurrentEmployee Is Nothing Then
                gobjGlobalData.CurrentEmployee = New clsEmployee
            End If

        Else
            MsgBox("Could not connect to database")
        End If


        ' Exit Sub keeps normal completion from running on into the error handler below.
        Exit Sub

Main_Error:
        ' The description is compared as exact text. This missing-procedure error is treated as an
        ' incomplete upgrade: the upgrade program is started again when its file is present, and a
        ' warning is shown if the file is absent or the process is not responding.
        If Err.Description = "Could not find stored procedure 'qrySelectLUTaxYear'." Then
            strMsg = "There has been a problem carrying out Database Upgrade. Please contact the helpdesk on 0117 4960444"
            VersionResponder = New Process
            If File.Exists(My.Application.Info.DirectoryPath & "\DatabaseUpgrade1718EXE.exe") Then
                VersionResponder = Process.Start(My.Application.Info.DirectoryPath & "\DatabaseUpgrade1718EXE.exe")
                If Not VersionResponder.Responding Then
                    DisplayWarningMessage(strMsg)
                End If
            Else
                DisplayWarningMessage(strMsg)
            End If
        Else
            ' Errors whose source is this project's name, in any case, are relabelled with the
            ' routine's name before DisplayErrorMessage shows them. Other sources are passed on
            ' unchanged.
            If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "modMain.Main"
            End If
            DisplayErrorMessage(Err)
        End If

    End Sub


End Module
