Partial Module modMain

    ''' <summary>
    ''' Reads the INI settings, builds gobjGlobalData.ConnectionString and opens the database,
    ''' starting a stopped local SQL Server service before one retry. Returns only after a
    ''' connection has been opened; any error closes the application.
    ''' </summary>
    Public Function ConnectToDatabase() As Boolean
        'This function opens a connection to the main TalmeVik data base
        'Amended 24/7/06 as part of the Vista Compatibility upgrade
        Dim ltstrDatabaseName As String = ""
        Dim ltstrFileSpec As String = ""
        Dim ltstrDataBasePassword As String = ""
        Dim ltstrDatabaseProvider As String = ""
        Dim ltstrDatasource As String = ""
        Dim ltstrConnectionString As String = ""        'Added 12/07/2018.
        Dim ltstrUserID As String = "sa"                'Added 21/02/2003.
        Dim ltstrConnectionTimeout As String = ""
        Dim ltstrAuthentication As String = ""          'Added 12/07/2018.
        Dim lblnNTSecurity As Boolean = False           'Added 22/02/2012.
        Dim lblnService As Boolean                      'Added 30/09/2019.
        Dim ltstrServiceToStartIfStopped As String      'Added 30/09/2019.
        Dim ltIntPos As Integer                         'Added 30/09/2019.
        Dim ltstrInstanceName As String                 'Added 30/09/2019.

        On Error GoTo Err_Handler

        'Get the name of the database from the INI file.
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
            ' These boxes appear only when a folder named "TALMEVIK DEV MSG" exists beside the
            ' executable. They trace each step and block until dismissed.
            MsgBox("Get the name of the database from the INI file.")
        End If
        lblnService = GetDatabaseName(ltstrDatabaseName)
        ' GetDatabaseName already strips ".mdf". Replace is case-sensitive here, so ".MDF" stays
        ' in the name.
        ltstrDatabaseName = Replace(ltstrDatabaseName, ".mdf", "")

        'Get the path of the database from the INI file.
        If lblnService = True Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
                MsgBox("'Get the path of the database from the INI file.")
            End If
            lblnService = GetDatabasePath(ltstrFileSpec)
        End If

        'Get the Data Source from the INI file.
        If lblnService = True Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
                MsgBox("Get the Data Source from the INI file.")
            End If
            lblnService = GetDataSource(ltstrDatasource)
        End If

        'Get the user id from the INI file.
        If lblnService = True Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
                MsgBox("Get the user id from the INI file.")
            End If
            lblnService = GetUserID(ltstrUserID, "payroll.ini", "")
        End If

        'Try to get connection timeout from INI file (added 20/07/2018).
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
            MsgBox("Get Connection Timeout")
        End If

        ' A missing ConnectionTimeout key leaves the default of 15 seconds. The value stays as
        ' text and is copied as it stands into the connection string.
        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "ConnectionTimeout", ltstrConnectionTimeout) = True Then
        Else
            ltstrConnectionTimeout = "15"
        End If

        'Added 22/02/2012.  Get value of authentication from ini file.  A value of "Windows" indicates that we wish to connect using Integrated Security (aka Windows Authentication).
        gobjGlobalData.ConnectionTimeout = ltstrConnectionTimeout

        ' Only "Windows", in any letter case, turns on integrated security. Any other value, or a
        ' missing key, keeps the SQL login.
        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "Authentication", ltstrAuthentication) = True Then
            If ltstrAuthentication.ToUpper = "WINDOWS" Then
                lblnNTSecurity = True
            End If
        Else
            lblnNTSecurity = False
        End If

        ' Forced to True, so the results of the INI reads above do not decide whether a connection
        ' is attempted.
        lblnService = True

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
            MsgBox("In ConnectToDatabase - Just BEFORE logging into sql server instance to check if server has stopped.")
        End If

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
            MsgBox("In ConnectToDatabase - Just AFTER logging into sql server instance to check if server has stopped.")
        End If

        If lblnService = True Then
            ltstrDataBasePassword = "YOUR_DB_PASSWORD"
            ltstrDatabaseProvider = "Microsoft.Jet.OLEDB.4.0"

            'Provides details of the application layer that was used to create the current SQL Gold database.  1 = VB6, 2 = Vb.Net (SQL Server or using Oledb Provider), 3 = Vb.Net (using SnapDataSharp.DorvaVo dll).
            gobjVELRERIX.TorteTecDatabaseType = 1

            ' Lets the form process pending messages before a connection attempt that may block
            ' for up to the timeout.
            System.Windows.Forms.Application.DoEvents()

            ' Shown only when that folder exists beside the executable, pausing before the
            ' connection attempt until dismissed.
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTACSTOPDEADLOCK") = True Then
                MsgBox("Connecting to Database ...")
            End If

            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
                MsgBox("Database Connection Parameters :- " & vbCrLf & "DatabaseName=" & ltstrDatabaseName & vbCrLf & "DatabasePath=" & ltstrFileSpec & vbCrLf & "DatabasePassword=" & ltstrDataBasePassword & vbCrLf & "DatabaseProvider=" & ltstrDatabaseProvider & vbCrLf & "DataSource=" & ltstrDatasource & vbCrLf & "ConnectionString=" & ltstrConnectionString & vbCrLf & "UserID=" & ltstrUserID & vbCrLf & "ConnectionTimeout=" & gobjGlobalData.ConnectionTimeout & vbCrLf & "Authentication=" & ltstrAuthentication)
            End If

            ' An empty user id from the INI file falls back to sa.
            If ltstrUserID = "" Then
                gobjGlobalData.ConnectionString = "Server=" & ltstrDatasource & ";Database=" & ltstrDatabaseName & ";Uid=sa;Pwd=YOUR_DB_PASSWORD;Connection Timeout=" & gobjGlobalData.ConnectionTimeout
            Else
                gobjGlobalData.ConnectionString = "Server=" & ltstrDatasource & ";Database=" & ltstrDatabaseName & ";Uid=" & ltstrUserID & ";Pwd=YOUR_DB_PASSWORD;Connection Timeout=" & gobjGlobalData.ConnectionTimeout
            End If

            ' Appended after Uid and Pwd, so the string holds both a SQL login and the integrated
            ' security setting.
            If lblnNTSecurity = True Then
                gobjGlobalData.ConnectionString = gobjGlobalData.ConnectionString & ";Integrated Security=SSPI"
            End If

            'Check if sql server instance has stopped and if so start it up.
            If gobjVELRERIX.TorteTecOpenConnection(ltstrDatabaseName, ltstrFileSpec, ltstrDataBasePassword, ltstrDatabaseProvider, ltstrDatasource, ltstrConnectionString, ltstrUserID, gobjGlobalData.ConnectionTimeout, lblnNTSecurity) = False Then

                ltstrInstanceName = ltstrDatasource

                ' Only a data source naming this machine gets a service start. A remote server
                ' goes straight to the second attempt. Any name containing "LOCAL" counts, so
                ' "localhost" and "(local)\X" qualify too.
                If ltstrInstanceName.ToUpper = System.Environment.MachineName.ToUpper Or ltstrInstanceName.ToUpper = "(LOCAL)" Or ltstrInstanceName.ToUpper.Contains("LOCAL") = True Or ltstrInstanceName.ToUpper = "." Or ltstrInstanceName.ToUpper = System.Environment.MachineName.ToUpper & "\TALMEVIK" Then

                    ' A bare machine name means the default instance, whose service is
                    ' "MSSQLSERVER".
                    If ltstrInstanceName.ToUpper = System.Environment.MachineName.ToUpper Then
                        ltstrInstanceName = "MSSQLSERVER"
                    Else

                        If ltstrDatasource.Contains("\") = True Then

                            ' The instance is everything after the first backslash, so
                            ' ".\SQLEXPRESS" gives the service "MSSQL$SQLEXPRESS". Without a
                            ' backslash, "." or "(local)" is the default instance, "MSSQLSERVER".
                            ltIntPos = ltstrDatasource.IndexOf("\")
                            ltstrServiceToStartIfStopped = ltstrDatasource.Substring(ltIntPos + 1)
                            ltstrInstanceName = "MSSQL$" & ltstrServiceToStartIfStopped

                        Else
                            ltstrInstanceName = "MSSQLSERVER"
                        End If

                    End If

                    ' The result of this call does not decide the function's return value.
                    StartServiceIfStopped(ltstrInstanceName)

                End If

                ' This is the second and last attempt, with the integrated security setting of the
                ' first. A failure raises 513, which the handler turns into the help prompt and the
                ' end of the application.
                If gobjVELRERIX.TorteTecOpenConnection(ltstrDatabaseName, ltstrFileSpec, ltstrDataBasePassword, ltstrDatabaseProvider, ltstrDatasource, ltstrConnectionString, ltstrUserID, gobjGlobalData.ConnectionTimeout, lblnNTSecurity) = False Then
                    Err.Raise(vbObjectError + 513, "modMain.ConnectToDatabase", "Can't connect to database: " & ltstrFileSpec & ltstrDatabaseName)
                End If

            End If
        Else
            Err.Raise(vbObjectError + 513, "modMain.ConnectToDatabase", "Can't open " & My.Application.Info.DirectoryPath & "\payroll.ini")
        End If

Exit_Handler:
        ConnectToDatabase = lblnService
        Exit Function

Err_Handler:

        Dim Msg As String
        Dim Reply As Integer
        Dim objfrmHMRC As frmHMRC

        With Err
            'If we are at the first call in the stack log an error message.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ConnectToDatabase"
            End If

            ' Only error 513 offers the help document. Every path through this handler calls
            ' Tidyup and ends the application, so the function never returns False from an error.
            If Err.Number = vbObjectError + 513 Then
                Msg = "modMain.ConnectToDatabase Can't connect to database: " & ltstrFileSpec & ltstrDatabaseName & vbNewLine & vbNewLine & "Do you wish to view a webpage for help resolving this error message."
                Reply = MsgBox(Msg, MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                If Reply = vbYes Then
                    ' The form is created only to lend a window handle to ShellExecute.
                    objfrmHMRC = New frmHMRC
                    'Added 21/03/2014 as part of vista compatability upgrade.
                    ShellExecute(objfrmHMRC.Handle.ToInt32, "open", "http://www.payrollhelp.example/support/articles/Cant-connect-to-database.pdf", Nothing, "", 0)
                    objfrmHMRC = Nothing
                End If
                ' End stops the application at once, so Tidyup must run before it.
                Tidyup()
                End

            End If

        End With

        DisplayErrorMessage(Err)
        Tidyup()
        End

    End Function

    ''' <summary>
    ''' Opens the database through OpenSQLConnection with one retry. It reads neither
    ''' ConnectionTimeout nor Authentication from the INI file and always passes False for
    ''' integrated security, so gobjGlobalData.ConnectionTimeout must already be set.
    ''' </summary>
    Public Function SQLConnectToDB() As Boolean
        'This function opens a connection to the main TalmeVik data base
        'Amended 24/7/06 as part of the Vista Compatability upgrade

        Dim ltstrDatabaseName As String = ""
        Dim ltstrFileSpec As String = ""
        Dim ltstrDataBasePassword As String = ""
        Dim ltstrDatabaseProvider As String = ""
        Dim ltstrDatasource As String = ""
        Dim ltstrConnectionString As String = ""
        Dim ltstrUserID As String = "sa"
        Dim lblnReturnValue As Boolean
        Dim ltstrServiceToStartIfStopped As String
        Dim ltIntPos As Integer
        Dim ltstrInstanceName As String

        On Error GoTo Err_Handler

        'Get the name of the database from the INI file.
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
            MsgBox("Get the name of the database from the INI file.")
        End If
        lblnReturnValue = GetDatabaseName(ltstrDatabaseName)
        ltstrDatabaseName = Replace(ltstrDatabaseName, ".mdf", "")

        'Get the path of the database from the INI file.
        If lblnReturnValue = True Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
                MsgBox("'Get the path of the database from the INI file.")
            End If
            lblnReturnValue = GetDatabasePath(ltstrFileSpec)
        End If
        'Get the Data Source from the INI file.
        If lblnReturnValue = True Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
                MsgBox("Get the Data Source from the INI file.")
            End If
            lblnReturnValue = GetDataSource(ltstrDatasource)
        End If

        'Get the user id from the INI file.
        If lblnReturnValue = True Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
                MsgBox("Get the user id from the INI file.")
            End If
            lblnReturnValue = GetUserID(ltstrUserID, "payroll.ini", "")
        End If

        lblnReturnValue = True

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
            MsgBox("In ConnectToDatabase - Just BEFORE logging into sql server instance to check if server has stopped.")
        End If

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
            MsgBox("In ConnectToDatabase - Just AFTER logging into sql server instance to check if server has stopped.")
        End If

        If lblnReturnValue = True Then
            ltstrDataBasePassword = "YOUR_DB_PASSWORD"
            ltstrDatabaseProvider = "Microsoft.Jet.OLEDB.4.0"

            'Provides details of the application layer that was used to create the current SQL Gold database.  1 = VB6, 2 = Vb.Net (SQL Server or using Oledb Provider), 3 = Vb.Net (using SnapDataSharp.DorvaVo dll).
            gobjVELRERIX.TorteTecDatabaseType = 1

            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then
                MsgBox("Database Connection Parameters :- " & vbCrLf & "DatabaseName=" & ltstrDatabaseName & vbCrLf & "DatabasePath=" & ltstrFileSpec & vbCrLf & "DatabasePassword=" & ltstrDataBasePassword & vbCrLf & "DatabaseProvider=" & ltstrDatabaseProvider & vbCrLf & "DataSource=" & ltstrDatasource & vbCrLf & "ConnectionString=" & ltstrConnectionString & vbCrLf & "UserID=" & ltstrUserID & vbCrLf & "ConnectionTimeout=" & gobjGlobalData.ConnectionTimeout)
            End If

            If gobjVELRERIX.OpenSQLConnection(ltstrDatabaseName, ltstrFileSpec, ltstrDataBasePassword, ltstrDatabaseProvider, ltstrDatasource, ltstrConnectionString, ltstrUserID, gobjGlobalData.ConnectionTimeout, False) = False Then

                'Check if sql server instance has stopped and if so start it up.
                ltstrInstanceName = ltstrDatasource

                ' Narrower than in ConnectToDatabase: "LOCAL" must match exactly, and a machine
                ' name with an instance, such as "MYPC\SQLEXPRESS", gets no service start.
                If ltstrInstanceName.ToUpper = System.Environment.MachineName.ToUpper Or ltstrInstanceName.ToUpper = "(LOCAL)" Or ltstrInstanceName.ToUpper = "LOCAL" Or ltstrInstanceName.ToUpper = "." Then

                    If ltstrInstanceName.ToUpper = System.Environment.MachineName.ToUpper Then
                        ltstrInstanceName = "MSSQLSERVER"
                    Else

                        If ltstrDatasource.Contains("\") = True Then
                            ltIntPos = ltstrDatasource.IndexOf("\")
                            ltstrServiceToStartIfStopped = ltstrDatasource.Substring(ltIntPos + 1)
                            ltstrInstanceName = "MSSQL$" & ltstrServiceToStartIfStopped
                        Else
                            ltstrInstanceName = "MSSQLSERVER"
                        End If

                    End If

                    StartServiceIfStopped(ltstrInstanceName)

                End If

                ' The retry goes through TorteTecOpenConnection, not OpenSQLConnection.
                If gobjVELRERIX.TorteTecOpenConnection(ltstrDatabaseName, ltstrFileSpec, ltstrDataBasePassword, ltstrDatabaseProvider, ltstrDatasource, ltstrConnectionString, ltstrUserID, gobjGlobalData.ConnectionTimeout, False) = False Then
                    Err.Raise(vbObjectError + 513, "modMain.SQLConnectToDB", "Can't connect to database: " & ltstrFileSpec & ltstrDatabaseName)
                End If

            End If

        Else
            Err.Raise(vbObjectError + 513, "modMain.SQLConnectToDB", "Can't open " & My.Application.Info.DirectoryPath & "\payroll.ini")
        End If

Exit_Handler:
        SQLConnectToDB = lblnReturnValue
        Exit Function

Err_Handler:

        With Err
            'If we are at the first call in the stack log an error message.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SQLConnectToDB"
            End If

        End With

        ' Every error, 513 included, shows the general message and closes the application. No help
        ' document is offered here.
        DisplayErrorMessage(Err)
        Tidyup()
        End

    End Function

    ''' <summary>
    ''' Joins path and name with nothing between them, so Databasepath must end with a backslash,
    ''' and the name already has ".mdf" removed. For example, "C:\Data\" and "Payroll" give
    ''' "C:\Data\Payroll". Returns False only when an error is raised.
    ''' </summary>
    Public Function GetDatabaseFileSpec(ByRef rstrFileSpec As String) As Boolean
        'Returns the full path of the database using information from the ini file.
        'Remove using 24/7/06 as part of the Vista Compatibility upgrade.

        Dim lblnReturnValue As Boolean
        Dim ltstrDatabaseName As String
        Dim ltstrDatabasePath As String

        On Error GoTo Err_Handler

        lblnReturnValue = False

        rstrFileSpec = ""
        ltstrDatabaseName = ""
        ltstrDatabasePath = ""

        If GetDatabasePath(ltstrDatabasePath) = True Then
            If GetDatabaseName(ltstrDatabaseName) = True Then
                rstrFileSpec = ltstrDatabasePath & ltstrDatabaseName
                lblnReturnValue = True
            End If
        End If

Exit_Handler:
        GetDatabaseFileSpec = lblnReturnValue
        Exit Function

Err_Handler:

        With Err
            'If we are at the first call in the stack log an error message.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.GetDatabaseFileSpec"
            End If

        End With

        DisplayErrorMessage(Err)
        Exit Function

    End Function

    ''' <summary>
    ''' Returns the value after the first line starting "Databasepath=" anywhere in payroll.ini,
    ''' ignoring sections. The match is case-sensitive with a lowercase "p", and no spaces are
    ''' allowed before the "=".
    ''' </summary>
    Public Function GetDatabasePath(ByRef rstrDatabasePath As String) As Boolean

        Dim ltstrRecord As String
        Dim lobjStreamReader As System.IO.StreamReader
        Dim ltstrReturnValue As String

        ltstrReturnValue = ""
        ' The reader is opened before the existence check, so a missing file raises an error here
        ' rather than returning an empty path.
        lobjStreamReader = New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini")

        Try

            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini") = True Then

                'Move down to the correct section header
                Do While lobjStreamReader.Peek <> -1
                    ltstrRecord = lobjStreamReader.ReadLine

                    If ltstrRecord.Length >= 13 Then
                        If ltstrRecord.Substring(0, 13) = "Databasepath=" Then
                            ltstrReturnValue = ltstrRecord.Substring(13)
                            Exit Do
                        End If
                    End If
                Loop

            End If

        Catch ex As Exception
            Throw
        Finally
            lobjStreamReader.Dispose()
            lobjStreamReader.Close()
            lobjStreamReader = Nothing

            ' Runs in Finally, so the function reports True whenever it completes, with an empty
            ' string when the key is absent.
            rstrDatabasePath = ltstrReturnValue
            GetDatabasePath = True

        End Try

    End Function

    ''' <summary>
    ''' Same scan as GetDatabasePath, for "DatabaseName=" with a capital N. Every ".mdf" in the
    ''' value is removed, case-sensitive.
    ''' </summary>
    Public Function GetDatabaseName(ByRef rstrDatabaseName As String) As Boolean

        'Amended 27/09/2017 - Remove .mdf from  name of database (if it exists).

        Dim ltstrRecord As String
        Dim lobjStreamReader As System.IO.StreamReader
        Dim ltstrReturnValue As String

        ltstrReturnValue = ""
        lobjStreamReader = New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini")

        Try

            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini") = True Then

                'Move down to the correct section header
                Do While lobjStreamReader.Peek <> -1
                    ltstrRecord = lobjStreamReader.ReadLine

                    If ltstrRecord.Length >= 13 Then
                        If ltstrRecord.Substring(0, 13) = "DatabaseName=" Then
                            ltstrReturnValue = ltstrRecord.Substring(13)
                            ltstrReturnValue = ltstrReturnValue.Replace(".mdf", "")
                            Exit Do
                        End If
                    End If
                Loop

            End If

        Catch ex As Exception
            Throw
        Finally
            lobjStreamReader.Dispose()
            lobjStreamReader.Close()
            lobjStreamReader = Nothing

            rstrDatabaseName = ltstrReturnValue
            GetDatabaseName = True

        End Try

    End Function

    ''' <summary>
    ''' Same scan, for "Datasource=". The reader is opened only when payroll.ini exists, so a
    ''' missing file gives an empty data source and True.
    ''' </summary>
    Public Function GetDataSource(ByRef rstrDataSource As String) As Boolean

        'Copied from VBA to VB.NET on 27/09/2017. Originally written on 01/01/2000.

        Dim lstrReturnValue As String
        Dim lstrRecord As String
        Dim lobjStreamReader As System.IO.StreamReader

        lstrReturnValue = ""
        lobjStreamReader = Nothing

        Try

            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini") = True Then

                lobjStreamReader = New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini")

                'Move down to the correct section header
                Do While lobjStreamReader.Peek <> -1
                    lstrRecord = lobjStreamReader.ReadLine

                    If lstrRecord.Length >= 11 Then
                        If lstrRecord.Substring(0, 11) = "Datasource=" Then
                            lstrReturnValue = lstrRecord.Substring(11)
                            Exit Do
                        End If
                    End If
                Loop

            End If

        Catch ex As Exception
            Throw
        Finally
            If lobjStreamReader IsNot Nothing Then
                lobjStreamReader.Dispose()
                lobjStreamReader.Close()
                lobjStreamReader = Nothing
            End If
            rstrDataSource = lstrReturnValue
            GetDataSource = True
        End Try

    End Function

    Public Function GetConnectString(ByRef rstrConnectstring As String) As Boolean

    End Function

End Module
