' Builds and runs the SQL for a pension export's preview and its test file. PreviewData walks the
' field-definition rows in DataGridView1 and looks up each row's field expression and row group
' (Header, Detail or Trailer) through GetExportFieldName and GetExportGroup. From these it
' assembles one SELECT per group, applying date and currency formats, null defaults and column
' aliases. It then adds the shared FROM and WHERE clauses, shows the SQL text, and runs each query
' through PopulateResults into DataGridView2, 3 and 4. The select lists and the detail ORDER BY
' are kept in form fields, so that cmdCreate_Click can later rebuild the queries and WriteTestFile
' can stream them to a delimited file, with the #RowCount# marker carrying the detail row count
' into other rows.
Imports System.Data.SqlClient
Imports System.IO
Imports System.ComponentModel
Imports VELRERIX
Imports NORSAVEL.modGeneric

Partial Public Class frmCreatePensionExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row count from the last Detail query run by PopulateResults. It replaces the #RowCount#
    ''' marker in later preview queries, so it stays 0 until a detail preview has run.
    ''' </summary>
    Private h As Integer

#Region "Preview Data"

    ''' <summary>
    ''' Rebuilds the Header, Detail and Trailer SELECTs from the current field-definition grid and
    ''' refreshes all three preview grids. Errors are shown in a message box, and the Finally block
    ''' sets the result to True whether or not an error occurred.
    ''' </summary>
    Private Function PreviewData()
        Dim intExportField As Integer
        Dim strExportFieldName As String = ""
        Dim intExportGroup As Integer
        Dim strExportGroupName As String = ""
        Dim strColumnName As String = "", strDefaultValue As String = ""
        Dim strSQLTrailerTest As String = ""
        Dim intRowOrder As Integer = 0
        Dim strLastFieldName As String = ""
        Dim strSQL As String = ""
        Dim strSQLHeader As String = ""
        Dim strSQLDetailTest As String = ""
        Dim strSQLDetail As String = ""
        Dim strSQLTrailer As String = ""
        Dim strSQLFrom As String = ""
        Dim strSQLWhere As String = ""
        Dim strTemp As String = ""
        Dim intPos As Integer = 0
        Dim intColumn As Integer = 0
        Dim strFormat As String = ""
        Dim strSelect As String = ""
        Dim strFieldType As String = ""
        Dim column As DataGridViewColumn = Nothing
        Dim SortOrder As ListSortDirection
        Dim ColSortOrder As Integer = -1
        Dim strOrderBy As String = ""
        Dim strOrderBy2 As String = ""
        Dim strOrderBySQL As String = ""

        Try
            ' The FROM and WHERE text is fetched once and appended unchanged to every group's
            ' SELECT, so all three queries read the same rows.
            strSQLFrom = GetSQLFromClause()
            strSQLWhere = GetSQLWhereClause()

            Dim ConnectionString As String = Me.mstrConnection
            Dim SQLConnection As SqlConnection = New SqlConnection(ConnectionString)

            Me.DataGridView2.DataSource = Nothing
            Me.DataGridView2.ClearSelection()
            ' The detail sort is captured here, before DataGridView3 loses its data source below,
            ' because clearing the source also clears SortedColumn. When the user has not sorted
            ' the grid, the saved export's ORDER BY text is parsed instead.
            If DataGridView3.SortedColumn Is Nothing Then
                If mobjPensionexport IsNot Nothing Then
                    strOrderBySQL = mobjPensionexport.SQLOrderBy

                    ' Expects text such as " ORDER BY 3 DESC". The 1-based column number after the
                    ' keyword is kept, ASC and DESC are stripped, and that number less one becomes
                    ' the grid column index (3 becomes 2). The keyword must start after position
                    ' 0. If nothing remains after stripping, ColSortOrder goes from -1 to -2 and
                    ' no sort is applied.
                    intPos = strOrderBySQL.IndexOf("ORDER BY")
                    If intPos > 0 Then
                        ' SortOrder is used as a flag here. ListSortDirection.Descending (value 1)
                        ' stands for ascending, and the Windows.Forms SortOrder.Descending (value
                        ' 2) stands for descending. These are the same 1 and 2 values that
                        ' DataGridView.SortOrder reports for Ascending and Descending in the other
                        ' branch.
                        SortOrder = ComponentModel.ListSortDirection.Descending
                        strOrderBy = strOrderBySQL.Substring(intPos + 8)
                        strOrderBy = strOrderBy.Replace("ASC", "")
                        If strOrderBy.Contains("DESC") Then
                            strOrderBy = strOrderBy.Replace("DESC", "")
                            SortOrder = System.Windows.Forms.SortOrder.Descending
                        End If
                        strOrderBy = strOrderBy.Trim
                        If strOrderBy.Length > 0 Then
                            ColSortOrder = CInt(strOrderBy)
                        End If
                        ColSortOrder = ColSortOrder - 1
                    End If
                End If
            Else
                column = DataGridView3.SortedColumn
                SortOrder = DataGridView3.SortOrder
                ColSortOrder = column.Index
            End If
            DataGridView3.DataSource = Nothing
            DataGridView3.ClearSelection()
            DataGridView4.DataSource = Nothing
            DataGridView4.ClearSelection()

            ' Each definition row becomes one output column, in grid order, and its export group
            ' decides which SELECT it joins. Rows whose group is not Header, Detail or Trailer
            ' still advance the column counter but add nothing.
            For Each objDataGridViewRow As DataGridViewRow In Me.DataGridView1.Rows
                intExportField = Me.DataGridView1.Rows(objDataGridViewRow.Index).Cells("lngFKPensionExportField").Value
                ' The lookup leaves the ByRef name untouched when no row is found, so the name is
                ' cleared here to stop the previous row's value carrying over.
                If GetExportFieldName(intExportField, strExportFieldName) > 0 Then
                Else
                    strExportFieldName = ""
                End If
                strColumnName = Me.DataGridView1.Rows(objDataGridViewRow.Index).Cells("strColumnName").Value
                strDefaultValue = Me.DataGridView1.Rows(objDataGridViewRow.Index).Cells("strDefaultValue").Value
                intRowOrder = Me.DataGridView1.Rows(objDataGridViewRow.Index).Cells("lngRowOrder").Value
                intExportGroup = Me.DataGridView1.Rows(objDataGridViewRow.Index).Cells("lngFKPensionExportGroup").Value
                strFormat = Me.DataGridView1.Rows(objDataGridViewRow.Index).Cells("strFormat").Value
                ' Same reason as the field lookup: an unknown group must not keep the last row's
                ' group name.
                If GetExportGroup(intExportGroup, strExportGroupName) > 0 Then
                Else
                    strExportGroupName = ""
                End If

                ' The first row seen for a group starts that group's SELECT and resets the column
                ' counter and the pending select text. The header keeps only one row, through TOP
                ' 1.
                Select Case strExportGroupName
                    Case Is = "Header"
                        If strSQLHeader = "" Then
                            strSQLHeader = "SELECT TOP 1 "
                            intColumn = 0
                            strSelect = ""
                        End If
                    Case Is = "Detail"
                        If strSQLDetail = "" Then
                            strSQLDetail = "SELECT "
                            intColumn = 0
                            strSelect = ""
                        End If
                    Case Is = "Trailer"
                        If strSQLTrailer = "" Then
                            strSQLTrailer = "SELECT "
                            intColumn = 0
                            strSelect = ""
                        End If
                End Select
                ' intColumn numbers the columns within the current group and feeds the blank
                ' aliases below.
                intColumn = intColumn + 1
                If Not strExportFieldName = "" Then
                    ' Names starting with a bracket are not database columns, so the default value
                    ' is emitted as a quoted literal. "[Detail Row Count]" is turned into the
                    ' #RowCount# marker, which PopulateResults and WriteTestFile replace with a
                    ' detail row count.
                    If Strings.Left(strExportFieldName, 1) = "[" Then
                        If strExportFieldName = "[Detail Row Count]" Then strDefaultValue = "#RowCount#"
                        If strColumnName.Trim = "" Then
                            ' An unnamed column is aliased with as many spaces as its position in
                            ' the group, so the third column gets three spaces. This keeps the
                            ' aliases distinct while the header text stays blank.
                            strTemp = Microsoft.VisualBasic.Space(intColumn)
                            strSelect = "'" & Replace(strDefaultValue, "'", "''") & "' as '" & strTemp & "',"
                        Else
                            strSelect = "'" & Replace(strDefaultValue, "'", "''") & "' as '" & Replace(strColumnName, "'", "''") & "',"
                        End If
                    Else
                        If strColumnName.Trim = "" Then
                            If strDefaultValue <> "" Then
                                ' A default value wraps the expression as CASE WHEN expr IS NULL
                                ' THEN 'default' ELSE expr END. Expressions that already contain
                                ' CASE WHEN are left as they are, and single quotes in the default
                                ' are doubled for the SQL literal.
                                If Not strExportFieldName.Contains("CASE WHEN") Then strExportFieldName = "CASE WHEN " & strExportFieldName & " IS NULL THEN '" & Replace(strDefaultValue, "'", "''") & "' ELSE " & strExportFieldName & " END"
                            End If
                            strTemp = Microsoft.VisualBasic.Space(intColumn)
                            strSelect = strExportFieldName & " as '" & strTemp & "',"
                        Else
                            ' The type comes from the three letters after the first dot, so
                            ' "t.dtmStart" gives "dtm". With no dot, IndexOf returns -1 and the
                            ' first three letters are used. CASE expressions that convert to
                            ' DATETIME are tagged dtmCASE, so their existing style code can be
                            ' swapped instead of wrapped.
                            intPos = strExportFieldName.IndexOf(".")
                            If strExportFieldName.Trim().ToUpper().Substring(0, 4) = "CASE" Then
                                If strExportFieldName.Trim.ToUpper.Contains("CONVERT(DATETIME") Then
                                    strFieldType = "dtmCASE"
                                End If
                            Else
                                strFieldType = strExportFieldName.Substring(intPos + 1, 3).ToLower
                            End If
                            ' Formatting uses SQL Server CONVERT styles: 103 is dd/mm/yyyy, 111 is
                            ' yyyy/mm/dd, and 120 cut to varchar(10) gives yyyy-mm-dd. For dtmCASE
                            ' expressions, only the text ", 103" inside them is rewritten.
                            ' Currency casts dbl fields to MONEY with style 0, which gives two
                            ' decimals and no thousands separators.
                            Select Case strFormat.ToLower
                                Case "dd/mm/yyyy"
                                    If strFieldType = "dtm" Then strExportFieldName = "convert(varchar," & strExportFieldName & ",103)"
                                Case "yyyy/mm/dd"
                                    If strFieldType = "dtm" Then strExportFieldName = "convert(varchar," & strExportFieldName & ",111)"
                                    If strFieldType = "dtmCASE" Then strExportFieldName = strExportFieldName.Replace(", 103", ", 111")
                                Case "yyyy-mm-dd"
                                    If strFieldType = "dtm" Then strExportFieldName = "convert(varchar(10)," & strExportFieldName & ",120)"
                                    If strFieldType = "dtmCASE" Then strExportFieldName = strExportFieldName.Replace(", 103", ", 120")
                                Case "currency"
                                    If strFieldType = "dbl" Then strExportFieldName = "Convert(VARCHAR, Convert(MONEY, " & strExportFieldName & "), 0)"
                            End Select

                            ' The null default is applied after formatting, so the replacement
                            ' literal is never passed through CONVERT.
                            If strDefaultValue <> "" Then
                                If Not strExportFieldName.Contains("CASE WHEN") Then strExportFieldName = "CASE WHEN " & strExportFieldName & " IS NULL THEN '" & Replace(strDefaultValue, "'", "''") & "' ELSE " & strExportFieldName & " END"
                            End If

                            strSelect = strExportFieldName & " as '" & Replace(strColumnName, "'", "''") & "',"
                        End If
                        strLastFieldName = strExportFieldName
                    End If
                End If

                ' The finished select item is appended to its group's SELECT. Every item ends in a
                ' comma, and the last one is removed once all rows are processed.
                Select Case strExportGroupName
                    Case Is = "Header"
                        strSQLHeader = strSQLHeader & strSelect
                    Case Is = "Detail"
                        strSQLDetail = strSQLDetail & strSelect
                    Case Is = "Trailer"
                        strSQLTrailer = strSQLTrailer & strSelect
                End Select

            Next

            ' For example, "SELECT TOP 1 a as 'X'," becomes "SELECT TOP 1 a as 'X'" before FROM
            ' and WHERE are added for display.
            If Strings.Right(strSQLHeader.Trim, 1) = "," Then strSQLHeader = strSQLHeader.Substring(0, strSQLHeader.Length - 1)
            Me.txtSQLHeader.Text = strSQLHeader & strSQLFrom & strSQLWhere

            If Strings.Right(strSQLDetail.Trim, 1) = "," Then strSQLDetail = strSQLDetail.Substring(0, strSQLDetail.Length - 1)
            ' strSQLDetailTest keeps the bare select list, without FROM, WHERE or ORDER BY, so it
            ' can be stored in mstrSQLDetail.
            strSQLDetailTest = strSQLDetail
            strSQLDetail = strSQLDetail & strSQLFrom & strSQLWhere
            ' Emits the 1-based column ordinal, so a sort on grid column index 2 gives ORDER BY 3.
            ' Flag value 1 maps to ASC and 2 to DESC, following the encoding set above.
            If ColSortOrder >= 0 Then
                If SortOrder = ComponentModel.ListSortDirection.Descending Then
                    strOrderBy2 = " ORDER BY " & ColSortOrder + 1.ToString & " ASC"
                ElseIf SortOrder = System.Windows.Forms.SortOrder.Descending Then
                    strOrderBy2 = " ORDER BY " & ColSortOrder + 1.ToString & " DESC"
                End If
                strSQLDetail = strSQLDetail & strOrderBy2
            End If
            Me.txtSQLDetail.Text = strSQLDetail

            If Strings.Right(strSQLTrailer.Trim, 1) = "," Then strSQLTrailer = strSQLTrailer.Substring(0, strSQLTrailer.Length - 1)
            Me.txtSQLTrailer.Text = strSQLTrailer & strSQLFrom & strSQLWhere

            ' Only the select lists and the ORDER BY are kept. cmdCreate_Click fetches FROM and
            ' WHERE again when writing, so the file uses the clauses current at that time.
            mstrSQLHeader = strSQLHeader
            mstrSQLDetail = strSQLDetailTest
            mstrSQLTrailer = strSQLTrailer
            mstrOrderBy = strOrderBy2

            ' Header runs first, then Detail, then Trailer. Detail updates h, so a #RowCount# in
            ' the trailer shows this preview's detail count, while one in the header uses the
            ' count from the previous Detail run.
            If strSQLHeader.Trim.Length > 0 Then
                strSQLHeader = strSQLHeader & strSQLFrom & strSQLWhere
                PopulateResults(strSQLHeader, "Header")
            End If

            If strSQLDetailTest.Trim.Length > 0 Then
                PopulateResults(strSQLDetail, "Detail", ColSortOrder, SortOrder)
            Else
                Me.DataGridView1.ClearSelection()
            End If

            If strSQLTrailer.Trim.Length > 0 Then
                strSQLTrailer = strSQLTrailer & strSQLFrom & strSQLWhere
                PopulateResults(strSQLTrailer, "Trailer")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            PreviewData = True
        End Try

    End Function

    ''' <summary>
    ''' Runs one group's query and binds its first result table to the matching grid: DataGridView2
    ''' for Header, DataGridView3 for Detail and DataGridView4 for Trailer. The optional arguments
    ''' carry the detail sort column index and the 1/2 direction flag, where -1 means no sort.
    ''' Errors are reported in a message box.
    ''' </summary>
    Private Sub PopulateResults(ByVal vstrSQL As String, ByVal vstrResultsType As String, Optional ByVal vintSortOrderIndex As Integer = -1, Optional ByVal vintColSortedOrder As Integer = -1)

        Dim SQLConnection As New SqlConnection
        Dim dataTable As DataTable
        Dim SQLCommand As SqlCommand
        Dim SQLDataAdapter As SqlDataAdapter
        Dim dataSet As DataSet
        Dim strFilter As String
        Dim strSQL As String

        Try

            SQLConnection.ConnectionString = mstrConnection

            strSQL = vstrSQL

            ' The #RowCount# marker is replaced with h, the count from the last Detail run, before
            ' the query is sent.
            If vstrSQL.Contains("#RowCount#") Then strSQL = strSQL.Replace("#RowCount#", h.ToString)

            dataTable = New DataTable
            SQLCommand = New SqlCommand(strSQL, SQLConnection)
            SQLDataAdapter = New SqlDataAdapter
            strFilter = ""
            SQLDataAdapter.SelectCommand = New SqlCommand(strSQL, SQLConnection)
            SQLConnection.Open()

            dataSet = New DataSet
            ' Fill runs on the already open connection and leaves it open until the explicit Close
            ' below.
            If vstrSQL.Trim.Length > 0 Then
                SQLDataAdapter.Fill(dataSet)
            End If

            Select Case vstrResultsType
                Case "Header"
                    With DataGridView2
                        .DataSource = Nothing
                        If vstrSQL.Trim.Length > 0 Then
                            .DataSource = dataSet.Tables(0)
                        End If
                        .AllowUserToAddRows = False
                        .AllowUserToDeleteRows = False
                        .AllowUserToOrderColumns = False
                    End With
                Case "Detail"
                    With DataGridView3
                        .DataSource = Nothing

                        If vstrSQL.Trim.Length > 0 Then
                            .DataSource = dataSet.Tables(0)
                        End If
                        .AllowUserToAddRows = False
                        .AllowUserToDeleteRows = False
                        .AllowUserToOrderColumns = False
                        ' Converts the flag to ListSortDirection: 1 becomes Ascending (0) and 2
                        ' becomes Descending (1). The grid then sorts its bound rows on that
                        ' column.
                        If vintSortOrderIndex >= 0 Then
                            If vintColSortedOrder = 1 Then
                                vintColSortedOrder = 0
                            ElseIf vintColSortedOrder = 2 Then
                                vintColSortedOrder = 1
                            End If
                            .Sort(.Columns(vintSortOrderIndex), vintColSortedOrder)
                        End If
                    End With
                    ' Records the detail row count for #RowCount# substitution in later queries.
                    ' Only the Detail case sets it.
                    h = dataSet.Tables(0).Rows.Count
                Case "Trailer"
                    With DataGridView4
                        .DataSource = Nothing

                        If vstrSQL.Trim.Length > 0 Then
                            .DataSource = dataSet.Tables(0)
                        End If
                        .AllowUserToAddRows = False
                        .AllowUserToDeleteRows = False
                        .AllowUserToOrderColumns = False
                    End With
            End Select

            SQLConnection.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub 'End PopulateResults

    ''' <summary>
    ''' Looks up a row group name by key with a parameterized query. When a row exists, it returns 1
    ''' and sets rstrFieldName to the trimmed strRowGroup, and the last row wins if several match.
    ''' Otherwise it returns 0 and leaves rstrFieldName unchanged, and errors are shown and also
    ''' yield 0.
    ''' </summary>
    Private Function GetExportGroup(vlngPKPensionExportGroup As Integer, ByRef rstrFieldName As String) As Integer

        Dim llngReturn As Integer = 0
        Dim ConnectionString As String = Me.mstrConnection
        Dim SQLConnection As SqlConnection = New SqlConnection(ConnectionString)
        Dim SQLCommand As SqlCommand = New SqlCommand(
            "SELECT * FROM tblPensionExportGroup WHERE lngPKPensionExportGroup = @lngPKPensionExportGroup", SQLConnection)
        SQLCommand.Parameters.AddWithValue("@lngPKPensionExportGroup", vlngPKPensionExportGroup)
        Try
            Dim sqlDR As SqlDataReader
            SQLConnection.Open()
            sqlDR = SQLCommand.ExecuteReader()
            If sqlDR.HasRows Then
                While sqlDR.Read()
                    rstrFieldName = sqlDR.GetValue(sqlDR.GetOrdinal("strRowGroup")).trim
                End While
                llngReturn = 1
            End If
            sqlDR.close()
            SQLConnection.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            GetExportGroup = llngReturn
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as GetExportGroup, for field definitions. The trimmed strFieldName, which may
    ''' be a column, a SQL expression or a bracketed literal name, is returned through
    ''' rstrFieldName, with 1 for found and 0 for not found or error.
    ''' </summary>
    Private Function GetExportFieldName(vlngPKPensionExportField As Integer, ByRef rstrFieldName As String) As Integer
        Dim llngReturn As Integer = 0
        Dim ConnectionString As String = Me.mstrConnection
        Dim SQLConnection As SqlConnection = New SqlConnection(ConnectionString)
        Dim SQLCommand As SqlCommand = New SqlCommand(
            "SELECT * FROM tblPensionExportField WHERE lngPKPensionExportField = @lngPKPensionExportField", SQLConnection)
        SQLCommand.Parameters.AddWithValue("@lngPKPensionExportField", vlngPKPensionExportField)
        Try
            Dim sqlDR As SqlDataReader
            SQLConnection.Open()
            sqlDR = SQLCommand.ExecuteReader()
            If sqlDR.HasRows Then
                While sqlDR.Read()
                    rstrFieldName = sqlDR.GetValue(sqlDR.GetOrdinal("strFieldName")).trim
                End While
                llngReturn = 1
            End If
            sqlDR.close()
            SQLConnection.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            GetExportFieldName = llngReturn
        End Try
    End Function

