Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmCompanyUpdate
    Inherits System.Windows.Forms.Form

    Private mlngImportExportOption As qgImportExportOption
    Private mblnNewCompanyCreated As Boolean
    ''' <summary>
    ''' The company and employee CSV text passed to CSVCompanyImportSimplicity. Nothing while a
    ''' company.csv file is imported.
    ''' </summary>
    Private mstrCompanyCSV As String
    Private mstrStaffCSV As String

    ''' <summary>
    ''' Chooses the job the form runs: the company update import, the company export or the
    ''' employee YTD export. The caller sets it before ShowDialog.
    ''' </summary>
    Public Property ImportExportOption() As qgImportExportOption
        Get
            ImportExportOption = mlngImportExportOption
        End Get
        Set(ByVal Value As qgImportExportOption)
            mlngImportExportOption = Value
        End Set
    End Property

    ''' <summary>
    ''' True once the import has created a company, so the caller refreshes its company combo.
    ''' </summary>
    Public Property NewCompanyCreated() As Boolean
        Get
            NewCompanyCreated = mblnNewCompanyCreated
        End Get
        Set(ByVal Value As Boolean)
            mblnNewCompanyCreated = Value
        End Set
    End Property

    ''' <summary>
    ''' Imports one company and its employees from CSV text (ProcessSimplicityTables builds it from
    ''' tblTempCompany and tblTempEmployee) in the same way as the company.csv and Employee.csv
    ''' import. A company that does not exist yet is created.
    ''' </summary>
    Public Function CSVCompanyImportSimplicity(ByVal vstrCompanyCSV As String, ByVal vstrStaffCSV As String) As Boolean

        On Error GoTo PROC_ERR

        mstrCompanyCSV = vstrCompanyCSV
        mstrStaffCSV = vstrStaffCSV
        chkCreateNewCompanies.CheckState = CheckState.Checked

        CSVCompanyImportSimplicity = CSVCompanyImport("")

        mstrCompanyCSV = Nothing
        mstrStaffCSV = Nothing

        Exit Function

PROC_ERR:
        mstrCompanyCSV = Nothing
        mstrStaffCSV = Nothing
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompanyUpdate.CSVCompanyImportSimplicity"
        Call Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Opens the company CSV: the text given to CSVCompanyImportSimplicity, else the file.
    ''' </summary>
    Private Function OpenCompanyCSV(ByVal vstrFilePath As String) As System.IO.StreamReader

        If mstrCompanyCSV Is Nothing Then
            OpenCompanyCSV = System.IO.File.OpenText(vstrFilePath)
        Else
            OpenCompanyCSV = New System.IO.StreamReader(New System.IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(mstrCompanyCSV)))
        End If

    End Function

    ''' <summary>
    ''' Adds an audit row for the company to rcolAudits; CSVCompanyImport inserts them all at the end.
    ''' </summary>
    Private Function AddAudit(ByRef rcolAudits As clsAudits, _
                              ByVal vlngCompany As Integer, _
                              ByVal vstrChangeDescription As String, _
                              ByVal vstrNewValue As String) As Boolean

        On Error GoTo ErrLabel

        Dim objAudit As clsAudit

        objAudit = rcolAudits.Add()
        With objAudit
            .FKEmployee = -1
            .FKCompany = vlngCompany
            .DateChanged = Today
            .TimeChanged = TimeOfDay
            .ChangeDescription = vstrChangeDescription
            .NewValue = vstrNewValue
        End With

        AddAudit = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompanyUpdate.AddAudit"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
