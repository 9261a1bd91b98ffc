#Region "Option Explicit"

Option Explicit On
#End Region

Imports System.Runtime.InteropServices
Module modUNC

#Region "Constants"
  Private Const RESOURCETYPE_ANY As Short = &H0
  Private Const RESOURCE_CONNECTED As Short = &H1
#End Region

#Region "API Declarations"

  ' Note:
  '   You'll notice that several of the parameters for the API calls
  ' below use ByVal and are often typed as String or Integer.
  ' This is done in lieu of using the ByRef construct and / or 
  ' memory allocation functions. 
  '
  Private Declare Function WNetOpenEnum Lib "mpr.dll" _
    Alias "WNetOpenEnumA" (ByVal dwScope As Integer, _
    ByVal dwType As Integer, ByVal dwUsage As Integer, _
    ByRef lpNetResource As NETRESOURCE, _
    ByRef lphEnum As Integer) As Integer
  Private Declare Function WNetEnumResource Lib "mpr.dll" _
    Alias "WNetEnumResourceA" (ByVal hEnum As Integer, _
    ByRef lpcCount As Integer, _
    ByRef lpBuffer As NETRESOURCE, _
    ByRef lpBufferSize As Integer) As Integer
  Private Declare Function WNetCloseEnum Lib "mpr.dll" (ByVal hEnum As Integer) As Integer

#End Region

#Region "User Defined Types"
  Private Structure NETRESOURCE    ' See Win32 API help for details
    Public dwScope As Integer
    Public dwType As Integer
    Public dwDisplayType As Integer
    Public dwUsage As Integer
    Public lpLocalName As Integer  ' API expects an LPWSTR data type
    Public lpRemoteName As Integer ' (pointer). VB6 uses long
    Public lpComment As Integer    ' and passes a pointer. To simplify
    Public lpProvider As Integer   ' matters, we'll do the same
    ' by reacquiring the string from
    ' the pointer.
  End Structure
#End Region

#Region "Functions"

  ' NOTE: the NT provider must be running for this function to work
  Public Function LetterToUNC(ByRef DriveLetter As String) As String

    Dim hEnum As Integer
    Dim resource As Integer
    Dim nr(0 To 1023) As NETRESOURCE
    Dim count As Integer
    Dim i As Integer
    Dim s As String
    Dim r As String
    Dim p As System.IntPtr
    Dim q As System.IntPtr

    r = "Drive Letter Not Found"
    Try
      i = WNetOpenEnum(RESOURCE_CONNECTED, RESOURCETYPE_ANY, 0, nr(0), hEnum)
    Catch ex As DllNotFoundException
      ' No mpr.dll (not Windows): there are no mapped network drives to look up.
      Return r
    End Try
    If i = 0 And hEnum <> 0 Then
      count = 1024
      i = WNetEnumResource(hEnum, count, nr(0), Len(nr(0)) * 1024)
      If i = 0 Then
        For resource = 0 To count - 1
          ' Extract drive letter and UNC name
          ' Assume that memory has been allocated succesfully

          s = ""
          If nr(resource).lpLocalName <> 0 Then
            p = New System.IntPtr(nr(resource).lpLocalName)
            s = Marshal.PtrToStringAnsi(p)
          End If
          If UCase(s) = UCase(DriveLetter) Then
            s = ""
            If nr(resource).lpRemoteName <> 0 Then
              q = New System.IntPtr(nr(resource).lpRemoteName)
              s = Marshal.PtrToStringAnsi(q)
            End If
            r = s
            Exit For
          End If
        Next resource
      End If
    End If
    ' Clean up
    i = WNetCloseEnum(hEnum)
    ' Return Unc
    LetterToUNC = r

  End Function

#End Region

End Module
