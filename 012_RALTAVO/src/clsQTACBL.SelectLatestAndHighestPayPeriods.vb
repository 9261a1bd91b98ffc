' Reads company, tax-year and pay-period data from the mcnnTorteTec connection for the rest of the
' class. Each method builds an ADO Command with TimeDelay as its timeout and passes it, with a new
' read-only Recordset, to mobjTalmevikDA.TalmevikGetRecordset. The method then either copies the
' rows into a caller-supplied collection through a CopyRstToColl helper, or reads one column from
' the first row. The collection readers return True only when both the fetch and the copy succeed;
' the Integer readers return 0 both for no rows and for a failed fetch. The two "latest" readers
' first find the highest primary key with plain SQL, then hand that key to TorteTecSelectEntity.
' Every method shares one error path: it renames errors sourced from the application title after
' this class and procedure, then raises them again to the caller.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Math

Imports VB = Microsoft.VisualBasic

Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL


  ''' <summary>
  ''' Fills rcolUserCompanys from qrySelectUserCompanysForCompany for one company key. When the
  ''' fetch returns False, the copy is skipped and the collection is left exactly as the caller
  ''' passed it.
  ''' </summary>
  Public Function TorteTecSelectUserCompanysForCompany(vlngFKCompany As Integer,
                                                    ByRef rcolUserCompanys As clsUserCompanys) As Boolean

    ' Used only by ErrHandler to tag the error source with the procedure name.
    Const THIS_PROC As String = "TorteTecSelectUserCompanysForCompany"

    ' Any runtime error jumps to ErrHandler and is raised again, so the caller gets an error
    ' rather than a False result.
    On Error GoTo ErrHandler

    Dim rstData As Recordset
    Dim cmdData As Command
    Dim blnOK As Boolean


    rstData = New Recordset
    With rstData
      ' Keyset cursor with a read-only lock. The cursor location comes from the class-level
      ' CursorLocationProperty, so every stored-query reader here uses the same setting.
      .CursorLocation = CursorLocationProperty
      .CursorType = CursorTypeEnum.adOpenKeyset
      .LockType = LockTypeEnum.adLockReadOnly
    End With
    cmdData = New Command
    cmdData.CommandTimeout = TimeDelay
    With cmdData
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectUserCompanysForCompany"
      .CommandType = CommandTypeEnum.adCmdStoredProc
      ' ADO passes command parameters by position unless named parameters are switched on, so this
      ' single parameter fills the query's first parameter.
      .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
    End With
    ' The Boolean from the fetch decides whether the copy runs and is then replaced by the copy's
    ' own result.
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdData, rstData, 1)

    'Get the Companys
    If blnOK Then
      blnOK = CopyRstToCollForUserCompany(rstData, rcolUserCompanys)

    End If

' Normal exit: drop the command and recordset references and return the flag. This label is
' reached only by falling through from the code above, never from ErrHandler.
TidyUpAndExit:
    cmdData = Nothing
    rstData = Nothing
    TorteTecSelectUserCompanysForCompany = blnOK
    Exit Function

ErrHandler:
    Dim objError As ErrObject
    objError = Err
    ' The comparison ignores case. Errors whose source is this application's title are renamed,
    ' for example to clsQTACBL.TorteTecSelectUserCompanysForCompany. Errors from any other source,
    ' such as ADO, keep their source unchanged.
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL." & THIS_PROC
    End If
    ' Raise leaves the function, so TidyUpAndExit and the return assignment never run on this
    ' path.
    objError.Raise(Err.Number, objError.Source, Err.Description)
    objError = Nothing

  End Function


  ''' <summary>
  ''' Same pattern as TorteTecSelectUserCompanysForCompany. Returns True only if the fetch and the copy
  ''' into rcolCompanyStandardGLs both succeed.
  ''' </summary>
  Public Function TorteTecSelectCompanyStandardGLCodes(vlngFKCompany As Integer,
                                                    ByRef rcolCompanyStandardGLs As clsCompanyStandardGLs) As Boolean

    Const THIS_PROC As String = "TorteTecSelectCompanyStandardGLCodes"

    On Error GoTo ErrHandler

    Dim rstData As Recordset
    Dim cmdData As Command
    Dim blnOK As Boolean


    rstData = New Recordset
    With rstData
      .CursorLocation = CursorLocationProperty
      .CursorType = CursorTypeEnum.adOpenKeyset
      .LockType = LockTypeEnum.adLockReadOnly
    End With
    cmdData = New Command
    cmdData.CommandTimeout = TimeDelay
    With cmdData
      .ActiveConnection = mcnnTorteTec
      ' Same single company-key parameter as the other company readers; only the query name and
      ' the copy helper differ.
      .CommandText = "qrySelectCompanyStandardGLsForCompany"
      .CommandType = CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
    End With
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdData, rstData, 1)

    If blnOK Then
      ' The copy replaces the fetch flag, so a successful fetch followed by a failed copy still
      ' returns False.
      blnOK = CopyRstToCollForCompanyStandardGL(rstData, rcolCompanyStandardGLs)

    End If

TidyUpAndExit:
    cmdData = Nothing
    rstData = Nothing
    TorteTecSelectCompanyStandardGLCodes = blnOK
    Exit Function

ErrHandler:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL." & THIS_PROC
    End If
    objError.Raise(Err.Number, objError.Source, Err.Description)
    objError = Nothing

  End Function


  ''' <summary>
  ''' Loads one company's pension funds into rcolPensionFunds, using qrySelectPensionFundsForCompany
  ''' and CopyRstToCollForPensionFund. Returns True only if both steps succeed.
  ''' </summary>
  Public Function TorteTecSelectCompanyPensionFunds(vlngFKCompany As Integer,
                                                 ByRef rcolPensionFunds As clsPensionFunds) As Boolean

    Const THIS_PROC As String = "TorteTecSelectCompanyPensionFunds"

    On Error GoTo ErrHandler

    Dim rstData As Recordset
    Dim cmdData As Command
    Dim blnOK As Boolean


    rstData = New Recordset
    With rstData
      .CursorLocation = CursorLocationProperty
      .CursorType = CursorTypeEnum.adOpenKeyset
      .LockType = LockTypeEnum.adLockReadOnly
    End With
    cmdData = New Command
    cmdData.CommandTimeout = TimeDelay
    With cmdData
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectPensionFundsForCompany"
      .CommandType = CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
    End With
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdData, rstData, 1)

    If blnOK Then
      blnOK = CopyRstToCollForPensionFund(rstData, rcolPensionFunds)

    End If

TidyUpAndExit:
    cmdData = Nothing
    rstData = Nothing
    TorteTecSelectCompanyPensionFunds = blnOK
    Exit Function

ErrHandler:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      ' Example: an error raised with the application title as source inside this method reaches
      ' the caller with source clsQTACBL.TorteTecSelectCompanyPensionFunds.
      objError.Source = "clsQTACBL." & THIS_PROC
    End If
    objError.Raise(Err.Number, objError.Source, Err.Description)
    objError = Nothing

  End Function


  ''' <summary>
  ''' Loads the entity with the highest primary key in its table. For example, "Company" reads
  ''' Max(lngPKCompany) from tblCompany and passes that key to TorteTecSelectEntity.
  ''' </summary>
  Public Function TorteTecSelectEntityLatest(ByVal vstrEntityType As String,
                                          ByVal vlngFields As TorteTecFieldSelectionEnum,
                                          ByRef rcolEntities As Object) As Boolean
    ' Get the list of entities

    Const THIS_PROC As String = "TorteTecSelectEntityLatest"

    On Error GoTo ErrHandler

    Dim rstEntities As Recordset
    Dim blnOK As Boolean
    Dim cmdData As Command

    cmdData = New Command
    cmdData.CommandTimeout = TimeDelay
    With cmdData
      .ActiveConnection = mcnnTorteTec
      ' Plain SQL text rather than a stored query. The table and key column are built from the
      ' entity type with the tbl and lngPK prefixes, so the type must name a table that follows
      ' that naming.
      .CommandType = CommandTypeEnum.adCmdText
      .CommandText = "SELECT Max(lngPK" & vstrEntityType & ") AS PKMax" &
                     " FROM tbl" & vstrEntityType
    End With
    rstEntities = New Recordset
    ' Only the lock type is set; unlike the stored-query readers, no cursor location or cursor
    ' type is given before the fetch.
    rstEntities.LockType = LockTypeEnum.adLockReadOnly
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdData, rstEntities, 1)

    If blnOK Then
      ' Max over an empty table still returns one row, holding Null. Null therefore means no
      ' entity exists, and the method returns False without calling TorteTecSelectEntity.
      If IsDBNull(rstEntities.Fields("PKMax").Value) Then
        blnOK = False
      Else
        ' The key is passed on as read from the field. TorteTecSelectEntity fills rcolEntities,
        ' and its result becomes this method's result.
        blnOK = TorteTecSelectEntity(vstrEntityType, rstEntities.Fields("PKMax").Value, rcolEntities)
      End If
    End If

TidyUpAndExit:
    rstEntities = Nothing
    cmdData = Nothing
    TorteTecSelectEntityLatest = blnOK
    Exit Function

ErrHandler:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL." & THIS_PROC
    End If
    objError.Raise(Err.Number, objError.Source, Err.Description)
    objError = Nothing

  End Function


  ''' <summary>
  ''' Like TorteTecSelectEntityLatest, but only over rows with the given foreign key. For example, type
  ''' "PensionFund", FK entity "Company" and 12 read Max(lngPKPensionFund) from tblPensionFund WHERE
  ''' lngFKCompany = 12.
  ''' </summary>
  Public Function TorteTecSelectEntityLatestByFK(ByVal vstrEntityType As String,
                                              ByVal vlngFields As TorteTecFieldSelectionEnum,
                                              ByRef rcolEntities As Object,
                                              ByVal vstrFKEntity As String,
                                              ByVal vlngFK As Long) As Boolean
    ' Get the list of entities

    Const THIS_PROC As String = "TorteTecSelectEntityLatestByFK"

    On Error GoTo ErrHandler

    Dim rstEntities As Recordset
    Dim blnOK As Boolean
    Dim cmdData As Command

    cmdData = New Command
    cmdData.CommandTimeout = TimeDelay
    With cmdData
      .ActiveConnection = mcnnTorteTec
      .CommandType = CommandTypeEnum.adCmdText
      ' Adds a filter on the foreign-key column, which is named lngFK plus vstrFKEntity. The key
      ' is written into the SQL text as a plain number.
      .CommandText = "SELECT Max(lngPK" & vstrEntityType & ") AS PKMax" &
                     " FROM tbl" & vstrEntityType &
                     " WHERE lngFK" & vstrFKEntity & " = " & vlngFK
    End With
    rstEntities = New Recordset
    rstEntities.LockType = LockTypeEnum.adLockReadOnly
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdData, rstEntities, 1)

    If blnOK Then
      ' Null also covers a parent that has no child rows, such as a company with no pension funds,
      ' so that case returns False too.
      If IsDBNull(rstEntities.Fields("PKMax").Value) Then
        blnOK = False
      Else
        blnOK = TorteTecSelectEntity(vstrEntityType, rstEntities.Fields("PKMax").Value, rcolEntities)
      End If
    End If

