' Copies rows from an ADO recordset into typed collections for three kinds of record: user-company
' links, user-employee links, and variant settings. Each function uses the same pattern. It builds
' a new collection, starts at the first row, adds one item per row, and sets each property from a
' column, replacing database nulls with a fixed default. It then hands the collection back through
' the ByRef argument. Option Strict Off lets each Object field value be assigned directly to a
' typed property, with conversion at run time.
Option Strict Off
Option Explicit On

Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Fills rcol with one clsUserCompany per recordset row and returns True, or returns False when
    ''' the recordset has no current row. Numeric key and RTI columns default to -1 when null, and
    ''' permission flags default to False.
    ''' </summary>
    Private Function CopyRstToCollForUserCompany(ByRef rst As ADODB.Recordset, ByRef rcol As clsUserCompanys) As Boolean
        On Error GoTo ErrLabel

        ' The collection is built locally and assigned to rcol only at the end, so the caller's
        ' previous collection is replaced, not appended to.
        Dim col As New clsUserCompanys
        Dim itm As New clsUserCompany
        With rst
            If Not .BOF Then
                ' MoveFirst rewinds the recordset so rows before the caller's current position are
                ' also copied. When the function finishes, the recordset is left at EOF.
                .MoveFirst()
                Do While Not .EOF
                    ' Each row starts with a new item taken from col.Add. The item is then filled
                    ' through itm.
                    itm = col.Add("")
                    ' A null key becomes -1. For example, a row whose lngFKCompany is null
                    ' produces an item with FKCompany = -1 and not an error.
                    If IsDBNull(.Fields("lngPKUserCompany").Value) Then
                        itm.PKUserCompany = -1
                    Else
                        itm.PKUserCompany = .Fields("lngPKUserCompany").Value
                    End If
                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        itm.FKUser = -1
                    Else
                        itm.FKUser = .Fields("lngFKUser").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        itm.FKCompany = -1
                    Else
                        itm.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    ' Each permission column that is null reads as False, so a null flag behaves
                    ' the same as an explicit False.
                    If IsDBNull(.Fields("blnEmployeeView").Value) Then
                        itm.EmployeeView = False
                    Else
                        itm.EmployeeView = .Fields("blnEmployeeView").Value
                    End If
                    If IsDBNull(.Fields("blnEmployeeEdit").Value) Then
                        itm.EmployeeEdit = False
                    Else
                        itm.EmployeeEdit = .Fields("blnEmployeeEdit").Value
                    End If
                    If IsDBNull(.Fields("blnEmployeeBackProcess").Value) Then
                        itm.EmployeeBackProcess = False
                    Else
                        itm.EmployeeBackProcess = .Fields("blnEmployeeBackProcess").Value
                    End If
                    If IsDBNull(.Fields("blnEmployeeDelete").Value) Then
                        itm.EmployeeDelete = False
                    Else
                        itm.EmployeeDelete = .Fields("blnEmployeeDelete").Value
                    End If
                    If IsDBNull(.Fields("blnCompanyView").Value) Then
                        itm.CompanyView = False
                    Else
                        itm.CompanyView = .Fields("blnCompanyView").Value
                    End If
                    If IsDBNull(.Fields("blnCompanyEdit").Value) Then
                        itm.CompanyEdit = False
                    Else
                        itm.CompanyEdit = .Fields("blnCompanyEdit").Value
                    End If
                    ' The two RTI action columns use the same -1 default as the key columns.
                    If IsDBNull(.Fields("lngRTIActionAfterPayslip").Value) Then
                        itm.RTIActionAfterPayslip = -1
                    Else
                        itm.RTIActionAfterPayslip = .Fields("lngRTIActionAfterPayslip").Value
                    End If
                    If IsDBNull(.Fields("lngRTIActionAfterP32").Value) Then
                        itm.RTIActionAfterP32 = -1
                    Else
                        itm.RTIActionAfterP32 = .Fields("lngRTIActionAfterP32").Value
                    End If
                    ' Without MoveNext the EOF test would never become True, and the loop would
                    ' add items forever.
                    .MoveNext()
                Loop
                itm = Nothing
                CopyRstToCollForUserCompany = True
            Else
                CopyRstToCollForUserCompany = False
            End If
        End With
        ' This runs in both branches, so rcol is always replaced when no error is raised. If an
        ' error is raised, rcol keeps whatever the caller passed in.
        rcol = col
        itm = Nothing
        col = Nothing
        Exit Function

ErrLabel:
        ' Error 3265 resumes at the statement after the failing one, so that step is skipped. The
        ' property involved keeps its earlier value, and the copy goes on.
        If Err.Number = 3265 Then
            Resume Next
        End If
        With Err
            ' The source is renamed only when it equals the application title, compared
            ' case-insensitively. Errors that come from another component keep their own source,
            ' and every error except 3265 is raised again to the caller.
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForUserCompany"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern as the user-company copy, for user-employee link rows. All three key columns
    ''' fall back to -1 when null, and the result is True only when the recordset has a current row
    ''' on entry.
    ''' </summary>
    Private Function CopyRstToCollForUserEmployee(ByRef rst As ADODB.Recordset, ByRef rcol As clsUserEmployees) As Boolean
        On Error GoTo ErrLabel

        Dim col As New clsUserEmployees
        Dim itm As New clsUserEmployee
        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    ' One new clsUserEmployee is added for each row before its fields are read.
                    itm = col.Add("")
                    If IsDBNull(.Fields("lngPKUserEmployee").Value) Then
                        itm.PKUserEmployee = -1
                    Else
                        itm.PKUserEmployee = .Fields("lngPKUserEmployee").Value
                    End If
                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        itm.FKUser = -1
                    Else
                        itm.FKUser = .Fields("lngFKUser").Value
                    End If
                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        itm.FKEmployee = -1
                    Else
                        itm.FKEmployee = .Fields("lngFKEmployee").Value
                    End If
                    ' Advancing here is what lets the EOF test end the loop.
                    .MoveNext()
                Loop
                itm = Nothing
                CopyRstToCollForUserEmployee = True
            Else
                CopyRstToCollForUserEmployee = False
            End If
        End With
        rcol = col
        itm = Nothing
        col = Nothing
        Exit Function

