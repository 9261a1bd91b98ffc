' Copies ADODB query results into typed collections for report message links, report FPS
' submissions, average weekly earnings and EYUNI rows, and builds input parameter lists on ADODB
' commands for the last three of these. Each CopyRstToColl function walks the recordset from its
' first row, adds one item per row with col.Add("") and fills it field by field, putting a fixed
' default in place of any DB null. Each Append function adds input parameters in a fixed order to
' the caller's command from one object's properties. So a command whose query text expects them in
' that order can be run against the same fields the copy reads back. Option Strict Off lets the
' Object returned by Field.Value be assigned to typed properties without explicit casts.
Option Strict Off
Option Explicit On

Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum
Imports System
Imports System.Math
Imports VB = Microsoft.VisualBasic


Partial Public Class clsQTACBL


    ''' <summary>
    ''' Builds a new clsReportMessageLinks from every row of rst and hands it back through rcol,
    ''' which is replaced even when there are no rows; returns True if the recordset was not at BOF
    ''' on entry, so a freshly opened empty recordset gives False and an empty collection.
    ''' </summary>
    Private Function CopyRstToCollForReportMessageLink(ByRef rst As ADODB.Recordset, ByRef rcol As clsReportMessageLinks) As Boolean

        ' Any error other than 3265 is raised again to the caller, so a False result only ever
        ' means no rows, never a failure.
        On Error GoTo PROC_ERR

        Dim bDataPresent As Boolean
        Dim col As clsReportMessageLinks
        Dim obj As clsReportMessageLink

        col = New clsReportMessageLinks
        obj = New clsReportMessageLink

        With rst

            ' For a freshly opened recordset BOF is true only when it has no rows; MoveFirst then
            ' rewinds a cursor that the caller may have left part-way through.
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    ' Add returns the newly added item, which is then filled in place, so the
                    ' collection holds one item per row in recordset order.
                    obj = col.Add("")

                    ' Null keys become -1, which callers can test as "no value" because real keys
                    ' are read unchanged.
                    If IsDBNull(.Fields("lngPKReportMessageLink").Value) Then
                        obj.PKReportMessageLink = -1
                    Else
                        obj.PKReportMessageLink = .Fields("lngPKReportMessageLink").Value
                    End If

                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        obj.FKCompany = -1
                    Else
                        obj.FKCompany = .Fields("lngFKCompany").Value
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        obj.FKEmployee = -1
                    Else
                        obj.FKEmployee = .Fields("lngFKEmployee").Value
                    End If

                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        obj.FKUser = -1
                    Else
                        obj.FKUser = .Fields("lngFKUser").Value
                    End If

                    ' A null message becomes an empty string, so callers never receive Nothing
                    ' from Message.
                    If IsDBNull(.Fields("strMessage").Value) Then
                        obj.Message = ""
                    Else
                        obj.Message = .Fields("strMessage").Value
                    End If

                    .MoveNext()

                Loop
                obj = Nothing
                bDataPresent = True
            Else
                bDataPresent = False
            End If
        End With
        ' The collection is handed back before the local references are cleared; rcol keeps it
        ' alive.
        rcol = col
        obj = Nothing
        col = Nothing
        CopyRstToCollForReportMessageLink = bDataPresent
        Exit Function

PROC_ERR:
        ' Error 3265 is ADO's item-not-found error, raised here when a named field is absent from
        ' the recordset; Resume Next lets the copy carry on past that field instead of failing the
        ' whole read.
        If Err.Number = 3265 Then 'not in collection
            Resume Next
        Else
            ' Only errors whose Source is the application title, compared without regard to case,
            ' are relabelled with this method's name; errors from ADO or other components keep
            ' their own source.
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                Err.Source = "clsQTACBL.CopyRstToCollForReportMessageLink"
            End If
            ' Raising again from inside the handler passes the error up to the caller with its
            ' original number and description.
            Call Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    ''' <summary>
    ''' Adds seven input parameters to the caller's command, taken from one report FPS submission;
    ''' it always returns True when it finishes, and any failure is raised rather than returned.
    ''' </summary>
    Private Function AppendReportFPSSubmissionQueryParams(ByRef rcmdTorteTec As Command, vobjReportFPSSubmission As clsReportFPSSubmission) As Boolean

        On Error GoTo PROC_ERR

        Dim cmd As Command

        ' cmd refers to the same Command object as rcmdTorteTec, so the parameters land on the
        ' caller's command; calling this twice on one command appends a second set.
        cmd = rcmdTorteTec

        With cmd
            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, 0, vobjReportFPSSubmission.FKCompany))
            .Parameters.Append(.CreateParameter("lngFKUser:", adInteger, adParamInput, 0, vobjReportFPSSubmission.FKUser))
            ' Dates are sent as they stand, so an object filled by
            ' CopyRstToCollForReportFPSSubmission from a null date would send 1/1/1800 here rather
            ' than a null.
            .Parameters.Append(.CreateParameter("dtmLastFPSDateTime:", adDate, adParamInput, 0, vobjReportFPSSubmission.LastFPSDateTime))
            .Parameters.Append(.CreateParameter("dtmLastCalculationDateTime:", adDate, adParamInput, 0, vobjReportFPSSubmission.LastCalculationDateTime))
            ' Replaces a Nothing PayFrequency on the caller's own object with an empty string, so
            ' the string parameter always gets a value.
            If vobjReportFPSSubmission.PayFrequency Is Nothing Then vobjReportFPSSubmission.PayFrequency = ""
            ' PayFrequency is sent as a variable-length string parameter declared with size 20.
            .Parameters.Append(.CreateParameter("strPayFrequency:", adVarChar, adParamInput, 20, vobjReportFPSSubmission.PayFrequency))
            .Parameters.Append(.CreateParameter("lngFromPeriod:", adInteger, adParamInput, 0, vobjReportFPSSubmission.FromPeriod))
            .Parameters.Append(.CreateParameter("lngToPeriod:", adInteger, adParamInput, 0, vobjReportFPSSubmission.ToPeriod))

        End With

        AppendReportFPSSubmissionQueryParams = True

        Exit Function

PROC_ERR:
        ' Unlike the copy functions, this compares Source with the assembly name and is
        ' case-sensitive.
        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "clsQTACBL.AppendReportFPSSubmissionQueryParams"
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Builds a new clsReportFPSSubmissions from every row of rst and hands it back through rcol;
    ''' it returns True for a recordset with rows and False with an empty collection otherwise.
    ''' </summary>
    Private Function CopyRstToCollForReportFPSSubmission(ByRef rst As ADODB.Recordset, ByRef rcol As clsReportFPSSubmissions) As Boolean

        On Error GoTo PROC_ERR

        Dim bDataPresent As Boolean
        Dim col As clsReportFPSSubmissions
        Dim obj As clsReportFPSSubmission

        col = New clsReportFPSSubmissions
        obj = New clsReportFPSSubmission


        With rst

            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    obj = col.Add("")


                    If IsDBNull(.Fields("lngPKReportFPSSubmission").Value) Then
                        obj.PKReportFPSSubmission = -1
                    Else
                        obj.PKReportFPSSubmission = .Fields("lngPKReportFPSSubmission").Value
                    End If

                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        obj.FKCompany = -1
                    Else
                        obj.FKCompany = .Fields("lngFKCompany").Value
                    End If

                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        obj.FKUser = -1
                    Else
                        obj.FKUser = .Fields("lngFKUser").Value
                    End If

                    ' A null date becomes #1/1/1800#, which stands in for "no date" because the
                    ' property cannot hold a null; callers comparing dates should test for it.
                    If IsDBNull(.Fields("dtmLastFPSDateTime").Value) Then
                        obj.LastFPSDateTime = #1/1/1800#
                    Else
                        obj.LastFPSDateTime = .Fields("dtmLastFPSDateTime").Value
                    End If

                    If IsDBNull(.Fields("dtmLastCalculationDateTime").Value) Then
                        obj.LastCalculationDateTime = #1/1/1800#
                    Else
                        obj.LastCalculationDateTime = .Fields("dtmLastCalculationDateTime").Value
                    End If

                    If IsDBNull(.Fields("strPayFrequency").Value) Then
                        obj.PayFrequency = ""
                    Else
                        obj.PayFrequency = .Fields("strPayFrequency").Value
                    End If

                    ' Null period bounds become -1, the same marker used here for null keys.
                    If IsDBNull(.Fields("lngFromPeriod").Value) Then
                        obj.FromPeriod = -1
                    Else
                        obj.FromPeriod = .Fields("lngFromPeriod").Value
                    End If

                    If IsDBNull(.Fields("lngToPeriod").Value) Then
                        obj.ToPeriod = -1
                    Else
                        obj.ToPeriod = .Fields("lngToPeriod").Value
                    End If

                    .MoveNext()

                Loop
                ' bDataPresent is set only after the loop completes, so a raised error never
                ' returns True.
                obj = Nothing
                bDataPresent = True
            Else
                bDataPresent = False
            End If
        End With
        rcol = col
        obj = Nothing
        col = Nothing
        CopyRstToCollForReportFPSSubmission = bDataPresent
        Exit Function

PROC_ERR:
        If Err.Number = 3265 Then 'not in collection
            Resume Next
        Else
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                Err.Source = "clsQTACBL.CopyRstToCollForReportFPSSubmission"
            End If
            Call Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    ''' <summary>
    ''' Adds the employee, user, payslip date and gross pay of one average weekly earnings record as
    ''' input parameters on the caller's command, in that order.
    ''' </summary>
    Private Function AppendAverageWeeklyEarningsQueryParams(ByRef rcmdTorteTec As Command, vobjAverageWeeklyEarnings As clsAverageWeeklyEarnings) As Boolean

        On Error GoTo PROC_ERR

        Dim cmd As Command

        cmd = rcmdTorteTec

        With cmd
            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, 0, vobjAverageWeeklyEarnings.FKEmployee))
            .Parameters.Append(.CreateParameter("lngFKUser:", adInteger, adParamInput, 0, vobjAverageWeeklyEarnings.FKUser))
            .Parameters.Append(.CreateParameter("dtmPayslipDate:", adDate, adParamInput, 0, vobjAverageWeeklyEarnings.PayslipDate))
            ' Gross pay is sent as a double; a value read back by
            ' CopyRstToCollForAverageWeeklyEarnings from a null is sent as whatever Nothing became
            ' in GrossPay.
            .Parameters.Append(.CreateParameter("dblGrossPay:", adDouble, adParamInput, 0, vobjAverageWeeklyEarnings.GrossPay))
        End With

        AppendAverageWeeklyEarningsQueryParams = True

        Exit Function

PROC_ERR:
        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "clsQTACBL.AppendAverageWeeklyEarningsQueryParams"
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Builds a new clsAverageWeeklyEarningss from every row of rst and hands it back through rcol;
    ''' it returns True only when the recordset was not at BOF.
    ''' </summary>
    Private Function CopyRstToCollForAverageWeeklyEarnings(ByRef rst As ADODB.Recordset, ByRef rcol As clsAverageWeeklyEarningss) As Boolean

        On Error GoTo PROC_ERR

        Dim bDataPresent As Boolean
        Dim col As clsAverageWeeklyEarningss
        Dim obj As clsAverageWeeklyEarnings

        col = New clsAverageWeeklyEarningss
        obj = New clsAverageWeeklyEarnings


        With rst

            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    obj = col.Add("")


                    If IsDBNull(.Fields("lngPKAverageWeeklyEarnings").Value) Then
                        obj.PKAverageWeeklyEarnings = -1
                    Else
                        obj.PKAverageWeeklyEarnings = .Fields("lngPKAverageWeeklyEarnings").Value
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        obj.FKEmployee = -1
                    Else
                        obj.FKEmployee = .Fields("lngFKEmployee").Value
                    End If

                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        obj.FKUser = -1
                    Else
                        obj.FKUser = .Fields("lngFKUser").Value
                    End If

                    ' A null payslip date becomes #1/1/1800#, the same "no date" marker as the FPS
                    ' submission copy.
                    If IsDBNull(.Fields("dtmPayslipDate").Value) Then
                        obj.PayslipDate = #1/1/1800#
                    Else
                        obj.PayslipDate = .Fields("dtmPayslipDate").Value
                    End If

                    ' Unlike the other numeric fields in this file, a null gross pay is assigned
                    ' Nothing, and the property's type decides what value it then holds.
                    If IsDBNull(.Fields("dblGrossPay").Value) Then
                        obj.GrossPay = Nothing
                    Else
                        obj.GrossPay = .Fields("dblGrossPay").Value
                    End If

                    .MoveNext()

                Loop
                obj = Nothing
                bDataPresent = True
            Else
                bDataPresent = False
            End If
        End With
        rcol = col
        obj = Nothing
        col = Nothing
        CopyRstToCollForAverageWeeklyEarnings = bDataPresent
        Exit Function

PROC_ERR:
        ' Error 3265 from a missing field resumes at the next statement, and the error-source
        ' relabelling below follows the same rule as the other copy functions.
        If Err.Number = 3265 Then 'not in collection
            Resume Next
        Else
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                Err.Source = "clsQTACBL.CopyRstToCollForAverageWeeklyEarnings"
            End If
            Call Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    ''' <summary>
    ''' Builds a new clsEYUNIs from every row of rst and hands it back through rcol; it returns True
    ''' only when the recordset was not at BOF on entry.
    ''' </summary>
    Private Function CopyRstToCollForEYUNI(ByRef rst As ADODB.Recordset, ByRef rcol As clsEYUNIs) As Boolean

        On Error GoTo PROC_ERR

        Dim bDataPresent As Boolean
        Dim col As clsEYUNIs
        Dim obj As clsEYUNI

        col = New clsEYUNIs
        obj = New clsEYUNI


        With rst

            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF
                    obj = col.Add("")


                    ' Null key fields become -1, while the amounts below become 0, so a null
                    ' amount cannot be told apart from a stored zero after the copy.
                    If IsDBNull(.Fields("lngPKEYUNI").Value) Then
                        obj.PKEYUNI = -1
                    Else
                        obj.PKEYUNI = .Fields("lngPKEYUNI").Value
                    End If

                    If IsDBNull(.Fields("lngFKEYU").Value) Then
                        obj.FKEYU = -1
                    Else
                        obj.FKEYU = .Fields("lngFKEYU").Value
                    End If

                    If IsDBNull(.Fields("lngFKLUNICode").Value) Then
                        obj.FKLUNICode = -1
                    Else
                        obj.FKLUNICode = .Fields("lngFKLUNICode").Value
                    End If

                    ' Each of these amount columns is read as a double; a null becomes 0.
                    If IsDBNull(.Fields("dblUptoLEL").Value) Then
                        obj.UptoLEL = 0
                    Else
                        obj.UptoLEL = .Fields("dblUptoLEL").Value
                    End If

                    If IsDBNull(.Fields("dblLELtoPT").Value) Then
                        obj.LELtoPT = 0
                    Else
                        obj.LELtoPT = .Fields("dblLELtoPT").Value
                    End If

                    If IsDBNull(.Fields("dblPTtoUAP").Value) Then
                        obj.PTtoUAP = 0
                    Else
                        obj.PTtoUAP = .Fields("dblPTtoUAP").Value
                    End If

                    If IsDBNull(.Fields("dblUAPtoUEL").Value) Then
                        obj.UAPtoUEL = 0
                    Else
                        obj.UAPtoUEL = .Fields("dblUAPtoUEL").Value
                    End If

                    If IsDBNull(.Fields("dblEmployeeNI").Value) Then
                        obj.EmployeeNI = 0
                    Else
                        obj.EmployeeNI = .Fields("dblEmployeeNI").Value
                    End If

                    If IsDBNull(.Fields("dblEmployerNI").Value) Then
                        obj.EmployerNI = 0
                    Else
                        obj.EmployerNI = .Fields("dblEmployerNI").Value
                    End If

                    ' A null SCON becomes an empty string, matching the Nothing check in
                    ' AppendEYUNIQueryParams.
                    If IsDBNull(.Fields("strSCON").Value) Then
                        obj.SCON = ""
                    Else
                        obj.SCON = .Fields("strSCON").Value
                    End If

                    If IsDBNull(.Fields("dblGrossEarningsForNICs").Value) Then
                        obj.GrossEarningsForNICs = 0
                    Else
                        obj.GrossEarningsForNICs = .Fields("dblGrossEarningsForNICs").Value
                    End If

                    .MoveNext()

                Loop
                obj = Nothing
                bDataPresent = True
            Else
                bDataPresent = False
            End If
        End With
        ' rcol receives the new collection even when it is empty, so callers can iterate it
        ' without a Nothing check.
        rcol = col
        obj = Nothing
        col = Nothing
        CopyRstToCollForEYUNI = bDataPresent
        Exit Function

PROC_ERR:
        If Err.Number = 3265 Then 'not in collection
            Resume Next
        Else
            If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
                Err.Source = "clsQTACBL.CopyRstToCollForEYUNI"
            End If
            Call Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    ''' <summary>
    ''' Adds ten input parameters to the caller's command from one EYUNI object, leaving out
    ''' PKEYUNI, and always returns True on success.
    ''' </summary>
    Private Function AppendEYUNIQueryParams(ByRef rcmdTorteTec As Command, vobjEYUNI As clsEYUNI) As Boolean

        On Error GoTo PROC_ERR

        Dim cmd As Command

        ' cmd refers to the caller's Command object, so parameters already on it stay and these
        ' are appended after them.
        cmd = rcmdTorteTec

        With cmd
            .Parameters.Append(.CreateParameter("lngFKEYU:", adInteger, adParamInput, 0, vobjEYUNI.FKEYU))
            .Parameters.Append(.CreateParameter("lngFKLUNICode:", adInteger, adParamInput, 0, vobjEYUNI.FKLUNICode))
            ' The amounts below are sent as doubles, so values copied in as 0 from nulls are
            ' written back as 0.
            .Parameters.Append(.CreateParameter("dblUptoLEL:", adDouble, adParamInput, 0, vobjEYUNI.UptoLEL))
            .Parameters.Append(.CreateParameter("dblLELtoPT:", adDouble, adParamInput, 0, vobjEYUNI.LELtoPT))
            .Parameters.Append(.CreateParameter("dblPTtoUAP:", adDouble, adParamInput, 0, vobjEYUNI.PTtoUAP))
            .Parameters.Append(.CreateParameter("dblUAPtoUEL:", adDouble, adParamInput, 0, vobjEYUNI.UAPtoUEL))
            .Parameters.Append(.CreateParameter("dblEmployeeNI:", adDouble, adParamInput, 0, vobjEYUNI.EmployeeNI))
            .Parameters.Append(.CreateParameter("dblEmployerNI:", adDouble, adParamInput, 0, vobjEYUNI.EmployerNI))
            ' Replaces a Nothing SCON on the caller's object with an empty string before it is
            ' sent.
            If vobjEYUNI.SCON Is Nothing Then vobjEYUNI.SCON = ""
            ' SCON is sent as a fixed-length wide-character parameter declared with size 9.
            .Parameters.Append(.CreateParameter("strSCON:", adWChar, adParamInput, 9, vobjEYUNI.SCON))
            .Parameters.Append(.CreateParameter("dblGrossEarningsForNICs:", adDouble, adParamInput, 0, vobjEYUNI.GrossEarningsForNICs))
        End With

        AppendEYUNIQueryParams = True

        Exit Function

PROC_ERR:
        ' Errors from this method are relabelled only when their Source matches the assembly name
        ' exactly, then raised again to the caller.
        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "clsQTACBL.AppendEYUNIQueryParams"
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Class
