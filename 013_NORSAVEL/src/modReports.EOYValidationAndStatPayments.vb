' Validates report settings for global runs, maps pay-frequency indices to labels, and builds
' statutory payment recordsets from the "qryReportIRRemittanceArray" query. The two builders copy
' the passed report values into the shared gObjReportValues and reuse the module connection
' mcnnTorteTec. They change fields on gObjReportValues before BuildReportSQL and set some of them
' back afterwards. Every error handler relabels an error whose source is the assembly name with
' the module and function, then re-raises it to the caller.
Partial Module modReports

    ''' <summary>
    ''' Returns True unless report 82 is a global run that is the first quarterly report and its
    ''' period range is neither a single period nor a calendar quarter.
    ''' </summary>
    Public Function QuarterlyTaxReportValidation() As Boolean
        On Error GoTo PROC_ERR

        QuarterlyTaxReportValidation = True

        ' Non-global reports and other report ids skip every check and keep the default True.
        If gObjReportValues.GlobalReport Then
            Select Case gObjReportValues.ReportId
                Case 82
                    If gObjReportValues.QuarterlyTaxReportFirst Then

                        ' A single period such as 5 to 5 is always accepted, with no quarter
                        ' check.
                        If gObjReportValues.TaxPeriodStart = gObjReportValues.TaxPeriodEnd Then
                            'do nothing
                        Else
                            If gObjReportValues.TaxPeriodStart = 1 And gObjReportValues.TaxPeriodEnd = 3 Then
                                'do nothing
                            Else
                                If gObjReportValues.TaxPeriodStart = 4 And gObjReportValues.TaxPeriodEnd = 6 Then
                                    'do nothing
                                Else
                                    If gObjReportValues.TaxPeriodStart = 7 And gObjReportValues.TaxPeriodEnd = 9 Then
                                        'do nothing
                                    Else

                                        If gObjReportValues.TaxPeriodStart = 10 And gObjReportValues.TaxPeriodEnd = 12 Then
                                            'do nothing
                                        Else
                                            ' Reached for ranges such as 1 to 6 or 2 to 4, since
                                            ' only 1-3, 4-6, 7-9 and 10-12 span more than one
                                            ' period.
                                            QuarterlyTaxReportValidation = False
                                            DisplayValidationMessage("Invalid pay period selection.")
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    End If
            End Select
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' The source is renamed only when it is still the assembly name, so a source set by a
        ' deeper call keeps its origin.
        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "modReports.QuarterlyTaxReportValidation"
        Err.Raise(Err.Number, Err.Source, Err.Description)

        Resume PROC_EXIT

    End Function
    ''' <summary>
    ''' For global reports 91, 162 and 31, runs the end-of-year check for each company in the
    ''' comma-separated list and stops at the first company that fails.
    ''' </summary>
    Public Function GlobalEOYValidation() As Boolean
        On Error GoTo PROC_ERR

        Dim lngCompanyID As Integer
        Dim strRemainingCompanies As String
        Dim lngDefaultEmployeeID As Long

        GlobalEOYValidation = True 'default

        If gObjReportValues.GlobalReport Then
            Select Case gObjReportValues.ReportId
                Case 91, 162, 31
                    strRemainingCompanies = gObjReportValues.MultipleCompanies

                    ' The list is never shortened here, so the loop relies on GetNextStr taking
                    ' each item off strRemainingCompanies.
                    Do Until Len(strRemainingCompanies) = 0
                        lngCompanyID = GetNextStr(strRemainingCompanies, ",")
                        ' lngDefaultEmployeeID is never assigned, so it goes in as 0.
                        If Not EOYValidationReport(lngCompanyID, True, 0, 0, 0, 0, 0, 0, 0, lngDefaultEmployeeID, False) Then
                            GlobalEOYValidation = False
                            Exit Function
                        End If
                    Loop
            End Select
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "modReports.GlobalEOYValidation"
        Err.Raise(Err.Number, Err.Source, Err.Description)

        Resume PROC_EXIT

    End Function

    ''' <summary>
    ''' Indices 1 to 4 set the label and return True. Any other index leaves rstrPayFreq unchanged
    ''' and returns the default False.
    ''' </summary>
    Public Function GetPayFreqPK(ByVal vlngindex As Integer, ByRef rstrPayFreq As String) As Boolean

        On Error GoTo PROC_ERR

        Select Case vlngindex
            Case 1
                rstrPayFreq = "Weekly"
                GetPayFreqPK = True
            Case 2
                rstrPayFreq = "2-weekly"
                GetPayFreqPK = True
            Case 3
                rstrPayFreq = "4-weekly"
                GetPayFreqPK = True
            Case 4
                rstrPayFreq = "Monthly"
                GetPayFreqPK = True
        End Select

PROC_EXIT:
        Exit Function

