Partial Module modSQL

    Private Const mstr_MODULE_NAME As String = "modSQL"

    Public Function BuildSQLWhereCondition(vvntData As String, vlngType As qgFieldValueType, vstrFieldName As String, _
                                           ByRef rstrSQLWhere As String, vstrSpecialClause As String, _
                                           Optional ByVal vvntData2 As Object = "") As Boolean
        '******************************************************************************
        'Description: This function builds and appends a portion (condition) to a SQL where clause
        '
        'Parameters: vvntData - data being added to the where clause to value
        '            vlngType - field value type of the data being added
        '            vstrFieldName - database field name
        '            rstrSQLWhere - where clause being appended to. Modified by function
        '                           as IN/OUT or BYREF parameter
        '            vstrSpecialClause - Specifies special SQL conditioning other than '='
        '            vvntData2 - This is passed in if the Condition is a BETWEEN condition
        '                        For date field only.
        'Returns:   TRUE = A sub clause added
        '           FALSE = No sub clause added
        '******************************************************************************
        On Error GoTo Err_Handler

        If vvntData <> "" Then

            'Add the AND before adding the new condition.
            'If RHS is empty string then the where clause is still empty
            'If RHS is HAVING or " HAVING " then this is the first condition for a HAVING sql clause
            If rstrSQLWhere = "" Then
                rstrSQLWhere = " WHERE "
            ElseIf rstrSQLWhere = "HAVING " Or rstrSQLWhere = " HAVING " Then
                'Do Nothing
            ElseIf Right(rstrSQLWhere, 1) = "(" Then
                'Do Nothing, this is the start or middle of a bracketed expression
            ElseIf Right(rstrSQLWhere, 4) = " OR " Then
                'Do Nothing, this is the start or middle of an OR expression
            Else
                rstrSQLWhere = rstrSQLWhere & " AND "
            End If

            'Special condition for the RHS value if required
            Select Case vlngType

                Case qgFieldValueType.qgTextField
                    vvntData = SQLText(vvntData)
                    If Not IsNothing(vvntData2) Then
                        vvntData2 = SQLText(CStr(vvntData2))
                    End If
                    'Date field changed to US format
                Case qgFieldValueType.qgDateField
                    vvntData = FormatString(vvntData, "mm/dd/yyyy")
                    If Not IsNothing(vvntData2) Then
                        vvntData2 = FormatString(CStr(vvntData2), "mm/dd/yyyy")
                    End If
            End Select

            'Add the sub clause to the where clause
            If vstrSpecialClause = "Between" Then
                If IsDate(vvntData) Then
                    rstrSQLWhere = rstrSQLWhere & "CAST(" & _
                                   vstrFieldName & " AS DATETIME)" & _
                                   " BETWEEN CAST('" & _
                                   vvntData & "' AS DATETIME)" & _
                                   " AND CAST('" & vvntData2 & "' AS DATETIME)"
                Else
                    rstrSQLWhere = rstrSQLWhere & vstrFieldName & " BETWEEN " & _
                            vvntData & " AND " & vvntData2
                End If
            ElseIf vstrSpecialClause = "Len" Then
                rstrSQLWhere = rstrSQLWhere & " (Len(" & vstrFieldName & ") = " _
                    & vvntData & " OR " & vstrFieldName _
                    & " IS NULL ) "
            ElseIf vstrSpecialClause = "Not" Then
                If vlngType = qgFieldValueType.qgDateField Then
                    rstrSQLWhere = rstrSQLWhere & "CAST(" & vstrFieldName & " AS DATETIME) <> ( CAST('" & _
                                   vvntData & "' AS DATETIME))"
                Else
                    rstrSQLWhere = rstrSQLWhere & vstrFieldName & " <> " & vvntData
                End If
            ElseIf UCase(vstrSpecialClause) = "IN" Then
                rstrSQLWhere = rstrSQLWhere & vstrFieldName & " IN (" & _
                    vvntData & ")"
            ElseIf vstrSpecialClause = "<=" Then
                If vlngType = qgFieldValueType.qgDateField Then
                    rstrSQLWhere = rstrSQLWhere & "CAST(" & vstrFieldName & " AS DATETIME) <= ( CAST('" & _
                                   vvntData & "' AS DATETIME))"
                Else
                    rstrSQLWhere = rstrSQLWhere & vstrFieldName & " <= (" & _
                        vvntData & ")"
                End If
            ElseIf vstrSpecialClause = ">=" Then
                If vlngType = qgFieldValueType.qgDateField Then
                    rstrSQLWhere = rstrSQLWhere & "CAST(" & vstrFieldName & " AS DATETIME) >= ( CAST('" & _
                                   vvntData & "' AS DATETIME))"
                Else
                    rstrSQLWhere = rstrSQLWhere & vstrFieldName & " >= (" & _
                        vvntData & ")"
                End If

            ElseIf vstrSpecialClause = ">" Then

                If vlngType = qgFieldValueType.qgDateField Then
                    rstrSQLWhere = rstrSQLWhere & "CAST(" & vstrFieldName & " AS DATETIME) > ( CAST('" & _
                                   vvntData & "' AS DATETIME))"
                Else
                    rstrSQLWhere = rstrSQLWhere & vstrFieldName & " > (" & _
                        vvntData & ")"
                End If

            ElseIf vlngType = qgFieldValueType.qgDateField Then
                rstrSQLWhere = rstrSQLWhere & "CAST(" & vstrFieldName & " AS DATETIME) = ( CAST('" & _
                               vvntData & "' AS DATETIME))"
            Else
                rstrSQLWhere = rstrSQLWhere & vstrFieldName & " = " & vvntData
            End If

            BuildSQLWhereCondition = True
        Else
            BuildSQLWhereCondition = False
        End If


        Exit Function

