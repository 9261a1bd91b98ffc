' Moves three kinds of records between typed objects and ADO: partner details, company automated
' reports and credentials. For each kind, an Append function turns an object's fields into input
' parameters on an ADODB.Command for a save procedure. A matching CopyRstToColl function reads
' every row of a recordset into a new typed collection. The two sides mirror each other: null
' strings become empty on the way out, and database nulls become sentinels (-1, "", False or a
' fixed 1800 date) on the way in, so a record that is read and saved again sends those sentinels
' rather than nulls. Errors are raised again to the caller, except that the copy functions step
' past a missing-column error.
Option Strict Off
Option Explicit On

Imports ADODB

Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Adds 17 input parameters for the PartnerDetails save procedure to rcmdTorteTec, after any it
    ''' already holds. Returns True on success; any error is raised again to the caller.
    ''' </summary>
    Private Function AppendPartnerDetailsQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjPartnerDetails As clsPartnerDetails) As Boolean

        'Purpose : This function creates the param objects and appends them to the supplied
        '           command object for the procedure that updates/inserts records into 'PartnerDetails'.

        On Error GoTo PROC_ERR

        ' ADO binds command parameters by position unless NamedParameters is set, so the append
        ' order below has to match the save procedure's parameter list exactly; moving or removing
        ' a line shifts every later value into the wrong slot.
        With rcmdTorteTec
            ' Integer parameters leave the size argument empty because adInteger has a fixed
            ' length.
            .Parameters.Append(.CreateParameter("lngFKEmployee" & Chr(58), ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjPartnerDetails.FKEmployee))
            ' The null check writes "" back onto the passed object itself, so the caller's
            ' instance is changed by this call, not just the parameter value.
            If (vobjPartnerDetails.Surname Is Nothing) Then vobjPartnerDetails.Surname = ""
            .Parameters.Append(.CreateParameter("strSurname" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPartnerDetails.Surname))
            If (vobjPartnerDetails.Forenames Is Nothing) Then vobjPartnerDetails.Forenames = ""
            .Parameters.Append(.CreateParameter("strForenames" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPartnerDetails.Forenames))
            If (vobjPartnerDetails.Address1 Is Nothing) Then vobjPartnerDetails.Address1 = ""
            .Parameters.Append(.CreateParameter("strAddress1" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPartnerDetails.Address1))
            If (vobjPartnerDetails.Address2 Is Nothing) Then vobjPartnerDetails.Address2 = ""
            .Parameters.Append(.CreateParameter("strAddress2" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPartnerDetails.Address2))
            If (vobjPartnerDetails.Address3 Is Nothing) Then vobjPartnerDetails.Address3 = ""
            .Parameters.Append(.CreateParameter("strAddress3" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPartnerDetails.Address3))
            If (vobjPartnerDetails.Address4 Is Nothing) Then vobjPartnerDetails.Address4 = ""
            .Parameters.Append(.CreateParameter("strAddress4" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPartnerDetails.Address4))
            If (vobjPartnerDetails.NINumber Is Nothing) Then vobjPartnerDetails.NINumber = ""
            ' The size argument differs per field: NINumber is declared with length 9 and PostCode
            ' with 10, while the other text fields, EmployerPostCode included, use 50.
            .Parameters.Append(.CreateParameter("strNINumber" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 9, vobjPartnerDetails.NINumber))
            If (vobjPartnerDetails.EmployersCompanyName Is Nothing) Then vobjPartnerDetails.EmployersCompanyName = ""
            .Parameters.Append(.CreateParameter("strEmployersCompanyName" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPartnerDetails.EmployersCompanyName))
            If (vobjPartnerDetails.EmployerAddress1 Is Nothing) Then vobjPartnerDetails.EmployerAddress1 = ""
            .Parameters.Append(.CreateParameter("strEmployerAddress1" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPartnerDetails.EmployerAddress1))
            If (vobjPartnerDetails.EmployerAddress2 Is Nothing) Then vobjPartnerDetails.EmployerAddress2 = ""
            .Parameters.Append(.CreateParameter("strEmployerAddress2" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPartnerDetails.EmployerAddress2))
            If (vobjPartnerDetails.EmployerAddress3 Is Nothing) Then vobjPartnerDetails.EmployerAddress3 = ""
            .Parameters.Append(.CreateParameter("strEmployerAddress3" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPartnerDetails.EmployerAddress3))
            If (vobjPartnerDetails.EmployerAddress4 Is Nothing) Then vobjPartnerDetails.EmployerAddress4 = ""
            .Parameters.Append(.CreateParameter("strEmployerAddress4" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPartnerDetails.EmployerAddress4))
            ' Deceased and DateOfDeath get no null guard and are sent as they stand. A DateOfDeath
            ' filled in by CopyRstToCollForPartnerDetails from a null column therefore goes back
            ' as #1/1/1800#, not as a null.
            .Parameters.Append(.CreateParameter("blnDeceased" & Chr(58), ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjPartnerDetails.Deceased))
            .Parameters.Append(.CreateParameter("dtmDateOfDeath" & Chr(58), ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjPartnerDetails.DateOfDeath))
            If (vobjPartnerDetails.PostCode Is Nothing) Then vobjPartnerDetails.PostCode = ""
            .Parameters.Append(.CreateParameter("strPostCode" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 10, vobjPartnerDetails.PostCode))
            If (vobjPartnerDetails.EmployerPostCode Is Nothing) Then vobjPartnerDetails.EmployerPostCode = ""
            .Parameters.Append(.CreateParameter("strEmployerPostCode" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPartnerDetails.EmployerPostCode))
        End With

        ' This line is reached only when all 17 appends succeed; any failure jumps to PROC_ERR,
        ' which raises, so the function never returns False.
        AppendPartnerDetailsQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' The source is relabelled with the function name only when the error came from this
        ' assembly; errors raised inside ADO keep their own source. Err.Raise keeps the original
        ' number and description.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "clsQTACBL.AppendPartnerDetailsQueryParams"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo PROC_EXIT

    End Function

    ''' <summary>
    ''' Builds a fresh collection from every row of rst and replaces rcol with it. The result is
    ''' True when the recordset had rows and False when it was empty, but rcol gets a new collection
    ''' either way. For example, three rows give three objects and True, while zero rows give an
    ''' empty collection and False.
    ''' </summary>
    Private Function CopyRstToCollForPartnerDetails(ByRef rst As ADODB.Recordset, ByRef rcol As clsPartnerDetailss) As Boolean

        'Purpose : Iterate through the rows in the supplied recordset, copying their
        '           contents across to a new 'PartnerDetails' object, adding this to
        '           the supplied collection.

        On Error GoTo PROC_ERR

        Dim col As clsPartnerDetailss
        Dim blnOK As Boolean
        Dim objRec As clsPartnerDetails

        col = New clsPartnerDetailss
        ' This instance is discarded on the first pass of the loop, where col.Add supplies the
        ' object, and is never used when the recordset is empty.
        objRec = New clsPartnerDetails
        With rst
            ' A recordset that is open and has no rows reports BOF, which is the empty case here.
            ' MoveFirst rewinds the cursor in case the caller has already moved it, so every row
            ' is copied.
            If Not (.BOF) Then
                .MoveFirst()
                Do While Not (.EOF)
                    ' The object returned by col.Add("") is the one filled in for this row, so
                    ' each row gets its own instance.
                    objRec = col.Add("")
                    ' A null key is stored as -1 so the integer property always holds a value;
                    ' code that reads these objects has to treat -1 as "no value".
                    If IsDBNull(.Fields("lngPKPartnerDetails").Value) Then
                        objRec.PKPartnerDetails = -1
                    Else
                        objRec.PKPartnerDetails = .Fields("lngPKPartnerDetails").Value
                    End If
                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        objRec.FKEmployee = -1
                    Else
                        objRec.FKEmployee = .Fields("lngFKEmployee").Value
                    End If
                    ' Null text columns become "", so string properties are never Nothing after a
                    ' copy.
                    If IsDBNull(.Fields("strSurname").Value) Then
                        objRec.Surname = ""
                    Else
                        objRec.Surname = .Fields("strSurname").Value
                    End If
                    If IsDBNull(.Fields("strForenames").Value) Then
                        objRec.Forenames = ""
                    Else
                        objRec.Forenames = .Fields("strForenames").Value
                    End If
                    If IsDBNull(.Fields("strAddress1").Value) Then
                        objRec.Address1 = ""
                    Else
                        objRec.Address1 = .Fields("strAddress1").Value
                    End If
                    If IsDBNull(.Fields("strAddress2").Value) Then
                        objRec.Address2 = ""
                    Else
                        objRec.Address2 = .Fields("strAddress2").Value
                    End If
                    If IsDBNull(.Fields("strAddress3").Value) Then
                        objRec.Address3 = ""
                    Else
                        objRec.Address3 = .Fields("strAddress3").Value
                    End If
                    If IsDBNull(.Fields("strAddress4").Value) Then
                        objRec.Address4 = ""
                    Else
                        objRec.Address4 = .Fields("strAddress4").Value
                    End If
                    If IsDBNull(.Fields("strNINumber").Value) Then
                        objRec.NINumber = ""
                    Else
                        objRec.NINumber = .Fields("strNINumber").Value
                    End If
                    If IsDBNull(.Fields("strEmployersCompanyName").Value) Then
                        objRec.EmployersCompanyName = ""
                    Else
                        objRec.EmployersCompanyName = .Fields("strEmployersCompanyName").Value
                    End If
                    If IsDBNull(.Fields("strEmployerAddress1").Value) Then
                        objRec.EmployerAddress1 = ""
                    Else
                        objRec.EmployerAddress1 = .Fields("strEmployerAddress1").Value
                    End If
                    If IsDBNull(.Fields("strEmployerAddress2").Value) Then
                        objRec.EmployerAddress2 = ""
                    Else
                        objRec.EmployerAddress2 = .Fields("strEmployerAddress2").Value
                    End If
                    If IsDBNull(.Fields("strEmployerAddress3").Value) Then
                        objRec.EmployerAddress3 = ""
                    Else
                        objRec.EmployerAddress3 = .Fields("strEmployerAddress3").Value
                    End If
                    If IsDBNull(.Fields("strEmployerAddress4").Value) Then
                        objRec.EmployerAddress4 = ""
                    Else
                        objRec.EmployerAddress4 = .Fields("strEmployerAddress4").Value
                    End If
                    ' A null Deceased flag reads as False, so a null column and a stored False
                    ' cannot be told apart afterwards.
                    If IsDBNull(.Fields("blnDeceased").Value) Then
                        objRec.Deceased = False
                    Else
                        objRec.Deceased = .Fields("blnDeceased").Value
                    End If
                    ' Dates cannot take "" or -1, so a null date becomes the fixed sentinel
                    ' #1/1/1800#. Callers check for that date, and the Append function sends it
                    ' back unchanged.
                    If IsDBNull(.Fields("dtmDateOfDeath").Value) Then
                        objRec.DateOfDeath = #1/1/1800#
                    Else
                        objRec.DateOfDeath = .Fields("dtmDateOfDeath").Value
                    End If
                    If IsDBNull(.Fields("strPostCode").Value) Then
                        objRec.PostCode = ""
                    Else
                        objRec.PostCode = .Fields("strPostCode").Value
                    End If
                    If IsDBNull(.Fields("strEmployerPostCode").Value) Then
                        objRec.EmployerPostCode = ""
                    Else
                        objRec.EmployerPostCode = .Fields("strEmployerPostCode").Value
                    End If
                    ' Without MoveNext the loop would copy the same row forever, since EOF would
                    ' never become true.
                    .MoveNext()
                Loop
                objRec = Nothing
                blnOK = True
            Else
                blnOK = False
            End If
        End With

        ' rcol is ByRef, so the caller's variable now points at the new collection; setting col to
        ' Nothing below only clears the local reference.
        rcol = col
        objRec = Nothing
        col = Nothing

        CopyRstToCollForPartnerDetails = blnOK

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' After error 3265, Resume Next continues with the statement after the one that failed, so
        ' a column missing from the recordset does not stop the copy. Any other error is raised
        ' again. Its source is relabelled only when it matches the application title, compared
        ' case-insensitively.
        If Err.Number = 3265 Then
            'Elements are missing from collection.
            Resume Next
        ElseIf UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.CopyRstToCollForPartnerDetails"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo PROC_EXIT

    End Function

    ''' <summary>
    ''' Appends seven input parameters in the fixed order of the CompanyAutomatedReport save
    ''' procedure. As with the partner version, the position of each line matters more than its
    ''' name.
    ''' </summary>
    Private Function AppendCompanyAutomatedReportQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjCompanyAutomatedReport As clsCompanyAutomatedReport) As Boolean

        'Purpose : This function creates the param objects and appends them to the supplied
        '           command object for the procedure that updates/inserts records into 'CompanyAutomatedReport'.

        On Error GoTo PROC_ERR

        With rcmdTorteTec
            ' None of these values gets a null guard; the integer and Boolean properties are
            ' passed directly.
            .Parameters.Append(.CreateParameter("lngFKCompany" & Chr(58), ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjCompanyAutomatedReport.FKCompany))
            .Parameters.Append(.CreateParameter("lngReportNumber" & Chr(58), ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjCompanyAutomatedReport.ReportNumber))
            ' EnumAction and enmRecipient travel as plain adInteger values, so the procedure
            ' receives their numeric form.
            .Parameters.Append(.CreateParameter("lngEnumAction" & Chr(58), ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjCompanyAutomatedReport.EnumAction))
            .Parameters.Append(.CreateParameter("blnCheckingReport" & Chr(58), ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjCompanyAutomatedReport.CheckingReport))
            .Parameters.Append(.CreateParameter("blnFinalReport" & Chr(58), ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjCompanyAutomatedReport.FinalReport))
            .Parameters.Append(.CreateParameter("lngFKLUPayFrequency" & Chr(58), ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjCompanyAutomatedReport.FKLUPayFrequency))
            .Parameters.Append(.CreateParameter("lngenmRecipient" & Chr(58), ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjCompanyAutomatedReport.enmRecipient))
        End With

        ' This line is reached only if every append succeeded; otherwise the handler raises, and
        ' False is never returned.
        AppendCompanyAutomatedReportQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' The source is renamed only for errors raised by this assembly; ADO errors pass through
        ' with their own source.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "clsQTACBL.AppendCompanyAutomatedReportQueryParams"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo PROC_EXIT

    End Function

    ''' <summary>
    ''' Copies every row into a new clsCompanyAutomatedReports and replaces rcol with it. The
    ''' function returns True for one or more rows and False for an empty recordset, which still
    ''' yields an empty collection.
    ''' </summary>
    Private Function CopyRstToCollForCompanyAutomatedReport(ByRef rst As ADODB.Recordset, ByRef rcol As clsCompanyAutomatedReports) As Boolean

        'Purpose : Iterate through the rows in the supplied recordset, copying their
        '           contents across to a new 'CompanyAutomatedReport' object, adding this to
        '           the supplied collection.

        On Error GoTo PROC_ERR

        Dim col As clsCompanyAutomatedReports
        Dim blnOK As Boolean
        Dim objRec As clsCompanyAutomatedReport

        col = New clsCompanyAutomatedReports
        ' This object is replaced by col.Add on the first row and is unused if there are no rows.
        objRec = New clsCompanyAutomatedReport
        With rst
            If Not (.BOF) Then
                .MoveFirst()
                Do While Not (.EOF)
                    ' Each row is written into the object returned by col.Add("").
                    objRec = col.Add("")
                    If IsDBNull(.Fields("lngPKCompanyAutomatedReport").Value) Then
                        objRec.PKCompanyAutomatedReport = -1
                    Else
                        objRec.PKCompanyAutomatedReport = .Fields("lngPKCompanyAutomatedReport").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        objRec.FKCompany = -1
                    Else
                        objRec.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngReportNumber").Value) Then
                        objRec.ReportNumber = -1
                    Else
                        objRec.ReportNumber = .Fields("lngReportNumber").Value
                    End If
                    ' A null EnumAction or enmRecipient becomes -1, the same sentinel used for
                    ' null keys, so it has to be checked for before the value is used.
                    If IsDBNull(.Fields("lngEnumAction").Value) Then
                        objRec.EnumAction = -1
                    Else
                        objRec.EnumAction = .Fields("lngEnumAction").Value
                    End If
                    ' Null flags become False, so a null column and a stored False look the same
                    ' after the copy.
                    If IsDBNull(.Fields("blnCheckingReport").Value) Then
                        objRec.CheckingReport = False
                    Else
                        objRec.CheckingReport = .Fields("blnCheckingReport").Value
                    End If
                    If IsDBNull(.Fields("blnFinalReport").Value) Then
                        objRec.FinalReport = False
                    Else
                        objRec.FinalReport = .Fields("blnFinalReport").Value
                    End If
                    If IsDBNull(.Fields("lngFKLUPayFrequency").Value) Then
                        objRec.FKLUPayFrequency = -1
                    Else
                        objRec.FKLUPayFrequency = .Fields("lngFKLUPayFrequency").Value
                    End If
                    If IsDBNull(.Fields("lngenmRecipient").Value) Then
                        objRec.enmRecipient = -1
                    Else
                        objRec.enmRecipient = .Fields("lngenmRecipient").Value
                    End If
                    ' MoveNext is what ends the loop at EOF.
                    .MoveNext()
                Loop
                objRec = Nothing
                blnOK = True
            Else
                blnOK = False
            End If
        End With

        ' The caller's collection is replaced, not merged: any items rcol held before are no
        ' longer reachable through it.
        rcol = col
        objRec = Nothing
        col = Nothing

        CopyRstToCollForCompanyAutomatedReport = blnOK

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' Error 3265 resumes at the next statement so the copy goes on past a missing column.
        ' Other errors are raised again, with the source renamed only when it matches the
        ' application title.
        If Err.Number = 3265 Then
            'Elements are missing from collection.
            Resume Next
        ElseIf UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.CopyRstToCollForCompanyAutomatedReport"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo PROC_EXIT

    End Function

    ''' <summary>
    ''' Adds two 50-length varchar input parameters, in this order, for the Credential save
    ''' procedure.
    ''' </summary>
    Private Function AppendCredentialQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjCredential As clsCredential) As Boolean

        'Purpose : This function creates the param objects and appends them to the supplied
        '           command object for the procedure that updates/inserts records into 'Credential'.

        On Error GoTo PROC_ERR

        With rcmdTorteTec
            ' Nothing is replaced by "" on the caller's object before its value is used.
            If (vobjCredential.Username Is Nothing) Then vobjCredential.Username = ""
            .Parameters.Append(.CreateParameter("strUsername" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjCredential.Username))
            If (vobjCredential.Password Is Nothing) Then vobjCredential.Password = ""
            .Parameters.Append(.CreateParameter("strPassword" & Chr(58), ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjCredential.Password))
        End With

        ' True is returned only when both appends succeed; failures are raised by the handler.
        AppendCredentialQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' Only errors whose source is this assembly are given the function name; others keep their
        ' original source.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "clsQTACBL.AppendCredentialQueryParams"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo PROC_EXIT

    End Function

    ''' <summary>
    ''' Reads every credential row into a new collection and assigns it to rcol. It returns True
    ''' when there was at least one row, and False with an empty collection otherwise.
    ''' </summary>
    Private Function CopyRstToCollForCredential(ByRef rst As ADODB.Recordset, ByRef rcol As clsCredentials) As Boolean

        'Purpose : Iterate through the rows in the supplied recordset, copying their
        '           contents across to a new 'Credential' object, adding this to
        '           the supplied collection.

        On Error GoTo PROC_ERR

        Dim col As clsCredentials
        Dim blnOK As Boolean
        Dim objRec As clsCredential

        col = New clsCredentials
        ' This instance is overwritten on the first loop pass and goes unused for an empty
        ' recordset.
        objRec = New clsCredential
        With rst
            If Not (.BOF) Then
                .MoveFirst()
                Do While Not (.EOF)
                    ' The object handed back by col.Add("") receives this row's key, username and
                    ' password.
                    objRec = col.Add("")
                    ' A null key becomes -1; null username and password become "".
                    If IsDBNull(.Fields("lngPKCredential").Value) Then
                        objRec.PKCredential = -1
                    Else
                        objRec.PKCredential = .Fields("lngPKCredential").Value
                    End If
                    If IsDBNull(.Fields("strUsername").Value) Then
                        objRec.Username = ""
                    Else
                        objRec.Username = .Fields("strUsername").Value
                    End If
                    If IsDBNull(.Fields("strPassword").Value) Then
                        objRec.Password = ""
                    Else
                        objRec.Password = .Fields("strPassword").Value
                    End If
                    ' Advancing here is what lets the loop end at EOF.
                    .MoveNext()
                Loop
                objRec = Nothing
                blnOK = True
            Else
                blnOK = False
            End If
        End With

        ' rcol now refers to the new collection, and clearing col afterwards does not affect it.
        rcol = col
        objRec = Nothing
        col = Nothing

        CopyRstToCollForCredential = blnOK

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' A missing-column error (3265) is stepped past with Resume Next so the copy finishes. Any
        ' other error goes back to the caller, with the source renamed only when it matches the
        ' application title.
        If Err.Number = 3265 Then
            'Elements are missing from collection.
            Resume Next
        ElseIf UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.CopyRstToCollForCredential"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        GoTo PROC_EXIT

    End Function


End Class