PROC_ERR:
        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "modReports.GetPayFreqPK"
        Err.Raise(Err.Number, Err.Source, Err.Description)

        Resume PROC_EXIT

    End Function
    ''' <summary>
    ''' Returns True only when the query returns rows. The result from TorteTecSelectRecordset is
    ''' replaced by this row check.
    ''' </summary>
    Public Function BuildSSPNI(vobjReportValues As clsReportValues, vblnSaveIRRemitanceTable As Boolean, vlngPKCompany As Long, ByRef rrstReportData As ADODB.Recordset) As Boolean

        Dim cnnTorteTec As ADODB.Connection
        Dim lblnGlobalreport As Boolean
        Dim lintTaxPeriodFrom As Integer

        ' cnnTorteTec is a new object, so the first Nothing test does not fire. A connection is
        ' requested only while mcnnTorteTec is unset, and once set it is reused by later calls.
        cnnTorteTec = New ADODB.Connection

        On Error GoTo PROC_ERR

        gObjReportValues = vobjReportValues

        If cnnTorteTec Is Nothing Then
            If gobjVELRERIX.TorteTecReturnConnection(cnnTorteTec) Then
                mcnnTorteTec = cnnTorteTec
            End If
        End If

        If mcnnTorteTec Is Nothing Then
            If gobjVELRERIX.TorteTecReturnConnection(cnnTorteTec) Then
                mcnnTorteTec = cnnTorteTec
            End If
        End If
        ' SSPNI is True only while the SQL is built and is cleared straight after, so later builds
        ' do not see it.
        gObjReportValues.SSPNI = True

        Dim lSQL As String
        lSQL = GetSQL("qryReportIRRemittanceArray", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        'Take global flag in report values and turn it False.
        lblnGlobalreport = gObjReportValues.GlobalReport

        ' A non-global run adds its company id. A global run has its flag cleared only for the
        ' build and restored afterwards.
        If gObjReportValues.GlobalReport = False Then
            'Add the company criteria to the SQL if expected.
            gObjReportValues.CompanyId = CInt(vlngPKCompany)
        Else
            gObjReportValues.GlobalReport = False
        End If

        ''reset PeriodFrom
        lintTaxPeriodFrom = gObjReportValues.TaxPeriodStart
        ' The build always sees period 1 as the start. The caller's start, for example 4, is put
        ' back once the SQL is built.
        gObjReportValues.TaxPeriodStart = 1

        BuildReportSQL(lSQL, "qryReportIRRemittanceArray")

        gObjReportValues.TaxPeriodStart = lintTaxPeriodFrom
        gObjReportValues.SSPNI = False

        ' The value 1 is the ADO read-only lock.
        rrstReportData.LockType = 1


        gObjReportValues.GlobalReport = lblnGlobalreport

        If gObjReportValues.ExportGalraliaStatutory Then
            ' Drops the final character of the built SQL, which the other builder's comment calls
            ' the trailing comma.
            lSQL = lSQL.Substring(0, lSQL.Length - 1)
        End If

        ' This result is overwritten by the row check below, so a select that succeeds but returns
        ' zero rows still gives False.
        BuildSSPNI = gobjVELRERIX.TorteTecSelectRecordset(lSQL, rrstReportData, ADODB.LockTypeEnum.adLockReadOnly)

        If rrstReportData.RecordCount > 0 Then
            BuildSSPNI = True
        Else
            BuildSSPNI = False
        End If


PROC_EXIT:
        Exit Function

PROC_ERR:
        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "modReports.BuildStatPaymentsRS"
        Err.Raise(Err.Number, Err.Source, Err.Description)

        Resume PROC_EXIT

    End Function
    ''' <summary>
    ''' Clears the remittance arrays and builds the same query. It adds the company when the run is
    ''' non-global or an HMRC payments export, then loads the rows into the arrays and closes the
    ''' recordset.
    ''' </summary>
    Public Function BuildStatPaymentsRS(vobjReportValues As clsReportValues, vblnSaveIRRemitanceTable As Boolean, vlngPKCompany As Long) As Boolean

        Dim rstReport As ADODB.Recordset
        Dim cnnTorteTec As ADODB.Connection
        rstReport = New ADODB.Recordset
        cnnTorteTec = New ADODB.Connection

        On Error GoTo PROC_ERR
        gObjReportValues = vobjReportValues

        ResetIRRemittanceArrays()

        If cnnTorteTec Is Nothing Then
            If gobjVELRERIX.TorteTecReturnConnection(cnnTorteTec) Then
                mcnnTorteTec = cnnTorteTec
            End If
        End If

        If mcnnTorteTec Is Nothing Then
            If gobjVELRERIX.TorteTecReturnConnection(cnnTorteTec) Then
                mcnnTorteTec = cnnTorteTec
            End If
        End If

        Dim lSQL As String
        lSQL = GetSQL("qryReportIRRemittanceArray", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        'Add the company criteria to the SQL if expected.
        If gObjReportValues.GlobalReport = False Or gObjReportValues.HMRCPaymentsExport = True Then
            'Add the company criteria to the SQL if expected.
            gObjReportValues.CompanyId = CInt(vlngPKCompany)
        End If

        ' Unlike BuildSSPNI, the global flag and the start period are passed to the build
        ' unchanged.
        BuildReportSQL(lSQL, "qryReportIRRemittanceArray")

        rstReport.LockType = 1
        'Trim the end comma
        If gObjReportValues.ExportGalraliaStatutory = True Then
            lSQL = lSQL.Substring(0, lSQL.Length - 1)
        End If
        BuildStatPaymentsRS = gobjVELRERIX.TorteTecSelectRecordset(lSQL, rstReport, ADODB.LockTypeEnum.adLockReadOnly)

        If rstReport.RecordCount > 0 Then
            BuildStatPaymentsRS = True
        Else
            BuildStatPaymentsRS = False
        End If

        ' The arrays are filled whether or not rows came back. The save flag is handed on
        ' unchanged.
        PopArraysForIRRem(rstReport, vblnSaveIRRemitanceTable)
        If rstReport.State = ADODB.ObjectStateEnum.adStateOpen Then rstReport.Close()
        rstReport = Nothing
PROC_EXIT:
        Exit Function

PROC_ERR:
        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "modReports.BuildStatPaymentsRS"
        ' The recordset is closed before the re-raise, so an error does not leave it open.
        If Not rstReport Is Nothing Then
            If rstReport.State = ADODB.ObjectStateEnum.adStateOpen Then rstReport.Close()
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

        Resume PROC_EXIT

    End Function
End Module
