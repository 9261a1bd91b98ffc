' Starts a named Windows service when it is stopped, runs a ReportViewer.exe found beside the
' executable, and stamps today's date as the configuration's last-archived date inside a
' transaction. Problems are shown through message boxes or the shared warning and information
' message helpers. The service routine returns False only when starting or waiting throws. The
' other two routines re-raise errors, swapping a NORSAVEL source for their own name.
Partial Module modMain

    ''' <summary>
    ''' Returns True when the service was not stopped or started without an exception. The result is
    ''' set to True first, and only the Catch turns it False. The Status reads sit outside the Try,
    ''' so errors from them reach the caller.
    ''' </summary>
    Public Function StartServiceIfStopped(ByVal vstrService As String) As Boolean
        'part of procedure to start SQL if it is stopped
        ' This function return false if the service could not be started.

        Dim objServer As ServiceProcess.ServiceController
        Dim lngDelay As Long
        Dim lngCount As Long
        Dim lngMaxCount As Long
        Dim ex As System.Exception

        objServer = New ServiceProcess.ServiceController

        StartServiceIfStopped = True

        objServer.ServiceName = vstrService
        ' Developer messages appear only when a folder named "TALMEVIK DEV MSG" exists beside the
        ' executable.
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then MsgBox("The SQL service " & vstrService & " status is currently set to: " & objServer.Status)
        If objServer.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then MsgBox("The SQL service has stopped. Attempting to restart the service.")
            Try
                objServer.Start()
                ' This waits until the service reports Running or the connection timeout passes.
                objServer.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, TimeSpan.FromSeconds(glng_CONNECTION_TIMEOUT))

                lngDelay = 3

                ' lngDelay is multiplied by 10000 only when GetINIFileString returns True. If the
                ' call returns False, the loop runs 3 passes. If it returns True and the value is
                ' still 3, the loop runs 30000 passes.
                If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "SQLServerDelay", lngDelay) Then lngDelay = lngDelay * 10000

                lngMaxCount = lngDelay

                For lngCount = 1 To lngMaxCount
                    ' Each pass waits with no timeout and returns as soon as the service reports
                    ' Running.
                    objServer.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running)
                Next

                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then MsgBox("The service status is now running")

            Catch ex
                StartServiceIfStopped = False

                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("Could not start the " & vstrService & " service.")
                    MsgBox(ex.Message.ToString & If(ex.InnerException Is Nothing, "", ex.InnerException.ToString))
                End If
            Finally
            End Try
        End If
        objServer.Dispose()

    End Function

    Public Sub test()

    End Sub

    ''' <summary>
    ''' Returns True only when ReportViewer.exe exists, starts, and its process reports Responding.
    ''' When the file is missing or the process is not responding, the default False is kept and a
    ''' warning is shown.
    ''' </summary>
    Public Function InstallSQLServerReportViewer() As Boolean
        'Added in TFS579. This enables the report viewer to be installed from a network location.

        On Error GoTo ErrHand

        Dim strErrMsg As String
        Dim objProcess As Process

        If Dir(My.Application.Info.DirectoryPath & "\ReportViewer.exe") <> "" Then

            objProcess = New Process

            objProcess = Process.Start(My.Application.Info.DirectoryPath & "\ReportViewer.exe")

            ' Responding is read straight after Process.Start, so it shows the process state at
            ' that moment, not the result of the install.
            If Not objProcess.Responding Then
                strErrMsg = My.Application.Info.DirectoryPath & "\ReportViewer.exe could not be run"
                DisplayWarningMessage(strErrMsg)
            Else
                InstallSQLServerReportViewer = True
            End If

            objProcess.Dispose()
        Else
            strErrMsg = My.Application.Info.DirectoryPath & "\ReportViewer.exe could not be found"
            DisplayWarningMessage(strErrMsg)
            Exit Function
        End If

        Exit Function

ErrHand:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.InstallSQLServerReportViewer"
            End If

            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)

        End With
    End Function

    ''' <summary>
    ''' Returns True only when the transaction opens, the Configuration update succeeds and the
    ''' commit succeeds. A message is shown only when opening, committing or rolling back fails, so
    ''' a failed update followed by a good rollback returns False with no message.
    ''' </summary>
    Public Function UpdateTheArchiveDate() As Boolean
        'Added in TFS48 because this is not part of the GDS save process. 
        Dim strTableName As String
        Dim strErrMsg As String
        Dim dtmPreviousArchived As Date

        On Error GoTo ErrHand

        strTableName = "Configuration"
        strErrMsg = ""

        UpdateTheArchiveDate = gobjVELRERIX.TorteTecBeginTransaction
        If UpdateTheArchiveDate Then
            ' The date is set in memory before the update and put back if the update or commit
            ' fails.
            dtmPreviousArchived = gobjGlobalData.CurrentConfiguration.DateLastArchived
            gobjGlobalData.CurrentConfiguration.DateLastArchived = Today
            UpdateTheArchiveDate = gobjVELRERIX.TorteTecUpdateEntity(strTableName, gobjGlobalData.CurrentConfiguration)
            If UpdateTheArchiveDate Then
                If Not gobjVELRERIX.TorteTecCommitTransaction Then
                    strErrMsg = "Failed to commit transaction"
                    UpdateTheArchiveDate = False
                    gobjGlobalData.CurrentConfiguration.DateLastArchived = dtmPreviousArchived
                End If
            Else
                ' The old date is restored before the rollback, so memory holds it even if the
                ' rollback fails.
                gobjGlobalData.CurrentConfiguration.DateLastArchived = dtmPreviousArchived
                If Not gobjVELRERIX.TorteTecRollbackTransaction Then
                    strErrMsg = "Failed to rollback the transaction"
                    UpdateTheArchiveDate = False
                End If
            End If
        Else
            ' The result is already False here, so setting the message is enough for it to be
            ' shown below.
            strErrMsg = "Failed to open transaction"
        End If

        If Not UpdateTheArchiveDate And Not strErrMsg = "" Then
            Call DisplayInformationMessage(strErrMsg)
        End If
        Exit Function

ErrHand:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.UpdateTheArchiveDate"
            End If

            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With
    End Function


End Module
