' Business-layer class that forwards connection, transaction and close calls to a data-access
' object and adds read-then-write locking on employee, company and user records. Each open call
' also copies the connection that the data-access object exposes into a field here. The lock
' methods select the entity into a collection, change the lock fields on its first item and write
' it back. Only the employee variant retries failed reads and writes. The connection, transaction
' and locking methods share one On Error pattern that relabels errors sourced from the application
' itself with the method name and re-raises them to the caller.
<System.Runtime.InteropServices.ProgId("clsQTACBL_NET.clsQTACBL")>
Partial Public Class clsQTACBL

  Private Const mstr_MODULE_NAME As String = "clsQTACBL"

  Private Const mbln_SHOW_TIMINGS As Boolean = False

  'Symbolic constants used for validation
  Private Const mstr_NOT_DEFINED As String = ""
  Private Const mlng_NOT_DEFINED As Integer = -1
  Private Const mdbl_NOT_DEFINED As Double = 0
  ''' <summary>
  ''' Written into LockedDate when an employee or company lock is cleared, so an unlocked record
  ''' carries this fixed date instead of the time it was last locked.
  ''' </summary>
  Private Const mdtm_NOT_DEFINED As Date = #1/1/1800#

  ''' <summary>
  ''' Returned by the two open methods when the error text reports an invalid password, so that
  ''' failure comes back as False instead of being raised.
  ''' </summary>
  Private Const mbln_NOT_DEFINED As Boolean = False

  Private Const mstr_BUREAU_DESC_HOLIDAY_PAY As String = "Holiday"

  Private Const mstr_NONE_EXPLICIT As String = "(None)"
  ''' <summary>
  ''' Written into LockedBy when an employee or company lock is cleared, leaving the holder's name
  ''' empty.
  ''' </summary>
  Private Const mstr_NONE_ZLS As String = ""

  ''' <summary>
  ''' Connection references copied from the data-access object after each open call; nothing else in
  ''' this class assigns them.
  ''' </summary>
  Private mcnnTorteTec As ADODB.Connection
  Private mcnnSQLQGold As System.Data.SqlClient.SqlConnection

  Private mlngDatabaseType As Long
  Private mlngTimeDelay As Long

  ''' <summary>
  ''' Every connection, transaction and close method in this class calls through this object and
  ''' passes its result back unchanged.
  ''' </summary>
  Private mobjQtacDA As TALMEVIK1617DAEOY.clsQTACDA
  Private mlngCursorLocationProperty As Long

  Private Const mstr_QUERY_PREFIX_INSERT As String = "qryInsert"
  Private Const mstr_QUERY_PREFIX_SELECT As String = "qrySelect"
  Private Const mstr_QUERY_PREFIX_UPDATE As String = "qryUpdate"
  Private Const mstr_QUERY_PREFIX_DELETE As String = "qryDelete"

  Private Const mstr_VALIDATION_ERROR As String = " must be provided"
  Private Const mstr_VALIDATION_COMMENT As String = " should be provided"

  Private Const glng_MODULUS_19_ECON As Integer = 37

  Private Const glng_MODULUS_19_SCON As Integer = 51
  Private Const glng_MODULUS_23 As Integer = 23


  '******************************************************************
  '* Table letters used in calculating Table Letters for E/SCON Codes
  '******************************************************************
  Private Const gstr_ECON_SCON_TABLE_LETTERS As String = "ABCDEFHJKLMNPQRTWXY"

  '******************************************************************
  '* Table letters used in calculating Table Letters for OFFICEREF
  '******************************************************************
  Private Const gstr_OFFICE_REF_TABLE_LETTERS As String = "ABCDEFGHXJKLMNYPQRSTZVW"

  Private Const gstr_VALID_ALPHAS As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123566789"

  Private Const glng_DUMMY_INDEX As Integer = 999999


  Public Property TorteTecDatabaseType() As Long
    Get
      TorteTecDatabaseType = mlngDatabaseType
    End Get
    Set(ByVal Value As Long)
      mlngDatabaseType = Value

      ' The type is passed straight on to the data-access object, which Sub New creates.
      mobjQtacDA.QtacDatabaseType = mlngDatabaseType
    End Set
  End Property

  Public Property TimeDelay() As Long
    Get
      TimeDelay = mlngTimeDelay
    End Get
    Set(ByVal Value As Long)
      mlngTimeDelay = Value
    End Set
  End Property

  Public Property CursorLocationProperty() As ADODB.CursorLocationEnum
    Get
      ' The field is checked on every read, so any value other than client or server (including
      ' the field's initial 0) is replaced with adUseClient and stored before it is returned.
      If mlngCursorLocationProperty = ADODB.CursorLocationEnum.adUseClient Or mlngCursorLocationProperty = ADODB.CursorLocationEnum.adUseServer Then
      Else
        mlngCursorLocationProperty = ADODB.CursorLocationEnum.adUseClient
      End If
      CursorLocationProperty = CType(mlngCursorLocationProperty, ADODB.CursorLocationEnum)
    End Get
    Set(ByVal Value As ADODB.CursorLocationEnum)
      ' Any other cursor location, such as adUseNone, is stored as adUseClient, so the property
      ' only ever holds one of the two supported values.
      If Value = ADODB.CursorLocationEnum.adUseClient Or Value = ADODB.CursorLocationEnum.adUseServer Then
        mlngCursorLocationProperty = Value
      Else
        mlngCursorLocationProperty = ADODB.CursorLocationEnum.adUseClient
      End If
    End Set
  End Property

  Public Function TorteTecOpenConnection(vstrDatabaseName As String, vstrDatabasePath As String, vstrDatabasePassword As String, vstrDatabaseProvider As String, vstrDataSource As String, vstrConnectionString As String, vstrUserName As String, Optional vstrConnectionTimeout As String = "15", Optional vblnUseWindowsAuthentication As Boolean = False) As Boolean

    On Error GoTo PROC_ERR

    ' The data-access object opens the connection; its Boolean result becomes this method's
    ' result, and the connection it holds is cached on the next line.
    TorteTecOpenConnection = mobjQtacDA.QtacOpenConnection(vstrDatabaseName, vstrDatabasePath, vstrDatabasePassword, vstrDatabaseProvider, vstrDataSource, vstrConnectionString, vstrUserName, vstrConnectionTimeout, vblnUseWindowsAuthentication)
    mcnnTorteTec = mobjQtacDA.QtacConnection

