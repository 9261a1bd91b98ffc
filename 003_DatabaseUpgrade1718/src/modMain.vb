Imports System.Data.SqlClient
Imports System.IO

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
        Dim colSettings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim strSection As String = ""

        For Each strLine As String In File.ReadAllLines(vstrINIFile)
            strLine = strLine.Trim
            If strLine.StartsWith("[") Then
                strSection = strLine.Trim("["c, "]"c)
            ElseIf strSection.ToUpper = "DATABASE" AndAlso strLine.Contains("=") Then
                colSettings(strLine.Substring(0, strLine.IndexOf("=")).Trim) = strLine.Substring(strLine.IndexOf("=") + 1).Trim
            End If
        Next

        Dim strUserID As String = If(colSettings.ContainsKey("UserID") AndAlso colSettings("UserID") <> "", colSettings("UserID"), "sa")
        Dim strTimeout As String = If(colSettings.ContainsKey("ConnectionTimeout"), colSettings("ConnectionTimeout"), "15")
        Dim strDatabase As String = If(colSettings.ContainsKey("DatabaseName"), colSettings("DatabaseName").Replace(".mdf", ""), "")
        Dim strServer As String = If(colSettings.ContainsKey("Datasource"), colSettings("Datasource"), "")

        GetConnectionString = "Server=" & strServer & ";Database=" & strDatabase & ";Uid=" & strUserID & ";Pwd=YOUR_DB_PASSWORD;Connection Timeout=" & strTimeout
        If colSettings.ContainsKey("Authentication") AndAlso colSettings("Authentication").ToUpper = "WINDOWS" Then
            GetConnectionString &= ";Integrated Security=SSPI"
        End If
    End Function

End Module