#End Region

#Region "Results File"

    ''' <summary>
    ''' Streams the header, detail and trailer query results into vstrFile, one line per result row,
    ''' joining values with vstrDelimiter (a comma when it is blank). The file is opened before the
    ''' Try, so a failure to create it reaches the caller. Returns True, and shows the success
    ''' message, only when every query completes.
    ''' </summary>
    Private Function WriteTestFile(vstrFile As String,
                               vstrHeaderSQL As String,
                               vstrDetailSQL As String,
                               vstrTrailerSQL As String,
                               vstrDelimiter As String) As Boolean

        Dim lblnResult As Boolean
        Dim lstrDelimiter As String = ","
        Dim lstrFieldName As String = ""
        Dim lintRecordCount As Integer = 0
        Dim lstrHeader As String = ""
        Dim lstrDetail As String = ""
        Dim lstrTrailer As String = ""
        Dim objFile As StreamWriter
        objFile = New StreamWriter(vstrFile)

        If vstrDelimiter.Trim.Length > 0 Then
            lstrDelimiter = vstrDelimiter
        Else
        End If

        Try
            Dim connection As SqlConnection
            Dim command As SqlCommand
            Dim datareader As SqlDataReader
            Dim intloop1 As Integer
            Dim connection2 As SqlConnection
            Dim command2 As SqlCommand
            Dim datareader2 As SqlDataReader
            Dim intloop2 As Integer
            Dim connection3 As SqlConnection
            Dim command3 As SqlCommand
            Dim datareader3 As SqlDataReader
            Dim intloop3 As Integer

            'Header
            If vstrHeaderSQL.Trim.Length > 0 Then
                connection = New SqlConnection(mstrConnection)
                command = New SqlCommand(vstrHeaderSQL, connection)

                connection.Open()

                datareader = command.ExecuteReader()
                If datareader.HasRows Then
                    Do While datareader.Read()

                        ' Values are trimmed, and any delimiter characters inside them are removed
                        ' rather than quoted, so no value can split a line. The header line is not
                        ' reset between rows; the header SQL uses TOP 1, so one line is expected.
                        For intloop1 = 0 To datareader.FieldCount - 1
                            lstrFieldName = datareader.GetValue(intloop1).ToString.Trim

                            If lstrFieldName.Contains(lstrDelimiter) Then lstrFieldName = lstrFieldName.Replace(lstrDelimiter, "")

                            lstrHeader = lstrHeader & lstrFieldName & lstrDelimiter
                        Next

                        ' Strips the final delimiter, so "A,B," becomes "A,B".
                        If Microsoft.VisualBasic.Right(lstrHeader.Trim, 1) = lstrDelimiter Then lstrHeader = lstrHeader.Substring(0, lstrHeader.Length - 1)

                        objFile.WriteLine(lstrHeader)

                    Loop
                End If

                datareader.close()
                connection.Close()
            End If

            'Detail
            If vstrDetailSQL.Trim.Length > 0 Then
                connection2 = New SqlConnection(mstrConnection)
                command2 = New SqlCommand(vstrDetailSQL, connection2)

                connection2.Open()

                datareader2 = command2.ExecuteReader()
                If datareader2.HasRows Then
                    ' lintRecordCount counts the detail lines written. It replaces #RowCount# in
                    ' the trailer, so the file's count matches its own detail lines rather than h.
                    lintRecordCount = 0
                    Do While datareader2.Read()
                        lstrDetail = ""
                        For intloop2 = 0 To datareader2.FieldCount - 1
                            lstrFieldName = datareader2.GetValue(intloop2).ToString.Trim

                            If lstrFieldName.Contains(lstrDelimiter) Then lstrFieldName = lstrFieldName.Replace(lstrDelimiter, "")

                            lstrDetail = lstrDetail & lstrFieldName & lstrDelimiter
                        Next

                        If Microsoft.VisualBasic.Right(lstrDetail.Trim, 1) = lstrDelimiter Then lstrDetail = lstrDetail.Substring(0, lstrDetail.Length - 1)

                        lstrDetail = lstrDetail.Trim
                        objFile.WriteLine(lstrDetail)
                        lintRecordCount = lintRecordCount + 1

                    Loop
                End If

                datareader2.Close()
                connection2.Close()
            End If

            'Trailer
            If vstrTrailerSQL.Trim.Length > 0 Then
                connection3 = New SqlConnection(mstrConnection)
                command3 = New SqlCommand(vstrTrailerSQL, connection3)

                connection3.Open()

                datareader3 = command3.ExecuteReader()
                If datareader3.HasRows Then
                    Do While datareader3.Read()
                        lstrTrailer = ""
                        For intloop3 = 0 To datareader3.FieldCount - 1
                            lstrFieldName = datareader3.GetValue(intloop3).ToString.Trim
                            ' Only a value equal to the whole marker is replaced, which is why the
                            ' detail section must be written before the trailer.
                            If lstrFieldName = "#RowCount#" Then lstrFieldName = lintRecordCount.ToString

                            lstrFieldName = lstrFieldName.Replace(lstrDelimiter, "")

                            lstrTrailer = lstrTrailer & lstrFieldName & lstrDelimiter
                        Next

                        If Microsoft.VisualBasic.Right(lstrTrailer.Trim, 1) = lstrDelimiter Then lstrTrailer = lstrTrailer.Substring(0, lstrTrailer.Length - 1)

                        objFile.WriteLine(lstrTrailer)

                    Loop
                End If

                datareader3.Close()
                connection3.Close()

            End If

            objFile.Close()
            lblnResult = True

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        Finally
            objFile.Close()
            If lblnResult Then DisplayInformationMessage("The file: " & vstrFile & " has been successfully created.")
            WriteTestFile = lblnResult
        End Try

    End Function

