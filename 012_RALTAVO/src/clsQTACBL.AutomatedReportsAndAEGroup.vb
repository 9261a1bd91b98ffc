' Loads automated report rows for a company and pay frequency, optionally narrowed by report ID,
' by running a stored query and copying each row into a clsAutomatedReports collection; AE group
' rows are mapped into clsAEGroups the same way. Each select method builds an ADODB.Command on the
' shared connection mcnnTorteTec and fills a read-only keyset recordset through
' mobjTalmevikDA.TalmevikGetRecordset. Only if that fetch succeeds does it hand the recordset to
' the matching copy routine. Two further helpers append input parameters, taken from an AE group
' or AE contact object, to a command the caller supplies, in a fixed order. Every method relabels
' an error still carrying the application's own name as its source with its own qualified name,
' then raises it again.
Option Strict Off
Option Explicit On

Imports ADODB


Partial Public Class clsQTACBL

    ''' <summary>
    ''' Walks the recordset from its first row and adds one clsAutomatedReport per row. A Null
    ''' numeric column becomes -1, and a Null YTD flag becomes False. An empty recordset returns
    ''' False, yet rcol is still replaced with a new empty collection. On any error other than 3265,
    ''' rcol keeps whatever it held before.
    ''' </summary>
    Private Function CopyRstToCollForAutomatedReport(ByRef rst As ADODB.Recordset, ByRef rcol As clsAutomatedReports) As Boolean
        ' PURPOSE : Copies contents of given  Recordset to given collection object.
        ' RETURNS : TRUE if records were available otherwise FALSE.

        On Error GoTo PROC_ERR

        Dim objAutomatedReports As clsAutomatedReports
        Dim objAutomatedReport As clsAutomatedReport

        objAutomatedReports = New clsAutomatedReports
        objAutomatedReport = New clsAutomatedReport


        With rst
            ' A recordset with no rows has BOF and EOF both true, so this test alone separates an
            ' empty result from a non-empty one.
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF

                    ' Add is given an empty key and returns the new member, whose properties are
                    ' then filled in place.
                    objAutomatedReport = objAutomatedReports.Add("")
                    ' -1 marks a missing key or value. For example, a row with a Null lngFKCompany
                    ' gives FKCompany = -1, not 0, so callers can tell it apart from a real zero.
                    If IsDBNull(.Fields("lngPKAutomatedReport").Value) Then
                        objAutomatedReport.PKAutomatedReport = -1
                    Else
                        objAutomatedReport.PKAutomatedReport = .Fields("lngPKAutomatedReport").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        objAutomatedReport.FKCompany = -1
                    Else
                        objAutomatedReport.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngFKPayFrequency").Value) Then
                        objAutomatedReport.FKPayFrequency = -1
                    Else
                        objAutomatedReport.FKPayFrequency = .Fields("lngFKPayFrequency").Value
                    End If
                    If IsDBNull(.Fields("lngFKReportID").Value) Then
                        objAutomatedReport.FKReportID = -1
                    Else
                        objAutomatedReport.FKReportID = .Fields("lngFKReportID").Value
                    End If
                    If IsDBNull(.Fields("blnYTD").Value) Then
                        objAutomatedReport.YTD = False
                    Else
                        objAutomatedReport.YTD = .Fields("blnYTD").Value
                    End If
                    If IsDBNull(.Fields("lngReportAction").Value) Then
                        objAutomatedReport.ReportAction = -1
                    Else
                        objAutomatedReport.ReportAction = .Fields("lngReportAction").Value
                    End If

                    .MoveNext()
                Loop

                objAutomatedReport = Nothing
                CopyRstToCollForAutomatedReport = True
            Else
                CopyRstToCollForAutomatedReport = False
            End If
        End With

        ' Runs after both branches, so the caller gets a fresh collection even when no rows came
        ' back.
        rcol = objAutomatedReports

        objAutomatedReport = Nothing
        objAutomatedReports = Nothing

        Exit Function