PROC_EXIT:
    Exit Function

PROC_ERR:
    ' An error whose text contains this phrase, in any case, is not raised: the result is set to
    ' False and Resume Next continues after the failing statement, so the connection field is
    ' still read.
    If InStr(1, UCase(Err.Description), "NOT A VALID PASSWORD") > 0 Then
      TorteTecOpenConnection = mbln_NOT_DEFINED
      Resume Next
    End If
    ' The source is replaced with this method's name only when it equals the application title,
    ' compared without case, so errors raised inside other components keep their own source;
    ' number and description pass through unchanged.
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecOpenConnection"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT
  End Function


  Public Function OpenSQLConnection(vstrDatabaseName As String, vstrDatabasePath As String, vstrDatabasePassword As String, vstrDatabaseProvider As String, vstrDataSource As String, vstrConnectionString As String, vstrUserName As String, Optional vstrConnectionTimeout As String = "15", Optional vblnUseWindowsAuthentication As Boolean = False) As Boolean

    On Error GoTo PROC_ERR

    OpenSQLConnection = mobjQtacDA.OpenSQLConnection(vstrDatabaseName, vstrDatabasePath, vstrDatabasePassword, vstrDatabaseProvider, vstrDataSource, vstrConnectionString, vstrUserName, vstrConnectionTimeout, vblnUseWindowsAuthentication)
    ' Same flow as the TorteTec open method, but the SqlClient connection exposed by the
    ' data-access object is cached instead of the ADO one.
    mcnnSQLQGold = mobjQtacDA.SQLConnection

