Option Strict Off
Option Explicit On

Imports NORSAVEL.modGeneric
Imports VELRERIX

Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

#Region "User defined functions"
    ''' <summary>
    ''' Returns True whether or not a default AE scheme is found. robjEmployeePensionFund is left
    ''' unchanged when none is, so only it shows whether one was found.
    ''' </summary>
    Private Function ReturnEmployeeAEPension(ByVal vlngPKEmployee As Integer, ByRef robjEmployeePensionFund As clsEmployeePensionFund) As Boolean

        ' **************************************************************
        ' Purpose: This function is used to return the Employee Pension fund that is set up as the Default AE scheme.
        ' Inputs       : PkEmployee of the employee
        ' Returns      : TRUE or FALSE
        ' ***************************************************************
        On Error GoTo ErrLabel

        Dim colEmployeePensionFunds As VELRERIX.clsEmployeePensionFunds
        Dim objEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        Dim colPensionFunds As VELRERIX.clsPensionFunds
        Dim objPensionFund As VELRERIX.clsPensionFund


        ReturnEmployeeAEPension = True      'True unless an error occurs - note: if there is no maintaing Pension on file then considered true
        'find the employee pension on file that is set up for the default AE application
        If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(vlngPKEmployee, colEmployeePensionFunds) Then
            For Each objEmployeePensionFund In colEmployeePensionFunds.CollectionObj
                'check if the default AE pension fund - not all may be
                If gobjVELRERIX.TorteTecSelectEntity("PensionFund", objEmployeePensionFund.FKPensionFund, colPensionFunds) Then
                    ' Only the first fund returned for the key is checked.
                    objPensionFund = colPensionFunds.Item(1)
                    If objPensionFund.DefaultAEPension = True Then
                        robjEmployeePensionFund = objEmployeePensionFund 'default scheme found - this is it!
                        Return True
                    End If
                End If
            Next
        End If


        Exit Function