TidyUpAndExit:
    rstEntities = Nothing
    cmdData = Nothing
    TorteTecSelectEntityLatestByFK = blnOK
    Exit Function

ErrHandler:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL." & THIS_PROC
    End If
    objError.Raise(Err.Number, objError.Source, Err.Description)
    objError = Nothing

  End Function


  ''' <summary>
  ''' Loads the period months of one tax year into rcolPeriodMonths. The key is a tax-year key, not
  ''' a company key. Returns True only if the fetch and the copy both succeed.
  ''' </summary>
  Public Function TorteTecSelectPeriodMonthsForTaxYear(vlngFKLUTaxYear As Integer,
                                                    ByRef rcolPeriodMonths As clsPeriodMonths) As Boolean

    Const THIS_PROC As String = "TorteTecSelectPeriodMonthsForTaxYear"

    On Error GoTo ErrHandler

    Dim rstData As Recordset
    Dim cmdData As Command
    Dim blnOK As Boolean


    rstData = New Recordset
    With rstData
      .CursorLocation = CursorLocationProperty
      .CursorType = CursorTypeEnum.adOpenKeyset
      .LockType = LockTypeEnum.adLockReadOnly
    End With
    cmdData = New Command
    cmdData.CommandTimeout = TimeDelay
    With cmdData
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectPeriodMonthsForTaxYear"
      .CommandType = CommandTypeEnum.adCmdStoredProc
      ' The parameter carries the tax-year key in the same one-parameter, positional form as the
      ' company readers.
      .Parameters.Append(.CreateParameter("lngFKLUTaxYear:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKLUTaxYear))
    End With
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdData, rstData, 1)

    If blnOK Then
      blnOK = CopyRstToCollForPeriodMonth(rstData, rcolPeriodMonths)

    End If

TidyUpAndExit:
    cmdData = Nothing
    rstData = Nothing
    TorteTecSelectPeriodMonthsForTaxYear = blnOK
    Exit Function

ErrHandler:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL." & THIS_PROC
    End If
    objError.Raise(Err.Number, objError.Source, Err.Description)
    objError = Nothing

  End Function


  ''' <summary>
  ''' Weekly counterpart of TorteTecSelectPeriodMonthsForTaxYear.
  ''' </summary>
  Public Function TorteTecSelectPeriodWeeksForTaxYear(vlngFKLUTaxYear As Integer,
                                                   ByRef rcolPeriodWeeks As clsPeriodWeeks) As Boolean

    Const THIS_PROC As String = "TorteTecSelectPeriodWeeksForTaxYear"

    On Error GoTo ErrHandler

    Dim rstData As Recordset
    Dim cmdData As Command
    Dim blnOK As Boolean


    rstData = New Recordset
    With rstData
      .CursorLocation = CursorLocationProperty
      .CursorType = CursorTypeEnum.adOpenKeyset
      .LockType = LockTypeEnum.adLockReadOnly
    End With
    cmdData = New Command
    cmdData.CommandTimeout = TimeDelay
    With cmdData
      .ActiveConnection = mcnnTorteTec
      ' Only the query name and the copy helper (CopyRstToCollForPeriodWeek) differ from the
      ' monthly version above.
      .CommandText = "qrySelectPeriodWeeksForTaxYear"
      .CommandType = CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKLUTaxYear:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKLUTaxYear))
    End With
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdData, rstData, 1)

    If blnOK Then
      blnOK = CopyRstToCollForPeriodWeek(rstData, rcolPeriodWeeks)

    End If

TidyUpAndExit:
    cmdData = Nothing
    rstData = Nothing
    TorteTecSelectPeriodWeeksForTaxYear = blnOK
    Exit Function

ErrHandler:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL." & THIS_PROC
    End If
    objError.Raise(Err.Number, objError.Source, Err.Description)
    objError = Nothing

  End Function


  ''' <summary>
  ''' Returns the pay-frequency key in the first row of qrySelectPopularPayFrequency for one
  ''' company, or 0. The query alone decides which frequency comes first, because only that row is
  ''' read.
  ''' </summary>
  Public Function TorteTecSelectPopularPayFrequency(vlngFKCompany As Integer) As Integer

    Const THIS_PROC As String = "TorteTecSelectPopularPayFrequency"

    On Error GoTo ErrHandler

    Dim rstData As Recordset
    Dim cmdData As Command
    Dim blnOK As Boolean
    Dim lngPKLUPayFrequency As Integer


    rstData = New Recordset
    With rstData
      .CursorLocation = CursorLocationProperty
      .CursorType = CursorTypeEnum.adOpenKeyset
      .LockType = LockTypeEnum.adLockReadOnly
    End With
    cmdData = New Command
    cmdData.CommandTimeout = TimeDelay
    With cmdData
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectPopularPayFrequency"
      .CommandType = CommandTypeEnum.adCmdStoredProc
      .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
    End With
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdData, rstData, 1)

    ' 0 is the default for both a failed fetch and an empty result, so callers cannot tell these
    ' two cases apart.
    lngPKLUPayFrequency = 0

    If blnOK Then
      ' BOF and EOF both False means at least one row exists. Only the first row's
      ' lngFKLUPayFrequency is used, and any later rows are ignored.
      If Not rstData.EOF And Not rstData.BOF Then
        rstData.MoveFirst()

        lngPKLUPayFrequency = rstData.Fields("lngFKLUPayFrequency").Value
      End If
    End If