PROC_ERR:

        ' 3265 is ADO's item-not-found error, raised when a named field is absent from the
        ' recordset. Resume Next continues at the following statement, so a missing column is
        ' skipped instead of aborting the whole copy.
        If Err.Number = 3265 Then

            Resume Next

        End If

        With Err
            ' Only errors whose source is still the application title are relabelled. An error
            ' raised with a more specific source further down keeps that source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.CopyRstToCollForAutomatedReport"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True only when the fetch succeeded and at least one row was copied.
    ''' rcolAutomatedReports is replaced only when the fetch succeeds, and is replaced with an empty
    ''' collection when no rows match.
    ''' </summary>
    Public Function TorteTecSelectAutomatedReportsByCoandFreq(vlngFKCompany As Integer, vlngFKPayFreq As Integer, ByRef rcolAutomatedReports As clsAutomatedReports) As Boolean
        'Purpose : Gets required set of fields from Automated Report table
        '          and returns as set of client objects.

        On Error GoTo PROC_ERR

        Dim rstTorteTec As New ADODB.Recordset
        Dim cmdTorteTec As ADODB.Command
        Dim blnOK As Boolean

        'Configure recordset.
        With rstTorteTec
            ' CursorLocationProperty and TimeDelay are class-level settings shared by each query
            ' in this class.
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With

        'Create command object to get recordset.
        cmdTorteTec = New ADODB.Command
        cmdTorteTec.CommandTimeout = TimeDelay
        With cmdTorteTec
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectAutomatedReportsByCoandFreq"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            'Append function-specific parameters.
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
            .Parameters.Append(.CreateParameter("lngFKPayFreq:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKPayFreq))
        End With

        'Open client-side recordset from result delivered by server.
        blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdTorteTec, rstTorteTec, 1)
        ' When the fetch fails, the copy is skipped and blnOK stays False, leaving the caller's
        ' collection as it was.
        If blnOK Then
            'Copy recordset to collection.
            blnOK = CopyRstToCollForAutomatedReport(rstTorteTec, rcolAutomatedReports)
        End If


        'Clean up.
        cmdTorteTec = Nothing
        rstTorteTec = Nothing

        TorteTecSelectAutomatedReportsByCoandFreq = blnOK

        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectAutomatedReportsByCoandFreq"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Same flow as TorteTecSelectAutomatedReportsByCoandFreq, with a third filter on report ID.
    ''' That filter is appended last to keep the positional order the stored query expects.
    ''' </summary>
    Public Function TorteTecSelectAutomatedReportsByCoandFreqandID(vlngFKCompany As Integer, vlngFKPayFreq As Integer, vlngFKReportID As Integer, ByRef rcolAutomatedReports As clsAutomatedReports) As Boolean
        'Purpose : Gets required set of fields from Automated Report table
        '          and returns as set of client objects.

        On Error GoTo PROC_ERR

        Dim rstTorteTec As New ADODB.Recordset
        Dim cmdTorteTec As ADODB.Command
        Dim blnOK As Boolean

        'Configure recordset.
        With rstTorteTec
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With

        'Create command object to get recordset.
        cmdTorteTec = New ADODB.Command
        cmdTorteTec.CommandTimeout = TimeDelay
        With cmdTorteTec
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qrySelectAutomatedReportsByCoandFreqandID"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            'Append function-specific parameters.
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
            .Parameters.Append(.CreateParameter("lngFKPayFreq:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKPayFreq))
            .Parameters.Append(.CreateParameter("lngFKReportID:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKReportID))
        End With

        'Open client-side recordset from result delivered by server.
        blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdTorteTec, rstTorteTec, 1)
        If blnOK Then
            'Copy recordset to collection.
            blnOK = CopyRstToCollForAutomatedReport(rstTorteTec, rcolAutomatedReports)
        End If


        'Clean up.
        cmdTorteTec = Nothing
        rstTorteTec = Nothing

        TorteTecSelectAutomatedReportsByCoandFreqandID = blnOK

        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TorteTecSelectAutomatedReportsByCoandFreqandID"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Returns True whenever it returns normally, because each failure is re-raised rather than
    ''' reported through the result. Parameters go on after any the caller has already appended, so
    ''' the caller controls their place in the overall order.
    ''' </summary>
    Private Function AppendAEGroupQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjAEGroup As clsAEGroup) As Boolean
        ' PURPOSE : Appends parameters to given command object, based on given properties of passed AEGroup object.
        '
        ' INPUTS:   ADODB.Command rcmdTorteTec     - TorteTec command object.
        '           clsAEGroup vobjAEGroup      - AE Group object whose property values are to be passed as parameters.
        '
        ' RETURNS:  N/A

        On Error GoTo PROC_ERR

        ' A string property that is Nothing is set to an empty string on vobjAEGroup itself before
        ' binding. The parameter therefore receives text, and the caller's object is changed as a
        ' side effect.
        With rcmdTorteTec
            'Set up passed variables
            If vobjAEGroup.AEGroup Is Nothing Then vobjAEGroup.AEGroup = ""
            ' 40 here and 50 below are the varchar sizes declared to ADO for these strings.
            ' Integer parameters pass 0 because their size is fixed by the type.
            .Parameters.Append(.CreateParameter("strAEGroup:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 40, vobjAEGroup.AEGroup))

            .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjAEGroup.FKCompany))

            If vobjAEGroup.NestGroupReference Is Nothing Then vobjAEGroup.NestGroupReference = ""
            .Parameters.Append(.CreateParameter("strNestGroupReference:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjAEGroup.NestGroupReference))

            .Parameters.Append(.CreateParameter("lngWPKPortalAEGroup:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjAEGroup.WPKPortalAEGroup))
            .Parameters.Append(.CreateParameter("lngWFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjAEGroup.WFKCompany))
        End With

        AppendAEGroupQueryParams = True

        Exit Function

PROC_ERR:

        With Err
            ' This relabelling compares against the assembly name, case-sensitively, whereas the
            ' copy routines compare upper-cased text against the application title.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsQTACBL.AppendAEGroupQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Same row-walking pattern as CopyRstToCollForAutomatedReport. Null strings become empty
    ''' strings and Null numbers become -1. It shares the same empty-result and missing-column
    ''' behaviour: False with an empty collection, and error 3265 skipped.
    ''' </summary>
    Private Function CopyRstToCollForAEGroup(ByRef rst As ADODB.Recordset, ByRef rcol As clsAEGroups) As Boolean
        ' PURPOSE : Copies contents of given  Recordset to given collection object.
        ' RETURNS : TRUE if records were available otherwise FALSE.

        On Error GoTo PROC_ERR

        Dim objAEGroups As clsAEGroups
        Dim objAEGroup As clsAEGroup

        objAEGroups = New clsAEGroups
        objAEGroup = New clsAEGroup


        With rst
            If Not .BOF Then
                .MoveFirst()
                Do While Not .EOF

                    objAEGroup = objAEGroups.Add("")
                    If IsDBNull(.Fields("lngPKAEGroup").Value) Then
                        objAEGroup.PKAEGroup = -1
                    Else
                        objAEGroup.PKAEGroup = .Fields("lngPKAEGroup").Value
                    End If
                    ' A Null group name maps to an empty string, matching what
                    ' AppendAEGroupQueryParams sends for a Nothing name, so a row can round-trip
                    ' without turning into Nothing.
                    If IsDBNull(.Fields("strAEGroup").Value) Then
                        objAEGroup.AEGroup = ""
                    Else
                        objAEGroup.AEGroup = .Fields("strAEGroup").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        objAEGroup.FKCompany = -1
                    Else
                        objAEGroup.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("strNestGroupReference").Value) Then
                        objAEGroup.NestGroupReference = ""
                    Else
                        objAEGroup.NestGroupReference = .Fields("strNestGroupReference").Value
                    End If

                    ' The two W-prefixed columns follow the same -1 convention as the other keys.
                    If IsDBNull(.Fields("lngWPKPortalAEGroup").Value) Then
                        objAEGroup.WPKPortalAEGroup = -1
                    Else
                        objAEGroup.WPKPortalAEGroup = .Fields("lngWPKPortalAEGroup").Value
                    End If

                    If IsDBNull(.Fields("lngWFKCompany").Value) Then
                        objAEGroup.WFKCompany = -1
                    Else
                        objAEGroup.WFKCompany = .Fields("lngWFKCompany").Value
                    End If

                    .MoveNext()
                Loop

                objAEGroup = Nothing
                CopyRstToCollForAEGroup = True
            Else
                CopyRstToCollForAEGroup = False
            End If
        End With

        ' As in the automated report copy, this assignment sits outside the If, so an empty result
        ' still replaces rcol.
        rcol = objAEGroups

        objAEGroup = Nothing
        objAEGroups = Nothing

        Exit Function

PROC_ERR:

        If Err.Number = 3265 Then

            Resume Next

        End If

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.CopyRstToCollForAEGroup"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Appends fourteen input parameters in a fixed order that the target query must match by
    ''' position. It returns True whenever it returns normally, since failures are re-raised.
    ''' </summary>
    Private Function AppendAEContactQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjAEContact As clsAEContact) As Boolean
        ' PURPOSE : Appends parameters to given command object, based on given properties of passed AEContact object.
        ' NOTE : Can't include POST/PUT parameters as these depend on the action that's required.

        On Error GoTo PROC_ERR

        With rcmdTorteTec
            'Set up passed variables

            'Fault 11870 - add WPKAEContact
            .Parameters.Append(.CreateParameter("lngFKLUTitle:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjAEContact.FKLUTitle))
            .Parameters.Append(.CreateParameter("lngContactType:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjAEContact.ContactType))


            ' Each string property that is Nothing is set to an empty string on vobjAEContact
            ' before binding, so the caller's object is changed too. The parameter then always
            ' receives text.
            If vobjAEContact.Surname Is Nothing Then vobjAEContact.Surname = ""
            .Parameters.Append(.CreateParameter("strSurname:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjAEContact.Surname))

            If vobjAEContact.Forename Is Nothing Then vobjAEContact.Forename = ""
            .Parameters.Append(.CreateParameter("strForename:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjAEContact.Forename))

            If vobjAEContact.Email Is Nothing Then vobjAEContact.Email = ""
            .Parameters.Append(.CreateParameter("strEmail:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjAEContact.Email))

            If vobjAEContact.TelephoneNumber Is Nothing Then vobjAEContact.TelephoneNumber = ""
            ' The telephone number is declared with a size of 20, not the 50 used for most text
            ' fields.
            .Parameters.Append(.CreateParameter("strTelephoneNumber:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 20, vobjAEContact.TelephoneNumber))

            If vobjAEContact.CompanyName Is Nothing Then vobjAEContact.CompanyName = ""
            .Parameters.Append(.CreateParameter("strCompanyName:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjAEContact.CompanyName))

            If vobjAEContact.Address1 Is Nothing Then vobjAEContact.Address1 = ""
            .Parameters.Append(.CreateParameter("strAddress1:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjAEContact.Address1))

            If vobjAEContact.Address2 Is Nothing Then vobjAEContact.Address2 = ""
            .Parameters.Append(.CreateParameter("strAddress2:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjAEContact.Address2))

            If vobjAEContact.Address3 Is Nothing Then vobjAEContact.Address3 = ""
            .Parameters.Append(.CreateParameter("strAddress3:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjAEContact.Address3))

            If vobjAEContact.Address4 Is Nothing Then vobjAEContact.Address4 = ""
            .Parameters.Append(.CreateParameter("strAddress4:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjAEContact.Address4))

            If vobjAEContact.Postcode Is Nothing Then vobjAEContact.Postcode = ""
            ' The postcode is declared with the smallest size in this list, 9 characters.
            .Parameters.Append(.CreateParameter("strPostcode:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 9, vobjAEContact.Postcode))

            If vobjAEContact.Country Is Nothing Then vobjAEContact.Country = ""
            .Parameters.Append(.CreateParameter("strCountry:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjAEContact.Country))

            .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjAEContact.FKCompany))
            .Parameters.Append(.CreateParameter("lngWPKAEContact:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjAEContact.WPKAEContact))

            ' The row status is bound as a plain integer, so its enum value is passed to the query
            ' as a number.
            .Parameters.Append(.CreateParameter("lngenmPortalRowStatus:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vobjAEContact.enmPortalRowStatus))
        End With

        AppendAEContactQueryParams = True

        Exit Function

PROC_ERR:

        With Err
            ' Like AppendAEGroupQueryParams, this compares against the assembly name,
            ' case-sensitively, before relabelling and re-raising.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsQTACBL.AppendAEContactQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Class
