Option Strict Off
Option Explicit On

Imports ADODB
Imports QTAC1617DAEOY
Partial Public Class clsQTACBL

    '************************************************************************************************


    '***************************************************************************************************************************
    Public Function TorteTecSelectEntity(ByVal vstrEntityType As String, _
                                                                    ByVal vlngPK As Integer, _
                                            ByRef rcolEntities As Object) _
                                            As Boolean
        '***************************************************************************************************************************

        Dim cmdSelect As ADODB.Command
        Dim rstSelect As ADODB.Recordset
        Dim blnOK As Boolean

        On Error GoTo Error_Handler

        cmdSelect = New ADODB.Command
        cmdSelect.CommandTimeout = TimeDelay

        With cmdSelect
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .CommandText = mstr_QUERY_PREFIX_SELECT & vstrEntityType
        End With

        Call AppendGenericQueryParamPK(cmdSelect, vlngPK)

        rstSelect = New ADODB.Recordset
        rstSelect.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rstSelect.LockType = ADODB.LockTypeEnum.adLockReadOnly

        blnOK = mobjQtacDA.QtacGetRecordset(cmdSelect, rstSelect, 1)
        cmdSelect = Nothing

        If blnOK Then
            blnOK = ReturnCollectionOfEntities(vstrEntityType, rstSelect, rcolEntities)
        End If

        rstSelect = Nothing

        TorteTecSelectEntity = blnOK

Exit_Function:
        Exit Function

Error_Handler:
        With Err
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEntity"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '*************************************************************************************************************************
    Public Function TorteTecSelectTaxDistrictBlankRecord(ByRef rcolEntities As Object) As Boolean
        '*************************************************************************************************************************

        Dim cmdSelect As ADODB.Command
        Dim rstSelect As ADODB.Recordset
        Dim blnOK As Boolean

        On Error GoTo Error_Handler

        cmdSelect = New ADODB.Command
        cmdSelect.CommandTimeout = TimeDelay

        With cmdSelect
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .CommandText = "qrySelectSelectTaxDistrictBlankRecord"    'The SP for selecting blank record for Tax District.  Restrict use only for this purpose.
        End With

        rstSelect = New ADODB.Recordset
        rstSelect.LockType = ADODB.LockTypeEnum.adLockReadOnly

        blnOK = mobjQtacDA.QtacGetRecordset(cmdSelect, rstSelect, 1)
        cmdSelect = Nothing

        If blnOK Then
            blnOK = CopyGenericRstToColl(rstSelect, clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, rcolEntities)
        End If

        rstSelect = Nothing

        TorteTecSelectTaxDistrictBlankRecord = blnOK

Exit_Function:
        Exit Function

Error_Handler:
        With Err
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectTaxDistrictBlankRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '********************************************************************************************************************************
    Public Function TorteTecSelectEntityByFK(ByVal vstrEntityToSelect As String, _
                                                                        ByVal vstrRelatedEntity As String, _
                                                                        ByVal vlngFKRelatedEntity As Integer, _
                                                                        ByRef rcolEntities As Object, _
                                                        Optional ByRef vstrOrderByClause As String = "") As Boolean
        '********************************************************************************************************************************

        '***************************************************************************************************************
        '   Description     :   Return collection of entities by matching against the passed foreign key.
        '                       Ordering by clause is optional.  Defaults to order by the passed selectable entity.
        '                       Have the option to specify other order by clause so that we can caters for return
        '                       ordered collection by other field (not only PK).
        '***************************************************************************************************************

        Dim cmdSelect As ADODB.Command
        Dim rstSelect As ADODB.Recordset
        Dim blnOK As Boolean
        Dim strSQL As String

        On Error GoTo Error_Handler

        blnOK = False
        cmdSelect = New ADODB.Command
        cmdSelect.CommandTimeout = TimeDelay

        With cmdSelect
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            If vstrOrderByClause = "" Then
                strSQL = "SELECT * FROM tbl" & vstrEntityToSelect & _
                                " WHERE tbl" & vstrEntityToSelect & ".lngFK" & vstrRelatedEntity & " = " & vlngFKRelatedEntity & _
                                " ORDER BY tbl" & vstrEntityToSelect & ".lngPK" & vstrEntityToSelect
            Else
                strSQL = "SELECT * FROM tbl" & vstrEntityToSelect & _
                                " WHERE tbl" & vstrEntityToSelect & ".lngFK" & vstrRelatedEntity & " = " & vlngFKRelatedEntity & _
                                " ORDER BY " & vstrOrderByClause
            End If
            .CommandText = strSQL
        End With

        rstSelect = New ADODB.Recordset
        rstSelect.LockType = ADODB.LockTypeEnum.adLockReadOnly

        blnOK = mobjQtacDA.QtacGetRecordset(cmdSelect, rstSelect, 1)
        cmdSelect = Nothing

        If blnOK Then
            blnOK = ReturnCollectionOfEntities(vstrEntityToSelect, rstSelect, rcolEntities)
        End If

        rstSelect = Nothing

        TorteTecSelectEntityByFK = blnOK