#End Region

#Region "Buttons and other Code"
    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
        Try
            GetData()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The preview frame is brought forward before the queries run, so it is visible while
    ''' PreviewData fills its grids.
    ''' </summary>
    Private Sub cmdPreview_Click(sender As System.Object, e As System.EventArgs) Handles cmdPreview.Click
        Try
            fraPreview.BringToFront()
            PreviewData()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Writes the test file from the select lists that PreviewData last stored, adding freshly
    ''' built FROM and WHERE clauses and the stored detail ORDER BY. The path is the datafiles
    ''' folder under the application directory, and the delimiter is always a comma.
    ''' </summary>
    Private Sub cmdCreate_Click(sender As System.Object, e As System.EventArgs) Handles cmdCreate.Click
        Dim strDelimiter As String
        Dim strTestFile As String = ""
        Dim strSQLHeader As String
        Dim strSQLDetail As String
        Dim strSQLTrailer As String

        strDelimiter = ","
        strSQLHeader = ""
        strSQLDetail = ""
        strSQLTrailer = ""

        Try
            strTestFile = My.Application.Info.DirectoryPath & "\datafiles\" & "TestExport.csv"

            If mstrSQLHeader.Trim.Length > 0 Then
                strSQLHeader = mstrSQLHeader & " " & GetSQLFromClause() & " " & GetSQLWhereClause()
            End If

            If mstrSQLDetail.Trim.Length > 0 Then
                strSQLDetail = mstrSQLDetail & " " & GetSQLFromClause() & " " & GetSQLWhereClause() & mstrOrderBy
            End If

            If mstrSQLTrailer.Trim.Length > 0 Then
                strSQLTrailer = mstrSQLTrailer & " " & GetSQLFromClause() & " " & GetSQLWhereClause()
            End If

            WriteTestFile(strTestFile, strSQLHeader, strSQLDetail, strSQLTrailer, strDelimiter)

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub cmdViewSQL_Click(sender As System.Object, e As System.EventArgs) Handles cmdViewSQL.Click
        Try
            fraSQL.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Both content clicks and value changes set Dirty. A check box cell raises CellContentClick as
    ''' soon as it is clicked, while CellValueChanged waits until the edit is committed.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dirty = True
    End Sub

    ''' <summary>
    ''' The same context-menu hint is set on the whole grid, whichever cell asked for it.
    ''' </summary>
    Private Sub DataGridView1_CellToolTipTextNeeded(sender As System.Object, e As System.Windows.Forms.DataGridViewCellToolTipTextNeededEventArgs) Handles DataGridView1.CellToolTipTextNeeded
        ToolTip1.SetToolTip(DataGridView1, "Click the right mouse button for options on how to :-" & vbNewLine &
                      "Add a new row" & vbNewLine &
                      "Delete an existing row" & vbNewLine &
                      "Undo Changes")

    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        Dirty = True
    End Sub

    Private Sub DataGridView1_CellStateChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles DataGridView1.CellStateChanged
    End Sub
    Private Sub DataGridView1_CellLeave(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
    End Sub

    Private Sub DataGridView3_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick

    End Sub

#End Region

End Class
