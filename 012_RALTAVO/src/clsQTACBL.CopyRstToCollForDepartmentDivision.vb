' Copies rows from ADODB recordsets into typed collections of business objects: default
' user-management permission flags, departments, department costing allocations and divisions.
' Each private function follows the same steps. It rewinds the recordset and walks it to EOF. For
' each row it asks the collection's Add for a new item and fills that item field by field, putting
' a fixed default in place of any database null. It then hands the filled collection back through
' the ByRef parameter. All four share one error convention: a field missing from the recordset is
' skipped, and any other error is raised again under the procedure's name.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System
Imports Microsoft.VisualBasic
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Fills rcol with one clsDefaultUserManagement per row. Each permission flag that is null in
    ''' the database becomes False, so a null never grants access. Returns True if the recordset had
    ''' a current row to start from, otherwise False.
    ''' </summary>
    Private Function CopyRstToCollForDefaultUserManagement(ByRef rst As Recordset, ByRef rcol As clsDefaultUserManagements) As Boolean
        On Error GoTo Err_PROC

        Const PROC_NAME As String = "clsQTACBL.CopyRstToCollForDefaultUserManagement"

        Dim lcol As clsDefaultUserManagements
        Dim lobj As clsDefaultUserManagement
        Dim rstTemp As Recordset

        lcol = New clsDefaultUserManagements
        lobj = New clsDefaultUserManagement
        ' rstTemp refers to the caller's recordset object, not a copy, so MoveFirst and MoveNext
        ' below move the caller's cursor too; when the function returns normally, rst is left at
        ' EOF.
        rstTemp = rst

        ' An empty recordset reports BOF, so that case skips the loop and returns False with an
        ' empty collection. If the check were removed, MoveFirst on an empty recordset would raise
        ' an error.
        If rstTemp.BOF = False Then
            rstTemp.MoveFirst()
        Do While rstTemp.EOF = False
            ' Add("") creates the item and stores it in lcol, then returns it. Setting properties
            ' on lobj therefore changes the object held in the collection.
            lobj = lcol.Add("")

            ' A null primary key becomes -1, so callers can tell "no key" apart from any real key
            ' value.
            If IsDBNull(rstTemp.Fields("lngPKDefaultUserManagement").Value) Then
                lobj.PKDefaultUserManagement = -1
            Else
                lobj.PKDefaultUserManagement = rstTemp.Fields("lngPKDefaultUserManagement").Value
            End If

            ' Every bln column follows this pattern: a null value becomes False, and any other
            ' value is assigned as stored.
            If IsDBNull(rstTemp.Fields("blnChangeEmployee").Value) Then
                lobj.ChangeEmployee = False
            Else
                lobj.ChangeEmployee = rstTemp.Fields("blnChangeEmployee").Value
            End If

            If IsDBNull(rstTemp.Fields("blnDeleteEmployee").Value) Then
                lobj.DeleteEmployee = False
            Else
                lobj.DeleteEmployee = rstTemp.Fields("blnDeleteEmployee").Value
            End If

            If IsDBNull(rstTemp.Fields("blnViewEmployee").Value) Then
                lobj.ViewEmployee = False
            Else
                lobj.ViewEmployee = rstTemp.Fields("blnViewEmployee").Value
            End If

            If IsDBNull(rstTemp.Fields("blnBackProcessEmployee").Value) Then
                lobj.BackProcessEmployee = False
            Else
                lobj.BackProcessEmployee = rstTemp.Fields("blnBackProcessEmployee").Value
            End If

            If IsDBNull(rstTemp.Fields("blnViewCompany").Value) Then
                lobj.ViewCompany = False
            Else
                lobj.ViewCompany = rstTemp.Fields("blnViewCompany").Value
            End If

            If IsDBNull(rstTemp.Fields("blnChangeCompany").Value) Then
                lobj.ChangeCompany = False
            Else
                lobj.ChangeCompany = rstTemp.Fields("blnChangeCompany").Value
            End If

            If IsDBNull(rstTemp.Fields("blnFBI").Value) Then
                lobj.FBI = False
            Else
                lobj.FBI = rstTemp.Fields("blnFBI").Value
            End If

            If IsDBNull(rstTemp.Fields("blnSupervisor").Value) Then
                lobj.Supervisor = False
            Else
                lobj.Supervisor = rstTemp.Fields("blnSupervisor").Value
            End If

            If IsDBNull(rstTemp.Fields("blnAllowPayrollMode").Value) Then
                lobj.AllowPayrollMode = False
            Else
                lobj.AllowPayrollMode = rstTemp.Fields("blnAllowPayrollMode").Value
            End If

            If IsDBNull(rstTemp.Fields("blnShowReportSelection").Value) Then
                lobj.ShowReportSelection = False
            Else
                lobj.ShowReportSelection = rstTemp.Fields("blnShowReportSelection").Value
            End If

            If IsDBNull(rstTemp.Fields("blnCreateCompanies").Value) Then
                lobj.CreateCompanies = False
            Else
                lobj.CreateCompanies = rstTemp.Fields("blnCreateCompanies").Value
            End If

            If IsDBNull(rstTemp.Fields("blnBackupAllowed").Value) Then
                lobj.BackupAllowed = False
            Else
                lobj.BackupAllowed = rstTemp.Fields("blnBackupAllowed").Value
            End If

            If IsDBNull(rstTemp.Fields("blnHideBulletinMsg").Value) Then
                lobj.HideBulletinMsg = False
            Else
                lobj.HideBulletinMsg = rstTemp.Fields("blnHideBulletinMsg").Value
            End If

            ' Without MoveNext the loop would never reach EOF and would keep adding items for the
            ' same row.
            rstTemp.MoveNext()
        Loop
        lobj = Nothing
        CopyRstToCollForDefaultUserManagement = True
        Else
            CopyRstToCollForDefaultUserManagement = False
        End If

        rstTemp = Nothing

        ' rcol is assigned in both branches. On a False result the caller therefore gets an empty
        ' collection, not its previous contents.
        rcol = lcol
        lobj = Nothing
        lcol = Nothing

        Exit Function

Err_PROC:
        Dim lerr As ErrObject
        lerr = Err

        ' 3265 is ADO's "item not found in this collection" error, which is raised when a named
        ' field is absent. Resume Next continues after the failing statement, so a recordset that
        ' lacks a column still produces items. The missing property is left unset.
        If (Err.Number = 3265) Then
            Resume Next
        End If

        ' Errors that carry the application title as their source are relabelled with PROC_NAME,
        ' so the caller can see which copy routine failed. The comparison ignores case. The
        ' original number and description are kept.
        If UCase(lerr.Source) = UCase(My.Application.Info.Title) Then lerr.Source = PROC_NAME
        lerr.Raise(Err.Number, lerr.Source, Err.Description)

        lerr = Nothing

    End Function

    ''' <summary>
    ''' Builds one clsDepartment per row, holding keys, the Modifiable flag, the name, the short
    ''' code and the GL code. It uses the same rewind, loop and return rules as the user-management
    ''' copy.
    ''' </summary>
    Private Function CopyRstToCollForDepartment(ByRef rst As Recordset, ByRef rcol As clsDepartments) As Boolean
        On Error GoTo Err_PROC

        Const PROC_NAME As String = "clsQTACBL.CopyRstToCollForDepartment"

        Dim lcol As clsDepartments
        Dim lobj As clsDepartment
        Dim rstTemp As Recordset

        lcol = New clsDepartments
        lobj = New clsDepartment
        rstTemp = rst

        If rstTemp.BOF = False Then
            rstTemp.MoveFirst()
        Do While rstTemp.EOF = False
            lobj = lcol.Add("")

            If IsDBNull(rstTemp.Fields("lngPKDepartment").Value) Then
                lobj.PKDepartment = -1
            Else
                lobj.PKDepartment = rstTemp.Fields("lngPKDepartment").Value
            End If

            ' A null company foreign key becomes -1, the same sentinel used for the primary key.
            If IsDBNull(rstTemp.Fields("lngFKCompany").Value) Then
                lobj.FKCompany = -1
            Else
                lobj.FKCompany = rstTemp.Fields("lngFKCompany").Value
            End If

            If IsDBNull(rstTemp.Fields("blnModifiable").Value) Then
                lobj.Modifiable = False
            Else
                lobj.Modifiable = rstTemp.Fields("blnModifiable").Value
            End If

            ' Each str column that is null becomes an empty string, so callers can use the text
            ' properties without first checking for DBNull.
            If IsDBNull(rstTemp.Fields("strDepartmentName").Value) Then
                lobj.DepartmentName = ""
            Else
                lobj.DepartmentName = rstTemp.Fields("strDepartmentName").Value
            End If

            If IsDBNull(rstTemp.Fields("strShortCode").Value) Then
                lobj.ShortCode = ""
            Else
                lobj.ShortCode = rstTemp.Fields("strShortCode").Value
            End If

            If IsDBNull(rstTemp.Fields("strDepartmentGLCode").Value) Then
                lobj.DepartmentGLCode = ""
            Else
                lobj.DepartmentGLCode = rstTemp.Fields("strDepartmentGLCode").Value
            End If

            rstTemp.MoveNext()
        Loop

        lobj = Nothing
        CopyRstToCollForDepartment = True
        Else
            CopyRstToCollForDepartment = False
        End If

        rstTemp = Nothing

        ' As in the other routines, the caller receives lcol even when the recordset was empty.
        rcol = lcol
        lobj = Nothing
        lcol = Nothing

        Exit Function

