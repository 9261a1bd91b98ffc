Imports System
Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal

Module DirectoryExample

  Public Sub DirectoryMain(ByVal vstrDirectory As String)
    Dim strMyAcct As String = ""

    Try
      Dim fileName As String = vstrDirectory
      Dim MyAcct As WindowsIdentity
      MyAcct = WindowsIdentity.GetCurrent()

      ' Add the new Directory Security
      strMyAcct = MyAcct.Name()
      AddDirectorySecurity( _
       fileName, _
        strMyAcct, _
          FileSystemRights.FullControl, _
          AccessControlType.Allow)


    Catch e As Exception
      MsgBox(e.Message)
      If e.InnerException IsNot Nothing Then
        MsgBox(e.InnerException.ToString)
      End If
    End Try
  End Sub

  Public Sub AddDirectorySecurity( _
    ByVal FileName As String, _
    ByVal Account As String, _
    ByVal Rights As FileSystemRights, _
    ByVal ControlType As AccessControlType)

    ' Create a new DirectoryInfo object.
    Dim dInfo As New DirectoryInfo(FileName)

    Try

      ' Get a DirectorySecurity object that represents the 
      ' current security settings.
      Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()

      ' Add the FileSystemAccessRule to the security settings. 
      dSecurity.AddAccessRule(New FileSystemAccessRule(Account, Rights, ControlType))

      ' Set the access control to the new Security settings.
      dInfo.SetAccessControl(dSecurity)
    Catch e As Exception
      MsgBox(e.Message)
      If e.InnerException IsNot Nothing Then
        MsgBox(e.InnerException.ToString)
      End If
    End Try
  End Sub

  Public Sub RemoveDirectorySecurity(ByVal FileName As String, ByVal Account As String, _
  ByVal Rights As FileSystemRights, ByVal ControlType As AccessControlType)

    ' Create a new DirectoryInfo object.
    Dim dInfo As New DirectoryInfo(FileName)

    ' Get a DirectorySecurity object that represents the 
    ' current security settings.
    Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()

    ' Remove the FileSystemAccessRule from the security settings. 
    Try
      dSecurity.RemoveAccessRule(New FileSystemAccessRule(Account, Rights, ControlType))

      ' Set the access control to the new Security settings.
      dInfo.SetAccessControl(dSecurity)
    Catch e As Exception
      If e.InnerException IsNot Nothing Then
        MsgBox(e.Message & vbCrLf & vbCrLf & e.InnerException.ToString)
      Else
        MsgBox(e.Message)
      End If
    End Try

  End Sub
End Module
