Partial Module modSQL

    Private Const mstr_MODULE_NAME As String = "modSQL"

    Public Function BuildSQLWhereCondition(ByVal vvntData As String, ByVal vlngType As qgFieldValueType, _
                                                ByVal vstrFieldName As String, ByRef rstrSQLWhere As String, _
                                                ByVal vstrSpecialClause As String, _
                                                Optional ByVal vvntData2 As Object = "") As Boolean

        '---------------------------------------------------------------------------
        ' PURPOSE: Build SQL where condition based on passed parameters which are
        '           field name, value
        '           return updated SQL WHERE and also sensibly add AND statement
        '           handles LISTs which are IN statements
        '           does NOT return whether where clause is built.
        '
        ' Added optional 2nd vvntData parameter for Display report ranges
        '---------------------------------------------------------------------------------------------------
        On Error GoTo ErrorHandler

        If Not vvntData = vbNullString Then
            If rstrSQLWhere = vbNullString Then
                rstrSQLWhere = " WHERE "
            ElseIf (rstrSQLWhere = "HAVING " Or _
                       rstrSQLWhere = " HAVING ") Then
                rstrSQLWhere = rstrSQLWhere   ' Keep HAVING keyword as is
            ElseIf Right(rstrSQLWhere, 1) = "(" Then
                rstrSQLWhere = rstrSQLWhere  ' keep "(" for OR statements
            ElseIf Right(rstrSQLWhere, 4) = " OR " Then
                rstrSQLWhere = rstrSQLWhere
            Else
                rstrSQLWhere = rstrSQLWhere & " AND "
            End If

            'NOTE: THE  qgFieldType BLOCK  In SQL STATEMENTs MANY FIELDS ARE const VALUES, NOT FIELD VARIABLES
            '       therefore must surround them w/ single quotes, and cast as in a date field does
            '               Examine the declarations to ensure using correctly

            Select Case vlngType

                '-----------------------------------------------------------
                ' Text field : special case replace single quotes w/ double for
                '           SQL Server
                '-----------------------------------------------------------
                Case qgFieldValueType.qgTextField

                    vvntData = SQLText(vvntData)
                    If Not IsNothing(vvntData2) Then
                        vvntData2 = SQLText(CStr(vvntData2))
                    End If

                    '---------------------------------------------------------
                    ' Date fields: convert to USA date format NOT recognised
                    '               by Access
                    ' INITIALLY ASSUMED SQL SERVER Only
                    '   NOW WHERE date found assume date field (starts DateType prefix)
                    '---------------------------------------------------------
                Case qgFieldValueType.qgDateField
                    vvntData = ConvertToAmericanDateString(vvntData)
                    If IsDate(vvntData2) Then
                        If Not IsNothing(vvntData2) Then
                            vvntData2 = ConvertToAmericanDateString(CStr(vvntData2))
                        End If
                    End If

            End Select

            If vstrSpecialClause = "Between" Then
                If vlngType = qgFieldValueType.qgDateField Then
                    rstrSQLWhere = rstrSQLWhere & "CAST(" & vstrFieldName & " AS DATETIME)" & _
                                                    " BETWEEN CAST('" & vvntData & _
                                                    "' AS DATETIME)" & _
                                                    " AND CAST('" & vvntData2 & "' AS DATETIME)"
                Else
                    rstrSQLWhere = rstrSQLWhere & vstrFieldName & " BETWEEN " & _
                                                    vvntData & " AND " & vvntData2
                End If
            Else

                'NOTES: ADDED BRACKETS TO VSTRSPECIALCLAUSE VALUE  suspect this was for a reason
                '       changed  ".."  FROM "NOT " TO "NOT" however
                If vstrSpecialClause = "Len" Then ' Used to enable selecting of SC group requests that = 2 chars
                    rstrSQLWhere = rstrSQLWhere & " (Len(" & vstrFieldName & ") = " & vvntData & " OR " & vstrFieldName & " IS NULL ) " ' or null value
                Else
                    If vstrSpecialClause = "Not" Then
                        If vlngType = qgFieldValueType.qgDateField Then
                            rstrSQLWhere = rstrSQLWhere & "CAST(" & vstrFieldName & " AS DATETIME) <> ( CAST('" & vvntData & "' AS DATETIME))"
                        Else
                            rstrSQLWhere = rstrSQLWhere & vstrFieldName & " <> " & vvntData
                        End If
                    Else

                        Select Case UCase(vstrSpecialClause)
                            Case "IN"
                                rstrSQLWhere = rstrSQLWhere & vstrFieldName & " IN (" & vvntData & ")"
                            Case Else
                                If vstrSpecialClause = "<=" Then
                                    If vlngType = qgFieldValueType.qgDateField Then
                                        rstrSQLWhere = rstrSQLWhere & "CAST(" & vstrFieldName & " AS DATETIME) <= ( CAST('" & vvntData & "' AS DATETIME))"
                                    Else
                                        rstrSQLWhere = rstrSQLWhere & vstrFieldName & " <= (" & vvntData & ")"
                                    End If
                                Else
                                    If vstrSpecialClause = ">=" Then
                                        If vlngType = qgFieldValueType.qgDateField Then
                                            rstrSQLWhere = rstrSQLWhere & "CAST(" & vstrFieldName & " AS DATETIME) >= ( CAST('" & vvntData & "' AS DATETIME))"
                                        Else
                                            rstrSQLWhere = rstrSQLWhere & vstrFieldName & " >= (" & vvntData & ")"
                                        End If
                                    Else
                                        If vstrSpecialClause = ">" Then
                                            If vlngType = qgFieldValueType.qgDateField Then
                                                rstrSQLWhere = rstrSQLWhere & "CAST(" & vstrFieldName & " AS DATETIME) > ( CAST('" & vvntData & "' AS DATETIME))"
                                            Else
                                                rstrSQLWhere = rstrSQLWhere & vstrFieldName & " > (" & vvntData & ")"
                                            End If
                                        Else
                                            If vlngType = qgFieldValueType.qgDateField Then
                                                rstrSQLWhere = rstrSQLWhere & "CAST(" & vstrFieldName & " AS DATETIME) = ( CAST('" & vvntData & "' AS DATETIME))"
                                            Else
                                                rstrSQLWhere = rstrSQLWhere & vstrFieldName & " = " & vvntData
                                            End If
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                End If
            End If
            BuildSQLWhereCondition = True
        Else
            BuildSQLWhereCondition = False
        End If

        Exit Function

ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modSQL.BuildSQLWhereCondition"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function AddGroupBy(ByRef rstrSQLWhere As String, ByVal vstrSQl As String) As Boolean

        ' ----------------------------------------------------------------
        ' PURPOSE: adds group by statement to SQL. Removes sort order, replacing
        '               w/ group by fields
        ' ----------------------------------------------------------------
        Dim vstrSQLOrderBy As String
        Dim vstrSQLGroupBy As String
        Dim vstrTemp As String

        vstrSQLOrderBy = ""
        vstrSQLGroupBy = ""
        vstrTemp = ""
        On Error GoTo ErrorHandler

        With gObjReportValues

            If Not (.GroupByLvl1 = vbNullString) Or _
                        Not (.GroupByLvl2 = vbNullString) Or _
                            Not (.GroupByLvl3 = vbNullString) Then

                BuildGroupOrderBy(vstrSQLGroupBy, vstrSQLOrderBy, .GroupByLvl1)
                BuildGroupOrderBy(vstrSQLGroupBy, vstrSQLOrderBy, .GroupByLvl2)
                BuildGroupOrderBy(vstrSQLGroupBy, vstrSQLOrderBy, .GroupByLvl3)

                ' COPY OB STATEMENT + ADD TO SQLWHERE AFTER COMPLETE
                ' REF SQL STATEMENT BEFORE REMOVING OBY
                GetGroupBySQl(vstrSQl, vstrTemp)
                vstrSQLOrderBy = Left(vstrSQLOrderBy, _
                                            Len(vstrSQLOrderBy) - 1)

                rstrSQLWhere = rstrSQLWhere & vstrSQLGroupBy & vstrTemp & vstrSQLOrderBy

                AddGroupBy = True

            Else
                AddGroupBy = False
            End If
        End With

        Exit Function

ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modSQL.AddGroupBy"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function BuildGroupOrderBy(ByRef rstrSQLGroupBy As String, _
                                       ByRef rstrSQLOrderBy As String, _
                                        ByVal vstrGroupByValue As String) As Boolean

        '-----------------------------------------------------------------
        ' PURPOSE: Build SQL group by statement based on passed parameter which
        '           is the group by value.
        '           Add group by value to current group by statement
        '
        '-----------------------------------------------------------------
        On Error GoTo ErrorHandler

        If Not vstrGroupByValue = vbNullString Then
            If rstrSQLGroupBy = vbNullString Then
                rstrSQLGroupBy = " GROUP BY "
            End If
            If rstrSQLOrderBy = vbNullString Then
                rstrSQLOrderBy = " ORDER BY "
            End If

            Select Case vstrGroupByValue

                Case "Department"
                    rstrSQLGroupBy = rstrSQLGroupBy & " " & "tblDepartment.lngPKDepartment" & ","
                    ' reverse departments 
                    rstrSQLOrderBy = rstrSQLOrderBy & " " & "tblDepartment.lngPKDepartment DESC" & ","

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

ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modSQL.BuildGroupBy"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function GetGroupBySQl(ByVal vstrSQl As String, _
                                   ByRef SQlReturn As String) As Boolean

        ' ----------------------------------------------------------------
        ' PURPOSE: Return group by part of passed SQl statement
        ' ----------------------------------------------------------------
        On Error GoTo ErrorHandler

        Dim intTemp As Integer

        If Not vstrSQl = vbNullString Then
            intTemp = InStr(vstrSQl, "FROM")
            SQlReturn = Mid(vstrSQl, 8, intTemp - 9)
            GetGroupBySQl = True
        Else
            GetGroupBySQl = False
        End If

        Exit Function

ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modSQL.GetGroupBySQl"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function RemoveSQLClause(ByRef rstrSQLClause As String, _
                                         ByRef rstrSQl As String, _
                                         ByVal vstrClause As Object) As Boolean

        '-------------------------------------------------------------------
        ' PUPOSE: Returns clause from SQL string
        '           Returns the rest of the sql string

        ' Parameters : rstrSQLClause - clause to be returned
        '               rstrSQL - full sql statement returns rest of sql statement
        '-------------------------------------------------------------------

        Dim intTemp As Integer
        Dim vstrFull As String

        On Error GoTo ErrorHandler

        intTemp = InStr(rstrSQl, vstrClause)

        If (intTemp) > 0 Then
            vstrFull = rstrSQl
            rstrSQl = RTrim(Left(vstrFull, intTemp - 1))
            rstrSQLClause = " " & Right(vstrFull, Len(vstrFull) - intTemp + 1)

            RemoveSQLClause = True

        Else
            RemoveSQLClause = False
        End If

        Exit Function

ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modSQL.RemoveSQLClause"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function SQLText(ByVal vstrText As String) As String
        ' Add quotes around text and ad " "" " for ' inside text
        On Error GoTo ErrorHandler

        SQLText = "'" & Replace(vstrText, "'", "''") & "'"

        Exit Function

ErrorHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modSQL.SQLText"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