Err_PROC:
        Dim lerr As ErrObject
        lerr = Err

        ' Columns that are absent are skipped in the same way, so partial SELECT lists still load.
        If (Err.Number = 3265) Then
            Resume Next
        End If

        If UCase(lerr.Source) = UCase(My.Application.Info.Title) Then lerr.Source = PROC_NAME
        lerr.Raise(Err.Number, lerr.Source, Err.Description)

        lerr = Nothing

    End Function

    ''' <summary>
    ''' Builds one clsDepartmentCosting per row. Each row links an employee to a department and
    ''' gives an allocation percentage and a department index. Null keys and a null index become -1,
    ''' and a null percentage becomes 0.
    ''' </summary>
    Private Function CopyRstToCollForDepartmentCosting(ByRef rst As Recordset, ByRef rcol As clsDepartmentCostings) As Boolean
        On Error GoTo Err_PROC

        Const PROC_NAME As String = "clsQTACBL.CopyRstToCollForDepartmentCosting"

        Dim lcol As clsDepartmentCostings
        Dim lobj As clsDepartmentCosting
        Dim rstTemp As Recordset

        lcol = New clsDepartmentCostings
        lobj = New clsDepartmentCosting
        rstTemp = rst

        If rstTemp.BOF = False Then
            rstTemp.MoveFirst()
        Do While rstTemp.EOF = False
            lobj = lcol.Add("")

            If IsDBNull(rstTemp.Fields("lngPKDepartmentCosting").Value) Then
                lobj.PKDepartmentCosting = -1
            Else
                lobj.PKDepartmentCosting = rstTemp.Fields("lngPKDepartmentCosting").Value
            End If

            If IsDBNull(rstTemp.Fields("lngFKEmployee").Value) Then
                lobj.FKEmployee = -1
            Else
                lobj.FKEmployee = rstTemp.Fields("lngFKEmployee").Value
            End If

            If IsDBNull(rstTemp.Fields("lngFKDepartment").Value) Then
                lobj.FKDepartment = -1
            Else
                lobj.FKDepartment = rstTemp.Fields("lngFKDepartment").Value
            End If

            ' A null allocation becomes 0 rather than -1. Any code that adds up the percentages
            ' for an employee then simply ignores such a row; for example, 60, null and 40 add up
            ' to 100.
            If IsDBNull(rstTemp.Fields("dblAllocationPercentage").Value) Then
                lobj.AllocationPercentage = 0
            Else
                lobj.AllocationPercentage = rstTemp.Fields("dblAllocationPercentage").Value
            End If

            ' A null index becomes -1, so it cannot be confused with a real index value.
            If IsDBNull(rstTemp.Fields("lngDepartmentIndex").Value) Then
                lobj.DepartmentIndex = -1
            Else
                lobj.DepartmentIndex = rstTemp.Fields("lngDepartmentIndex").Value
            End If

            rstTemp.MoveNext()
        Loop

        lobj = Nothing
        CopyRstToCollForDepartmentCosting = True
        Else
            CopyRstToCollForDepartmentCosting = False
        End If

        rstTemp = Nothing

        rcol = lcol
        lobj = Nothing
        lcol = Nothing

        Exit Function

Err_PROC:
        Dim lerr As ErrObject
        lerr = Err

        ' Apart from ADO's missing-field error, every error goes on to the relabel-and-raise step
        ' below.
        If (Err.Number = 3265) Then
            Resume Next
        End If

        If UCase(lerr.Source) = UCase(My.Application.Info.Title) Then lerr.Source = PROC_NAME
        lerr.Raise(Err.Number, lerr.Source, Err.Description)

        lerr = Nothing

    End Function

    ''' <summary>
    ''' Builds one clsDivision per row. It has the same fields as a department plus LogoLocation,
    ''' and follows the same rules for null defaults, the BOF check and the returned collection.
    ''' </summary>
    Private Function CopyRstToCollForDivision(ByRef rst As Recordset, ByRef rcol As clsDivisions) As Boolean
        On Error GoTo Err_PROC

        Const PROC_NAME As String = "clsQTACBL.CopyRstToCollForDivision"

        Dim lcol As clsDivisions
        Dim lobj As clsDivision
        Dim rstTemp As Recordset

        lcol = New clsDivisions
        lobj = New clsDivision
        rstTemp = rst

        If rstTemp.BOF = False Then
            rstTemp.MoveFirst()
        Do While rstTemp.EOF = False
            lobj = lcol.Add("")

            If IsDBNull(rstTemp.Fields("lngPKDivision").Value) Then
                lobj.PKDivision = -1
            Else
                lobj.PKDivision = rstTemp.Fields("lngPKDivision").Value
            End If

            If IsDBNull(rstTemp.Fields("lngFKCompany").Value) Then
                lobj.FKCompany = -1
            Else
                lobj.FKCompany = rstTemp.Fields("lngFKCompany").Value
            End If

            If IsDBNull(rstTemp.Fields("blnModifiable").Value) Then
                lobj.Modifiable = False
            Else
                lobj.Modifiable = rstTemp.Fields("blnModifiable").Value
            End If

            If IsDBNull(rstTemp.Fields("strDivisionName").Value) Then
                lobj.DivisionName = ""
            Else
                lobj.DivisionName = rstTemp.Fields("strDivisionName").Value
            End If

            If IsDBNull(rstTemp.Fields("strShortCode").Value) Then
                lobj.ShortCode = ""
            Else
                lobj.ShortCode = rstTemp.Fields("strShortCode").Value
            End If

            If IsDBNull(rstTemp.Fields("strDivisionGLCode").Value) Then
                lobj.DivisionGLCode = ""
            Else
                lobj.DivisionGLCode = rstTemp.Fields("strDivisionGLCode").Value
            End If

            ' A null logo location becomes an empty string, the same default as the other text
            ' columns.
            If IsDBNull(rstTemp.Fields("strLogoLocation").Value) Then
                lobj.LogoLocation = ""
            Else
                lobj.LogoLocation = rstTemp.Fields("strLogoLocation").Value
            End If

            rstTemp.MoveNext()
        Loop

        lobj = Nothing
        CopyRstToCollForDivision = True
        Else
            CopyRstToCollForDivision = False
        End If

        rstTemp = Nothing

        ' The collection is handed over before the local references are cleared, so the caller
        ' keeps the items.
        rcol = lcol
        lobj = Nothing
        lcol = Nothing

        Exit Function

Err_PROC:
        Dim lerr As ErrObject
        lerr = Err

        ' A missing column is handled as in the other routines: the copy continues with the
        ' following statement.
        If (Err.Number = 3265) Then
            Resume Next
        End If

        ' The error is raised again to the caller with PROC_NAME as its source, unless it already
        ' came from another source.
        If UCase(lerr.Source) = UCase(My.Application.Info.Title) Then lerr.Source = PROC_NAME
        lerr.Raise(Err.Number, lerr.Source, Err.Description)

        lerr = Nothing

    End Function

End Class
