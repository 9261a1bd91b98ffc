Imports System.IO
Imports System.Net
Imports Xunit

''' <summary>
''' Runs VersionResponder1718.exe with the argument 013 gives it, against the stand-in version
''' responder service answering from the data below, on an Xvfb display of its own (so that no
''' other program's window is in the way), and reads its windows with xwininfo. There is no SQL Server here, so the
''' bulletin mode's read of the user's last bulletin ends in its error message first.
''' </summary>
Public Class VersionResponderTests
    Implements IDisposable

    Private Const mstrANSWERS As String = "[1718]" & vbLf & "CurrentVersion=18.06.0" & vbLf &
        "Filename=http://localhost/Setup1718.exe" & vbLf & "FileSize=1000" & vbLf & "BulletinPath=http://localhost/" & vbLf &
        "BulletinNumber=12" & vbLf & "BulletinSubject=Bulletin 12: the new tax year" & vbLf

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal strDisplay As String) As IntPtr
    Private Declare Function XKeysymToKeycode Lib "libX11.so.6" (ByVal ptrDisplay As IntPtr, ByVal ptrKeysym As IntPtr) As Byte
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal ptrDisplay As IntPtr) As Integer
    Private Declare Function XTestFakeKeyEvent Lib "libXtst.so.6" (ByVal ptrDisplay As IntPtr, ByVal intKeycode As UInteger, ByVal intPress As Integer, ByVal ptrDelay As UIntPtr) As Integer

    Private ReadOnly mstrFolder As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly mobjService As HttpListener
    Private ReadOnly mprcXvfb As Process
    Private ReadOnly mstrDisplay As String
    Private mprcProgram As Process

    Public Sub New()
        Dim strData As String = Path.Combine(mstrFolder, "answers.ini")
        File.WriteAllText(strData, mstrANSWERS)
        Dim strUrl As String = Global.VersionResponder1718.My.MySettings.Default.VersionResponder1718_qtacserver_VersionResponse_VersionResponse
        mobjService = VersionResponseServer.Program.Start(New Uri(strUrl).GetLeftPart(UriPartial.Authority) & "/", strData)
        mprcXvfb = Process.Start(New ProcessStartInfo("Xvfb", "-displayfd 1 -screen 0 1024x768x24 -nolisten tcp") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        mstrDisplay = ":" & mprcXvfb.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If mprcProgram IsNot Nothing AndAlso Not mprcProgram.HasExited Then mprcProgram.Kill() : mprcProgram.WaitForExit()
        mobjService.Close()
        mprcXvfb.Kill()
        mprcXvfb.WaitForExit()
    End Sub

    Private Function Run(ByVal strArgument As String) As Process
        Dim psi As New ProcessStartInfo("mono", Path.Combine(mstrFolder, "VersionResponder1718.exe") & " " & strArgument) With {.UseShellExecute = False, .WorkingDirectory = mstrFolder}
        psi.EnvironmentVariables("DISPLAY") = mstrDisplay
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("LANG") = "en_GB.UTF-8"
        mprcProgram = Process.Start(psi)
        Return mprcProgram
    End Function

    ''' <summary>True once a window of the display shows the text, within a minute, while the program runs.</summary>
    Private Function ShowsWindow(ByVal strText As String) As Boolean
        Dim dtmEnd As Date = Now.AddSeconds(60)
        Do
            Dim psi As New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            psi.EnvironmentVariables("DISPLAY") = mstrDisplay
            Using prc As Process = Process.Start(psi)
                If prc.StandardOutput.ReadToEnd().Contains(strText) Then Return True
            End Using
            Threading.Thread.Sleep(500)
        Loop Until Now > dtmEnd Or mprcProgram.HasExited
        Return False
    End Function

    Private Sub PressReturn()
        Dim ptrDisplay As IntPtr = XOpenDisplay(mstrDisplay)
        Dim bytKey As Byte = XKeysymToKeycode(ptrDisplay, New IntPtr(&HFF0D))
        XTestFakeKeyEvent(ptrDisplay, bytKey, 1, UIntPtr.Zero)
        XTestFakeKeyEvent(ptrDisplay, bytKey, 0, UIntPtr.Zero)
        XCloseDisplay(ptrDisplay)
    End Sub

    <Fact>
    Public Sub UpdateCheck_OlderVersionThanTheService_AsksToUpdate()
        ' 013's order: RegPIN,PIN,User,Password,Domain,IP,Version,TaxYear,Variant,,PKUser. A proxy
        ' user with no domain still asks the service directly.
        Dim prc As Process = Run("NoRegNumber,ABC123,payroller,secret,,,18.05,1718,TALMEVIK,,5")
        Assert.True(ShowsWindow("Do you want to update TALMEVIK1718 to v18.06.0 now?"))
        Assert.False(prc.WaitForExit(2000))
    End Sub

    <Fact>
    Public Sub UpdateCheck_SameVersionAsTheService_EndsQuietly()
        ' The program logs its errors to datafiles\VersionRespError<PKUser or 0>.txt before it ends.
        Dim strDataFiles As String = Path.Combine(mstrFolder, "datafiles")
        For Each strLog As String In Directory.GetFiles(strDataFiles, "VersionRespError*") : File.Delete(strLog) : Next
        Dim prc As Process = Run("NoRegNumber,ABC123,payroller,secret,,,18.06,1718,TALMEVIK,,6")
        Assert.True(prc.WaitForExit(60000))
        Assert.Empty(Directory.GetFiles(strDataFiles, "VersionRespError*"))
    End Sub

    <Fact>
    Public Sub BulletinNotice_NewerBulletinOnTheService_ShowsTheSoftwareBulletin()
        Run("NoRegNumber,ABC123,payroller,secret,,,18.06,1718,TALMEVIK,BULLETIN,7")
        ' The message box (captioned with the program's name) that reports the missing database.
        Assert.True(ShowsWindow("""VersionResponder1718"""))
        PressReturn()
        Assert.True(ShowsWindow("There is a new Software Bulletin waiting"))
        Assert.True(ShowsWindow("Bulletin 12: the new tax year"))
    End Sub

End Class