ErrLabel:
        With Err
            ' The source is renamed only when it is the bare project name, so errors raised deeper
            ' keep their own source.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmSelectPensionExport.ReturnEmployeeAEPension"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Private Function PopulateList() As Boolean

        ' **************************************************************
        ' Purpose: This function is used to populate the list box of pension exports
        '
        ' Returns      : TRUE or FALSE
        ' ***************************************************************
        On Error GoTo ErrLabel

        Dim lobjCursor As Cursor
        Dim vobjPensionExports As VELRERIX.clsPensionExports
        Dim objPensionExport As VELRERIX.clsPensionExport
        Dim colFields As Collection
        Dim strMessage As String = ""

        lobjCursor = System.Windows.Forms.Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        lst.Items.Clear()

        vobjPensionExports = New VELRERIX.clsPensionExports
        colFields = New Collection
        colFields.Add("strFileDefinitionName")

        If gobjVELRERIX.TorteTecSelectEntities("PensionExport", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.ENT_ALLFIELDS, vobjPensionExports, colFields) Then
            With lst
                For Each objPensionExport In vobjPensionExports.CollectionObj
                    'skip these apps
                    If objPensionExport.FileDefinitionName.ToUpper = "NEST" Or _
                       objPensionExport.FileDefinitionName.ToUpper = "NOW" Or _
                       objPensionExport.FileDefinitionName.ToUpper = "PEOPLES" Then
                    Else
                        .Items.Add(New DataItem(objPensionExport.PKPensionExport, _
                                                objPensionExport.FileDefinitionName))
                    End If
                Next
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With
        End If

        Cursor.Current = lobjCursor

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmSelectPensionExport.PopulateList"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function WriteGenericFile(ByVal vstrFile As String, ByVal vstrHeaderSQL As String, ByVal vstrDetailSQL As String, ByVal vstrTrailerSQL As String, ByVal vstrDelimiter As String, ByVal vblnMembershipFile As Boolean) As Boolean

        Dim vblnOK As Boolean
        Dim ConnHeader As System.Data.SqlClient.SqlConnection
        Dim ConnDetail As System.Data.SqlClient.SqlConnection
        Dim ConnTrailer As System.Data.SqlClient.SqlConnection
        Dim CmdHeader As System.Data.SqlClient.SqlCommand
        Dim CmdDetail As System.Data.SqlClient.SqlCommand
        Dim CmdTrailer As System.Data.SqlClient.SqlCommand
        Dim readerHeader As SqlClient.SqlDataReader
        Dim readerDetail As SqlClient.SqlDataReader
        Dim readerTrailer As SqlClient.SqlDataReader
        Dim lintIndex As Integer
        Dim strFieldValue As String = ""
        Dim strFieldString As String
        Dim strDelimiter As String = ","
        Dim strKeyString As String
        Dim lintCounter As Integer
        Dim lintR1NETPAY As Integer
        Dim strNETPAY As String
        Dim lintPKEmployee As Integer
        Dim strWhereSQL As String
        Dim strSortOrder As String
        Dim strAscending As Boolean
        Dim lintSortIndex As Integer
        Dim strSort As String
        Dim sw As System.IO.StreamWriter
        Dim lngRowCount As Integer
        Dim blnIncludeLine As Boolean
        Dim strEmployeeIDs As String
        Dim strSQL As String
        Dim lngEmployeePKs As New Collection

        strFieldString = ""
        lintR1NETPAY = 0
        blnIncludeLine = True
        strEmployeeIDs = ""
        strwhereSQL = ""
        strSortOrder = ""
        strSort = ""
        strAscending = True
        strSQL = ""
        strKeyString = ""
        lngRowCount = 0
        ' The writer is opened before the Try, so a bad or locked path raises to the caller
        ' instead of the message box below. The file is overwritten even when no query returns
        ' rows.
        sw = New System.IO.StreamWriter(vstrFile)
        strDelimiter = vstrDelimiter

        Try
            'Read Header info file
            If vstrHeaderSQL.Trim.Length > 0 Then
                ConnHeader = New SqlClient.SqlConnection(mstrConnection)
                CmdHeader = New SqlClient.SqlCommand(vstrHeaderSQL, ConnHeader)
                ConnHeader.Open()
                readerHeader = CmdHeader.ExecuteReader()

                If readerHeader.HasRows Then
                    While readerHeader.Read
                        strFieldString = ""
                        For lintCounter = 0 To readerHeader.FieldCount - 1
                            ' Header values are written as read, without the delimiter removal
                            ' done for detail and trailer values.
                            strFieldValue = readerHeader.GetValue(lintCounter).ToString.Trim
                            strFieldString = strFieldString & strFieldValue & strDelimiter
                        Next lintCounter
                        ' Right takes one character, so only a one-character delimiter is stripped
                        ' from the end.
                        If Strings.Right(strFieldString.Trim, 1) = strDelimiter Then strFieldString = strFieldString.Substring(0, strFieldString.Length - 1)
                        sw.WriteLine(strFieldString)
                    End While 'to go through all returned rows
                End If
                readerHeader.Close()
                ConnHeader.Close()
            End If

            'Read detail info file
            If vstrDetailSQL.Trim.Length > 0 Then

                ' Work out the column number that contains the TBLEMPLOYEE.strBaseNetPay
                ' Its the last column in the detail SQL minus 1, as the where clause references the TBLPAY table, 
                ' where clause is not included in the column number count
                ' Best way to find it is copy the select bit of the sql into SQL Server, save it as FileDefinitionField(strField) view, then run it
                ' the record set column will tell you what column number you need for this calculation
                lintIndex = InStr(mobjPensionExport.SQL, "tblPay.dtmPayDate")
                ' The net pay column is found by counting "'," pairs in the stored export SQL
                ' (mobjPensionExport.SQL, not the detail SQL passed in) up to the first
                ' tblPay.dtmPayDate. CHARINDEX(' ', calls are removed first so their quote-comma
                ' does not count, and the cut drops the last "'," pair. If Occurances returns 3,
                ' the index becomes 4, or 5 for a membership file. If the marker is absent the
                ' index stays 0, which is the employee PK column.
                If lintIndex > 0 Then
                    strwhereSQL = mobjPensionExport.SQL.Substring(0, lintIndex)
                    strwhereSQL = strwhereSQL.Replace("CHARINDEX(' ',", "")
                    lintIndex = InStrRev(strwhereSQL, "',")
                    strwhereSQL = strwhereSQL.Substring(0, lintIndex)
                    lintR1NETPAY = Occurances(strwhereSQL, "',")
                    If vblnMembershipFile = True Then
                        lintR1NETPAY = lintR1NETPAY + 2
                    Else
                        lintR1NETPAY = lintR1NETPAY + 1
                    End If
                End If

                ConnDetail = New SqlClient.SqlConnection(mstrConnection)

                ' Make sure we get the PKEmployee back in the SQL, as the employee id could be different
                vstrDetailSQL = vstrDetailSQL.Replace("SELECT ", "SELECT tblEmployee.lngPKEmployee, ")

                'Find the sort order so if we need to go through the rows again
                ' to produce extra info, we can do it in the right order.
                lintIndex = vstrDetailSQL.IndexOf("ORDER BY")
                ' The ORDER BY must hold a single column number, as CInt throws on a column name
                ' or a list. ASC and DESC are dropped only from the parsed text, so "ORDER BY 3
                ' DESC" becomes "ORDER BY 4 DESC" in the query.
                If lintIndex >= 0 Then
                    strSortOrder = vstrDetailSQL.Substring(lintIndex + 8)
                    strSortOrder = strSortOrder.Replace("ASC", "")

                    If strSortOrder.Contains("DESC") Then
                        strAscending = False
                        strSortOrder = strSortOrder.Replace("DESC", "")
                    End If
                    strSortOrder = strSortOrder.Trim
                    If strSortOrder.Length > 0 Then
                        lintSortIndex = CInt(strSortOrder) + 1 ' Add one because of the PKEmployee column I add at the start
                    End If

                    strSort = " ORDER BY " & lintSortIndex.ToString
                    vstrDetailSQL = vstrDetailSQL.Replace("ORDER BY " & strSortOrder, strSort)
                End If

                CmdDetail = New SqlClient.SqlCommand(vstrDetailSQL, ConnDetail)
                ConnDetail.Open()
                readerDetail = CmdDetail.ExecuteReader()

                If readerDetail.HasRows Then
                    With ProgressBar1
                        .Visible = True
                        .Minimum = 0
                        .Maximum = 100
                    End With
                    lngRowCount = 0

                    While readerDetail.Read
                        strFieldString = ""
                        'get detail info 
                        For lintCounter = 0 To readerDetail.FieldCount - 1
                            strFieldValue = readerDetail.GetValue(lintCounter).ToString.Trim
                            ' Remove any delimeters within the value
                            If strFieldValue.Contains(strDelimiter) Then
                                ' Delimiters inside a value are removed, not quoted, so each line
                                ' keeps the same number of fields.
                                strFieldValue = strFieldValue.Replace(strDelimiter, "")
                            End If

                            ' Get the employee PK column (always first)
                            If lintCounter = 0 Then
                                ' CInt needs column 0 to be a whole number, which the PK column
                                ' added to the SELECT gives.
                                lintPKEmployee = CInt(strFieldValue)
                                strFieldString = "" ' Dont want this written to the file
                            Else
                                strFieldString = strFieldString & strFieldValue & strDelimiter
                            End If

                            ' Remember the net pay amount, so the 2nd r1 can be written using it
                            If lintCounter = lintR1NETPAY Then strNETPAY = strFieldValue

                        Next lintCounter

                        If Strings.Right(strFieldString.Trim, 1) = strDelimiter Then strFieldString = strFieldString.Substring(0, strFieldString.Length - 1)
                        strFieldString = strFieldString.Trim

                        ' lngEmployeePKs only fills in this pass for a membership file, so other
                        ' files may write one employee on several lines. The PK string is the
                        ' collection key, so the Contains test keeps Add from meeting a duplicate
                        ' key.
                        If lngEmployeePKs.Count = 0 Then
                            blnIncludeLine = True
                        ElseIf lngEmployeePKs.Contains(lintPKEmployee.ToString) Then
                            blnIncludeLine = False
                        Else
                            blnIncludeLine = True
                        End If
                        If blnIncludeLine = True Then sw.WriteLine(strFieldString)
                        If blnIncludeLine = True Then
                            If vblnMembershipFile = True Then
                                lngEmployeePKs.Add(lintPKEmployee, lintPKEmployee.ToString)
                            End If
                            ' Each written PK is added with a trailing comma, e.g. "12,15,", for
                            ' the not in() list of the all-workers query.
                            strEmployeeIDs = strEmployeeIDs & lintPKEmployee.ToString & ","
                        End If
                        lngRowCount += 1
                        ProgressBar1.Value = lngRowCount
                        ' Maximum grows by 10 each time the count reaches it, so Value never
                        ' exceeds Maximum. At row 100 it becomes 110.
                        If lngRowCount = ProgressBar1.Maximum Then ProgressBar1.Maximum = ProgressBar1.Maximum + 10

                    End While 'to go through all returned rows
                    ProgressBar1.Value = ProgressBar1.Maximum
                    ProgressBar1.Visible = False
                End If
                readerDetail.Close()
                ConnDetail.Close()

                ' Check if we need to add any workers that have been paid by cheque or
                ' have an earnings line, and so have not had any pension, but could still be an
                ' active maintaining member.

                If chkIncludeAllWorkers.Checked = True Then

                    ' remove the where clause info, as we need all workers for this employer
                    lintIndex = InStr(vstrDetailSQL, " WHERE ")
                    vstrDetailSQL = vstrDetailSQL.Substring(0, lintIndex)
                    vstrDetailSQL = vstrDetailSQL & " WHERE TBLCOMPANY.LNGPKCOMPANY = " & gobjGlobalData.CurrentCompany.PKCompany
                    If strEmployeeIDs.Trim.Length > 0 Then
                        ' first remove the extra comma at the end of the list
                        strEmployeeIDs = strEmployeeIDs.Substring(0, strEmployeeIDs.Length - 1)
                        strSQL = vstrDetailSQL & " and tblEmployee.lngPKEmployee not in(" & strEmployeeIDs & ")"
                    Else
                        strSQL = vstrDetailSQL
                    End If

                    ConnDetail = New SqlClient.SqlConnection(mstrConnection)
                    CmdDetail = New SqlClient.SqlCommand(strSQL, ConnDetail)
                    ConnDetail.Open()
                    readerDetail = CmdDetail.ExecuteReader()

                    If readerDetail.HasRows Then
                        With ProgressBar1
                            .Visible = True
                            .Minimum = 0
                            .Maximum = 100
                        End With
                        lngRowCount = 0

                        While readerDetail.Read
                            strFieldString = ""
                            'get detail info 
                            For lintCounter = 0 To readerDetail.FieldCount - 1
                                strFieldValue = readerDetail.GetValue(lintCounter).ToString.Trim
                                ' Remove any delimeters within the value
                                If strFieldValue.Contains(strDelimiter) Then
                                    strFieldValue = strFieldValue.Replace(strDelimiter, "")
                                End If

                                ' Each added worker gets the net pay value from the last row read
                                ' in the first pass, as strNETPAY is not reset between passes.
                                If lintCounter = lintR1NETPAY Then strFieldValue = strNETPAY

                                ' Get the employee PK column (always first)
                                If lintCounter = 0 Then
                                    lintPKEmployee = CInt(strFieldValue)
                                    strFieldString = "" ' Dont want this written to the file
                                Else
                                    strFieldString = strFieldString & strFieldValue & strDelimiter
                                End If
                            Next lintCounter
                            If Strings.Right(strFieldString.Trim, 1) = strDelimiter Then strFieldString = strFieldString.Substring(0, strFieldString.Length - 1)
                            strFieldString = strFieldString.Trim

                            If lngEmployeePKs.Count = 0 Then
                                blnIncludeLine = True
                            ElseIf lngEmployeePKs.Contains(lintPKEmployee.ToString) Then
                                blnIncludeLine = False
                            Else
                                blnIncludeLine = True
                            End If
                            If blnIncludeLine = True Then sw.WriteLine(strFieldString)
                            If blnIncludeLine = True Then
                                ' Here every written PK is recorded, membership file or not, so a
                                ' worker repeated in this query is written once.
                                lngEmployeePKs.Add(lintPKEmployee, lintPKEmployee.ToString)
                            End If
                            lngRowCount += 1
                            ProgressBar1.Value = lngRowCount
                            If lngRowCount = ProgressBar1.Maximum Then ProgressBar1.Maximum = ProgressBar1.Maximum + 10

                        End While 'to go through all returned rows
                        ProgressBar1.Value = ProgressBar1.Maximum
                        ProgressBar1.Visible = False
                    End If
                    readerDetail.Close()
                    ConnDetail.Close()
                End If

            End If
            'Read Trailer info file

            If vstrTrailerSQL.Trim.Length > 0 Then
                ConnTrailer = New SqlClient.SqlConnection(mstrConnection)
                CmdTrailer = New SqlClient.SqlCommand(vstrTrailerSQL, ConnTrailer)
                ConnTrailer.Open()
                readerTrailer = CmdTrailer.ExecuteReader()

                If readerTrailer.HasRows Then
                    While readerTrailer.Read
                        strKeyString = ""
                        For lintCounter = 0 To readerTrailer.FieldCount - 1
                            strFieldValue = readerTrailer.GetValue(lintCounter).ToString.Trim
                            ' #RowCount# becomes lngRowCount as last set: rows read, written or
                            ' skipped, in the last detail pass that returned rows, or 0 when
                            ' neither did.
                            If strFieldValue = "#RowCount#" Then
                                strFieldValue = lngRowCount.ToString
                            End If
                            strFieldValue = strFieldValue.Replace(strDelimiter, "")
                            strKeyString = strKeyString & strFieldValue & strDelimiter
                        Next lintCounter
                        If Strings.Right(strKeyString.Trim, 1) = strDelimiter Then strKeyString = strKeyString.Substring(0, strKeyString.Length - 1)
                        sw.WriteLine(strKeyString)
                    End While 'to go through all returned rows
                End If
                readerTrailer.Close()
                ConnTrailer.Close()
            End If

            sw.Close()
            vblnOK = True
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        Finally
            sw.Close()
            If ConnHeader IsNot Nothing Then ConnHeader.Close()
            If ConnDetail IsNot Nothing Then ConnDetail.Close()
            If ConnTrailer IsNot Nothing Then ConnTrailer.Close()
            If vblnOK Then Call DisplayInformationMessage("The file: " & vstrFile & " has been successfully created.")
        End Try
        Return vblnOK

    End Function

