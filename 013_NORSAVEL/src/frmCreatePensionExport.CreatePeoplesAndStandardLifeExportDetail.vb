' Defines the column layout of pension export files by writing one detail row per output column
' through InsertPensionExportDetailRow, each tied to a parent export and to a header, detail or
' trailer group. The first function lays out a full header, per-employee detail and trailer record
' set, while the second writes a single row. Both return 1 when every insert finishes and 0 when
' any insert throws. Callers pass in the export and group keys the rows belong to and must check
' the returned value rather than expect an exception.
Imports NORMEVEX
Imports BRASAVEL
Partial Public Class frmCreatePensionExport
    Inherits Form


    ''' <summary>
    ''' Arguments to each insert are, in order: export key, source field label ("[User Defined]"
    ''' where no source field is named), output column label, fixed value, column position, owning
    ''' group key and a date format string. Positions run 1 to 41 without restarting per group, so
    ''' header columns take 1–5, detail columns 6–39 and trailer columns 40–41. Adding a column in
    ''' the middle therefore shifts every position after it.
    ''' </summary>
    Private Function CreatePeoplesPensionExportDetail(ByVal vlngPKPensionExport As Integer, ByVal vlngPKPensionExportGroupHeader As Integer, ByVal vlngPKPensionExportGroupDetail As Integer, ByVal vlngPKPensionExportGroupTrailer As Integer) As Integer

        ' Starts as success; only the Catch block lowers it to 0.
        Dim i As Integer = 1
        Dim strReturn As String = ""

        Try

            'Header Record
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "Record type", "H", 1, vlngPKPensionExportGroupHeader, "") 'Production of header record only
            ' A blank fixed value with a "[User Defined]" source gives this column no literal
            ' content, unlike the record-type column above it, which carries "H".
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "Unique id", "", 2, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "PRP Start Date", "Earnings Period Start Date", "", 3, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "PRP End Date", "Earnings Period End Date", "", 4, vlngPKPensionExportGroupHeader, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "File type", "", 5, vlngPKPensionExportGroupHeader, "")

            'Record Type and those below to be populated for Detail Record
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "Record type", "D", 6, vlngPKPensionExportGroupDetail, "") 'Production of detail records only
            InsertPensionExportDetailRow(vlngPKPensionExport, "Title", "Title", "", 7, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Gender", "Gender", "", 8, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Forename", "Forename 1", "", 9, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Forename 2", "Forename 2", "", 10, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Surname", "Surname", "", 11, vlngPKPensionExportGroupDetail, "")
            ' A format string is passed only for date columns; every other column passes an empty
            ' string.
            InsertPensionExportDetailRow(vlngPKPensionExport, "Date of Birth", "Date of Birth", "", 12, vlngPKPensionExportGroupDetail, "dd/MM/yyyy")

            'Mandatory fields to be populated for Detail Record
            InsertPensionExportDetailRow(vlngPKPensionExport, "NI Number", "National Insurance Number ", "", 13, vlngPKPensionExportGroupDetail, "")
            ' Like the other "[User Defined]" columns, this one names no source field, so its
            ' value is not tied to a named field.
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "Unique Identifier", "", 14, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Address Line 1", "Address 1", "", 15, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Address Line 2", "Address 2", "", 16, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Address Line 3", "Address 3", "", 17, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Address Line 4", "Address 4", "", 18, vlngPKPensionExportGroupDetail, "")
            'Address 5 to be populated for Detail Record
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "Address 5", "", 19, vlngPKPensionExportGroupDetail, "")

            InsertPensionExportDetailRow(vlngPKPensionExport, "Phone Number 1", "Home phone number", "", 20, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Phone Number 2", "Mobile phone", "", 21, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Email Address", "Personal email address", "", 22, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Join Date", "Employment start date", "", 23, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "New started/leaver flag", "", 24, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "Employment Ended", "", 25, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "AE worker group ID", "", 26, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "AE Status", "", 27, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "AE Date", "", 28, vlngPKPensionExportGroupDetail, "dd/MM/yyyy")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Scheme Join Date", "Scheme join date", "", 29, vlngPKPensionExportGroupDetail, "dd/MM/yyyy")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Opt Out Date", "Opt out date", "", 30, vlngPKPensionExportGroupDetail, "dd/MM/yyyy")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Opt In Date", "Opt in date", "", 31, vlngPKPensionExportGroupDetail, "dd/MM/yyyy")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Total Gross Pay This Period", "Total earnings per PRP", "", 32, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Qualifying Earnings This Period", "Pensionable earnings per PRP", "", 33, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Employer Contribution Amount This Period", "Employer pension contributions", "", 34, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "Employee Contribution Amount This Period", "Employee pension contributions", "", 35, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "Missing/partial pension code", "", 36, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "EAC/ELC premium", "", 37, vlngPKPensionExportGroupDetail, "")
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "Date information about AE received", "", 38, vlngPKPensionExportGroupDetail, "")
            ' Last detail column, at position 39; the trailer group starts immediately at 40.
            InsertPensionExportDetailRow(vlngPKPensionExport, "Postponement End Date", "Deferral Date", "", 39, vlngPKPensionExportGroupDetail, "dd/MM/yyyy")

            ' Trailer Record
            InsertPensionExportDetailRow(vlngPKPensionExport, "[User Defined]", "Record type", "T", 40, vlngPKPensionExportGroupTrailer, "") 'Production of Trailer record only
            ' The trailer holds two columns: the literal "T" record type and the contributions
            ' total, giving 41 rows in all.
            InsertPensionExportDetailRow(vlngPKPensionExport, "Total Contributions", "Contributions total", "", 41, vlngPKPensionExportGroupTrailer, "")

        Catch ex As Exception
            ' An exception from any insert stops the sequence there, so the later columns are not
            ' inserted and the caller sees 0.
            i = 0
        Finally
            ' Assigning to the function name inside Finally sets the return value on both the
            ' success and the failure path.
            CreatePeoplesPensionExportDetail = i
        End Try

    End Function

    'As per requirement for CORE-34149 Standard life:Changes to pension export file
    Private Function CreateStandardLifePensionExportDetail(ByVal vlngPKPensionExport As Integer, ByVal vlngPKPensionExportGroupHeader As Integer, ByVal vlngPKPensionExportGroupDetail As Integer, ByVal vlngPKPensionExportGroupTrailer As Integer) As Integer

        ' Same flag convention as the first function: 1 unless the insert throws.
        Dim i As Integer = 1
        Dim strReturn As String = ""

        Try

            ' Only one row is written, in the header group at position 1, with the fixed value
            ' "Employee ID"; no detail or trailer rows are inserted by this function.
            InsertPensionExportDetailRow(vlngPKPensionExport, "Record type", "Employee ID", "Employee ID", 1, vlngPKPensionExportGroupHeader, "")

        Catch ex As Exception
            i = 0
        Finally
            ' Returns 1 or 0 the same way as the first function, through Finally.
            CreateStandardLifePensionExportDetail = i
        End Try

    End Function

End Class
