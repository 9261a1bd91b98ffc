' Stand-in for the ADODB COM library: ADODB.Command, Parameter and Parameters over a SqlCommand.
' As in ADO, parameters bind by position: a stored procedure is called as
' "EXEC name @p0, @p1, ..." and each "?" in SQL text becomes the next @pN.

Imports System.Data
Imports System.Data.SqlClient
Imports System.Text

Public Class Command

  Public Property ActiveConnection As Connection
  Public Property CommandText As String = ""
  Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdUnknown
  Public Property CommandTimeout As Integer = 30
  Public ReadOnly Property Parameters As New Parameters

  ''' <summary>The setter name COM interop gives ActiveConnection's Let.</summary>
  Public Sub let_ActiveConnection(vobjConnection As Object)
    ActiveConnection = CType(vobjConnection, Connection)
  End Sub

  Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = DataTypeEnum.adEmpty, Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
    Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
  End Function

  ''' <summary>Runs the command and returns its first result set as an open, read-only recordset.</summary>
  Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByRef Parameters As Object = Nothing, Optional Options As Integer = -1) As Recordset
    Dim objRecordset As New Recordset
    Dim lngAffected As Integer
    objRecordset.Load(Run(lngAffected), Nothing)
    RecordsAffected = lngAffected
    Return objRecordset
  End Function

  ''' <summary>Runs the command; rcmdSQL returns the SqlCommand it ran.</summary>
  Friend Function Run(ByRef rlngRecordsAffected As Integer, Optional ByRef rcmdSQL As SqlCommand = Nothing) As DataTable
    Dim cmdSQL As SqlCommand = CreateSqlCommand()
    Dim tblData As DataTable = SqlRunner.Run(cmdSQL, rlngRecordsAffected)
    rcmdSQL = cmdSQL
    For intIndex As Integer = 0 To Parameters.Count - 1
      If Parameters(intIndex).Direction = ParameterDirectionEnum.adParamOutput Then
        Parameters(intIndex).Value = cmdSQL.Parameters(intIndex).Value
      End If
    Next
    Return tblData
  End Function

  Private Function CreateSqlCommand() As SqlCommand

    Dim sbText As New StringBuilder
    Dim blnInQuotes As Boolean
    Dim intNext As Integer

    If ActiveConnection Is Nothing Then
      SqlRunner.RaiseError(ErrorTypeEnum.adErrObjectClosed, "ADODB.Command", "The connection cannot be used to perform this operation.")
    End If

    If CommandType = CommandTypeEnum.adCmdStoredProc Then
      sbText.Append("EXEC ").Append(CommandText)
      For intIndex As Integer = 0 To Parameters.Count - 1
        sbText.Append(If(intIndex = 0, " ", ", ")).Append("@p").Append(intIndex)
        If Parameters(intIndex).Direction = ParameterDirectionEnum.adParamOutput Then sbText.Append(" OUTPUT")
      Next
    Else
      For Each chrText As Char In CommandText
        If chrText = "'"c Then blnInQuotes = Not blnInQuotes
        If chrText = "?"c AndAlso Not blnInQuotes Then
          sbText.Append("@p").Append(intNext)
          intNext += 1
        Else
          sbText.Append(chrText)
        End If
      Next
    End If

    Dim cmdSQL As SqlCommand = ActiveConnection.CreateSqlCommand(sbText.ToString(), CommandTimeout)
    For intIndex As Integer = 0 To Parameters.Count - 1
      cmdSQL.Parameters.Add(Parameters(intIndex).ToSqlParameter("@p" & intIndex))
    Next
    Return cmdSQL

  End Function

End Class

Public Class Parameter

  Public Property Name As String
  Public Property Type As DataTypeEnum
  Public Property Direction As ParameterDirectionEnum
  Public Property Size As Integer
  Public Property Value As Object

  Friend Function ToSqlParameter(vstrName As String) As SqlParameter

    Dim prmSQL As New SqlParameter(vstrName, SqlType())
    Dim objValue As Object = Value

    prmSQL.Direction = If(Direction = ParameterDirectionEnum.adParamOutput, ParameterDirection.Output, ParameterDirection.Input)
    If Size > 0 Then prmSQL.Size = Size
    ' COM passed an unset Date as day 0 of its calendar, 30/12/1899, and Nothing as Null.
    If TypeOf objValue Is Date AndAlso CDate(objValue).Ticks = 0 Then objValue = Date.FromOADate(0)
    prmSQL.Value = If(objValue Is Nothing, DBNull.Value, objValue)
    Return prmSQL

  End Function

  Private Function SqlType() As SqlDbType
    Select Case Type
      Case DataTypeEnum.adInteger : Return SqlDbType.Int
      Case DataTypeEnum.adDouble : Return SqlDbType.Float
      Case DataTypeEnum.adDate : Return SqlDbType.DateTime
      Case DataTypeEnum.adBoolean : Return SqlDbType.Bit
      Case DataTypeEnum.adWChar : Return SqlDbType.NChar
      Case DataTypeEnum.adVarChar : Return SqlDbType.VarChar
      Case Else : Return SqlDbType.Variant
    End Select
  End Function

End Class

Public Class Parameters

  Private ReadOnly mcolItems As New List(Of Parameter)

  Public Sub Append(vobjParameter As Object)
    mcolItems.Add(CType(vobjParameter, Parameter))
  End Sub

  Public ReadOnly Property Count As Integer
    Get
      Return mcolItems.Count
    End Get
  End Property

  Default Public ReadOnly Property Item(Index As Object) As Parameter
    Get
      If TypeOf Index Is String Then
        For Each prmItem As Parameter In mcolItems
          If String.Equals(prmItem.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return prmItem
        Next
      ElseIf CInt(Index) >= 0 AndAlso CInt(Index) < mcolItems.Count Then
        Return mcolItems(CInt(Index))
      End If
      SqlRunner.RaiseError(ErrorTypeEnum.adErrItemNotFound, "ADODB.Parameters", "Item cannot be found in the collection corresponding to the requested name or ordinal.")
      Return Nothing
    End Get
  End Property

End Class
