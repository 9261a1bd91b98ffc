' Stand-in for the Microsoft Scripting Runtime (scrrun): Scripting.FileSystemObject and the
' TextStream, File and Folder objects it hands out, over System.IO. Its full name is the ProgId, so
' CreateObject("Scripting.FileSystemObject") makes one.

Imports System.IO
Imports System.Text

Namespace Scripting

  Public Enum IOMode
    ForReading = 1
  End Enum

  Public Enum Tristate
    TristateFalse = 0
  End Enum

  <Flags>
  Public Enum FileAttribute
    [ReadOnly] = 1
  End Enum

  Public Class FileSystemObject

    Public Function CreateTextFile(ByVal FileName As String, Optional ByVal Overwrite As Boolean = True) As TextStream
      If Not Overwrite AndAlso System.IO.File.Exists(FileName) Then Throw New IOException("File already exists")
      ' Each write reaches the file at once, as with the Runtime's TextStream, so a file that is
      ' left open is still read whole.
      Return New TextStream(New StreamWriter(FileName, False, Encoding.Default) With {.AutoFlush = True})
    End Function

    ''' <summary>Opens a file to read (the one mode the callers use); Create makes it when it is missing.</summary>
    Public Function OpenTextFile(ByVal FileName As String, Optional ByVal IOMode As IOMode = IOMode.ForReading, Optional ByVal Create As Boolean = False, Optional ByVal Format As Tristate = Tristate.TristateFalse) As TextStream
      ' Opened before any test for the file: under MONO_IOMAP an open ignores the case of the name,
      ' File.Exists does not.
      Try
        Return New TextStream(New StreamReader(FileName, Encoding.Default))
      Catch ex As FileNotFoundException When Create
        System.IO.File.WriteAllText(FileName, "")
      End Try
      Return New TextStream(New StreamReader(FileName, Encoding.Default))
    End Function

    Public Function FileExists(ByVal FileSpec As String) As Boolean
      Return System.IO.File.Exists(FileSpec)
    End Function

    Public Function FolderExists(ByVal FolderSpec As String) As Boolean
      Return Directory.Exists(FolderSpec)
    End Function

    ''' <summary>Copies a file; a Destination ending in a path separator is the folder to copy into.</summary>
    Public Sub CopyFile(ByVal Source As String, ByVal Destination As String, Optional ByVal OverWriteFiles As Boolean = True)
      If Destination.EndsWith("\") OrElse Destination.EndsWith("/") Then Destination = Destination & System.IO.Path.GetFileName(Source)
      System.IO.File.Copy(Source, Destination, OverWriteFiles)
    End Sub

    Public Function GetFile(ByVal FilePath As String) As File
      If Not System.IO.File.Exists(FilePath) Then Throw New FileNotFoundException("File not found", FilePath)
      Return New File(FilePath)
    End Function

    Public Function CreateFolder(ByVal Path As String) As Folder
      If Directory.Exists(Path) Then Throw New IOException("File already exists")
      Directory.CreateDirectory(Path)
      Return New Folder
    End Function

    ''' <summary>The drive of a path: "C:" for a drive letter, else the root of a rooted path, else "".</summary>
    Public Function GetDriveName(ByVal Path As String) As String
      If Path.Length >= 2 AndAlso Path(1) = ":"c AndAlso Char.IsLetter(Path(0)) Then Return Path.Substring(0, 2)
      Return If(System.IO.Path.IsPathRooted(Path), System.IO.Path.GetPathRoot(Path), "")
    End Function

    Public Function GetParentFolderName(ByVal Path As String) As String
      Return If(System.IO.Path.GetDirectoryName(Path), "")
    End Function

    Public Function GetFileName(ByVal Path As String) As String
      Return System.IO.Path.GetFileName(Path.TrimEnd("\"c, "/"c))
    End Function

  End Class

  ''' <summary>The class the Scripting Runtime's type library names for New.</summary>
  Public Class FileSystemObjectClass
    Inherits FileSystemObject
  End Class

  Public Class TextStream

    Private ReadOnly mobjReader As StreamReader
    Private ReadOnly mobjWriter As StreamWriter

    Friend Sub New(ByVal vobjReader As StreamReader)
      mobjReader = vobjReader
    End Sub

    Friend Sub New(ByVal vobjWriter As StreamWriter)
      mobjWriter = vobjWriter
    End Sub

    Public ReadOnly Property AtEndOfStream As Boolean
      Get
        Return mobjReader.EndOfStream
      End Get
    End Property

    Public Function ReadLine() As String
      Return mobjReader.ReadLine()
    End Function

    Public Sub WriteLine(Optional ByVal Text As String = "")
      mobjWriter.WriteLine(Text)
    End Sub

    Public Sub WriteBlankLines(ByVal Lines As Integer)
      For intLine As Integer = 1 To Lines
        mobjWriter.WriteLine()
      Next
    End Sub

    Public Sub Close()
      If mobjReader IsNot Nothing Then mobjReader.Dispose()
      If mobjWriter IsNot Nothing Then mobjWriter.Dispose()
    End Sub

  End Class

  Public Class File

    Private ReadOnly mstrPath As String

    Friend Sub New(ByVal vstrPath As String)
      mstrPath = vstrPath
    End Sub

    Public Property Attributes As FileAttribute
      Get
        Return CType(System.IO.File.GetAttributes(mstrPath), FileAttribute)
      End Get
      Set(ByVal value As FileAttribute)
        System.IO.File.SetAttributes(mstrPath, CType(value, FileAttributes))
      End Set
    End Property

  End Class

  ''' <summary>A folder made by CreateFolder; the callers keep it and call nothing on it.</summary>
  Public Class Folder
  End Class

End Namespace
