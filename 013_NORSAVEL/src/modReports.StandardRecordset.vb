' Builds report SQL filters and totals subcontractor tax by tax month for the report module.
' StandardRecordset appends WHERE-clause fragments to a caller's SQL string, choosing them by
' query name and by flags on the shared gObjReportValues object. SetSubContractorArray gets the
' stored-procedure SQL for the remittance query and briefly overrides two of those flags while
' BuildReportSQL runs. It then reads the rows read-only and sums each row's tax into
' mdblMonthlySubContractor, picking the slot from the pay date and the tax year shown in the main
' form's combo box. Both methods re-raise any error, naming themselves as the source when the
' error came from this assembly.
Imports System.Data.SqlClient
Imports System.Data.SqlClient.SqlException
Imports System.Data.SqlTypes
Imports System.Globalization.DateTimeFormatInfo
Imports System.Math
Imports System.Security.Cryptography
Imports ADODB

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports NORSAVEL.modEnums

Imports QuataFen
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports Microsoft.Office.Interop

Partial Module modReports

    ''' <summary>
    ''' rstrSQl is changed in place. Each branch passes strFilterSQl to its filter calls and appends
    ''' the collected text to rstrSQl once, at the end. The result is True only when the query name
    ''' falls through to Case Else; every handled path, including a missing gObjReportValues, leaves
    ''' it False.
    ''' </summary>
    Private Function StandardRecordset(ByRef rstrSQl As String, vstrQryName As String) As Boolean

        Dim strFilterSQl As String = ""
        Dim strErrorMsg As String = ""
        Dim strStoredParam As String = ""

        On Error GoTo ErrHandler
        StandardRecordset = False

        ' With no report values, nothing is appended. A dummy report gets only filter code "01",
        ' whatever the query name.
        If gObjReportValues Is Nothing Then
        ElseIf gObjReportValues.DummyReport Then
            Call BuildWhereSQL(strFilterSQl, "01", rstrSQl)
            rstrSQl = rstrSQl & strFilterSQl
        Else

            Select Case vstrQryName

                ' Filters are added in this order: "20"; then "76" only when CTCodeOnly is set;
                ' then "35" and "70"; then "02" for a non-global report or "50" for a global one;
                ' then "89" when the global data excludes the code; and "13" for every report id
                ' except 114.
                Case "qryReportIRRemittanceArray"
                    Call BuildWhereSQL(strFilterSQl, "20", rstrSQl)
                    If gObjReportValues.CTCodeOnly Then
                        Call BuildWhereSQL(strFilterSQl, "76", rstrSQl)
                    End If
                    Call BuildWhereSQL(strFilterSQl, "35", rstrSQl)
                    ' This overwrites the section on the shared report values with the current
                    ' user's section before the "70" filter is built, and the change stays on that
                    ' object after return.
                    gObjReportValues.FKSection = gobjGlobalData.CurrentUser.FKCurrentSection
                    Call BuildWhereSQL(strFilterSQl, "70", rstrSQl)
                    If Not gObjReportValues.GlobalReport Then
                        Call BuildWhereSQL(strFilterSQl, "02", rstrSQl)
                    Else
                        Call BuildWhereSQL(strFilterSQl, "50", rstrSQl)
                    End If
                    If gobjGlobalData.ExcludeCTCode Then
                        Call BuildWhereSQL(strFilterSQl, "89", rstrSQl)
                    End If
                    If gObjReportValues.ReportId <> 114 Then Call BuildWhereSQL(strFilterSQl, "13", rstrSQl)
                    rstrSQl = rstrSQl & strFilterSQl
                Case "qryReportPaymethodMain", "qryReportPaymethodMain", "qryReportPaymethodMain"
                    ' The pay-method count query is built into rstrSQl first. The company filter
                    ' on tblCompany.lngPKCompany is appended only if both that build and
                    ' BuildSQLWhereCondition return True; otherwise rstrSQl gets no filter from
                    ' this branch.
                    If BuildPathMethSQl(rstrSQl, "qryReportPayMethodCount") Then
                        StandardRecordset = False
                        If BuildSQLWhereCondition(gObjReportValues.CompanyId, qgFieldValueType.qgNumberField, "tblCompany.lngPKCompany", strFilterSQl, strStoredParam, "") Then
                            rstrSQl = rstrSQl & strFilterSQl
                        End If
                    End If
                Case "qryReportP14P60SSPRecovered"
                    Call BuildWhereSQL(strFilterSQl, "02", rstrSQl)
                    rstrSQl = rstrSQl & strFilterSQl
                ' Any query name not listed leaves rstrSQl untouched, and the True result reports
                ' that it was not handled here.
                Case Else
                    StandardRecordset = True

            End Select

        End If