Exit_Function:
        Exit Function

Error_Handler:
        With Err
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEntityByFK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '********************************************************************************************************************************
    Public Function TorteTecSelectEntityBylng(ByVal vstrEntityToSelect As String, _
                                                                        ByVal vstrRelatedEntity As String, _
                                                                        ByVal vlngRelatedEntity As Integer, _
                                                                        ByRef rcolEntities As Object) As Boolean
        '********************************************************************************************************************************

        '***************************************************************************************************************
        '   Description     :   Return collection of entities by matching against the passed mlng.
        '***************************************************************************************************************

        Dim cmdSelect As ADODB.Command
        Dim rstSelect As ADODB.Recordset
        Dim blnOK As Boolean
        Dim strSQL As String

        On Error GoTo Error_Handler

        blnOK = False
        cmdSelect = New ADODB.Command
        cmdSelect.CommandTimeout = TimeDelay

        With cmdSelect
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            strSQL = "SELECT * FROM tbl" & vstrEntityToSelect & _
                             " WHERE tbl" & vstrEntityToSelect & ".lng" & vstrRelatedEntity & " = " & vlngRelatedEntity & _
                             " ORDER BY tbl" & vstrEntityToSelect & ".lngPK" & vstrEntityToSelect
            .CommandText = strSQL
        End With

        rstSelect = New ADODB.Recordset
        rstSelect.LockType = ADODB.LockTypeEnum.adLockReadOnly

        blnOK = mobjQtacDA.QtacGetRecordset(cmdSelect, rstSelect, 1)
        cmdSelect = Nothing

        If blnOK Then
            blnOK = ReturnCollectionOfEntities(vstrEntityToSelect, rstSelect, rcolEntities)
        End If

        rstSelect = Nothing

        TorteTecSelectEntityBylng = blnOK

Exit_Function:
        Exit Function

Error_Handler:
        With Err
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEntityBylng"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '********************************************************************************************************************************
    Public Function TorteTecSelectEntityBybln(ByVal vstrEntityToSelect As String, _
                                                                            ByVal vstrRelatedEntity As String, _
                                                                            ByVal vblnRelatedEntity As Integer, _
                                                                            ByRef rcolEntities As Object) As Boolean
        '********************************************************************************************************************************

        '***************************************************************************************************************
        '   Description     :   Return collection of entities by matching against the passed vblnRelatedEntity.
        '                       Passed as a vblnRelatedEntity instead of a blnRelatedEntity as
        '                       converting vblnRelatedEntity (int) to VBscript boolean requires the false to be
        '                       converted to 0, and true to -1.
        '
        '                       If say
        '                       .blnPk
        '                       then convert -1 to 1 and 0 remains 0.
        '***************************************************************************************************************

        Dim cmdSelect As ADODB.Command
        Dim rstSelect As ADODB.Recordset
        Dim blnOK As Boolean
        Dim strSQL As String
        Dim intblnRelatedEntity As Integer      'See description above.

        On Error GoTo Error_Handler

        blnOK = False
        cmdSelect = New ADODB.Command
        cmdSelect.CommandTimeout = TimeDelay

        With cmdSelect
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            If vblnRelatedEntity = True Then
                intblnRelatedEntity = 1
            Else
                intblnRelatedEntity = 0
            End If
            strSQL = "SELECT * FROM tbl" & vstrEntityToSelect & _
                             " WHERE tbl" & vstrEntityToSelect & ".bln" & vstrRelatedEntity & " = " & intblnRelatedEntity & _
                             " ORDER BY tbl" & vstrEntityToSelect & ".lngPK" & vstrEntityToSelect
            .CommandText = strSQL
        End With

        rstSelect = New ADODB.Recordset
        rstSelect.LockType = ADODB.LockTypeEnum.adLockReadOnly

        blnOK = mobjQtacDA.QtacGetRecordset(cmdSelect, rstSelect, 1)
        cmdSelect = Nothing

        If blnOK Then
            blnOK = ReturnCollectionOfEntities(vstrEntityToSelect, rstSelect, rcolEntities)
        End If

        rstSelect = Nothing

        TorteTecSelectEntityBybln = blnOK

