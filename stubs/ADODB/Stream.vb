' Stand-in for the ADODB COM library: ADODB.Stream, a binary or text buffer in memory that loads
' from and saves to files (the suite keeps company and contact logos in it).

Imports System.IO
Imports System.Text

Public Class Stream

  Private mstmData As MemoryStream

  Public Property Type As StreamTypeEnum = StreamTypeEnum.adTypeText

  Public Property Position As Integer
    Get
      Return CInt(OpenStream().Position)
    End Get
    Set(value As Integer)
      OpenStream().Position = value
    End Set
  End Property

  Public ReadOnly Property State As ObjectStateEnum
    Get
      Return If(mstmData Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
    End Get
  End Property

  Public Sub Open(Optional Source As Object = Nothing, Optional Mode As Integer = 0, Optional Options As Integer = -1, Optional UserName As String = "", Optional Password As String = "")
    mstmData = New MemoryStream
  End Sub

  Public Sub Close()
    OpenStream()
    mstmData = Nothing
  End Sub

  Public Sub LoadFromFile(FileName As String)
    Dim bytData As Byte() = File.ReadAllBytes(FileName)
    OpenStream().SetLength(0)
    mstmData.Write(bytData, 0, bytData.Length)
    mstmData.Position = 0
  End Sub

  ''' <summary>Reads NumBytes bytes from the position (-1, the default, reads the rest).</summary>
  Public Function Read(Optional NumBytes As Integer = -1) As Object
    Dim lngCount As Long = OpenStream().Length - mstmData.Position
    If NumBytes >= 0 AndAlso NumBytes < lngCount Then lngCount = NumBytes
    Dim bytData(CInt(lngCount) - 1) As Byte
    mstmData.Read(bytData, 0, bytData.Length)
    Return bytData
  End Function

  ''' <summary>Writes bytes, or the bytes a recordset field holds, at the position.</summary>
  Public Sub Write(Buffer As Object)
    If TypeOf Buffer Is Field Then Buffer = CType(Buffer, Field).Value
    Dim bytData As Byte() = CType(Buffer, Byte())
    OpenStream().Write(bytData, 0, bytData.Length)
  End Sub

  ''' <summary>Writes text in ADO's default Unicode character set.</summary>
  Public Sub WriteText(Data As String, Optional Options As StreamWriteEnum = StreamWriteEnum.adWriteChar)
    Dim bytData As Byte() = Encoding.Unicode.GetBytes(Data)
    OpenStream().Write(bytData, 0, bytData.Length)
  End Sub

  Public Sub SaveToFile(FileName As String, Optional Options As SaveOptionsEnum = SaveOptionsEnum.adSaveCreateNotExist)
    If Options <> SaveOptionsEnum.adSaveCreateOverWrite AndAlso File.Exists(FileName) Then
      SqlRunner.RaiseError(3004, "ADODB.Stream", "Write to file failed.")
    End If
    File.WriteAllBytes(FileName, OpenStream().ToArray())
  End Sub

  Private Function OpenStream() As MemoryStream
    If mstmData Is Nothing Then
      SqlRunner.RaiseError(ErrorTypeEnum.adErrObjectClosed, "ADODB.Stream", "Operation is not allowed when the object is closed.")
    End If
    Return mstmData
  End Function

End Class
