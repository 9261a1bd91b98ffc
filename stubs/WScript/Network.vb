' Stand-in for the Windows Script Host's WScript.Network object: its full name is the ProgId, so
' CreateObject("WScript.Network") makes one. SetDefaultPrinter sets the user's default printer,
' here through CUPS (lpoptions -d), the print system of this platform.

Namespace WScript

  Public Class Network

    Public Sub SetDefaultPrinter(ByVal Name As String)
      Dim objStart As New ProcessStartInfo("lpoptions", "-d """ & Name.Replace("""", "") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
      Using objProcess As Process = Process.Start(objStart)
        Dim strError As String = objProcess.StandardError.ReadToEnd()
        objProcess.WaitForExit()
        If objProcess.ExitCode <> 0 Then Throw New InvalidOperationException("The default printer could not be set to " & Name & ": " & strError)
      End Using
    End Sub

  End Class

End Namespace
