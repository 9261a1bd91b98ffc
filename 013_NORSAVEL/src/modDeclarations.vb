Option Explicit On

Module modDeclarations
    Private Const mstr_MODULE_NAME As String = "modDeclarations"

    ' Public global variable for application
    Public gobjGlobalData As clsGlobalData

    ' Public global variable for business logic object
    Public gobjVELRERIX As VELRERIX.clsQTACBL

    ' Public global variable for showing exceptions to the user
    Public gobjMessage As NORMEVEX.Message.clsMessage

    ' Public global variable for logging errors that are passed on
    Public gobjErrorLogging As New clsErrorLogging

    ' Public global result of the last data layer call where the caller keeps none of its own
    Public gblnOK As Boolean

    ' Opens a file, program or web address with the system's handler for the given verb (in place of the
    ' shell32 call of the same name). Returns a value above 32 when it started, else 2 (file not found).
    Public Function ShellExecute(ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

        Dim objStartInfo As New System.Diagnostics.ProcessStartInfo(lpFile, lpParameters)

        Try
            objStartInfo.UseShellExecute = True
            objStartInfo.Verb = lpOperation
            objStartInfo.WorkingDirectory = lpDirectory
            System.Diagnostics.Process.Start(objStartInfo)
            ShellExecute = 33
        Catch ex As Exception
            ShellExecute = 2
        End Try

    End Function

    ' Write the system (windows) directory into lpBuffer, ended by a null character as the kernel32 calls
    ' of the same names do; return its length.
    Public Function GetSystemDirectory(ByRef lpBuffer As String, ByVal nSize As Integer) As Integer

        Return FillDirectoryBuffer(System.Environment.SystemDirectory, lpBuffer, nSize)

    End Function

    ' Opens a topic of a compiled help file (in place of the hhctrl.ocx call of the same name).
    Public Function HtmlHelpTopic(ByVal hWnd As Integer, ByVal lpHelpFile As String, ByVal wCommand As Integer, ByVal dwData As String) As Integer

        Help.ShowHelp(Nothing, lpHelpFile, HelpNavigator.Topic, dwData)
        Return 0

    End Function

    Public Function GetWindowsDirectory(ByRef lpBuffer As String, ByVal nSize As Integer) As Integer

        Return FillDirectoryBuffer(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Windows), lpBuffer, nSize)

    End Function

    Private Function FillDirectoryBuffer(ByVal vstrDirectory As String, ByRef rstrBuffer As String, ByVal vintSize As Integer) As Integer

        If Len(vstrDirectory) >= vintSize Then Return Len(vstrDirectory) + 1

        rstrBuffer = vstrDirectory & vbNullChar & Space(vintSize - Len(vstrDirectory) - 1)
        Return Len(vstrDirectory)

    End Function

    ' The computer name in lpBuffer, ended by a null character as the kernel32 call of the same name does.
    Public Function apiGetComputerName(ByRef lpBuffer As String, ByRef nSize As Integer) As Integer

        nSize = FillDirectoryBuffer(System.Environment.MachineName, lpBuffer, nSize)
        Return 1

    End Function

    ' Registry reads in place of the advapi32 calls of the same names (HKEY_LOCAL_MACHINE keys, string and
    ' number values): 0 on success, 2 when the key or value is not there.
    Private mcolRegistryKeys As New System.Collections.Generic.Dictionary(Of Integer, Microsoft.Win32.RegistryKey)
    Private mintLastRegistryKey As Integer

    Public Function RegOpenKeyEx(ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer

        Dim objKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(lpSubKey)

        If objKey Is Nothing Then Return 2
        mintLastRegistryKey = mintLastRegistryKey + 1
        phkResult = mintLastRegistryKey
        mcolRegistryKeys.Add(phkResult, objKey)
        Return 0

    End Function

    Public Function RegCloseKey(ByVal hKey As Integer) As Integer

        If mcolRegistryKeys.ContainsKey(hKey) Then
            mcolRegistryKeys(hKey).Close()
            mcolRegistryKeys.Remove(hKey)
        End If
        Return 0

    End Function

    Public Function RegQueryValueExNULL(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As Integer, ByRef lpcbData As Integer) As Integer

        Dim objValue As Object = Nothing
        Return ReadRegistryValue(hKey, lpValueName, lpType, objValue, lpcbData)

    End Function

    Public Function RegQueryValueExString(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As String, ByRef lpcbData As Integer) As Integer

        Dim objValue As Object = Nothing
        RegQueryValueExString = ReadRegistryValue(hKey, lpValueName, lpType, objValue, lpcbData)
        If RegQueryValueExString = 0 Then lpData = CStr(objValue) & vbNullChar

    End Function

    Public Function RegQueryValueExLong(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer

        Dim objValue As Object = Nothing
        RegQueryValueExLong = ReadRegistryValue(hKey, lpValueName, lpType, objValue, lpcbData)
        If RegQueryValueExLong = 0 Then lpData = CInt(objValue)

    End Function

    ' Type 1 (string) with its size counting the ending null, or 4 (number) with size 4.
    Private Function ReadRegistryValue(ByVal vintKey As Integer, ByVal vstrValueName As String, ByRef rintType As Integer, ByRef robjValue As Object, ByRef rintSize As Integer) As Integer

        If Not mcolRegistryKeys.ContainsKey(vintKey) Then Return 2
        robjValue = mcolRegistryKeys(vintKey).GetValue(vstrValueName)
        If robjValue Is Nothing Then Return 2

        If TypeOf robjValue Is Integer Then
            rintType = 4
            rintSize = 4
        Else
            rintType = 1
            rintSize = Len(CStr(robjValue)) + 1
        End If
        Return 0

    End Function

End Module

' Writes an error that the caller then passes on to the program's error log (datafiles\ERRORLOG.TXT).
Friend Class clsErrorLogging

    Public Sub LogError(ByVal vstrSource As String, ByVal vlngNumber As Long, ByVal vstrDescription As String)

        WriteErrorLog(" *** An error occurred at " & Now() & " *** " & vbNewLine & "Error " & vlngNumber & ": " & vstrDescription & vbNewLine & "Problem occurred in: " & vstrSource, vstrSource)

    End Sub

End Class