#End Region

    Private Sub lst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst.SelectedIndexChanged
        ' **************************************************************
        ' Purpose: This function is fired when the lst changes
        ' ***************************************************************

        Dim lintPKPensionExport As Integer
        Dim objDataItem As DataItem


        ' Selections made while Populated is False load nothing, so mobjPensionExport and the
        ' folder keep their previous values.
        If Populated = True Then
            If lst.SelectedIndex >= 0 Then
                objDataItem = lst.Items.Item(lst.SelectedIndex)
                lintPKPensionExport = objDataItem.ID
                If gobjVELRERIX.TorteTecSelectEntity("PensionExport", lintPKPensionExport, mcolPensionExports) Then
                    mobjPensionExport = mcolPensionExports.Item(1)
                    txtExportFolder.Text = mobjPensionExport.ExportFolder

                End If

            End If
        End If
    End Sub

    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
        ' **************************************************************
        ' Purpose: This event is fired when the user clicks on the cmdView button
        ' ***************************************************************

        Dim strFilename As String = ""

        Try
            If ValidateForm() Then

                strFilename = txtExportFolder.Text.Trim
                If Strings.Right(strFilename.Trim, 1) <> "\" Then strFilename = strFilename & "\"
                ' The file name is typed without extension. ".csv" is always added, and a
                ' backslash only when the folder lacks one.
                strFilename = strFilename & txtExportFilename.Text.Trim & ".csv"

                ' Open the output file
                If System.IO.File.Exists(strFilename) Then
                    Process.Start("notepad.exe", strFilename)
                Else
                    Call DisplayWarningMessage(strFilename & " does not exist.")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub

    Private Sub ProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressBar1.Click

    End Sub

End Class
