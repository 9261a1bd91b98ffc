' Stand-in for the ADODB COM library: ADODB.Connection over a System.Data.SqlClient connection to
' SQL Server. It takes the OLE DB connection strings the callers build (Provider=...;Data
' Source=...) and leaves out the keys that SqlClient does not know.

Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient

Public Class Connection

  Private mcnnSQL As SqlConnection
  Private mtrnCurrent As SqlTransaction

  Public Property ConnectionString As String = ""
  Public Property ConnectionTimeout As Integer = 15
  Public Property CommandTimeout As Integer = 30

  Public ReadOnly Property State As ObjectStateEnum
    Get
      If mcnnSQL IsNot Nothing AndAlso mcnnSQL.State = ConnectionState.Open Then
        Return ObjectStateEnum.adStateOpen
      End If
      Return ObjectStateEnum.adStateClosed
    End Get
  End Property

  Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "", Optional Password As String = "", Optional Options As Integer = -1)

    Dim objSource As New DbConnectionStringBuilder
    Dim objTarget As New SqlConnectionStringBuilder

    If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
    objSource.ConnectionString = Me.ConnectionString
    objTarget.ConnectTimeout = ConnectionTimeout
    For Each strKey As String In objSource.Keys
      Try
        objTarget(strKey) = objSource(strKey)
      Catch ex As ArgumentException
        ' Provider and the other OLE DB-only keys have no SqlClient meaning.
      End Try
    Next
    If UserID <> "" Then objTarget.UserID = UserID
    If Password <> "" Then objTarget.Password = Password

    Close()
    mcnnSQL = New SqlConnection(objTarget.ConnectionString)
    mcnnSQL.Open()

  End Sub

  Public Sub Close()
    If mtrnCurrent IsNot Nothing Then
      mtrnCurrent.Dispose()
      mtrnCurrent = Nothing
    End If
    If mcnnSQL IsNot Nothing Then
      mcnnSQL.Dispose()
      mcnnSQL = Nothing
    End If
  End Sub

  ''' <summary>Runs SQL text and returns its first result set as an open, read-only recordset.</summary>
  Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional Options As Integer = -1) As Recordset
    Dim objRecordset As New Recordset
    Dim lngAffected As Integer
    Dim cmdSQL As SqlCommand = CreateSqlCommand(CommandText, CommandTimeout)
    objRecordset.Load(SqlRunner.Run(cmdSQL, lngAffected), Nothing)
    RecordsAffected = lngAffected
    Return objRecordset
  End Function

  Public Function BeginTrans() As Integer
    mtrnCurrent = OpenConnection("BeginTrans").BeginTransaction()
    Return 1
  End Function

  Public Sub CommitTrans()
    If mtrnCurrent Is Nothing Then SqlRunner.RaiseError(ErrorTypeEnum.adErrFeatureNotAvailable, "ADODB.Connection", "No transaction is active.")
    mtrnCurrent.Commit()
    mtrnCurrent = Nothing
  End Sub

  Public Sub RollbackTrans()
    If mtrnCurrent Is Nothing Then SqlRunner.RaiseError(ErrorTypeEnum.adErrFeatureNotAvailable, "ADODB.Connection", "No transaction is active.")
    mtrnCurrent.Rollback()
    mtrnCurrent = Nothing
  End Sub

  ''' <summary>A SqlCommand on this connection, inside its open transaction if there is one.</summary>
  Friend Function CreateSqlCommand(vstrText As String, vintTimeout As Integer) As SqlCommand
    Dim cmdSQL As SqlCommand = OpenConnection("Execute").CreateCommand()
    cmdSQL.CommandText = vstrText
    cmdSQL.CommandTimeout = vintTimeout
    cmdSQL.Transaction = mtrnCurrent
    Return cmdSQL
  End Function

  Private Function OpenConnection(vstrMember As String) As SqlConnection
    If State <> ObjectStateEnum.adStateOpen Then
      SqlRunner.RaiseError(ErrorTypeEnum.adErrObjectClosed, "ADODB.Connection", "Operation is not allowed when the object is closed.")
    End If
    Return mcnnSQL
  End Function

End Class

''' <summary>Runs SqlCommands for the ADODB classes and raises ADO's errors.</summary>
Friend Module SqlRunner

  ''' <summary>Reads the first result set into a DataTable whose values the caller may change.</summary>
  Friend Function Run(vcmdSQL As SqlCommand, ByRef rlngRecordsAffected As Integer) As DataTable
    Dim tblData As New DataTable
    Using rdrData As SqlDataReader = vcmdSQL.ExecuteReader()
      If rdrData.FieldCount > 0 Then tblData.Load(rdrData)
      rdrData.Close()
      rlngRecordsAffected = rdrData.RecordsAffected
    End Using
    For Each colData As DataColumn In tblData.Columns
      colData.ReadOnly = False
      colData.AllowDBNull = True
    Next
    tblData.Constraints.Clear()
    Return tblData
  End Function

  Friend Sub RaiseError(vlngNumber As ErrorTypeEnum, vstrSource As String, vstrDescription As String)
    Err.Raise(vlngNumber, vstrSource, vstrDescription)
  End Sub

End Module
