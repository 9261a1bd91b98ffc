Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Data.SqlClient

Namespace Global.TALMEVIK1617DAEOY

  ''' <summary>
  ''' The library's data-access class. clsQTACBL holds one instance under two fields (mobjQtacDA and
  ''' mobjTalmevikDA) and calls it under two method-name families (Qtac... and Talmevik...). It opens
  ''' the ADODB connection and the ADO.NET SqlConnection on SQL Server from TorteTecOpenConnection's
  ''' arguments (server, database, user, password, Windows authentication, timeout), fills recordsets
  ''' from commands, runs action commands and handles transactions on that connection.
  ''' </summary>
  Public Class clsQTACDA

    Private mcnnQtac As ADODB.Connection
    Private mcnnSQL As SqlConnection
    Private mlngDatabaseType As Long
    Private mintTransactionLevel As Integer

    Public Property QtacDatabaseType() As Long
      Get
        QtacDatabaseType = mlngDatabaseType
      End Get
      Set(ByVal Value As Long)
        mlngDatabaseType = Value
      End Set
    End Property

    Public ReadOnly Property QtacConnection() As ADODB.Connection
      Get
        QtacConnection = mcnnQtac
      End Get
    End Property

    Public ReadOnly Property SQLConnection() As SqlConnection
      Get
        SQLConnection = mcnnSQL
      End Get
    End Property

    ''' <summary>
    ''' Opens the ADODB connection on server vstrDataSource, database vstrDatabaseName. The path and
    ''' provider arguments name the old Jet file database and play no part on SQL Server. Returns
    ''' False when the server cannot be reached or refuses the login.
    ''' </summary>
    Public Function QtacOpenConnection(ByVal vstrDatabaseName As String, ByVal vstrDatabasePath As String, ByVal vstrDatabasePassword As String, ByVal vstrDatabaseProvider As String, ByVal vstrDataSource As String, ByVal vstrConnectionString As String, ByVal vstrUserName As String, Optional ByVal vstrConnectionTimeout As String = "15", Optional ByVal vblnUseWindowsAuthentication As Boolean = False) As Boolean

      QtacCloseConnection()
      mcnnQtac = New ADODB.Connection
      mcnnQtac.ConnectionString = "Provider=SQLOLEDB;" & BuildConnectionString(vstrDatabaseName, vstrDatabasePassword, vstrDataSource, vstrUserName, vstrConnectionTimeout, vblnUseWindowsAuthentication)
      mcnnQtac.ConnectionTimeout = ConnectionTimeout(vstrConnectionTimeout)
      Try
        mcnnQtac.Open()
      Catch ex As Exception
        Return False
      End Try
      mintTransactionLevel = 0
      QtacOpenConnection = (mcnnQtac.State = ObjectStateEnum.adStateOpen)

    End Function

    ''' <summary>
    ''' Opens the ADO.NET connection to the same database, from the same arguments as
    ''' QtacOpenConnection. Returns False when it cannot be opened.
    ''' </summary>
    Public Function OpenSQLConnection(ByVal vstrDatabaseName As String, ByVal vstrDatabasePath As String, ByVal vstrDatabasePassword As String, ByVal vstrDatabaseProvider As String, ByVal vstrDataSource As String, ByVal vstrConnectionString As String, ByVal vstrUserName As String, Optional ByVal vstrConnectionTimeout As String = "15", Optional ByVal vblnUseWindowsAuthentication As Boolean = False) As Boolean

      If Not mcnnSQL Is Nothing Then
        mcnnSQL.Dispose()
      End If
      mcnnSQL = New SqlConnection(BuildConnectionString(vstrDatabaseName, vstrDatabasePassword, vstrDataSource, vstrUserName, vstrConnectionTimeout, vblnUseWindowsAuthentication))
      Try
        mcnnSQL.Open()
      Catch ex As Exception
        Return False
      End Try
      OpenSQLConnection = True

    End Function

    Public Function QtacCloseConnection() As Boolean

      If Not mcnnQtac Is Nothing Then
        If mcnnQtac.State = ObjectStateEnum.adStateOpen Then
          mcnnQtac.Close()
        End If
      End If
      If Not mcnnSQL Is Nothing Then
        mcnnSQL.Close()
      End If
      mintTransactionLevel = 0
      QtacCloseConnection = True

    End Function

    ''' <summary>
    ''' Opens rrstData from the command, with the cursor and lock the caller set on the recordset.
    ''' vlngOption is the value every caller passes (1). Errors are raised to the caller.
    ''' </summary>
    Public Function QtacGetRecordset(ByVal vcmdData As ADODB.Command, ByRef rrstData As ADODB.Recordset, ByVal vlngOption As Long) As Boolean

      If rrstData Is Nothing Then rrstData = New ADODB.Recordset
      rrstData.Open(vcmdData)
      QtacGetRecordset = True

    End Function

    ''' <summary>
    ''' Runs an action command. Returns False with the error text in rstrErrorMessage when it fails,
    ''' so that callers may try again.
    ''' </summary>
    Public Function QtacExecuteCommand(ByVal vcmdData As ADODB.Command, ByRef rlngRecordsAffected As Integer, ByRef rstrErrorMessage As String) As Boolean

      Dim objRecordsAffected As Object = 0

      Try
        vcmdData.Execute(objRecordsAffected)
        rlngRecordsAffected = CInt(objRecordsAffected)
        rstrErrorMessage = ""
        QtacExecuteCommand = True
      Catch ex As Exception
        rlngRecordsAffected = 0
        rstrErrorMessage = ex.Message
        QtacExecuteCommand = False
      End Try

    End Function

    Public Function QtacBeginTransaction() As Boolean
      mcnnQtac.BeginTrans()
      mintTransactionLevel = mintTransactionLevel + 1
      QtacBeginTransaction = True
    End Function

    Public Function QtacCommitTransaction() As Boolean
      mcnnQtac.CommitTrans()
      If mintTransactionLevel > 0 Then mintTransactionLevel = mintTransactionLevel - 1
      QtacCommitTransaction = True
    End Function

    Public Function QtacRollbackTransaction() As Boolean
      mcnnQtac.RollbackTrans()
      If mintTransactionLevel > 0 Then mintTransactionLevel = mintTransactionLevel - 1
      QtacRollbackTransaction = True
    End Function

    ''' <summary>
    ''' Commits every transaction this object has begun and not yet ended.
    ''' </summary>
    Public Function QtacCommitTransactions() As Boolean
      Do While mintTransactionLevel > 0
        QtacCommitTransaction()
      Loop
      QtacCommitTransactions = True
    End Function

    ''' <summary>
    ''' Rolls back every transaction this object has begun and not yet ended.
    ''' </summary>
    Public Function QtacRollbackTransactions() As Boolean
      Do While mintTransactionLevel > 0
        QtacRollbackTransaction()
      Loop
      QtacRollbackTransactions = True
    End Function

    Public Function TalmevikGetRecordset(ByVal vcmdData As ADODB.Command, ByRef rrstData As ADODB.Recordset, ByVal vlngOption As Long) As Boolean
      TalmevikGetRecordset = QtacGetRecordset(vcmdData, rrstData, vlngOption)
    End Function

    ''' <summary>
    ''' Opens a recordset whose rows the caller changes and writes back with Update.
    ''' </summary>
    Public Function TalmevikGetUpdatableRecordset(ByVal vcmdData As ADODB.Command, ByRef rrstData As ADODB.Recordset) As Boolean
      If rrstData Is Nothing Then rrstData = New ADODB.Recordset
      rrstData.CursorType = CursorTypeEnum.adOpenKeyset
      rrstData.LockType = LockTypeEnum.adLockOptimistic
      TalmevikGetUpdatableRecordset = QtacGetRecordset(vcmdData, rrstData, 1)
    End Function

    Public Function TalmevikExecuteCommand(ByVal vcmdData As ADODB.Command, ByRef rlngRecordsAffected As Integer, ByRef rstrErrorMessage As String) As Boolean
      TalmevikExecuteCommand = QtacExecuteCommand(vcmdData, rlngRecordsAffected, rstrErrorMessage)
    End Function

    Private Function BuildConnectionString(ByVal vstrDatabaseName As String, ByVal vstrDatabasePassword As String, ByVal vstrDataSource As String, ByVal vstrUserName As String, ByVal vstrConnectionTimeout As String, ByVal vblnUseWindowsAuthentication As Boolean) As String

      Dim objBuilder As New SqlConnectionStringBuilder

      objBuilder.DataSource = vstrDataSource
      objBuilder.InitialCatalog = vstrDatabaseName
      If vblnUseWindowsAuthentication Then
        objBuilder.IntegratedSecurity = True
      Else
        objBuilder.UserID = vstrUserName
        objBuilder.Password = vstrDatabasePassword
      End If
      objBuilder.ConnectTimeout = ConnectionTimeout(vstrConnectionTimeout)
      BuildConnectionString = objBuilder.ConnectionString

    End Function

    Private Function ConnectionTimeout(ByVal vstrConnectionTimeout As String) As Integer
      If IsNumeric(vstrConnectionTimeout) Then
        ConnectionTimeout = CInt(vstrConnectionTimeout)
      Else
        ConnectionTimeout = 15
      End If
    End Function

  End Class

End Namespace
