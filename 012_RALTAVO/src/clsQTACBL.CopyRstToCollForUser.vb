' Copies every row of an ADO user recordset into a newly built clsUsers collection, one clsUser
' per row, and hands that collection back through the ByRef rcol parameter. Each column is read by
' name, and a DBNull is replaced by a fixed default for its type. Any error jumps to a single
' handler. That handler ignores error 3265 and re-raises every other error to the caller with this
' method's name as the source.
Imports TALMEVIK1617DAEOY
Imports ADODB

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Callers get the result only through rcol, which is assigned once near the end. An error that
    ''' is re-raised therefore leaves the caller's rcol untouched. The recordset's cursor is moved
    ''' by the copy and is left at EOF after a normal run over one or more rows.
    ''' </summary>
    Private Function CopyRstToCollForUser(ByRef rst As Recordset, ByRef rcol As clsUsers) As Boolean

    ' Unstructured handling covers the whole body, including every field read inside the loop
    ' below.
    On Error GoTo Err_Handler

        'Copies the UserRecordset into the Users Collection.

        Dim col As clsUsers
        Dim cUsr As clsUser

        ' A fresh collection is built on each call, so rows are never appended to whatever rcol
        ' held before; after the call rcol holds only what this recordset supplied.
        col = New clsUsers
        cUsr = New clsUser
        With rst
            'check for nothing returned
            If Not .BOF Then
                .MoveFirst()
                ' One pass per row: each iteration adds one user, maps every column and then
                ' advances the cursor.
                Do While Not .EOF
                    ' col.Add creates and returns the clsUser for this row, so every property set
                    ' below lands on an object already held by the collection; any new column
                    ' mapping must come after this call.
                    cUsr = col.Add("")
                    ' Every column follows this pattern, where DBNull becomes a default and
                    ' anything else is assigned as read. Columns with the lng prefix default to
                    ' -1, so a null lngPKUser gives PKUser = -1 rather than 0.
                    If IsDBNull(.Fields("lngPKUser").Value) Then
                        cUsr.PKUser = -1
                    Else
                        cUsr.PKUser = .Fields("lngPKUser").Value
                    End If
                    ' Columns with the str prefix default to an empty string, so a null user name
                    ' and a blank one both end up as "".
                    If IsDBNull(.Fields("strUserName").Value) Then
                        cUsr.UserName = ""
                    Else
                        cUsr.UserName = .Fields("strUserName").Value
                    End If
                    If IsDBNull(.Fields("strPassword").Value) Then
                        cUsr.Password = ""
                    Else
                        cUsr.Password = .Fields("strPassword").Value
                    End If
                    ' Columns with the bln prefix default to False, so a null flag reads the same
                    ' as an explicit False.
                    If IsDBNull(.Fields("blnLocked").Value) Then
                        cUsr.Locked = False
                    Else
                        cUsr.Locked = .Fields("blnLocked").Value
                    End If
                    If IsDBNull(.Fields("blnLoggedOn").Value) Then
                        cUsr.LoggedOn = False
                    Else
                        cUsr.LoggedOn = .Fields("blnLoggedOn").Value
                    End If
                    If IsDBNull(.Fields("blnSupervisor").Value) Then
                        cUsr.Supervisor = False
                    Else
                        cUsr.Supervisor = .Fields("blnSupervisor").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        cUsr.FKCompany = -1
                    Else
                        cUsr.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        cUsr.FKEmployee = -1
                    Else
                        cUsr.FKEmployee = .Fields("lngFKEmployee").Value
                    End If
                    If IsDBNull(.Fields("blnRestoreWindowState").Value) Then
                        cUsr.RestoreWindowState = False
                    Else
                        cUsr.RestoreWindowState = .Fields("blnRestoreWindowState").Value
                    End If
                    If IsDBNull(.Fields("blnShowSplashScreen").Value) Then
                        cUsr.ShowSplashScreen = False
                    Else
                        cUsr.ShowSplashScreen = .Fields("blnShowSplashScreen").Value
                    End If
                    If IsDBNull(.Fields("blnRestoreCurrentCompany").Value) Then
                        cUsr.RestoreCurrentCompany = False
                    Else
                        cUsr.RestoreCurrentCompany = .Fields("blnRestoreCurrentCompany").Value
                    End If
                    If IsDBNull(.Fields("blnRestoreCurrentEmployee").Value) Then
                        cUsr.RestoreCurrentEmployee = False
                    Else
                        cUsr.RestoreCurrentEmployee = .Fields("blnRestoreCurrentEmployee").Value
                    End If
                    If IsDBNull(.Fields("blnRestoreGroupingPriority").Value) Then
                        cUsr.RestoreGroupingPriority = False
                    Else
                        cUsr.RestoreGroupingPriority = .Fields("blnRestoreGroupingPriority").Value
                    End If
                    ' The window state follows the same -1 default as the other lng columns rather
                    ' than any real window state value.
                    If IsDBNull(.Fields("lngMDIWindowState").Value) Then
                        cUsr.MDIWindowState = -1
                    Else
                        cUsr.MDIWindowState = .Fields("lngMDIWindowState").Value
                    End If
                    If IsDBNull(.Fields("blnQPayMode").Value) Then
                        cUsr.QPayMode = False
                    Else
                        cUsr.QPayMode = .Fields("blnQPayMode").Value
                    End If
                    If IsDBNull(.Fields("blnArchive").Value) Then
                        cUsr.Archive = False
                    Else
                        cUsr.Archive = .Fields("blnArchive").Value
                    End If
                    If IsDBNull(.Fields("blnQPayModeAllowed").Value) Then
                        cUsr.QPayModeAllowed = False
                    Else
                        cUsr.QPayModeAllowed = .Fields("blnQPayModeAllowed").Value
                    End If
                    If IsDBNull(.Fields("blnShowReportSelection").Value) Then
                        cUsr.ShowReportSelection = False
                    Else
                        cUsr.ShowReportSelection = .Fields("blnShowReportSelection").Value
                    End If
                    If IsDBNull(.Fields("blnShowReportMaximized").Value) Then
                        cUsr.ShowReportMaximized = False
                    Else
                        cUsr.ShowReportMaximized = .Fields("blnShowReportMaximized").Value
                    End If
                    ' A null zoom level becomes -1, like the other number columns, so code reading
                    ' ReportZoomLevel sees -1 whenever the column was null.
                    If IsDBNull(.Fields("lngReportZoomLevel").Value) Then
                        cUsr.ReportZoomLevel = -1
                    Else
                        cUsr.ReportZoomLevel = .Fields("lngReportZoomLevel").Value
                    End If
                    If IsDBNull(.Fields("strDefaultArchivePath").Value) Then
                        cUsr.DefaultArchivePath = ""
                    Else
                        cUsr.DefaultArchivePath = .Fields("strDefaultArchivePath").Value
                    End If
                    If IsDBNull(.Fields("blnCreateCompanies").Value) Then
                        cUsr.CreateCompanies = False
                    Else
                        cUsr.CreateCompanies = .Fields("blnCreateCompanies").Value
                    End If
                    If IsDBNull(.Fields("lngFKCurrentSection").Value) Then
                        cUsr.FKCurrentSection = -1
                    Else
                        cUsr.FKCurrentSection = .Fields("lngFKCurrentSection").Value
                    End If
                    If IsDBNull(.Fields("blnFBIAllowed").Value) Then
                        cUsr.FBIAllowed = False
                    Else
                        cUsr.FBIAllowed = .Fields("blnFBIAllowed").Value
                    End If
                    If IsDBNull(.Fields("strUserDefinedLabel1").Value) Then
                        cUsr.UserDefinedLabel1 = ""
                    Else
                        cUsr.UserDefinedLabel1 = .Fields("strUserDefinedLabel1").Value
                    End If
                    If IsDBNull(.Fields("strUserDefinedLabel2").Value) Then
                        cUsr.UserDefinedLabel2 = ""
                    Else
                        cUsr.UserDefinedLabel2 = .Fields("strUserDefinedLabel2").Value
                    End If
                    If IsDBNull(.Fields("strUserDefinedLabel3").Value) Then
                        cUsr.UserDefinedLabel3 = ""
                    Else
                        cUsr.UserDefinedLabel3 = .Fields("strUserDefinedLabel3").Value
                    End If
                    If IsDBNull(.Fields("strUserDefinedLabel4").Value) Then
                        cUsr.UserDefinedLabel4 = ""
                    Else
                        cUsr.UserDefinedLabel4 = .Fields("strUserDefinedLabel4").Value
                    End If
                    If IsDBNull(.Fields("strUserDefinedLabel5").Value) Then
                        cUsr.UserDefinedLabel5 = ""
                    Else
                        cUsr.UserDefinedLabel5 = .Fields("strUserDefinedLabel5").Value
                    End If
                    If IsDBNull(.Fields("blnDisableQuerySub").Value) Then
                        cUsr.DisableQuerySub = False
                    Else
                        cUsr.DisableQuerySub = .Fields("blnDisableQuerySub").Value
                    End If
                    ' Same -1 default: a null lngSelectNumberOfCompanies gives
                    ' SelectNumberOfCompanies = -1 instead of zero.
                    If IsDBNull(.Fields("lngSelectNumberOfCompanies").Value) Then
                        cUsr.SelectNumberOfCompanies = -1
                    Else
                        cUsr.SelectNumberOfCompanies = .Fields("lngSelectNumberOfCompanies").Value
                    End If
                    If IsDBNull(.Fields("blnBackupAllowed").Value) Then
                        cUsr.BackupAllowed = False
                    Else
                        cUsr.BackupAllowed = .Fields("blnBackupAllowed").Value
                    End If
                    If IsDBNull(.Fields("lngCompanyIndex").Value) Then
                        cUsr.CompanyIndex = -1
                    Else
                        cUsr.CompanyIndex = .Fields("lngCompanyIndex").Value
                    End If
                    If IsDBNull(.Fields("lngBulletinNumber").Value) Then
                        cUsr.BulletinNumber = -1
                    Else
                        cUsr.BulletinNumber = .Fields("lngBulletinNumber").Value
                    End If
                    If IsDBNull(.Fields("blnHideBulletinMsg").Value) Then
                        cUsr.HideBulletinMsg = False
                    Else
                        cUsr.HideBulletinMsg = .Fields("blnHideBulletinMsg").Value
                    End If
                    If IsDBNull(.Fields("blnHideXMLMsg").Value) Then
                        cUsr.HideXMLMsg = False
                    Else
                        cUsr.HideXMLMsg = .Fields("blnHideXMLMsg").Value
                    End If
                    If IsDBNull(.Fields("lngLoginCount").Value) Then
                        cUsr.LoginCount = -1
                    Else
                        cUsr.LoginCount = .Fields("lngLoginCount").Value
                    End If
                    ' The only date column gets a fixed date literal as its default, so a null
                    ' dtmLastLoggedIn still produces a valid date in LastLoggedIn.
                    If IsDBNull(.Fields("dtmLastLoggedIn").Value) Then
                        cUsr.LastLoggedIn = #1/1/1800#
                    Else
                        cUsr.LastLoggedIn = .Fields("dtmLastLoggedIn").Value
                    End If
                    If IsDBNull(.Fields("blnRTIUIEnabled").Value) Then
                        cUsr.RTIUIEnabled = False
                    Else
                        cUsr.RTIUIEnabled = .Fields("blnRTIUIEnabled").Value
                    End If
                    If IsDBNull(.Fields("strHMRCExportFolderPath").Value) Then
                        cUsr.HMRCExportFolderPath = ""
                    Else
                        cUsr.HMRCExportFolderPath = .Fields("strHMRCExportFolderPath").Value
                    End If
                    If IsDBNull(.Fields("lngSearchField").Value) Then
                        cUsr.SearchField = -1
                    Else
                        cUsr.SearchField = .Fields("lngSearchField").Value
                    End If
                    If IsDBNull(.Fields("lngComparisonField").Value) Then
                        cUsr.ComparisonField = -1
                    Else
                        cUsr.ComparisonField = .Fields("lngComparisonField").Value
                    End If
                    If IsDBNull(.Fields("blnAutoGenerateEmpLetters").Value) Then
                        cUsr.AutoGenerateEmpLetters = False
                    Else
                        cUsr.AutoGenerateEmpLetters = .Fields("blnAutoGenerateEmpLetters").Value
                    End If
                    If IsDBNull(.Fields("blnProduceExportFilesAfterPayrollClosed").Value) Then
                        cUsr.ProduceExportFilesAfterPayrollClosed = False
                    Else
                        cUsr.ProduceExportFilesAfterPayrollClosed = .Fields("blnProduceExportFilesAfterPayrollClosed").Value
                    End If
                    If IsDBNull(.Fields("strDisplayName").Value) Then
                        cUsr.DisplayName = ""
                    Else
                        cUsr.DisplayName = .Fields("strDisplayName").Value
                    End If
                    ' The last mapped column; a new column needs its own IsDBNull block above
                    ' MoveNext and a matching clsUser property.
                    If IsDBNull(.Fields("lngFKRole").Value) Then
                        cUsr.FKRole = -1
                    Else
                        cUsr.FKRole = .Fields("lngFKRole").Value
                    End If
                    ' MoveNext has to stay the final step of the loop: without it EOF is never
                    ' reached and the same row would be added again on every pass.
                    .MoveNext()
                Loop
                cUsr = Nothing
                ' True is set only after the loop has finished, so it signals that the recordset
                ' was not at BOF when checked and that every row up to EOF was copied.
                CopyRstToCollForUser = True
            Else
                ' The False path still falls through to the assignment below, so callers get an
                ' empty collection rather than their previous one.
                CopyRstToCollForUser = False
            End If
        End With
        ' The finished collection is handed back only here, after all rows are copied, so a caller
        ' never sees a half-filled collection from a re-raised error.
        rcol = col
        cUsr = Nothing
        col = Nothing
        Exit Function

Err_Handler:
    ' Only error 3265, a column name not found in the recordset's Fields, is handled locally;
    ' every other number falls through to the re-raise below.
    Select Case Err.Number
        Case 3265   'Item cannot be found in the collection corresponding to the requested name or ordinal
            ' Resume Next continues with the statement after the one that failed, so a recordset
            ' lacking one of the named columns does not stop the copy of the remaining columns and
            ' rows.
            Resume Next
    End Select
    With Err
        ' The source is renamed only when the error came from this application itself, so errors
        ' raised by ADO or other components keep their own source when passed on.
        If UCase(.Source) = UCase(My.Application.Info.Title) Then
            .Source = "clsQTACBL.CopyRstToCollForUser"
        End If
        ' The error is raised again with its original number and description, which ends this
        ' function and returns control to the caller's handler without assigning rcol.
        .Raise(.Number, .Source, .Description)
    End With
    Exit Function

    End Function
End Class
