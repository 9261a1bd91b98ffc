''' <summary>
''' Writes a value under a section and key of an INI file by handing the path, section, key and
''' value to the Windows kernel32 profile API through a Unicode declaration.
''' </summary>
Module modINIFile

  ''' <summary>
  ''' The Unicode modifier with the W alias passes strings as UTF-16 to the wide-character entry
  ''' point.
  ''' </summary>
  Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
  Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

  Public Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
    ' Windows creates the file, section or key when absent; the returned success flag is not
    ' checked.
    WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
  End Sub


End Module