ErrLabel:
        ' This uses the same rule as the other functions: error 3265 skips the failing statement,
        ' and any other error is raised again with this function's name as the source.
        If Err.Number = 3265 Then
            Resume Next
        End If
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForUserEmployee"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Copies variant setting rows into a clsVariants collection. Null numeric columns become -1,
    ''' null flags become False, and null text columns become an empty string, so callers never see
    ''' DBNull.
    ''' </summary>
    Private Function CopyRstToCollForVariant(ByRef rst As ADODB.Recordset, ByRef rcol As clsVariants) As Boolean
        On Error GoTo ErrLabel

        Dim col As New clsVariants
        Dim itm As New clsVariant
        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    itm = col.Add("")
                    ' The key and the type both fall back to -1. A row with a null lngVariantType
                    ' gives VariantType = -1.
                    If IsDBNull(.Fields("lngPKVariant").Value) Then
                        itm.PKVariant = -1
                    Else
                        itm.PKVariant = .Fields("lngPKVariant").Value
                    End If
                    If IsDBNull(.Fields("lngVariantType").Value) Then
                        itm.VariantType = -1
                    Else
                        itm.VariantType = .Fields("lngVariantType").Value
                    End If
                    ' Null text becomes "". For example, a null strApplicationTitle gives
                    ' ApplicationTitle = "", so a caller cannot tell it apart from a stored empty
                    ' string.
                    If IsDBNull(.Fields("strApplicationTitle").Value) Then
                        itm.ApplicationTitle = ""
                    Else
                        itm.ApplicationTitle = .Fields("strApplicationTitle").Value
                    End If
                    ' The lock and link flags follow the False default, so a null lock column
                    ' reads as unlocked.
                    If IsDBNull(.Fields("blnEnableVPLink").Value) Then
                        itm.EnableVPLink = False
                    Else
                        itm.EnableVPLink = .Fields("blnEnableVPLink").Value
                    End If
                    If IsDBNull(.Fields("strVPFileLocation").Value) Then
                        itm.VPFileLocation = ""
                    Else
                        itm.VPFileLocation = .Fields("strVPFileLocation").Value
                    End If
                    If IsDBNull(.Fields("blnVPImportLocked").Value) Then
                        itm.VPImportLocked = False
                    Else
                        itm.VPImportLocked = .Fields("blnVPImportLocked").Value
                    End If
                    If IsDBNull(.Fields("blnBatchImportLocked").Value) Then
                        itm.BatchImportLocked = False
                    Else
                        itm.BatchImportLocked = .Fields("blnBatchImportLocked").Value
                    End If
                    ' Together with the flag above, this reads a user name and a path from the
                    ' row, each defaulting to "" when null.
                    If IsDBNull(.Fields("strBatchLockedUser").Value) Then
                        itm.BatchLockedUser = ""
                    Else
                        itm.BatchLockedUser = .Fields("strBatchLockedUser").Value
                    End If
                    If IsDBNull(.Fields("strBatchPath").Value) Then
                        itm.BatchPath = ""
                    Else
                        itm.BatchPath = .Fields("strBatchPath").Value
                    End If
                    If IsDBNull(.Fields("strImportFilePath").Value) Then
                        itm.ImportFilePath = ""
                    Else
                        itm.ImportFilePath = .Fields("strImportFilePath").Value
                    End If
                    If IsDBNull(.Fields("strPaySSFilePath").Value) Then
                        itm.PaySSFilePath = ""
                    Else
                        itm.PaySSFilePath = .Fields("strPaySSFilePath").Value
                    End If
                    If IsDBNull(.Fields("strCSVEmployeeImportPath").Value) Then
                        itm.CSVEmployeeImportPath = ""
                    Else
                        itm.CSVEmployeeImportPath = .Fields("strCSVEmployeeImportPath").Value
                    End If
                    If IsDBNull(.Fields("strCSVCompanyExportPath").Value) Then
                        itm.CSVCompanyExportPath = ""
                    Else
                        itm.CSVCompanyExportPath = .Fields("strCSVCompanyExportPath").Value
                    End If
                    If IsDBNull(.Fields("strCompanyName").Value) Then
                        itm.CompanyName = ""
                    Else
                        itm.CompanyName = .Fields("strCompanyName").Value
                    End If
                    If IsDBNull(.Fields("strTelephoneNumber").Value) Then
                        itm.TelephoneNumber = ""
                    Else
                        itm.TelephoneNumber = .Fields("strTelephoneNumber").Value
                    End If
                    If IsDBNull(.Fields("strRenewWebsite").Value) Then
                        itm.RenewWebsite = ""
                    Else
                        itm.RenewWebsite = .Fields("strRenewWebsite").Value
                    End If
                    ' The column name strOrderformWebsite differs in case from the property
                    ' OrderFormWebsite. The property name is only a VB identifier and has no
                    ' effect on the column lookup.
                    If IsDBNull(.Fields("strOrderformWebsite").Value) Then
                        itm.OrderFormWebsite = ""
                    Else
                        itm.OrderFormWebsite = .Fields("strOrderformWebsite").Value
                    End If
                    If IsDBNull(.Fields("strBulletinWebsite").Value) Then
                        itm.BulletinWebsite = ""
                    Else
                        itm.BulletinWebsite = .Fields("strBulletinWebsite").Value
                    End If
                    ' Moving to the next row before the loop test is what ends the loop at EOF.
                    .MoveNext()
                Loop
                itm = Nothing
                CopyRstToCollForVariant = True
            Else
                CopyRstToCollForVariant = False
            End If
        End With
        rcol = col
        itm = Nothing
        col = Nothing
        Exit Function

ErrLabel:
        ' Error 3265 skips only the statement that failed. Every other error is raised again, and
        ' its source is set to this function's name when the source was the application title.
        If Err.Number = 3265 Then
            Resume Next
        End If
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForVariant"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