Err_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".BuildSQLWhereCondition"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Public Function AddGroupBy(ByRef rstrSQLWhere As String, vstrSQl As String) As Boolean
        Dim strGroupBy As String = ""
        Dim strOrderBy As String = ""
        Dim strSQLGroupBy As String = ""
        Dim objReportValues As clsReportValues

        On Error GoTo Err_Handler

        objReportValues = gObjReportValues

        If objReportValues.GroupByLvl1 <> "" Or objReportValues.GroupByLvl2 <> "" Or objReportValues.GroupByLvl3 <> "" Then
            BuildGroupOrderBy(strGroupBy, strOrderBy, objReportValues.GroupByLvl1)
            BuildGroupOrderBy(strGroupBy, strOrderBy, objReportValues.GroupByLvl2)
            BuildGroupOrderBy(strGroupBy, strOrderBy, objReportValues.GroupByLvl3)

            GetGroupBySQl(vstrSQl, strSQLGroupBy)

            strOrderBy = Left(strOrderBy, Len(strOrderBy) - 1)

            rstrSQLWhere = rstrSQLWhere & strGroupBy & strSQLGroupBy & strOrderBy

            AddGroupBy = True
        Else
            AddGroupBy = False
        End If
        objReportValues = Nothing

        Exit Function

Err_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".AddGroupBy"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Public Function BuildGroupOrderBy(ByRef rstrSQLGroupBy As String, ByRef rstrSQLOrderBy As String, vstrGroupByValue As String) As Boolean

        Dim strReturnGroupOrder As String

        On Error GoTo Err_Handler

        If vstrGroupByValue <> "" Then
            If rstrSQLGroupBy = "" Then
                rstrSQLGroupBy = " GROUP BY "
            End If
            If rstrSQLOrderBy = "" Then
                rstrSQLOrderBy = " ORDER BY "
            End If

            strReturnGroupOrder = vstrGroupByValue

            Select Case strReturnGroupOrder
                Case "Department"
                    rstrSQLGroupBy = rstrSQLGroupBy & " tblDepartment.lngPKDepartment,"
                    rstrSQLOrderBy = rstrSQLOrderBy & " tblDepartment.lngPKDepartment DESC,"
                Case "Division"
                    rstrSQLGroupBy = rstrSQLGroupBy & " tblDivision.lngPKdivision,"
                    rstrSQLOrderBy = rstrSQLOrderBy & " tblDivision.lngPKdivision DESC,"
                Case "Location"
                    rstrSQLGroupBy = rstrSQLGroupBy & " tblLocation.lngPKLocation,"
                    rstrSQLOrderBy = rstrSQLOrderBy & " tblLocation.lngPKLocation DESC,"
            End Select

            BuildGroupOrderBy = True
        Else
            BuildGroupOrderBy = False
        End If

        Exit Function

Err_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".BuildGroupBy"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    Public Function GetGroupBySQl(vstrSQl As String, ByRef SQlReturn As String) As Boolean
        Dim strSQLGroupBy As String

        Dim num As Integer


        On Error GoTo Err_Handler


        If vstrSQl <> "" Then

            num = InStr(vstrSQl, "FROM")
            strSQLGroupBy = Mid$(vstrSQl, 8, num - 9)

            SQlReturn = strSQLGroupBy
            GetGroupBySQl = True

        Else
            GetGroupBySQl = False
        End If

        Exit Function

Err_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".GetGroupBySQl"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Public Function RemoveSQLClause(ByRef rstrSQLClause As String, ByRef rstrSQl As String _
                                    , vstrClause As Object) As Boolean
        '******************************************************************************
        'Description:   This function removes a section of SQL starting from vstrClause
        '               and returns the removed clause in RSTRSQLClause
        '
        'Parameters: rstrSQLClause - section of rstrSQL removed from rstrSQl
        '            rstrSQl - as IN/OUT or BYREF parameter. Removes the SQL clause and
        '                      passes back the clause removed and the new SQL
        '            vstrClause - String indicating a point in rstrSQL where rstrSQL
        '                         is split in two.
        'Returns:   TRUE
        '           FALSE
        '******************************************************************************


        Dim intClause As Integer
        Dim strSQL As String

        On Error GoTo Err_Handler

        intClause = InStr(rstrSQl, vstrClause)

        If intClause > 0 Then

            strSQL = rstrSQl
            rstrSQl = RTrim(Left(strSQL, intClause - 1))
            rstrSQLClause = " " & Right(strSQL, Len(strSQL) - intClause + 1)

            RemoveSQLClause = True

        Else
            RemoveSQLClause = False
        End If

        Exit Function

Err_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".RemoveSQLClause"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    Public Function SQLText(vstrText As String) As String
        On Error GoTo Err_Handler

        SQLText = "'" & Replace(vstrText, "'", "''") & "'"

        Exit Function

Err_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = mstr_MODULE_NAME & ".SQLText"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

End Module