Exit_Function:
        Exit Function

Error_Handler:
        With Err
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEntityBybln"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '********************************************************************************************************************************
    Public Function TorteTecSelectPrimaryKey(ByVal vstrEntityType As String, _
                                                                ByVal vstrSearchValue As String, _
                                                                ByRef rlngPK As Integer) _
                                                As Boolean
        '********************************************************************************************************************************

        '********************************************************************************************************************************
        '   Purpose         :   To select the primary key according to the value of the unique / natural key fields.
        '********************************************************************************************************************************

        Dim cmdSelect As ADODB.Command
        Dim rstSelect As ADODB.Recordset
        Dim blnOK As Boolean
        Dim strSQL As String
        Dim strNaturalKeyField As String
        Dim strNaturalKey As String

        On Error GoTo Error_Handler
        blnOK = False
        cmdSelect = New ADODB.Command
        cmdSelect.CommandTimeout = TimeDelay

        With cmdSelect
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdText

            Select Case vstrEntityType
                Case "LUNICode"
                    strNaturalKeyField = "strNICode"
                Case "LUPayFrequency"
                    strNaturalKeyField = "strPayFrequency"
                Case "LUPaymentMethod"
                    strNaturalKeyField = "strPaymentMethod"
                Case "LUPayrollStatus"
                    strNaturalKeyField = "strPayrollStatus"
                Case "LUPensionSchemeType"
                    strNaturalKeyField = "strDescription"
                Case "LUTaxYear"
                    strNaturalKeyField = "strTaxYear"
                Case "LUTitle"
                    strNaturalKeyField = "strTitle"
            End Select

            strSQL = "SELECT * FROM tbl" & vstrEntityType & " WHERE "     '  If passing string, ensure to add in the "'" below.
            strNaturalKey = strNaturalKeyField & " = " & Chr(34) & Replace(vstrSearchValue, Chr(34), Chr(34) & Chr(34)) & Chr(34)
            strSQL = strSQL & strNaturalKey
            .CommandText = strSQL
        End With

        rstSelect = New ADODB.Recordset
        rstSelect.LockType = ADODB.LockTypeEnum.adLockReadOnly

        blnOK = mobjQtacDA.QtacGetRecordset(cmdSelect, rstSelect, 1)
        cmdSelect = Nothing

        If blnOK Then
            With rstSelect
                If Not .BOF Then
                    rlngPK = rstSelect("lngPK" & vstrEntityType).Value
                    blnOK = True
                Else
                    blnOK = False
                End If
            End With
        End If

        rstSelect = Nothing

        TorteTecSelectPrimaryKey = blnOK


Exit_Function:
        Exit Function

