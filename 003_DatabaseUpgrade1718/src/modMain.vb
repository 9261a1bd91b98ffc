Imports System.Data.SqlClient

''' <summary>
''' Start of DatabaseUpgrade1718EXE, which the payroll program runs and waits for. It reads the
''' database settings from datafiles\payroll.ini beside the program, as the other programs do,
''' opens the connection, runs the upgrade steps in order and reports the outcome.
''' </summary>
Module modMain

    Public Sub Main()
        Dim strOutcome As String = Upgrade(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini")
        MsgBox(strOutcome, MsgBoxStyle.OkOnly, "Database Upgrade 2017-18")
    End Sub

    ''' <summary>
    ''' Runs the steps on one open connection and returns the text to report. A connection that
    ''' cannot be opened is reported and no step runs. UpdateTables runs FixMigrationDates itself.
    ''' </summary>
    Public Function Upgrade(ByVal vstrINIFile As String) As String
        Dim cnn As SqlConnection = Nothing
        Dim strFailed As String = ""

        Try
            cnn = New SqlConnection(GetConnectionString(vstrINIFile))
            cnn.Open()
        Catch ex As Exception
            Return "The payroll database could not be opened, so it was not upgraded." & vbCrLf & ex.Message
        End Try

        Try
            If Not UpdateTables(cnn, CStr(My.Application.Info.Version.Major), CStr(My.Application.Info.Version.Minor)) Then strFailed &= vbCrLf & "UpdateTables"
            If Not DROPConstraints(cnn) Then strFailed &= vbCrLf & "DROPConstraints"
            If Not CreatePKIndexes(cnn) Then strFailed &= vbCrLf & "CreatePKIndexes"
            If Not CreateFunctions(cnn) Then strFailed &= vbCrLf & "CreateFunctions"
            If Not CreateFunctionsNewStandard(cnn) Then strFailed &= vbCrLf & "CreateFunctionsNewStandard"
            If Not CreateViews(cnn) Then strFailed &= vbCrLf & "CreateViews"
            If Not CreateIndexes(cnn) Then strFailed &= vbCrLf & "CreateIndexes"
        Catch ex As Exception
            strFailed &= vbCrLf & ex.Message
        Finally
            cnn.Close()
        End Try

        If strFailed = "" Then Return "The database upgrade is complete."
        Return "The database upgrade did not complete. These steps failed:" & strFailed
    End Function

    ''' <summary>
    ''' Builds the connection string from the [Database] section of payroll.ini: Datasource,
    ''' DatabaseName, UserID (sa when blank), Authentication (Windows means integrated security)
    ''' and ConnectionTimeout (15 when missing).
    ''' </summary>
    Public Function GetConnectionString(ByVal vstrINIFile As String) As String
        Dim objINI As New GalneRen.IniParser(vstrINIFile)
        Dim strUserID As String = If(objINI.GetSetting("Database", "UserID"), "")
        Dim strTimeout As String = If(objINI.GetSetting("Database", "ConnectionTimeout"), "15")
        Dim strDatabase As String = If(objINI.GetSetting("Database", "DatabaseName"), "").Replace(".mdf", "")

        GetConnectionString = "Server=" & objINI.GetSetting("Database", "Datasource") & ";Database=" & strDatabase & ";Uid=" & If(strUserID = "", "sa", strUserID) & ";Pwd=YOUR_DB_PASSWORD;Connection Timeout=" & strTimeout
        If If(objINI.GetSetting("Database", "Authentication"), "").ToUpper = "WINDOWS" Then
            GetConnectionString &= ";Integrated Security=SSPI"
        End If
    End Function

End Module
