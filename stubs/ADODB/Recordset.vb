' Stand-in for the ADODB COM library: ADODB.Recordset, Fields and Field over a DataTable that holds
' the rows of a SqlClient query. A recordset opened from SQL text or a command with a lock other
' than read-only writes the current row back to its table on Update.

Imports System.Data
Imports System.Data.SqlClient

Public Class Recordset

  Private mtblData As DataTable
  Private mcmdSource As SqlCommand
  Private mintPosition As Integer
  Private mobjFields As Fields

  Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
  Public Property CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly
  Public Property LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly

  Public ReadOnly Property State As ObjectStateEnum
    Get
      Return If(mtblData Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
    End Get
  End Property

  ''' <summary>Opens the rows of SQL text on a connection, or of a command on its own connection.</summary>
  Public Sub Open(Optional Source As Object = Nothing, Optional ActiveConnection As Object = Nothing, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional Options As Integer = -1)

    Dim cmdSQL As SqlCommand
    Dim tblData As DataTable
    Dim lngAffected As Integer

    If CursorType <> CursorTypeEnum.adOpenUnspecified Then Me.CursorType = CursorType
    If LockType <> LockTypeEnum.adLockUnspecified Then Me.LockType = LockType

    If TypeOf Source Is Command Then
      tblData = CType(Source, Command).Run(lngAffected, cmdSQL)
    ElseIf TypeOf Source Is String AndAlso TypeOf ActiveConnection Is Connection Then
      Dim objConnection As Connection = CType(ActiveConnection, Connection)
      If Options = CommandTypeEnum.adCmdStoredProc Then Source = "EXEC " & CStr(Source)
      cmdSQL = objConnection.CreateSqlCommand(CStr(Source), objConnection.CommandTimeout)
      tblData = SqlRunner.Run(cmdSQL, lngAffected)
    Else
      SqlRunner.RaiseError(ErrorTypeEnum.adErrInvalidArgument, "ADODB.Recordset", "Arguments are of the wrong type, are out of acceptable range, or are in conflict with one another.")
      Return
    End If

    Load(tblData, If(Me.LockType = LockTypeEnum.adLockReadOnly, Nothing, cmdSQL))

  End Sub

  Friend Sub Load(vtblData As DataTable, vcmdSource As SqlCommand)
    mtblData = vtblData
    mcmdSource = vcmdSource
    mintPosition = 0
    mobjFields = New Fields(Me)
  End Sub

  Public Sub Close()
    CheckOpen()
    mtblData = Nothing
    mcmdSource = Nothing
  End Sub

  ''' <summary>A second cursor over the same rows.</summary>
  Public Function Clone(Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified) As Recordset
    Dim objClone As New Recordset
    CheckOpen()
    objClone.LockType = If(LockType = LockTypeEnum.adLockUnspecified, Me.LockType, LockType)
    objClone.Load(mtblData, mcmdSource)
    Return objClone
  End Function

  Public ReadOnly Property Fields As Fields
    Get
      CheckOpen()
      Return mobjFields
    End Get
  End Property

  Default Public ReadOnly Property Item(Index As Object) As Field
    Get
      Return Fields(Index)
    End Get
  End Property

  Public ReadOnly Property RecordCount As Integer
    Get
      CheckOpen()
      Return mtblData.Rows.Count
    End Get
  End Property

  Public ReadOnly Property BOF As Boolean
    Get
      CheckOpen()
      Return mintPosition < 0 OrElse mtblData.Rows.Count = 0
    End Get
  End Property

  Public ReadOnly Property EOF As Boolean
    Get
      CheckOpen()
      Return mintPosition >= mtblData.Rows.Count
    End Get
  End Property

  ''' <summary>The current row, counted from 1; -2 before the first row and -3 after the last.</summary>
  Public ReadOnly Property AbsolutePosition As Integer
    Get
      If BOF Then Return -2
      If EOF Then Return -3
      Return mintPosition + 1
    End Get
  End Property

  Public Sub MoveFirst()
    CheckOpen()
    If mtblData.Rows.Count = 0 Then RaiseNoCurrentRecord()
    mintPosition = 0
  End Sub

  Public Sub MoveNext()
    If EOF Then RaiseNoCurrentRecord()
    mintPosition += 1
  End Sub

  ''' <summary>Writes the changes made to the current row back to the table it came from.</summary>
  Public Sub Update()

    Dim rowCurrent As DataRow = CurrentRow()

    If mcmdSource Is Nothing Then
      SqlRunner.RaiseError(ErrorTypeEnum.adErrFeatureNotAvailable, "ADODB.Recordset", "Current Recordset does not support updating. This may be a limitation of the provider, or of the selected locktype.")
    End If
    If rowCurrent.RowState = DataRowState.Unchanged Then Return

    Using adpData As New SqlDataAdapter(mcmdSource)
      Using cbdData As New SqlCommandBuilder(adpData)
        cbdData.ConflictOption = ConflictOption.OverwriteChanges
        adpData.UpdateCommand = cbdData.GetUpdateCommand()
        adpData.UpdateCommand.Transaction = mcmdSource.Transaction
        adpData.Update(New DataRow() {rowCurrent})
      End Using
    End Using

  End Sub

  Friend Function CurrentRow() As DataRow
    If BOF OrElse EOF Then RaiseNoCurrentRecord()
    Return mtblData.Rows(mintPosition)
  End Function

  Friend ReadOnly Property Table As DataTable
    Get
      Return mtblData
    End Get
  End Property

  Private Sub CheckOpen()
    If mtblData Is Nothing Then
      SqlRunner.RaiseError(ErrorTypeEnum.adErrObjectClosed, "ADODB.Recordset", "Operation is not allowed when the object is closed.")
    End If
  End Sub

  Private Sub RaiseNoCurrentRecord()
    SqlRunner.RaiseError(ErrorTypeEnum.adErrNoCurrentRecord, "ADODB.Recordset", "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
  End Sub

End Class

''' <summary>RecordsetClass is the name COM interop gives the creatable recordset.</summary>
Public Class RecordsetClass
  Inherits Recordset
End Class

Public Class Fields

  Private ReadOnly mrstOwner As Recordset

  Friend Sub New(vrstOwner As Recordset)
    mrstOwner = vrstOwner
  End Sub

  Public ReadOnly Property Count As Integer
    Get
      Return mrstOwner.Table.Columns.Count
    End Get
  End Property

  ''' <summary>The field by its name (any case) or by its position from 0.</summary>
  Default Public ReadOnly Property Item(Index As Object) As Field
    Get
      Dim colData As DataColumn = Nothing
      If TypeOf Index Is String Then
        If mrstOwner.Table.Columns.Contains(CStr(Index)) Then colData = mrstOwner.Table.Columns(CStr(Index))
      ElseIf CInt(Index) >= 0 AndAlso CInt(Index) < Count Then
        colData = mrstOwner.Table.Columns(CInt(Index))
      End If
      If colData Is Nothing Then
        SqlRunner.RaiseError(ErrorTypeEnum.adErrItemNotFound, "ADODB.Fields", "Item cannot be found in the collection corresponding to the requested name or ordinal.")
      End If
      Return New Field(mrstOwner, colData)
    End Get
  End Property

End Class

Public Class Field

  Private ReadOnly mrstOwner As Recordset
  Private ReadOnly mcolData As DataColumn

  Friend Sub New(vrstOwner As Recordset, vcolData As DataColumn)
    mrstOwner = vrstOwner
    mcolData = vcolData
  End Sub

  Public ReadOnly Property Name As String
    Get
      Return mcolData.ColumnName
    End Get
  End Property

  ''' <summary>The value in the current row; DBNull for Null.</summary>
  Public Property Value As Object
    Get
      Return mrstOwner.CurrentRow()(mcolData)
    End Get
    Set(value As Object)
      mrstOwner.CurrentRow()(mcolData) = If(value Is Nothing, DBNull.Value, value)
    End Set
  End Property

End Class