Error_Handler:
        With Err
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectPrimaryKey"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '********************************************************************************************************************************
    Public Function TorteTecSelectPrimaryKeyNone(ByVal vstrEntityType As String, _
                                                         ByVal vlngPKCompany As Integer, _
                                                         ByRef rlngPK As Integer) As Boolean
        '********************************************************************************************************************************

        '********************************************************************************************************************************
        '   Purpose         :   To select the primary key of the (None) entity in the specified lookup table.
        '********************************************************************************************************************************

        Dim cmdSelect As ADODB.Command
        Dim rstSelect As ADODB.Recordset
        Dim blnOK As Boolean
        Dim strSQL As String
        Dim strCriteria As String
        Dim strWhereClauseCriteria As String
        Dim blnCriteriaContainsFKCompany As Boolean

        On Error GoTo Error_Handler
        blnOK = False
        cmdSelect = New ADODB.Command
        cmdSelect.CommandTimeout = TimeDelay

        With cmdSelect
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdText

            Select Case vstrEntityType
                Case "LUVPDBName"
                    strCriteria = "strVPDBName = '(None)'"
                    blnCriteriaContainsFKCompany = False
                Case "Department"
                    strCriteria = "strDepartmentName = ''"
                    blnCriteriaContainsFKCompany = True
                Case "Division"
                    strCriteria = "strDivisionName = ''"
                    blnCriteriaContainsFKCompany = True
                Case "Location"
                    strCriteria = "strLocationName = ''"
                    blnCriteriaContainsFKCompany = True
                Case "GeneralLedger"
                    strCriteria = "strGLDescription = ''"
                    blnCriteriaContainsFKCompany = True
                Case "BillingRate"
                    strCriteria = "strRateCode = '(None)'"
                    blnCriteriaContainsFKCompany = False
                Case "Customer"
                    strCriteria = "strCustomerName = '(None)'"
                    blnCriteriaContainsFKCompany = False
            End Select

            strSQL = "SELECT * FROM tbl" & vstrEntityType & " WHERE "     '  If passing string, ensure to add in the "'" below.

            If vstrEntityType = "BillingRate" Or vstrEntityType = "Customer" Then
                strWhereClauseCriteria = strCriteria
            Else
                strWhereClauseCriteria = "blnModifiable = 0 AND " & strCriteria
            End If

            If blnCriteriaContainsFKCompany = True Then
                strWhereClauseCriteria = strWhereClauseCriteria & " AND lngFKCompany = " & vlngPKCompany
            End If

            strSQL = strSQL & strWhereClauseCriteria
            .CommandText = strSQL
        End With

        rstSelect = New ADODB.Recordset
        rstSelect.LockType = ADODB.LockTypeEnum.adLockReadOnly

        blnOK = mobjQtacDA.QtacGetRecordset(cmdSelect, rstSelect, 1)
        cmdSelect = Nothing

        If blnOK Then
            With rstSelect
                If Not .BOF Then
                    rlngPK = rstSelect("lngPK" & vstrEntityType).Value
                    blnOK = True
                Else
                    blnOK = False
                End If
            End With
        End If

        rstSelect = Nothing

        TorteTecSelectPrimaryKeyNone = blnOK


Exit_Function:
        Exit Function

Error_Handler:
        With Err
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectPrimaryKeyNone"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '********************************************************************************************************************************
    Public Function TorteTecCountEntity(ByVal vstrEntityToCount As String) As Integer
        '********************************************************************************************************************************

        Dim blnOK As Boolean
        Dim cmdSelect As ADODB.Command
        Dim rstSelect As ADODB.Recordset
        Dim strSQL As String
        Dim intCount As Integer

        On Error GoTo Error_Handler

        blnOK = False
        intCount = 0

        cmdSelect = New ADODB.Command
        cmdSelect.CommandTimeout = TimeDelay

        With cmdSelect
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            strSQL = "SELECT Count(tbl" & vstrEntityToCount & ".lngPK" & vstrEntityToCount & ") AS EntityCount " & _
                            "From tbl" & vstrEntityToCount
            .CommandText = strSQL
        End With

        rstSelect = New ADODB.Recordset
        rstSelect.LockType = ADODB.LockTypeEnum.adLockReadOnly

        blnOK = mobjQtacDA.QtacGetRecordset(cmdSelect, rstSelect, 1)
        cmdSelect = Nothing

        If blnOK Then
            With rstSelect
                If Not .BOF Then
                    intCount = rstSelect("EntityCount").Value
                End If
            End With
        End If

        rstSelect = Nothing
        TorteTecCountEntity = intCount

Exit_Function:
        Exit Function

Error_Handler:
        With Err
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecCountEntity"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '********************************************************************************************************************************
    Public Function TorteTecCountEntityByFK(ByVal vstrEntityToCount As String, _
                                                           ByVal vstrRelatedEntity As String, _
                                                           ByRef vlngFKRelatedEntity As Integer) As Integer
        '********************************************************************************************************************************

        Dim blnOK As Boolean
        Dim cmdSelect As ADODB.Command
        Dim rstSelect As ADODB.Recordset
        Dim strSQL As String
        Dim intCount As Integer

        On Error GoTo Error_Handler

        blnOK = False
        intCount = 0

        cmdSelect = New ADODB.Command
        cmdSelect.CommandTimeout = TimeDelay

        With cmdSelect
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            strSQL = "SELECT Count(tbl" & vstrEntityToCount & ".lngPK" & vstrEntityToCount & ") AS EntityCount " & _
                            "From tbl" & vstrEntityToCount & _
                            " WHERE tbl" & vstrEntityToCount & ".lngFK" & vstrRelatedEntity & " = " & vlngFKRelatedEntity
            .CommandText = strSQL
        End With

        rstSelect = New ADODB.Recordset
        rstSelect.LockType = ADODB.LockTypeEnum.adLockReadOnly

        blnOK = mobjQtacDA.QtacGetRecordset(cmdSelect, rstSelect, 1)
        cmdSelect = Nothing

        If blnOK Then
            With rstSelect
                If Not .BOF Then
                    intCount = rstSelect("EntityCount").Value
                End If
            End With
        End If

        rstSelect = Nothing
        TorteTecCountEntityByFK = intCount

