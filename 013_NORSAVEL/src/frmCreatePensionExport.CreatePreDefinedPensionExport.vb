' Creates built-in pension export definitions and handles a few grid and button events on the
' pension export form. Picking a provider in cboPreDefinedPension asks for confirmation, then
' CreatePreDefinedPensionExport looks up the Header, Detail and Trailer group keys and inserts a
' PensionExport record. Control then passes to a provider-specific builder that adds column rows
' through InsertPensionExportDetailRow, which resolves each field description to a key with
' GetPensionExportFieldPK. Afterwards the form is reloaded, the last list entry is selected and
' the preview is rebuilt. The other handlers set Dirty when a grid changes.
Imports ADODB
Imports VELRERIX
Imports NORMEVEX
Imports DORVAVO
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations

Partial Public Class frmCreatePensionExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clicking any column header of DataGridView3 sets Dirty, so the form treats it as having
    ''' unsaved changes.
    ''' </summary>
    Private Sub DataGridView3_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView3.ColumnHeaderMouseClick
        Me.Dirty = True
    End Sub
    Private Sub cmdInstructions_Click(sender As Object, e As EventArgs) Handles cmdInstructions.Click
        Dim vstrMessage As String
        vstrMessage = ""
        Try
            vstrMessage = "Instructions"
            ' The help text is built up line by line with vbCrLf breaks. It covers the definition
            ' steps, the [User Defined] and [Detail Row Count] special fields, and reuse from the
            ' menu.
            vstrMessage = "To create a Pension definition file follow these steps :-" & vbCrLf & vbCrLf
            vstrMessage = vstrMessage & "1. Enter a Pension Definition Name" & vbCrLf
            vstrMessage = vstrMessage & "2. Select a Pension Provider" & vbCrLf
            vstrMessage = vstrMessage & "3. Select the fields to include in the Export. These can contain" & vbCrLf
            vstrMessage = vstrMessage & "a) 1 or no Header lines" & vbCrLf
            vstrMessage = vstrMessage & "b) 1 or more Detail lines" & vbCrLf
            vstrMessage = vstrMessage & "c) 1 or no Trailer lines" & vbCrLf
            vstrMessage = vstrMessage & "4. These details are added by selecting the relevant field from the drop down list, " & vbCrLf
            vstrMessage = vstrMessage & "Speciying the row group they belong to (Header, Detail or Trailer) and the Column Order you " & vbCrLf
            vstrMessage = vstrMessage & "would like the fields to appear." & vbCrLf
            vstrMessage = vstrMessage & "5. Always specify the Header fields first (if required), then the Detail rows, and finally, the Trailer" & vbCrLf
            vstrMessage = vstrMessage & "rows (if required)." & vbCrLf
            vstrMessage = vstrMessage & "6. Once the rows have been defined, click on the Preview button to see how the data would actually " & vbCrLf
            vstrMessage = vstrMessage & "appear in the export file. Save the definition when the ouptput is as required." & vbCrLf
            vstrMessage = vstrMessage & "The data will contain all records for the current company that match the specified beneficiary." & vbCrLf
            vstrMessage = vstrMessage & "7. A test export file can be created via the 'Create Test File' button. This file can then be viewed" & vbCrLf
            vstrMessage = vstrMessage & "by pressing the 'View Test file'." & vbCrLf & vbCrLf
            vstrMessage = vstrMessage & "Notes:" & vbCrLf
            vstrMessage = vstrMessage & "There a few special fields in the Field drop down list. These are :-" & vbCrLf & vbCrLf
            vstrMessage = vstrMessage & "[User Defined] - This field is used for speciying a static value. " & vbCrLf
            vstrMessage = vstrMessage & "For example, to specifiy 'H' in the Header row, select [User Defined] as the Field and specify 'H' in the" & vbCrLf
            vstrMessage = vstrMessage & "default value." & vbCrLf & vbCrLf
            vstrMessage = vstrMessage & "[Detail Row Count] - This would be used in the Trailer row to display the count of detail rows" & vbCrLf & vbCrLf
            vstrMessage = vstrMessage & "When specifiying the Fields, the Field, Row Group and Column Order are compulsary." & vbCrLf & vbCrLf
            vstrMessage = vstrMessage & "Once the pension definition has been saved. It can be re-used by selecting the 'My Pension Exports'" & vbCrLf
            vstrMessage = vstrMessage & "option from the Pension Exports menu item. Here the ability to limit the number of records by Pay period" & vbCrLf
            vstrMessage = vstrMessage & "is available."
            ' The whole message is shown in a single information box. Any exception while building
            ' or showing it is reported with MsgBox rather than passed to the caller.
            modGeneric.DisplayInformationMessage(vstrMessage)
        Catch ex As Exception
            MsgBox(ex.Message.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Removing a row from DataGridView1 sets Dirty, so the deletion counts as an unsaved change.
    ''' </summary>
    Private Sub DataGridView1_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow
        Me.Dirty = True
    End Sub
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
    End Sub

    Private Sub DataGridView1_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        If (DataGridView1.CurrentCell.ColumnIndex = 9) Then
        End If
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the pre-defined provider list so the user can choose straight away, and moves
    ''' cboPensionProvider back to its first entry. The choice is handled in
    ''' cboPreDefinedPension_SelectedIndexChanged, which hides the list again.
    ''' </summary>
    Private Sub cmdAddStandardDefinitions_Click(sender As Object, e As EventArgs) Handles cmdAddStandardDefinitions.Click
        cboPreDefinedPension.Visible = True
        cboPreDefinedPension.DroppedDown = True
        cboPensionProvider.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Returns 1 on success and 0 if an exception is caught. The value 1 is also returned when the
    ''' provider name matches no case, or when the PensionExport insert reports failure.
    ''' </summary>
    Private Function CreatePreDefinedPensionExport(ByVal vstrPensionName As String) As Integer
        Dim lobjPensionExports As clsPensionExports
        Dim lobjPensionExportGroups As clsPensionExportGroups
        Dim lobjPensionExportGroup As clsPensionExportGroup
        Dim llngPKPensionExport As Integer
        Dim llngPKPensionExportGroupHeader As Integer
        Dim llngPKPensionExportGroupDetail As Integer
        Dim llngPKPensionExportGroupTrailer As Integer
        Dim lobjPensionExport As clsPensionExport
        CreatePreDefinedPensionExport = 1
        Try
            lobjPensionExportGroups = New clsPensionExportGroups

            ' Reads every PensionExportGroup row and keeps the key whose RowGroup matches HEADER,
            ' DETAIL or TRAILER, ignoring case. If two rows share a group, the later one wins. A
            ' group with no row leaves its key at 0.
            If gobjVELRERIX.TorteTecSelectEntities("PensionExportGroup", clsQTACBL.TorteTecFieldSelectionEnum.gintTorteTecSelectAll, lobjPensionExportGroups) Then
                For Each lobjPensionExportGroup In lobjPensionExportGroups.CollectionObj
                    If lobjPensionExportGroup.RowGroup.ToUpper() = "HEADER" Then
                        llngPKPensionExportGroupHeader = lobjPensionExportGroup.PKPensionExportGroup
                    End If
                    If lobjPensionExportGroup.RowGroup.ToUpper() = "DETAIL" Then
                        llngPKPensionExportGroupDetail = lobjPensionExportGroup.PKPensionExportGroup
                    End If
                    If lobjPensionExportGroup.RowGroup.ToUpper() = "TRAILER" Then
                        llngPKPensionExportGroupTrailer = lobjPensionExportGroup.PKPensionExportGroup
                    End If
                Next
            End If
            ' The new definition's beneficiary is found by the pension name itself, so
            ' tblBeneficiary must hold a row whose strBeneficiary equals the combo text. Otherwise
            ' FKBeneficiary is set to -1. Output is comma-delimited, and only the FROM and WHERE
            ' parts come from this form's helpers.
            lobjPensionExport = New clsPensionExport
            With lobjPensionExport
                .FKBeneficiary = GetBeneficiaryPK(vstrPensionName)
                .FileDefinitionName = vstrPensionName
                .SQL = ""
                .ExportFolder = ""
                .Delimiter = ","
                .SourceQuery = ""
                .SQLHeader = ""
                .SQLTrailer = ""
                .SQLFrom = GetSQLFromClause()
                .SQLWhere = GetSQLWhereClause()
                .SQLOrderBy = ""
                .SQLGroupBy = ""
            End With

            ' Detail rows are added only when the insert returns True, and llngPKPensionExport is
            ' passed on as their parent key.
            If gobjVELRERIX.TorteTecInsertEntity("PensionExport", lobjPensionExport, llngPKPensionExport) Then
                ' The name is matched exactly against the three provider constants. On the Case
                ' Else path the PensionExport row has already been inserted before the warning
                ' appears.
                Select Case vstrPensionName
                    Case mstr_PENSION_SCOTTISH_WIDOWS
                        CreateScottishWidowsPensionExportDetail(llngPKPensionExport, llngPKPensionExportGroupHeader, llngPKPensionExportGroupDetail, llngPKPensionExportGroupTrailer)
                    Case mstr_PENSION_PEOPLES_PENSION
                        CreatePeoplesPensionExportDetail(llngPKPensionExport, llngPKPensionExportGroupHeader, llngPKPensionExportGroupDetail, llngPKPensionExportGroupTrailer)
                    Case mstr_PENSION_STANDARD_LIFE
                        CreateStandardLifePensionExportDetail(llngPKPensionExport, llngPKPensionExportGroupHeader, llngPKPensionExportGroupDetail, llngPKPensionExportGroupTrailer)
                    Case Else
                        modGeneric.DisplayWarningMessage(vstrPensionName + " has not been defined.")
                End Select
            End If
        Catch ex As Exception
            ' The exception text is shown and 0 is returned. The caller in
            ' cboPreDefinedPension_SelectedIndexChanged does not check this result.
            CreatePreDefinedPensionExport = 0
            MsgBox(ex.Message.ToString())
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Builds the Scottish Widows layout as 34 header columns followed by 34 detail columns. Column
    ''' orders continue from 1 to 68 rather than restarting per group, so header columns come before
    ''' detail columns, as the instructions require. Detail column N+34 pairs with header column N.
    ''' For example, order 35 takes Staff Number under the ColumnName Employee ID, and that matches
    ''' the default value of header column 1.
    ''' </summary>
    Private Function CreateScottishWidowsPensionExportDetail(ByVal vlngPKPensionExport As Integer, ByVal vlngPKPensionExportGroupHeader As Integer, ByVal vlngPKPensionExportGroupDetail As Integer, ByVal vlngPKPensionExportGroupTrailer As Integer) As Integer
        Dim lstrMessage As String
        CreateScottishWidowsPensionExportDetail = 1
        lstrMessage = ""
        Try
            'Header
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Employee ID", 1, vlngPKPensionExportGroupHeader, "")
            ' Each header column uses the [User Defined] field. Its title text goes in as the
            ' default value, not as a column name, so the header row prints these fixed titles.
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Title", 2, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "First Name", 3, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Last Name", 4, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Birth Date", 5, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Gender", 6, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "NI Number", 7, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Nationality", 8, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Address Line 1", 9, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Address Line 2", 10, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Address Line 3", 11, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Address Line 4", 12, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Postcode", 13, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "In Scope for AE", 14, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Telephone Number", 15, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "EMail Address", 16, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Contractual Scheme Join Date", 17, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Requested Scheme Join Date", 18, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Opt Out Date", 19, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Member Cessation Date", 20, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Death Date", 21, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Employment Termination Date", 22, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Pension Provider Work Group", 23, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Pension Provider Work Group", 24, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Pay Group", 25, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Pay Date", 26, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Total Assessment Earnings", 27, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Total Pensionable Earnings", 28, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Employer Contribution Percentage", 29, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Employee Contribution Percentage", 30, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Employer Regular Contribution Amt", 31, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Employee Regular Contribution Amt", 32, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Employer Single Contribution Amt", 33, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "", "Employee Single Contribution Amt", 34, vlngPKPensionExportGroupHeader, "")
            'Detail
            InsertPensionExportDetailRow(vlngPKPensionExport, "Staff Number", "Employee ID", "", 35, vlngPKPensionExportGroupDetail, "")
            ' Detail columns name a real export field by description, for example Forename. The
            ' second argument is the ColumnName, which matches the title of the paired header
            ' column.
            InsertPensionExportDetailRow(vlngPKPensionExport, "Title", "Title", "", 36, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Forename", "First Name", "", 37, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Surname", "Last Name", "", 38, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Date of Birth", "Birth Date", "", 39, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Gender", "Gender", "", 40, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "NI Number", "NI Number", "", 41, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Country (Default GB)", "Nationality", "", 42, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Address Line 1", "Address Line 1", "", 43, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Address Line 2", "Address Line 2", "", 44, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Address Line 3", "Address Line 3", "", 45, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Address Line 4", "Address Line 4", "", 46, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Post Code", "Postcode", "", 47, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "In Scope of AE", "In Scope for AE", "", 48, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Phone Number 1", "Telephone Number", "", 49, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Email Address", "EMail Address", "", 50, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Contractual Join Date", "Contractual Scheme Join Date", "", 51, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Opt In Date", "Requested Scheme Join Date", "", 52, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Opt Out Date", "Opt Out Date", "", 53, vlngPKPensionExportGroupDetail, "")
            ' This detail column uses the [User Defined] field instead of a data field, and no
            ' default value is passed.
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "Member Cessation Date", "", 54, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Death Date", "Death Date", "", 55, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Date Left", "Employment Termination Date", "", 56, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Auto Enrolment Group", "Pension Provider Work Group", "", 57, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Join Date", "Pension Provider Work Group", "", 58, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Payment Source", "Pay Group", "", 59, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Payslip Date", "Pay Date", "", 60, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Qualifying Earnings This Period", "Total Assessment Earnings", "", 61, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Employee Pensionable Pay This Period", "Total Pensionable Earnings", "", 62, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Employer Regular Contribution (%)", "Employer Contribution Percentage", "", 63, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Employee Regular Contribution (%)", "Employee Contribution Percentage", "", 64, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Employer Regular Contribution Amount", "Employer Regular Contribution Amt", "", 65, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Employee Regular Contribution Amount", "Employee Regular Contribution Amt", "", 66, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Employer Contribution Amount This Period", "Employer Single Contribution Amt", "", 67, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Employee Contribution Amount This Period", "Employee Single Contribution Amt", "", 68, vlngPKPensionExportGroupDetail, "")

        Catch ex As Exception
            ' Returns 0 if an exception reaches this block, otherwise 1.
            ' InsertPensionExportDetailRow catches its own exceptions, so a failed row does not
            ' stop the rows after it.
            CreateScottishWidowsPensionExportDetail = 0

        Finally

        End Try
    End Function

    ''' <summary>
    ''' Inserts a single PensionExportDetail under the given export and group, with the column order
    ''' stored as RowOrder. Returns 1 unless an exception is caught. The Boolean returned by the
    ''' insert call does not change the result.
    ''' </summary>
    Private Function InsertPensionExportDetailRow(ByVal vlngPKPensionExport As Integer, ByVal vstrFieldDescription As String, ByVal vstrColumnName As String, ByVal vstrDefaultValue As String, ByVal vintColumnOrder As Integer, ByVal vlngPKPensionExportGroup As Integer, ByVal vstrFormat As String) As Integer
        Dim lblnOK As Boolean
        Dim lobjPensionExportDetail As clsPensionExportDetail
        Dim lstrMessage As String
        InsertPensionExportDetailRow = 1
        lstrMessage = ""
        Try
            lstrMessage = vstrFieldDescription
            lobjPensionExportDetail = New clsPensionExportDetail
            With lobjPensionExportDetail
                .FKPensionExport = vlngPKPensionExport
                ' The field is resolved by exact description text. If no tblPensionExportField row
                ' matches, the key becomes 0.
                .FKPensionExportField = GetPensionExportFieldPK(lstrMessage)
                .ColumnName = vstrColumnName
                .DefaultValue = vstrDefaultValue
                .RowOrder = vintColumnOrder
                ' Every row built here gets RowTypeEnum 0, whatever its group.
                .RowTypeEnum = 0
                .FKPensionExportGroup = vlngPKPensionExportGroup
                .Format = vstrFormat
            End With
            ' -1 is passed in the key position, and no key for the new detail row is read back.
            lblnOK = gobjVELRERIX.TorteTecInsertEntity("PensionExportDetail", lobjPensionExportDetail, -1)
        Catch ex As Exception
            InsertPensionExportDetailRow = 0
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Looks up a tblPensionExportField key by its description. Returns the key of the first row
    ''' the query returns, or 0 when nothing matches or the query throws.
    ''' </summary>
    Private Function GetPensionExportFieldPK(ByVal vstrFieldDescription As String) As Integer
        Dim lintPKPensionExportField As Integer
        Dim lrecPensionExportDetails As Recordset
        Dim strSQL As String
        GetPensionExportFieldPK = 1
        lintPKPensionExportField = 0
        Try
            lrecPensionExportDetails = New Recordset

            ' Single quotes are doubled so the value stays inside the SQL string literal. For
            ' example, a value like Widow's is sent as Widow''s.
            strSQL = "SELECT lngPKPensionExportField FROM tblPensionExportField WHERE strFieldDescription = '" & Replace(vstrFieldDescription, "'", "''") & "'"
            If gobjVELRERIX.TorteTecSelectRecordset(strSQL, lrecPensionExportDetails, 1) Then
                ' EOF and BOF are both True only for an empty recordset. In that case the key
                ' stays at 0.
                If Not (lrecPensionExportDetails.EOF And lrecPensionExportDetails.BOF) Then
                    lrecPensionExportDetails.MoveFirst()
                    lintPKPensionExportField = CInt(lrecPensionExportDetails.Fields("lngPKPensionExportField").Value)
                End If
            End If
        Catch ex As Exception
            GetPensionExportFieldPK = 0
        Finally
            ' The Finally block sets the result last, so the starting value of 1 and the 0 from
            ' the Catch block are both replaced by lintPKPensionExportField.
            GetPensionExportFieldPK = lintPKPensionExportField
            ' The recordset is closed only when it exists and is still open, whether the lookup
            ' succeeded or not.
            If lrecPensionExportDetails IsNot Nothing AndAlso lrecPensionExportDetails.State <> ObjectStateEnum.adStateClosed Then lrecPensionExportDetails.Close()
        End Try
    End Function
    ''' <summary>
    ''' Looks up a tblBeneficiary key by its exact name. It follows the same pattern as
    ''' GetPensionExportFieldPK, except that the default is -1.
    ''' </summary>
    Private Function GetBeneficiaryPK(ByVal vstrBeneficiary As String) As Integer
        Dim lintPK As Integer
        Dim lrecPensionExportDetails As Recordset
        Dim strSQL As String
        GetBeneficiaryPK = 1
        lintPK = -1
        Try
            lrecPensionExportDetails = New Recordset

            ' Doubling single quotes keeps a beneficiary name that contains an apostrophe inside
            ' the SQL literal.
            strSQL = "SELECT lngPKBeneficiary FROM tblBeneficiary WHERE strBeneficiary = '" & Replace(vstrBeneficiary, "'", "''") & "'"
            If gobjVELRERIX.TorteTecSelectRecordset(strSQL, lrecPensionExportDetails, 1) Then
                ' An empty recordset leaves lintPK at -1. When several rows match, the first
                ' returned row supplies the key.
                If Not (lrecPensionExportDetails.EOF And lrecPensionExportDetails.BOF) Then
                    lrecPensionExportDetails.MoveFirst()
                    lintPK = CInt(lrecPensionExportDetails.Fields("lngPKBeneficiary").Value)
                End If
            End If
        Catch ex As Exception
            GetBeneficiaryPK = 0
        Finally
            ' The result is always lintPK, either the found key or -1, because this assignment
            ' replaces both the initial 1 and the 0 set in the Catch block.
            GetBeneficiaryPK = lintPK
            ' Closes the lookup recordset if it was opened, on both the success and the failure
            ' paths.
            If lrecPensionExportDetails IsNot Nothing AndAlso lrecPensionExportDetails.State <> ObjectStateEnum.adStateClosed Then lrecPensionExportDetails.Close()
        End Try
    End Function

    Private Sub cboPreDefinedPension_Leave(sender As Object, e As EventArgs) Handles cboPreDefinedPension.Leave

    End Sub

    ''' <summary>
    ''' Runs whenever the selection changes. Choosing "(None)" creates nothing and only hides the
    ''' combo box.
    ''' </summary>
    Private Sub cboPreDefinedPension_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPreDefinedPension.SelectedIndexChanged
        Dim vstrMessage As String
        vstrMessage = ""
        If cboPreDefinedPension.Text = "(None)" Then
        Else
            vstrMessage = "Are you sure you want to create a " & cboPreDefinedPension.Text & " pension definition?"
            ' Nothing is created unless the user answers Yes to the confirmation.
            If MsgBox(vstrMessage, vbQuestion + vbYesNo) = vbYes Then
                CreatePreDefinedPensionExport(cboPreDefinedPension.Text)
                ' After the insert, the form is reloaded and the last entry in lst is selected.
                ' PopulateCurrentRecord, GetData and PreviewData then run after that selection
                ' change. The Count check skips the selection when lst is empty.
                PopulateForm()
                If lst.Items.Count > 0 Then
                    lst.SelectedIndex = lst.Items.Count() - 1
                End If
                PopulateCurrentRecord()
                GetData()
                PreviewData()
            End If
        End If
        ' The combo box is hidden on every path, whether or not anything was created. It stays
        ' hidden until cmdAddStandardDefinitions shows it again.
        cboPreDefinedPension.Visible = False
    End Sub
End Class