Proc_exit:
        Exit Function
ErrHandler:
        With Err()
            ' Errors raised from this assembly are relabelled with this method's name. Raise then
            ' passes the error to the caller, so the function does not return normally on failure.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.StandardRecordset"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

''' <summary>
''' The result is whatever TorteTecSelectRecordset returns. The monthly totals are rebuilt from
''' scratch on every call.
''' </summary>
Private Function SetSubContractorArray(ByVal vblnSaveIRRemitanceTable As Boolean) As Boolean

        Dim rstData As New ADODB.Recordset
        Dim intIndex As Integer
        Dim blnRecFound As Boolean
        Dim blnStartingRow As Boolean
        Dim blnUKDomicile As Boolean
        Dim blnCTCodeOnly As Boolean
        Dim dblTaxMonthEndDate As Date
        Dim dblTaxMonthStartDate As Date
        On Error GoTo ErrHandler
        SetSubContractorArray = False

        blnRecFound = True

        '*******************
        'set the IR Array
        '*******************
        Dim strSQl As String = GetSQL("qryReportIRRemittanceArray", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
        ' The caller's GlobalReport and CTCodeOnly are saved and then forced to non-global and
        ' CT-code-only while the SQL is built, and restored afterwards. If that build reaches the
        ' remittance branch of StandardRecordset, this makes it add "76" and "02" instead of "50".
        blnUKDomicile = gObjReportValues.GlobalReport
        blnCTCodeOnly = gObjReportValues.CTCodeOnly
        gObjReportValues.GlobalReport = False
        gObjReportValues.CTCodeOnly = True
        Call BuildReportSQL(strSQl, "qryReportIRRemittanceArray")
        gObjReportValues.CTCodeOnly = blnCTCodeOnly
        gObjReportValues.GlobalReport = blnUKDomicile
        ' Read-only locking is set on the recordset and also passed to the select call.
        rstData.LockType = ADODB.LockTypeEnum.adLockReadOnly
        ' When ExportGalraliaStatutory is set, the last character of the built SQL is dropped before
        ' it runs.
        If gObjReportValues.ExportGalraliaStatutory Then
            strSQl = strSQl.Substring(0, strSQl.Length - 1)
        End If
        SetSubContractorArray = gobjVELRERIX.TorteTecSelectRecordset(strSQl, rstData, ADODB.LockTypeEnum.adLockReadOnly)

        ' ReDim gives a fresh array of indices 0 to 12, all zero. The date ranges below map rows
        ' to indices 1 to 12.
        ReDim mdblMonthlySubContractor(12)
        With rstData
            Do Until .EOF
                blnStartingRow = True

                ' Period bounds are built as dd/mm strings plus a year taken from the tax-year
                ' combo text. The first four characters are used for periods 1 to 8, and the last
                ' four for periods 9 to 12. With text such as "2023/2024", period 2 runs from
                ' 06/05/2023 to 05/06/2023.
                dblTaxMonthEndDate = FormatString("06/04/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")
                dblTaxMonthStartDate = FormatString("05/05/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")


                ' The pay date and both bounds go through FormatString and CDate2Julian so they
                ' compare as numbers, and both ends are inclusive. Here the lower bound is the
                ' 06/04 value, held in dblTaxMonthEndDate, and the upper bound is the 05/05 value,
                ' in dblTaxMonthStartDate. A pay date of 05/05 is therefore period 1, and 06/05 is
                ' period 2.
                If CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) >= CDate2Julian(dblTaxMonthEndDate) And CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) <= CDate2Julian(dblTaxMonthStartDate) Then
                    intIndex = 1
                Else
                    ' From here on, each Else reassigns both bounds to the next month's
                    ' 06th-to-05th window before testing again. The chain stops at the first
                    ' window that contains the pay date.
                    dblTaxMonthStartDate = FormatString("06/05/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")
                    dblTaxMonthEndDate = FormatString("05/06/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")


                    If CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) >= CDate2Julian(dblTaxMonthStartDate) And CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) <= CDate2Julian(dblTaxMonthEndDate) Then
                        intIndex = 2
                    Else
                        dblTaxMonthStartDate = FormatString("06/06/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")
                        dblTaxMonthEndDate = FormatString("05/07/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")


                        If CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) >= CDate2Julian(dblTaxMonthStartDate) And CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) <= CDate2Julian(dblTaxMonthEndDate) Then
                            intIndex = 3
                        Else
                            dblTaxMonthStartDate = FormatString("06/07/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")
                            dblTaxMonthEndDate = FormatString("05/08/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")


                            If CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) >= CDate2Julian(dblTaxMonthStartDate) And CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) <= CDate2Julian(dblTaxMonthEndDate) Then
                                intIndex = 4
                            Else
                                dblTaxMonthStartDate = FormatString("06/08/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")
                                dblTaxMonthEndDate = FormatString("05/09/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")


                                If CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) >= CDate2Julian(dblTaxMonthStartDate) And CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) <= CDate2Julian(dblTaxMonthEndDate) Then
                                    intIndex = 5
                                Else
                                    dblTaxMonthStartDate = FormatString("06/09/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")
                                    dblTaxMonthEndDate = FormatString("05/10/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")


                                    If CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) >= CDate2Julian(dblTaxMonthStartDate) And CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) <= CDate2Julian(dblTaxMonthEndDate) Then
                                        intIndex = 6
                                    Else
                                        dblTaxMonthStartDate = FormatString("06/10/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")
                                        dblTaxMonthEndDate = FormatString("05/11/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")


                                        If CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) >= CDate2Julian(dblTaxMonthStartDate) And CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) <= CDate2Julian(dblTaxMonthEndDate) Then
                                            intIndex = 7
                                        Else
                                            dblTaxMonthStartDate = FormatString("06/11/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")
                                            dblTaxMonthEndDate = FormatString("05/12/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")


                                            If CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) >= CDate2Julian(dblTaxMonthStartDate) And CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) <= CDate2Julian(dblTaxMonthEndDate) Then
                                                intIndex = 8
                                            Else
                                                dblTaxMonthStartDate = FormatString("06/12/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")
                                                ' Period 9 spans the year change: its start uses the
                                                ' first year from the combo text and its end uses
                                                ' the second. For example, 06/12/2023 to 05/01/2024.
                                                dblTaxMonthEndDate = FormatString("05/01/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")


                                                If CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) >= CDate2Julian(dblTaxMonthStartDate) And CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) <= CDate2Julian(dblTaxMonthEndDate) Then
                                                    intIndex = 9
                                                Else
                                                    ' Periods 10 to 12 use only the second year, so
                                                    ' period 12 ends at 05/04 of that year.
                                                    dblTaxMonthStartDate = FormatString("06/01/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")
                                                    dblTaxMonthEndDate = FormatString("05/02/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")


                                                    If CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) >= CDate2Julian(dblTaxMonthStartDate) And CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) <= CDate2Julian(dblTaxMonthEndDate) Then
                                                        intIndex = 10
                                                    Else
                                                        dblTaxMonthStartDate = FormatString("06/02/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")
                                                        dblTaxMonthEndDate = FormatString("05/03/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")


                                                        If CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) >= CDate2Julian(dblTaxMonthStartDate) And CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) <= CDate2Julian(dblTaxMonthEndDate) Then
                                                            intIndex = 11
                                                        Else
                                                            dblTaxMonthStartDate = FormatString("06/03/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")
                                                            dblTaxMonthEndDate = FormatString("05/04/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")


                                                            If CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) >= CDate2Julian(dblTaxMonthStartDate) And CDate2Julian(FormatString(.Fields("dtmPayDate").Value, "dd/mm/yyyy")) <= CDate2Julian(dblTaxMonthEndDate) Then
                                                                intIndex = 12
                                                            End If
                                                        End If

                                                    End If
                                                End If

                                            End If
                                        End If

                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' For rows flagged with a foreign tax deduction, dblUKlessForiegnTaxDeduction is
                ' added instead of dblTax. Both kinds accumulate into the same period slot, so
                ' several payments in one period are summed.
                If .Fields("blnForiegnTaxDeduction").Value = True Then
                    mdblMonthlySubContractor(intIndex) = mdblMonthlySubContractor(intIndex) + .Fields("dblUKlessForiegnTaxDeduction").Value
                Else
                    mdblMonthlySubContractor(intIndex) = mdblMonthlySubContractor(intIndex) + .Fields("dblTax").Value
                End If

                blnRecFound = False
                .MoveNext()
            Loop
        End With

Proc_Exit:

        ' The recordset is only read here and is closed before returning.
        If rstData.State <> ADODB.ObjectStateEnum.adStateClosed Then rstData.Close()
        Exit Function
ErrHandler:
        ' The recordset is closed before the error is re-raised, so a failed read does not leave
        ' it open. The error is then relabelled with this method's name if it came from this
        ' assembly.
        If rstData.State <> ADODB.ObjectStateEnum.adStateClosed Then rstData.Close()
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.SetSubContractorArray"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