PROC_EXIT:
    Exit Function

PROC_ERR:
    If InStr(1, UCase(Err.Description), "NOT A VALID PASSWORD") > 0 Then
      OpenSQLConnection = mbln_NOT_DEFINED
      Resume Next
    End If
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.OpenSQLConnection"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT
  End Function

  Public Function TorteTecCloseConnection() As Boolean
    On Error GoTo PROC_ERR

    TorteTecCloseConnection = mobjQtacDA.QtacCloseConnection

PROC_EXIT:
    Exit Function

PROC_ERR:
    ' For error number 3246 the open transaction is rolled back through this class and Resume runs
    ' the close statement again, instead of raising.
    If Err.Number = 3246 Then
      TorteTecRollbackTransaction()
      Resume
    End If

    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecCloseConnection"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function


  Public Function TorteTecBeginTransaction() As Boolean
    On Error GoTo PROC_ERR

    TorteTecBeginTransaction = mobjQtacDA.QtacBeginTransaction

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecBeginTransaction"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  Public Function TorteTecRollbackTransaction() As Boolean
    On Error GoTo PROC_ERR

    TorteTecRollbackTransaction = mobjQtacDA.QtacRollbackTransaction

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecRollbackTransaction"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT


  End Function

  Public Function TorteTecCommitTransaction() As Boolean
    On Error GoTo PROC_ERR

    TorteTecCommitTransaction = mobjQtacDA.QtacCommitTransaction

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecCommitTransaction"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  ''' <summary>
  ''' Forwards to the plural rollback on the data-access object, which is a separate call from the
  ''' single rollback above.
  ''' </summary>
  Public Function TorteTecRollbackTransactions() As Boolean

    On Error GoTo PROC_ERR

    TorteTecRollbackTransactions = mobjQtacDA.QtacRollbackTransactions

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecRollbackTransactions"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT


  End Function

  Public Function TorteTecCommitTransactions() As Boolean

    On Error GoTo PROC_ERR

    TorteTecCommitTransactions = mobjQtacDA.QtacCommitTransactions

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecCommitTransactions"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  ''' <summary>
  ''' Returns True with the text after "key=" in rstrReturn when a matching line is found; the
  ''' section name argument is not read by this code.
  ''' </summary>
  Public Function GetINIFileString(ByVal vstrFileName As String, ByVal vstrSectionName As String, ByVal vstrKeyName As String, ByRef rstrReturn As String) As Boolean

    Dim mstrSearchString As String
    Dim mlngCounter As Int64
    Dim mobjStreamReader As System.IO.StreamReader
    Dim mstrLineRead As String
    Dim mblnFound As Boolean

    mstrSearchString = ""
    mlngCounter = 0
    ' The reader is opened before the Try, once File.Exists has confirmed the file, so a missing
    ' file returns False.
    If Not System.IO.File.Exists(vstrFileName) Then Return False
    mobjStreamReader = New System.IO.StreamReader(vstrFileName)

    ' The search prefix is the key plus "="; for key "Server" it becomes "Server=", and its length
    ' 7 is the number of leading characters compared on each line.
    vstrKeyName = vstrKeyName & "="

    mlngCounter = vstrKeyName.Length

    Try
      If System.IO.File.Exists(vstrFileName) Then

        Do While mobjStreamReader.Peek() <> -1

          mstrLineRead = mobjStreamReader.ReadLine()

          ' Lines shorter than the prefix are skipped, which keeps Substring from throwing on
          ' short or empty lines.
          If mstrLineRead.Length >= mlngCounter Then
            ' Compared without case and from the first character, so "server=SQL01" matches key
            ' "Server" and returns "SQL01", while " Server=SQL01" with leading space or "Server =
            ' SQL01" does not match.
            If UCase(mstrLineRead.Substring(0, mlngCounter)) = UCase(vstrKeyName) Then
              rstrReturn = mstrLineRead.Substring(mlngCounter)
              mblnFound = True
              Exit Do
            End If

          End If


        Loop

      End If

    Catch ex As Exception

      ' Rethrown unchanged; the Finally block still runs first, releasing the reader.
      Throw

    Finally
      ' The reader is released on every path, including after a rethrown exception.
      mobjStreamReader.Dispose()
      mobjStreamReader.Close()
      mobjStreamReader = Nothing

      ' The result needs a matching line and a non-empty value. A value the caller passed in is
      ' kept when no line matches, and a line such as "Key=" with nothing after it returns False.
      If mblnFound AndAlso Len(rstrReturn) > 0 Then
        GetINIFileString = True
      Else
        GetINIFileString = False
      End If
    End Try

  End Function

  ''' <summary>
  ''' Takes or releases a lock on one employee record. On a refused lock, the caller's rstrUserName
  ''' and rdtmLockDate are overwritten with the current holder and lock time.
  ''' </summary>
  Public Function TorteTecLockUnlockEmployee(ByVal vlngPKEmployee As Int32, ByVal vlngAction As TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean

    Dim mblnOK As Boolean
    Dim mcolEmployees As clsEmployees
    Dim mdtmCurrentDateTime As Date
    Dim mintMaxAttempts As Integer
    Dim mlngCounter As Int64
    Dim mobjEmployee As clsEmployee
    Dim mobjsubQueryError As New clsReportPayAnomaly
    Dim mblnError As Boolean
    Dim mstrSQLError As String = ""

    ' Each attempt lasts one second of repeated calls, so a failing read or update is retried for
    ' about ten seconds before giving up.
    mintMaxAttempts = 10

    On Error GoTo PROC_ERR
    'Rule #1 : always read before writing to avoid losing data
    mcolEmployees = New clsEmployees

    mblnOK = TorteTecSelectEntity("Employee", vlngPKEmployee, mcolEmployees)

    If Not (mblnOK) Then
      'Keep trying for one second steps 10 times
      For mlngCounter = 1 To mintMaxAttempts
        mdtmCurrentDateTime = Now()

        ' The inner loop calls the select again and again until it succeeds or one second has
        ' passed since the attempt began, so one attempt may make many calls, not one.
        Do While DateAdd(Microsoft.VisualBasic.DateInterval.Second, 1, mdtmCurrentDateTime) > Now

          mblnOK = TorteTecSelectEntity("Employee", vlngPKEmployee, mcolEmployees)

          If mblnOK Then Exit Do

        Loop

        If mblnOK Then Exit For

      Next

    End If

    'Rule #2 : if read successful then check if already locked
    If mblnOK Then

      With mcolEmployees

        ' Only the first item of the selected collection is used; the lock fields are changed on
        ' that object and the same object is passed to the update.
        mobjEmployee = .Item(1)

        With mobjEmployee

          Select Case vlngAction

            Case TorteTecRecLockEnum.qgRecordLock

              ' An unlocked record is stamped with the current time and the caller's name, then
              ' written back with the same one-second retry scheme as the read.
              If Not (.Locked) Then

                rdtmLockDate = Now

                .LockedDate = rdtmLockDate
                .LockedBy = rstrUserName
                .Locked = True


                'Keep trying for one second steps 10 times

                mblnOK = TorteTecUpdateEntity("Employee", mobjEmployee)

                If Not (mblnOK) Then

                  For mlngCounter = 1 To 10
                    mdtmCurrentDateTime = Now()

                    Do While DateAdd(Microsoft.VisualBasic.DateInterval.Second, 1, mdtmCurrentDateTime) > Now

                      mblnOK = TorteTecUpdateEntity("Employee", mobjEmployee)
                      If mblnOK Then Exit Do

                    Loop

                    If mblnOK Then Exit For

                  Next

                End If

              Else

                ' When the caller already holds the lock, the lock time is refreshed to now and
                ' written back, so a repeated lock by the same user succeeds.
                If .LockedBy = rstrUserName Then
                  rdtmLockDate = Now

                  .LockedDate = rdtmLockDate
                  .LockedBy = rstrUserName
                  .Locked = True

                  'Keep trying for one second steps 10 times

                  mblnOK = TorteTecUpdateEntity("Employee", mobjEmployee)

                  If Not (mblnOK) Then

                    For mlngCounter = 1 To mintMaxAttempts
                      mdtmCurrentDateTime = Now()

                      Do While DateAdd(Microsoft.VisualBasic.DateInterval.Second, 1, mdtmCurrentDateTime) > Now

                        mblnOK = TorteTecUpdateEntity("Employee", mobjEmployee)
                        If mblnOK Then Exit Do

                      Loop

                      If mblnOK Then Exit For

                    Next

                  End If
                Else
                  'unable to achieve lock as already locked by another user
                  rdtmLockDate = .LockedDate
                  ' Because both parameters are ByRef, the caller learns who holds the lock and
                  ' since when; the name originally passed in is lost.
                  rstrUserName = .LockedBy

                  mblnOK = False

                End If

              End If

            Case TorteTecRecLockEnum.qgRecordUnlock

              ' The unlock does not compare LockedBy with any caller, so it clears the lock
              ' whoever holds it; a record that is not locked yields False and no write.
              If .Locked Then

                .LockedDate = mdtm_NOT_DEFINED
                .LockedBy = mstr_NONE_ZLS
                .Locked = False

                'Keep trying for one second steps 10 times

                mblnOK = TorteTecUpdateEntity("Employee", mobjEmployee)

                If Not (mblnOK) Then

                  For mlngCounter = 1 To mintMaxAttempts
                    mdtmCurrentDateTime = Now()

                    Do While DateAdd(Microsoft.VisualBasic.DateInterval.Second, 1, mdtmCurrentDateTime) > Now

                      mblnOK = TorteTecUpdateEntity("Employee", mobjEmployee)
                      If mblnOK Then Exit Do

                    Loop

                    If mblnOK Then Exit For

                  Next

                End If

              Else

                mblnOK = False

              End If

          End Select

        End With

      End With 'mcolEmployees

    End If

PROC_EXIT:
    ' The result is whatever the last read or update left in mblnOK; an action other than lock or
    ' unlock leaves the value from the successful read.
    TorteTecLockUnlockEmployee = mblnOK
    mobjEmployee = Nothing
    mcolEmployees = Nothing
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecLockUnlockEmployee"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  ''' <summary>
  ''' Same lock and unlock rules as the employee version, but the read and each update are tried
  ''' once, with no retry.
  ''' </summary>
  Public Function TorteTecLockUnlockCompany(ByVal vlngPKCompany As Int32, ByVal vlngAction As TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean

    On Error GoTo PROC_ERR

    Dim mblnOK As Boolean
    Dim mcolCompanys As clsCompanys
    Dim mobjCompany As clsCompany

    'Rule #1 : always read before writing to avoid losing data
    mcolCompanys = New clsCompanys

    ' Set to True so the read below always runs.
    mblnOK = True


    If mblnOK Then

      mblnOK = TorteTecSelectEntity("Company", vlngPKCompany, mcolCompanys)


      'Rule #2 : if read successful then check if already locked
      If mblnOK Then

        With mcolCompanys

          mobjCompany = .Item(1)

          With mobjCompany

            Select Case vlngAction

              Case TorteTecRecLockEnum.qgRecordLock

                If Not (.Locked) Then

                  rdtmLockDate = Now

                  .LockedDate = rdtmLockDate
                  .LockedBy = rstrUserName
                  .Locked = True

                  mblnOK = TorteTecUpdateEntity("Company", mobjCompany)

                Else

                  If .LockedBy = rstrUserName Then
                    rdtmLockDate = Now

                    .LockedDate = rdtmLockDate
                    .LockedBy = rstrUserName
                    .Locked = True

                    mblnOK = TorteTecUpdateEntity("Company", mobjCompany)

                  Else
                    'unable to achieve lock as already locked by another user
                    rdtmLockDate = .LockedDate
                    rstrUserName = .LockedBy

                    mblnOK = False

                  End If

                End If

              Case TorteTecRecLockEnum.qgRecordUnlock

                If .Locked Then

                  .LockedDate = mdtm_NOT_DEFINED
                  .LockedBy = mstr_NONE_ZLS
                  .Locked = False

                  mblnOK = TorteTecUpdateEntity("Company", mobjCompany)

                Else

                  mblnOK = False

                End If

            End Select

          End With

        End With 'mcolCompanys

      End If

    End If

PROC_EXIT:
    TorteTecLockUnlockCompany = mblnOK
    mobjCompany = Nothing
    mcolCompanys = Nothing
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecLockUnlockCompany"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  ''' <summary>
  ''' Locks or unlocks a user record inside its own transaction; only the Locked flag is changed,
  ''' with no holder name or lock time.
  ''' </summary>
  Public Function TorteTecLockUnlockUser(ByVal vlngPKUser As Int32, ByVal vlngAction As TorteTecRecLockEnum) As Boolean

    On Error GoTo PROC_ERR

    Dim mblnOK As Boolean
    Dim mcolUsers As clsUsers
    Dim mobjUser As clsUser
    Dim mblnInTransaction As Boolean
    Dim mlngErrNumber As Integer
    Dim mstrErrSource As String
    Dim mstrErrDescription As String

    'Rule #1 : always read before writing to avoid losing data
    mcolUsers = New clsUsers

    ' If the transaction cannot begin, nothing is read and the method returns False; the flag set
    ' here tells the error handler whether a rollback is needed.
    mblnOK = mobjQtacDA.QtacBeginTransaction
    mblnInTransaction = mblnOK

    If mblnOK Then

      mblnOK = TorteTecSelectEntity("User", vlngPKUser, mcolUsers)

      'Rule #2 : if read successful then check if already locked
      If mblnOK Then

        With mcolUsers

          mobjUser = .Item(1)

          With mobjUser

            Select Case vlngAction

              Case TorteTecRecLockEnum.qgRecordLock

                If Not (.Locked) Then
                  .Locked = True

                  mblnOK = TorteTecUpdateEntity("User", mobjUser)

                ' A record that is already locked counts as success when its PKUser equals the
                ' requested key; otherwise the lock is refused.
                ElseIf .PKUser = vlngPKUser Then
                  mblnOK = True
                Else
                  mblnOK = False
                End If

              Case TorteTecRecLockEnum.qgRecordUnlock

                If .Locked Then
                  .Locked = False

                  mblnOK = TorteTecUpdateEntity("User", mobjUser)

                Else
                  mblnOK = False
                End If

            End Select

          End With

        End With 'mcolUsers

      End If

      ' The commit runs whenever the transaction began, whether the read and update succeeded or
      ' not; only an error reaches the rollback below.
      mobjQtacDA.QtacCommitTransaction()
    End If

PROC_EXIT:
    TorteTecLockUnlockUser = mblnOK
    mobjUser = Nothing
    mcolUsers = Nothing
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
      Err.Source = "clsQTACBL.TorteTecLockUnlockUser"
    End If
    ' Number, source and description are copied before the rollback because the rollback call may
    ' reset the Err object; the saved values are then raised to the caller.
    If mblnInTransaction Then
      mlngErrNumber = Err.Number
      mstrErrSource = Err.Source
      mstrErrDescription = Err.Description
      mobjQtacDA.QtacRollbackTransaction()
      Err.Raise(mlngErrNumber, mstrErrSource, mstrErrDescription)
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

End Class
