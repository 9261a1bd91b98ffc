' Loads database connection settings from datafiles\payroll.ini beside the executable, opens the
' database through gobjVELRERIX, then starts an SSRS report run with the report values and global
' data set on this class. RunReport is the entry point: it fixes the thread culture, creates
' gobjVELRERIX, calls ConnectToDatabase and passes the report values to InitReportSSRS.
' ConnectToDatabase and SQLConnectToDB get the database name, path and data source from small
' line-scanning readers and try to connect. If that fails and the data source is this machine,
' they try to start the SQL Server Windows service and retry once. Each On Error handler re-raises
' the caught error unchanged, so callers see the original number and text.
Option Strict Off
Option Explicit On

Imports ADODB
Imports BRASAVEL
Imports NORSAVEL.clsGlobalData
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modReports
Friend Class modMain

    ''' <summary>
    ''' Only GetUserID receives this name, through ConnectToDatabase; the other readers build the
    ''' datafiles\payroll.ini path themselves, so renaming the file means changing both places.
    ''' </summary>
    Public Const gstr_INI_FILE_NAME As String = "payroll.ini"
    '********************************************************************************
    'This constant is deliberately not set to "QTACDEV" because
    'a) nobody will look for a directory with a name of that type
    'b) it can be temporarily changed to something else if you need to work on someone else's
    'system and still want to work with the DEBUG environment. For example, if a developer is working
    'on a client's system and needs to programmatically alter the INI file, there are
    '3 different techniques. The simplest is to rename the DIRECTORY to something else than
    'this constant, then work in DEBUG mode and if the MsgBoxes are needed, it's simple to rename
    'the directory back to the name of this constant.
    Public Const gstr_DEVELOPER_MSG As String = "TALMEVIK DEV MSG"
    'This constant is used in DEBUG environment ONLY to set a BREAK
    'POINT near the beginning of the program and if this directory is present,
    'then the program stops before the relevant start point.
    '********************************************************************************
    Public Const glng_CONNECTION_TIMEOUT As Long = 15
    ''' <summary>
    ''' When a directory of this name exists beside the executable, ConnectToDatabase shows a
    ''' message box just before connecting, which halts the program at that point until it is
    ''' closed.
    ''' </summary>
    Public Const gstr_DEVELOPER_STOP_DEADLOCK As String = "QTACSTOPDEADLOCK"

    ''' <summary>
    ''' These report settings are only stored and returned through the properties below; nothing
    ''' else in this class reads them.
    ''' </summary>
    Private mstrReportTitle As String
    Private mstrReportName As String
    Private mstrQueryName As String
    Private mblnSetPrintLayout As Boolean
    Private mintReportID As Integer

    ''' <summary>
    ''' Page position and size are kept as strings and passed through the properties unchanged, with
    ''' no conversion or range check here.
    ''' </summary>
    Private mstrPageWidth As String
    Private mstrPageHeight As String
    Private mstrPageTop As String
    Private mstrPageLeft As String

    ''' <summary>
    ''' RunReport copies this into the global gobjGlobalData after connecting, so it must be set
    ''' through GlobalData before RunReport is called.
    ''' </summary>
    Public mobjGlobalData As clsGlobalData
    ''' <summary>
    ''' RunReport takes this as the global gObjReportValues, so it must be set through ReportValues
    ''' before RunReport is called.
    ''' </summary>
    Public mObjReportValues As clsReportValues

    ''' <summary>
    ''' Filled by SetUpSQLConnection with whatever connection object
    ''' gobjVELRERIX.ReturnSQLConnection leaves, even when that call returned False.
    ''' </summary>
    Public mcnnSQLQGold As System.Data.SqlClient.SqlConnection
    Public mcnnTorteTec As ADODB.Connection

    ''' <summary>
    ''' RunReport passes what this returns, as gObjReportValues, to InitReportSSRS after setting its
    ''' SSRS flag.
    ''' </summary>
    Public Property ReportValues() As clsReportValues
        Get
            ReportValues = mObjReportValues
        End Get
        Set(ByVal value As clsReportValues)
            mObjReportValues = value
        End Set
    End Property

    Public Property GlobalData() As clsGlobalData
        Get
            GlobalData = mobjGlobalData
        End Get
        Set(ByVal value As clsGlobalData)
            mobjGlobalData = value
        End Set
    End Property

    Public Property PageLeft() As String
        Get
            PageLeft = mstrPageLeft
        End Get
        Set(ByVal Value As String)
            mstrPageLeft = Value
        End Set
    End Property

    Public Property PageTop() As String
        Get
            PageTop = mstrPageTop
        End Get
        Set(ByVal Value As String)
            mstrPageTop = Value
        End Set
    End Property

    Public Property PageHeight() As String
        Get
            PageHeight = mstrPageHeight
        End Get
        Set(ByVal Value As String)
            mstrPageHeight = Value
        End Set
    End Property

    Public Property PageWidth() As String
        Get
            PageWidth = mstrPageWidth
        End Get
        Set(ByVal Value As String)
            mstrPageWidth = Value
        End Set
    End Property

    Public Property ReportID() As Integer
        Get
            ReportID = mintReportID
        End Get
        Set(ByVal Value As Integer)
            mintReportID = Value
        End Set
    End Property
    Public Property SetPrintLayout() As Boolean
        Get
            SetPrintLayout = mblnSetPrintLayout
        End Get
        Set(ByVal Value As Boolean)
            mblnSetPrintLayout = Value
        End Set
    End Property

    Public Property ReportTitle() As String
        Get
            ReportTitle = mstrReportTitle
        End Get
        Set(ByVal Value As String)
            mstrReportTitle = Value
        End Set
    End Property
    Public Property ReportName() As String
        Get
            ReportName = mstrReportName
        End Get
        Set(ByVal Value As String)
            mstrReportName = Value
        End Set
    End Property
    Public Property QueryName() As String
        Get
            QueryName = mstrQueryName
        End Get
        Set(ByVal Value As String)
            mstrQueryName = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the result of InitReportSSRS; a runtime error anywhere in the run is re-raised to
    ''' the caller rather than turned into a False result.
    ''' </summary>
    Public Function RunReport() As Boolean

        Dim blnQuit As Boolean

        On Error GoTo RunReportVbErr

        blnQuit = True

        ' The culture is fixed before any database or report work, so that dates on this thread
        ' are formatted and parsed day first as dd/MM/yyyy whatever the machine's regional
        ' settings.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-GB")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.DateSeparator = "/"
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.LongDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"

        ' gobjVELRERIX must exist before ConnectToDatabase, which sets its database type and opens
        ' the connection through it.
        gobjVELRERIX = New VELRERIX.clsQTACBL
        ConnectToDatabase()

        ' The new instance is replaced at once by the caller-set ReportValues, so that property
        ' decides which object InitReportSSRS receives.
        gObjReportValues = New clsReportValues
        gObjReportValues = Me.ReportValues
        gobjGlobalData = Me.GlobalData
        '********************************************************************
        'The SSRS flag is set here to true to generate the course attendee report
        gObjReportValues.SSRS = True
        '********************************************************************
        blnQuit = InitReportSSRS(gObjReportValues, Nothing)

EndRunMenu:

        RunReport = blnQuit
        Exit Function

' Re-raising with the same number, source and description passes the failure up to whoever called
' RunReport.
RunReportVbErr:
        With Err
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Stores the connection in mcnnSQLQGold whatever the result. gobjVELRERIX must already
    ''' exist; RunReport creates it.
    ''' </summary>
    Public Function SetUpSQLConnection() As Boolean

        Dim cnnSQLQGold As New System.Data.SqlClient.SqlConnection

        On Error GoTo SetUpSQLConnectionErr

        ' The Boolean from ReturnSQLConnection becomes this function's result unchanged; the
        ' connection is stored in either case.
        SetUpSQLConnection = gobjVELRERIX.ReturnSQLConnection(cnnSQLQGold)
        mcnnSQLQGold = cnnSQLQGold

        Exit Function

SetUpSQLConnectionErr:
        With Err
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the name, path and data source from payroll.ini and opens through OpenSQLConnection.
    ''' If that fails and the data source is this machine or a local alias, it starts the SQL Server
    ''' service, then retries once through TorteTecOpenConnection. A second failure raises
    ''' vbObjectError + 513.
    ''' </summary>
    Public Function SQLConnectToDB() As Boolean
        'Returns True if connection successful

        Dim blnConnected As Boolean
        Dim lngTemp As Integer
        Dim strDBPath As String = ""
        Dim strDBName As String = ""
        Dim strDBPassword As String = ""
        Dim strDBJetOLEDB As String = ""
        Dim strDBSourceSQL As String = ""
        Dim strConnectionString As String = ""
        ' Service name used when the data source is the machine name, or a local alias with no
        ' instance part.
        Dim strUID As String = "MSSQLSERVER"
        Dim strUserID As String = "sa"

        On Error GoTo SQLConnectToDBErr

        ' GetDatabaseName already strips .mdf, so for example DatabaseName=Staff.mdf arrives here
        ' as Staff and this Replace leaves it unchanged.
        blnConnected = GetDatabaseName(strDBName)
        strDBName = Replace(strDBName, ".mdf", "")
        If blnConnected = True Then
            blnConnected = GetDatabasePath(strDBPath)
        End If
        If blnConnected = True Then
            blnConnected = GetDataSource(strDBSourceSQL)
        End If

        ' From here the attempt goes ahead whatever the three readers returned; they return True
        ' on every path that does not throw.
        blnConnected = True

        If blnConnected = True Then

            strDBPassword = "<DB_PASSWORD>"
            strDBJetOLEDB = "Microsoft.Jet.OLEDB.4.0"

            'Set the Database type
            gobjVELRERIX.TorteTecDatabaseType = 1

            If (gobjVELRERIX.OpenSQLConnection(strDBName, strDBPath, strDBPassword, strDBJetOLEDB, strDBSourceSQL, strConnectionString, strUserID, 1, False) = False) Then
                ' Only exact matches lead to a service start here: the machine name, (LOCAL),
                ' LOCAL or a single dot, compared in upper case. A remote server name goes
                ' straight to the retry.
                Select Case strDBSourceSQL.ToUpper
                    Case (System.Environment.MachineName).ToUpper, "(LOCAL)", "LOCAL", "."
                        ' The machine name maps to the default instance service MSSQLSERVER; the
                        ' aliases keep the MSSQLSERVER value set at declaration.
                        If strDBSourceSQL.ToUpper = System.Environment.MachineName.ToUpper Then
                            strUID = "MSSQLSERVER"
                        Else
                            If strDBSourceSQL.Contains("\") = True Then
                                lngTemp = strDBSourceSQL.IndexOf("\")
                                'eg SERVERNAME\SQLSERVER
                                Dim name As String = strDBSourceSQL.Substring(lngTemp + 1)
                                strUID = "MSSQL$" & name
                            End If
                        End If
                        'Start SQL Server Service if it is stopped
                        blnConnected = StartServiceIfStopped(strUID)
                End Select
                'if SQL Server has stopped, we give another chance to get connection
                If (gobjVELRERIX.TorteTecOpenConnection(strDBName, strDBPath, strDBPassword, strDBJetOLEDB, strDBSourceSQL, strConnectionString, strUserID, 1, False) = False) Then
                    Err.Raise(vbObjectError + 513, ".SQLConnectToDB", "Can't connect to database: " & strDBPath & strDBName)
                End If

            End If

        Else
            Err.Raise(vbObjectError + 513, ".SQLConnectToDB", "Can't open " & My.Application.Info.DirectoryPath & "\" & "payroll.ini")
        End If

        SQLConnectToDB = blnConnected

        Exit Function

SQLConnectToDBErr:
        With Err
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Scans payroll.ini for the first line starting with Databasepath=, matched case-sensitively,
    ''' and returns the text after that 13-character prefix. For example, Databasepath=C:\Data\
    ''' gives C:\Data\.
    ''' </summary>
    Public Function GetDatabasePath(ByRef rstrDatabasePath As String) As Boolean

        Dim fs As System.IO.StreamReader
        Dim strInputData As String = ""
        Dim strDbOrDssource As String

        ' The reader is opened outside the Try, so a missing payroll.ini surfaces to the caller as
        ' an exception from the constructor rather than as an empty path.
        fs = New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\" & "datafiles\payroll.ini")

        Try
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "datafiles\payroll.ini") = True Then
                While fs.Peek <> -1
                    strDbOrDssource = fs.ReadLine()
                    ' The length test keeps Substring from throwing on shorter lines, such as
                    ' blank lines or section headers.
                    If strDbOrDssource.Length >= 13 Then
                        If strDbOrDssource.Substring(0, 13) = "Databasepath=" Then
                            strInputData = strDbOrDssource.Substring(13)
                            Exit While
                        End If
                    End If
                End While
            End If
        Catch ex As Exception
            Throw
        Finally
            fs.Dispose()
            fs.Close()
            fs = Nothing
            ' Assigned in Finally, so when no line matches, the path is empty and the result is
            ' still True.
            rstrDatabasePath = strInputData
            GetDatabasePath = True
        End Try

    End Function
    ''' <summary>
    ''' Same scan as GetDatabasePath, but for a case-sensitive DatabaseName= prefix, with any .mdf
    ''' removed; for example, DatabaseName=Staff.mdf gives Staff.
    ''' </summary>
    Public Function GetDatabaseName(ByRef rstrDatabaseName As String) As Boolean

        Dim fs As System.IO.StreamReader
        Dim strInputData As String = ""
        Dim strDbOrDssource As String

        fs = New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\" & "datafiles\payroll.ini")

        Try
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "datafiles\payroll.ini") = True Then
                While fs.Peek <> -1
                    strDbOrDssource = fs.ReadLine()
                    If strDbOrDssource.Length >= 13 Then
                        If strDbOrDssource.Substring(0, 13) = "DatabaseName=" Then
                            strInputData = strDbOrDssource.Substring(13)
                            strInputData = strInputData.Replace(".mdf", "")
                            Exit While
                        End If
                    End If
                End While
            End If
        Catch ex As Exception
            Throw

        Finally
            fs.Dispose()
            fs.Close()
            fs = Nothing
            rstrDatabaseName = strInputData
            GetDatabaseName = True

        End Try

    End Function
    ''' <summary>
    ''' This reader checks that the file exists before opening it, so a missing payroll.ini gives an
    ''' empty data source and a True result instead of an exception.
    ''' </summary>
    Public Function GetDataSource(ByRef rstrDataSource As String) As Boolean

        Dim fs As System.IO.StreamReader
        Dim strDbOrDssource As String
        Dim strInputData As String = ""

        fs = Nothing
        Try

            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "datafiles\payroll.ini") = True Then
                fs = New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\" & "datafiles\payroll.ini")
                While fs.Peek <> -1
                    strDbOrDssource = fs.ReadLine
                    ' Datasource= is 11 characters, so shorter lines are skipped before Substring
                    ' is called.
                    If strDbOrDssource.Length >= 11 Then
                        If strDbOrDssource.Substring(0, 11) = "Datasource=" Then
                            strInputData = strDbOrDssource.Substring(11)
                            Exit While
                        End If
                    End If
                End While
            End If
        Catch ex As Exception
            Throw

        Finally
            ' fs stays Nothing when the file is missing, hence the guard before disposing.
            If fs IsNot Nothing Then
                fs.Dispose()
                fs.Close()
            End If
            fs = Nothing
            rstrDataSource = strInputData
            GetDataSource = True

        End Try

    End Function
    ''' <summary>
    ''' Returns True when the named service was not stopped, or was started and reached Running, and
    ''' False when starting or waiting throws. A service name that does not exist makes the Status
    ''' read below throw InvalidOperationException outside the Try, and that reaches the caller.
    ''' </summary>
    Public Function StartServiceIfStopped(ByVal vstrService As String) As Boolean
        Dim blnStarted As Boolean
        Dim lngWait As Long
        Dim objServiceController As New System.ServiceProcess.ServiceController

        blnStarted = True
        StartServiceIfStopped = blnStarted

        'with the service name
        objServiceController.ServiceName = vstrService

        ' Only the Stopped state leads to a start; a paused or already starting service is left
        ' alone and reported True.
        If objServiceController.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
            Try
                objServiceController.Start()
                ' Blocks until the service reports Running or the connection timeout passes.
                objServiceController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, System.TimeSpan.FromSeconds(glng_CONNECTION_TIMEOUT))

                ' SQLServerDelay is read through the String ByRef parameter. Because 3 is already
                ' there, the reader sees a non-empty value and returns True even when the key is
                ' absent. So the loop count becomes 30000 by default, while SQLServerDelay=2 gives
                ' 20000.
                lngWait = 3
                If GetINIFileString(My.Application.Info.DirectoryPath & "\" & "datafiles\payroll.ini", "Database", "SQLServerDelay", lngWait) = True Then
                    lngWait = lngWait * 10000
                End If

                'Start SQL server and wait x seconds before we try connecting to DB
                For i As Long = 1 To lngWait
                    objServiceController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running)
                Next

                StartServiceIfStopped = blnStarted
            Catch ex As Exception
                ' A failed Start, or a WaitForStatus timeout after glng_CONNECTION_TIMEOUT
                ' seconds, lands here and makes the result False.
                blnStarted = False
                StartServiceIfStopped = blnStarted
            Finally
                StartServiceIfStopped = blnStarted
            End Try
        End If
        objServiceController.Dispose()

    End Function
    ''' <summary>
    ''' Returns the text after the first line that starts with the key plus =, compared
    ''' case-insensitively. The result is True when rstrReturn is non-empty afterwards, which
    ''' includes a value the caller put there before the call. For example, ConnectionTimeout
    ''' becomes ConnectionTimeout= of length 18, and the line connectiontimeout=30 returns 30.
    ''' </summary>
    Public Function GetINIFileString(ByVal vstrFileName As String, ByVal vstrSectionName As String, ByVal vstrKeyName As String, ByRef rstrReturn As String) As Boolean

        Dim lngLength As Long
        Dim strLine As String
        Dim objReader As System.IO.StreamReader
        Dim blnSection As Boolean
        Dim strReturn As String = ""

        lngLength = 0
        ' As in GetDatabasePath, the reader opens before the existence test, so a missing file
        ' raises to the caller.
        objReader = New System.IO.StreamReader(vstrFileName)

        vstrKeyName = vstrKeyName & "="
        lngLength = vstrKeyName.Length

        Try
            If System.IO.File.Exists(vstrFileName) = True Then
                While objReader.Peek <> -1
                    strLine = objReader.ReadLine
                    If strLine.Length >= lngLength Then
                        If UCase(strLine.Substring(0, lngLength)) = UCase(vstrKeyName) Then
                            rstrReturn = strLine.Substring(lngLength)
                            Exit While
                        End If
                    End If
                End While
            End If
        Catch ex As Exception
            Throw
        Finally
            objReader.Dispose()
            objReader.Close()
            objReader = Nothing
            ' rstrReturn must not be Nothing on entry, since ToString is called on it; every
            ' caller in this class passes an initialised value.
            If rstrReturn.ToString.Length > 0 Then
                blnSection = True
            Else
                blnSection = False
            End If
            GetINIFileString = blnSection
        End Try

    End Function
    ''' <summary>
    ''' Gathers the name, path, data source, user ID, timeout and authentication mode from
    ''' payroll.ini, then opens the connection with TorteTecOpenConnection. On failure it starts the
    ''' local SQL Server service when the data source points at this machine and tries once more. If
    ''' the retry also fails, it raises vbObjectError + 513.
    ''' </summary>
    Public Function ConnectToDatabase() As Boolean
        Dim lngTemp As Integer
        Dim strDBPath As String = ""
        Dim strDBName As String = ""
        Dim strDBPassword As String = ""
        Dim strDBJetOLEDB As String = ""
        Dim strDBSourceSQL As String = ""
        Dim strConnectionString As String = ""
        Dim strAuthentication As String = ""
        Dim strUID As String
        Dim strTimeout As String = ""
        Dim strUserID As String = "sa"
        Dim blnConnected As Boolean
        Dim blnWindows As Boolean = False

        On Error GoTo ConnectToDatabaseVbErr

        ' Each of these message boxes appears only while a gstr_DEVELOPER_MSG directory sits
        ' beside the executable, so a developer can step through the connection sequence.
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & gstr_DEVELOPER_MSG) = True Then
            MsgBox("Get the name of the database from the INI file.")
        End If
        blnConnected = GetDatabaseName(strDBName)
        strDBName = Replace(strDBName, ".mdf", "")
        If blnConnected = True Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & gstr_DEVELOPER_MSG) = True Then
                MsgBox("'Get the path of the database from the INI file.")
            End If
            blnConnected = GetDatabasePath(strDBPath)
        End If
        If blnConnected = True Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & gstr_DEVELOPER_MSG) = True Then
                MsgBox("Get the Data Source from the INI file.")
            End If
            blnConnected = GetDataSource(strDBSourceSQL)
        End If
        If blnConnected = True Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & gstr_DEVELOPER_MSG) = True Then
                MsgBox("Get the user id from the INI file.")
            End If
            ' GetUserID clears strUserID before looking, so the sa default is replaced by an empty
            ' string when payroll.ini has no UserID key.
            blnConnected = GetUserID(strUserID, gstr_INI_FILE_NAME)
        End If
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & gstr_DEVELOPER_MSG) = True Then
            MsgBox("Get Connection Timeout")
        End If
        ' strTimeout starts empty, so a missing ConnectionTimeout key returns False and the
        ' 15-second default is used, converted to the string 15.
        If GetINIFileString(My.Application.Info.DirectoryPath & "\" & "datafiles\payroll.ini", "Database", "ConnectionTimeout", strTimeout) = True Then
        Else
            strTimeout = glng_CONNECTION_TIMEOUT
        End If

        ' Only the value WINDOWS, in any letter case, sets blnWindows; any other value or a
        ' missing key leaves it False.
        If (GetINIFileString(My.Application.Info.DirectoryPath & "\" & "datafiles\payroll.ini", "Database", "Authentication", strAuthentication) = True) Then
            If strAuthentication.ToUpper = "WINDOWS" Then
                blnWindows = True
            End If
        Else
            blnWindows = False
        End If

        ' The attempt goes ahead whatever the INI lookups above returned.
        blnConnected = True

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & gstr_DEVELOPER_MSG) = True Then
            MsgBox("In ConnectToDatabase - Just BEFORE logging into sql server instance to check if server has stopped.")
        End If
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & gstr_DEVELOPER_MSG) = True Then
            MsgBox("In ConnectToDatabase - Just AFTER logging into sql server instance to check if server has stopped.")
        End If

        If blnConnected = True Then

            strDBPassword = "<DB_PASSWORD>"
            strDBJetOLEDB = "Microsoft.Jet.OLEDB.4.0"

            'Set the Database type
            gobjVELRERIX.TorteTecDatabaseType = 1

            ' DoEvents processes pending window messages before the connection call is made.
            System.Windows.Forms.Application.DoEvents()
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & gstr_DEVELOPER_STOP_DEADLOCK) Then
                'Connecting to Database ...
                MsgBox("Connecting to Database ...")
            End If

            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & gstr_DEVELOPER_MSG) = True Then
                MsgBox("Database Connection Parameters :- " & vbNewLine & "DatabaseName=" & strDBName & vbNewLine & _
                       "DatabasePath=" & strDBPath & vbNewLine & _
                       "DatabasePassword=" & strDBPassword & vbNewLine & _
                       "DatabaseProvider=" & strDBJetOLEDB & vbNewLine & _
                       "DataSource=" & strDBSourceSQL & vbNewLine & _
                       "ConnectionString=" & strConnectionString & vbNewLine & _
                       "UserID=" & strUserID & vbNewLine & _
                       "ConnectionTimeout=" & gobjGlobalData.ConnectionTimeout & vbNewLine & _
                       "Authentication=" & strAuthentication)
            End If
            If (gobjVELRERIX.TorteTecOpenConnection(strDBName, strDBPath, strDBPassword, strDBJetOLEDB, strDBSourceSQL, strConnectionString, strUserID, strTimeout, blnWindows) = False) Then
                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & gstr_DEVELOPER_MSG) = True Then
                    MsgBox("Failed connection. try again.")
                End If
                strUID = strDBSourceSQL
                ' Unlike SQLConnectToDB, this test uses Contains, so (local)\SQLEXPRESS also
                ' counts as local and, through the backslash branch, gives the service name
                ' MSSQL$SQLEXPRESS. A data source equal to the machine name gives MSSQLSERVER, and
                ' a remote server skips the service start.
                If strUID.ToUpper = System.Environment.MachineName.ToUpper Or strUID.ToUpper = "(LOCAL)" Or strUID.ToUpper.Contains("LOCAL") Or strUID.ToUpper = "." Then
                    If strUID.ToUpper = System.Environment.MachineName.ToUpper Then
                        strUID = "MSSQLSERVER"
                    Else
                        If strDBSourceSQL.Contains("\") = True Then
                            lngTemp = strDBSourceSQL.IndexOf("\")
                            'eg SERVERNAME\SQLSERVER
                            Dim name As String = strDBSourceSQL.Substring(lngTemp + 1)
                            strUID = "MSSQL$" & name
                        Else
                            strUID = "MSSQLSERVER"
                        End If
                    End If
                    'Start SQL Server Service if it is stopped
                    blnConnected = StartServiceIfStopped(strUID)
                End If
                ' The retry uses the same authentication as the first attempt.
                If (gobjVELRERIX.TorteTecOpenConnection(strDBName, strDBPath, strDBPassword, strDBJetOLEDB, strDBSourceSQL, strConnectionString, strUserID, strTimeout, blnWindows) = False) Then
                    ' A second failure raises this error, naming the path and database name joined
                    ' with nothing between them, and RunReport's handler passes it on.
                    Err.Raise(vbObjectError + 513, ".ConnectToDatabase", "Can't connect to database: " & strDBPath & strDBName)
                End If
            End If
        Else
            Err.Raise(vbObjectError + 513, "ConnectToDatabase", "Can't open " & My.Application.Info.DirectoryPath & "\" & "payroll.ini")
        End If

        ConnectToDatabase = blnConnected

        Exit Function

ConnectToDatabaseVbErr:
        With Err
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Looks up UserID in the given INI file, by default in datafiles under the application
    ''' directory. Returns True only when a non-empty value was found and otherwise leaves
    ''' rstrUserID empty.
    ''' </summary>
    Public Function GetUserID(ByRef rstrUserID As String, Optional vstrINIFileName As String = "payroll.ini", Optional vstrINIFileLocation As String = "") As Boolean

        Dim blnOK As Boolean = False
        Dim strUser As String = ""

        On Error GoTo GetUserIDVbErr

        blnOK = False
        rstrUserID = ""
        ' A location passed in must end with a path separator, since the file name is appended to
        ' it directly.
        If vstrINIFileLocation = "" Then
            vstrINIFileLocation = My.Application.Info.DirectoryPath & "\" & "datafiles\"
        End If

        If GetINIFileString(vstrINIFileLocation & vstrINIFileName, "Database", "UserID", strUser) = True Then
            rstrUserID = strUser
            blnOK = True
        End If

        GetUserID = blnOK

        Exit Function

GetUserIDVbErr:
        With Err
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