Exit_Function:
        Exit Function

Error_Handler:
        With Err
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectCountEntity"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '********************************************************************************************************************************
    Public Function TorteTecInsertEntity(ByVal vstrEntityType As String, _
                                                           ByVal vobjEntity As Object, _
                              Optional ByRef rlngPKJustInserted As Long = -1) As Boolean
        '********************************************************************************************************************************

        Dim cmdInsert As ADODB.Command
        Dim rstSelect As ADODB.Recordset
        Dim blnOK As Boolean
        Dim intRowsAffected As Integer
        Dim strSystemErrMsg As String

        On Error GoTo Error_Handler

        '    tbl_Entity_Insert
        strSystemErrMsg = ""
        cmdInsert = New ADODB.Command
        cmdInsert.CommandTimeout = TimeDelay

        With cmdInsert
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .CommandText = mstr_QUERY_PREFIX_INSERT & vstrEntityType
        End With

        Call AppendQueryParams(vstrEntityType, cmdInsert, vobjEntity)

        blnOK = mobjQtacDA.QtacExecuteCommand(cmdInsert, intRowsAffected, strSystemErrMsg)
        cmdInsert = Nothing

        If intRowsAffected <> 1 Then
            blnOK = False
        Else
            rstSelect = New ADODB.Recordset
            rstSelect = mcnnTorteTec.Execute("SELECT @@Identity")
            rlngPKJustInserted = rstSelect(0).Value            'The PK of the just inserted record.
            rstSelect.Close()
            rstSelect = Nothing
        End If

        TorteTecInsertEntity = blnOK

Exit_Function:
        Exit Function

Error_Handler:
        With Err
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecInsertEntity"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '********************************************************************************************************************************
    Public Function TorteTecUpdateEntity(ByVal vstrEntityType As String, _
                                                           ByVal vobjEntity As Object) As Boolean
        '********************************************************************************************************************************

        Dim rclsReportPayAnomaly As clsReportPayAnomaly
        Dim blnOK As Boolean
        Dim cmdUpdate As ADODB.Command
        Dim intRowsAffected As Integer
        Dim dtmStart As Date
        Dim strSystemErrMsg As String
        Dim strNote As String
        Dim intTries As Integer
        Dim lngTries As Long
        '********************************************************************************************************************************
        rclsReportPayAnomaly = New clsReportPayAnomaly
        strNote = ""        'Implies that there is no note, except if reset.
        intTries = 10
        On Error GoTo Error_Handler

        strSystemErrMsg = ""    'Since we are going into the loop.
        cmdUpdate = New ADODB.Command
        cmdUpdate.CommandTimeout = TimeDelay

        With cmdUpdate
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .CommandText = mstr_QUERY_PREFIX_UPDATE & vstrEntityType
        End With

        AppendQueryParams(vstrEntityType, cmdUpdate, vobjEntity)
        Call AppendGenericQueryParamPK(cmdUpdate, CInt(CallByName(vobjEntity, "PK" & vstrEntityType, VbGet)))

        blnOK = mobjQtacDA.QtacExecuteCommand(cmdUpdate, intRowsAffected, strSystemErrMsg)
        If blnOK = False Or intRowsAffected = 0 Then
            '        Re-try to update the tortetec entity 10 times max. 1 second interval
            For lngTries = 1 To intTries

                dtmStart = Now()
                Do While DateAdd(DateInterval.Second, 1, dtmStart) > Now
                    blnOK = mobjQtacDA.QtacExecuteCommand(cmdUpdate, intRowsAffected, strSystemErrMsg)
                    If blnOK = True Then
                        '                Error is gone. May be due to intermittent download of TorteTec entity.
                        '                Don't really know what the reason was in the first place.  No serious effects in the end.
                        Exit Do
                    End If
                Loop
                If blnOK = True Then
                    Exit For
                End If
            Next lngTries
        End If

        cmdUpdate = Nothing

        If intRowsAffected <> 1 Then
            blnOK = False
        End If


        TorteTecUpdateEntity = blnOK

Exit_Function:
        Exit Function

Error_Handler:
        With Err
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecUpdateEntity"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