TidyUpAndExit:
    cmdData = Nothing
    rstData = Nothing
    TorteTecSelectPopularPayFrequency = lngPKLUPayFrequency
    Exit Function

ErrHandler:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL." & THIS_PROC
    End If
    objError.Raise(Err.Number, objError.Source, Err.Description)
    objError = Nothing

  End Function


  ''' <summary>
  ''' Returns MaxOflngLastPayWM from the first row of qrySelectHighestPayPeriodForPayFrequency for
  ''' one company and pay frequency. An empty result or a failed fetch gives 0.
  ''' </summary>
  Public Function TorteTecSelectHighestPayPeriodForPayFrequency(vlngFKCompany As Integer, vlngPKLUPayFrequency As Integer) As Integer

    Const THIS_PROC As String = "TorteTecSelectHighestPayPeriodForPayFrequency"

    On Error GoTo ErrHandler

    Dim rstData As Recordset
    Dim cmdData As Command
    Dim lngHighestPayPeriodWM As Integer
    Dim blnOK As Boolean

    rstData = New Recordset
    With rstData
      .CursorLocation = CursorLocationProperty
      .CursorType = CursorTypeEnum.adOpenKeyset
      .LockType = LockTypeEnum.adLockReadOnly
    End With
    cmdData = New Command
    cmdData.CommandTimeout = TimeDelay
    With cmdData
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectHighestPayPeriodForPayFrequency"
      .CommandType = CommandTypeEnum.adCmdStoredProc
      ' Parameters go by position, so the append order must follow the query's parameter order;
      ' here the company comes first and the pay frequency second.
      .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
      .Parameters.Append(.CreateParameter("lngPKLUPayFrequency:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngPKLUPayFrequency))
    End With
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdData, rstData, 1)

    If blnOK Then
      If (rstData.BOF And rstData.EOF) Then
        'No such Period yet
        lngHighestPayPeriodWM = 0
      Else
        rstData.MoveFirst()

        ' The field name must match the query's output column. It differs from the ones read in
        ' TorteTecSelectHighestPayPeriod and TorteTecSelectHighestTaxPeriodForPayFrequency.
        lngHighestPayPeriodWM = rstData.Fields("MaxOflngLastPayWM").Value
      End If
    Else
      ' A failed fetch yields the same 0 as an empty result, so 0 never distinguishes "no period
      ' yet" from "could not read".
      lngHighestPayPeriodWM = 0
    End If

TidyUpAndExit:
    cmdData = Nothing
    rstData = Nothing
    TorteTecSelectHighestPayPeriodForPayFrequency = lngHighestPayPeriodWM
    Exit Function

ErrHandler:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL." & THIS_PROC
    End If
    objError.Raise(Err.Number, objError.Source, Err.Description)
    objError = Nothing

  End Function


  ''' <summary>
  ''' Like TorteTecSelectHighestPayPeriodForPayFrequency, but runs qrySelectHighestPayPeriod and
  ''' reads MaxOflngPayWM instead of MaxOflngLastPayWM. Returns 0 for no rows or a failed fetch.
  ''' </summary>
  Public Function TorteTecSelectHighestPayPeriod(vlngFKCompany As Integer, vlngPKLUPayFrequency As Integer) As Integer


    Const THIS_PROC As String = "TorteTecSelectHighestPayPeriod"

    On Error GoTo ErrHandler

    Dim cmdData As Command
    Dim rstData As Recordset
    Dim lngHighestPayPeriodWM As Integer
    Dim blnOK As Boolean

    rstData = New Recordset
    With rstData
      .CursorLocation = CursorLocationProperty
      .CursorType = CursorTypeEnum.adOpenKeyset
      .LockType = LockTypeEnum.adLockReadOnly
    End With
    cmdData = New Command
    cmdData.CommandTimeout = TimeDelay
    With cmdData
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectHighestPayPeriod"
      .CommandType = CommandTypeEnum.adCmdStoredProc
      ' The pay frequency is appended before the company here, the reverse of the neighbouring
      ' methods. Because binding is positional, swapping these two lines would send each value to
      ' the other parameter.
      .Parameters.Append(.CreateParameter("lngPKLUPayFrequency:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngPKLUPayFrequency))
      .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
    End With
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdData, rstData, 1)

    If blnOK Then
      If (rstData.BOF And rstData.EOF) Then
        'No such Period yet
        lngHighestPayPeriodWM = 0
      Else
        rstData.MoveFirst()

        ' Example: if the first row holds 14, the method returns 14; if the query returns no rows,
        ' it returns 0 without reading this field.
        lngHighestPayPeriodWM = rstData.Fields("MaxOflngPayWM").Value
      End If
    Else
      lngHighestPayPeriodWM = 0
    End If

TidyUpAndExit:
    cmdData = Nothing
    rstData = Nothing
    TorteTecSelectHighestPayPeriod = lngHighestPayPeriodWM
    Exit Function

ErrHandler:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL." & THIS_PROC
    End If
    objError.Raise(Err.Number, objError.Source, Err.Description)
    objError = Nothing

  End Function


  ''' <summary>
  ''' Tax-period counterpart of TorteTecSelectHighestPayPeriodForPayFrequency. Returns 0 for both no
  ''' rows and a failed fetch.
  ''' </summary>
  Public Function TorteTecSelectHighestTaxPeriodForPayFrequency(vlngFKCompany As Integer, vlngPKLUPayFrequency As Integer) As Integer

    Const THIS_PROC As String = "TorteTecSelectHighestTaxPeriodForPayFrequency"

    On Error GoTo ErrHandler

    Dim rstData As Recordset
    Dim cmdData As Command
    Dim lngHighestTaxPeriodWM As Integer
    Dim blnOK As Boolean

    rstData = New Recordset
    With rstData
      .CursorLocation = CursorLocationProperty
      .CursorType = CursorTypeEnum.adOpenKeyset
      .LockType = LockTypeEnum.adLockReadOnly
    End With
    cmdData = New Command
    cmdData.CommandTimeout = TimeDelay
    With cmdData
      .ActiveConnection = mcnnTorteTec
      .CommandText = "qrySelectHighestTaxPeriodForPayFrequency"
      .CommandType = CommandTypeEnum.adCmdStoredProc
      ' Same company-then-frequency order as TorteTecSelectHighestPayPeriodForPayFrequency; the
      ' positional binding makes this order matter.
      .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
      .Parameters.Append(.CreateParameter("lngPKLUPayFrequency:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngPKLUPayFrequency))
    End With
    blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdData, rstData, 1)

    If blnOK Then
      If (rstData.BOF And rstData.EOF) Then
        'No such Period yet
        lngHighestTaxPeriodWM = 0
      Else
        rstData.MoveFirst()

        ' Reads the tax-period column MaxOflngLastTaxWM, which is not either pay-period column
        ' read by the two methods above.
        lngHighestTaxPeriodWM = rstData.Fields("MaxOflngLastTaxWM").Value
      End If
    Else
      lngHighestTaxPeriodWM = 0
    End If

TidyUpAndExit:
    cmdData = Nothing
    rstData = Nothing
    ' The result is 0 unless a row was read, so callers treat 0 as "no tax period recorded" for
    ' this company and frequency.
    TorteTecSelectHighestTaxPeriodForPayFrequency = lngHighestTaxPeriodWM
    Exit Function

ErrHandler:
    Dim objError As ErrObject
    objError = Err
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL." & THIS_PROC
    End If
    objError.Raise(Err.Number, objError.Source, Err.Description)
    objError = Nothing

  End Function

End Class
