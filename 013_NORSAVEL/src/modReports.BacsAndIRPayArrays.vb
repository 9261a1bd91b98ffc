' Builds per-company payment totals for BACS and HMRC remittance, writes monthly statutory pay
' figures into year-end total records, and produces a deceased-employee anomaly report.
' SetUpBacsArray must run before BuildBacsArray, because it sizes the module arrays of company
' keys, net totals and sub-contractor tax. BuildIRPayArray makes two passes over one grouped
' remittance recordset. The first pass accumulates monthly figures per company and saves them to
' EOYTotal records. The second works out a net amount due for each row and adds it through
' BuildBacsArray. All routines read or change the shared gObjReportValues settings, and errors are
' re-raised to the caller with a qualified source.
Imports NORSAVEL.clsReportValues
Imports EvlaLio.ReportingBLL
Imports TelreNia1718.CommonBLL
Imports VELRERIX
Imports ADODB
Imports System.Text.RegularExpressions
Imports Microsoft.Office.Interop.Outlook
Partial Module modReports

    ''' <summary>
    ''' Returns True whenever it finishes without an error, including when the report id is neither
    ''' 33 nor 163 and nothing happens; errors are re-raised rather than turned into False.
    ''' </summary>
    Public Function PrintAnomalyReportForDeceased() As Boolean
        'run deceased first to create anomaly records
        '   then create deceased anomaly report
        Dim lngHits As Integer
        Dim blnRetVal As Boolean
        Dim objCompanys As clsCompanys
        Dim objEmployees As clsEmployees
        Dim objEmployee As clsEmployee
        Dim objReportValues As clsReportValues
        Dim vstrCompanies As String = ""
        On Error GoTo Err_Handler
        If gObjReportValues.ReportId = 33 Or gObjReportValues.ReportId = 163 Then
            ' Clears the current user's anomaly rows first, so the report below lists only rows
            ' inserted by this run; the hit count returned in lngHits is not used afterwards.
            blnRetVal = gobjVELRERIX.TorteTecPurgeAnomalies(gobjGlobalData.CurrentUser.PKUser, lngHits)
            ' For a non-global or exception report the already-printed flag is forced on before it
            ' reaches the deceased-employee selection; a global, non-exception report keeps the
            ' caller's value.
            If gObjReportValues.GlobalReport = False Or gObjReportValues.ExceptionReport Then
                gObjReportValues.IncAlreadyPrinted = True
            End If
            objEmployees = New clsEmployees
            ' Company filter precedence: a non-empty MultipleCompanies list wins, then a positive
            ' CompanyId, else an empty string; e.g. Nothing and CompanyId 7 gives "7", while "3,5"
            ' gives "3,5" whatever CompanyId holds.
            If gObjReportValues.MultipleCompanies Is Nothing Then
                If gObjReportValues.CompanyId > 0 Then
                    vstrCompanies = gObjReportValues.CompanyId
                End If
            Else
                If gObjReportValues.MultipleCompanies.Length > 0 Then
                    vstrCompanies = gObjReportValues.MultipleCompanies
                Else
                    If gObjReportValues.CompanyId > 0 Then
                        vstrCompanies = gObjReportValues.CompanyId
                    End If
                End If
            End If
            ' If the selection returns False, no anomaly rows are inserted and report 50 is not
            ' run.
            If gobjVELRERIX.TorteTecSelectDeceasedEmployees(objEmployees, gObjReportValues.TaxPeriodStart, gObjReportValues.TaxPeriodEnd, _
                                                                             gObjReportValues.IncAlreadyPrinted, gObjReportValues.EmployeeId, vstrCompanies) Then
                For Each objEmployee In objEmployees.CollectionObj
                    With objEmployee
                        ' A fresh collection for each employee keeps Item(1) pointing at that
                        ' employee's own company.
                        objCompanys = New clsCompanys
                        ' An employee whose company lookup fails is skipped without any anomaly
                        ' row or error.
                        If gobjVELRERIX.TorteTecSelectEntity("Company", .FKCompany, objCompanys) Then
                            ' Each row holds the name as surname, comma, forenames, plus staff
                            ' number, company name and client number.
                            blnRetVal = InsertReportPayAnomalyRecord(.Surname & ", " & .Forenames, .StaffNo, "Employee Deceased", _
                                                                    objCompanys.Item(1).CompanyName, objCompanys.Item(1).ClientNumber, "")
                        End If
                    End With
                Next
                ' Report 50 runs on a new report-values object, so gObjReportValues is left as the
                ' caller set it.
                objReportValues = New clsReportValues
                objReportValues.ReportId = 50
                ' The global anomaly type is set only for the InitReport call and cleared straight
                ' after, so later reports do not pick it up.
                gobjGlobalData.AnomalyReport = "Deceased"
                InitReport(objReportValues, Nothing)
                gobjGlobalData.AnomalyReport = ""
                objReportValues = Nothing
            End If
        End If

        PrintAnomalyReportForDeceased = True
        Exit Function

' The source is renamed only when it equals this assembly's name, so errors from other components
' keep their own source; Raise then passes the error to the caller.
Err_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.PrintAnomalyReportForDeceased"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Adds one row's net due and sub-contractor tax to every slot whose key matches vlngPKCompany;
    ''' a company not in the array adds nothing and still returns True.
    ''' </summary>
    Public Function BuildBacsArray(ByVal vlngPKCompany As Integer, ByVal vdblNetTotalDue As Double, ByVal vdblSubContractor As Double) As Boolean
        On Error GoTo Err_Handler

        Dim vintCount As Integer = 0

        ' Scans indices 0 to mlngCompanyCount inclusive. E.g. keys {4, 9, 0} with count 2 and a
        ' call for company 9 with 100.50 and 20 adds to slot 1 only.
        For vintCount = 0 To mlngCompanyCount
            If mlngCompanyPK(vintCount) = vlngPKCompany Then
                mdblNetTotalDue(vintCount) = mdblNetTotalDue(vintCount) + vdblNetTotalDue
                mdblSubContractorTax(vintCount) = mdblSubContractorTax(vintCount) + vdblSubContractor

                ' Non-global reports stop at the first match. Global reports keep scanning, so a
                ' key listed twice receives the amount in each of its slots.
                If gObjReportValues.GlobalReport = False Then
                    Exit For
                End If
            End If
        Next

        BuildBacsArray = True
        Exit Function

Err_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.BuildBacsArray"


            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    ''' <summary>
    ''' Prepares the arrays BuildBacsArray adds into: each gets upper bound vlngCompanyCount, so
    ''' there are count + 1 slots, with keys filled in list order.
    ''' </summary>
    Public Function SetUpBacsArray(ByVal vlngCompanyCount As Integer, ByVal vstrCompanyPk As String) As Boolean
        On Error GoTo Err_Handler

        Dim vintCount As Integer = 0
        ' ReDim without Preserve resets every element to zero, which discards totals from any
        ' earlier run.
        ReDim mlngCompanyPK(vlngCompanyCount)
        ReDim mdblNetTotalDue(vlngCompanyCount)
        ReDim mdblSubContractorTax(vlngCompanyCount)
        ' BuildBacsArray uses this stored value as its inclusive loop bound.
        mlngCompanyCount = vlngCompanyCount
        gObjReportValues.CompanyArray = ""
        ' Only GetNextStr shortens vstrCompanyPk, so the loop ends as the list is used up. E.g.
        ' "12,15" gives keys 12 and 15 in slots 0 and 1. More items than slots raises an
        ' out-of-range error, which the handler re-raises.
        While Len(vstrCompanyPk) <> 0
            mlngCompanyPK(vintCount) = GetNextStr(vstrCompanyPk, ",")
            vintCount += 1
        End While

        SetUpBacsArray = True
        Exit Function

Err_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.SetUpBacsArray"


            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    ''' <summary>
    ''' Returns True when no error occurs; a failed recordset query skips both passes but still
    ''' returns True.
    ''' </summary>
    Public Function BuildIRPayArray() As Boolean
        Dim oRs_ As New ADODB.Recordset
        Dim dblASPPCompensation() As Double
        Dim dblASPPRecovery() As Double
        Dim dblShPPCompensation() As Double
        Dim dblShPPRecovery() As Double
        Dim dblOSPPCompensation() As Double
        Dim dblOSPPRecovery() As Double
        Dim dblSAPNIComp() As Double
        Dim dblSAPRecovery() As Double
        Dim dblSMPNIComp() As Double
        Dim dblSMPRecovery() As Double
        Dim dblNetTotalDue As Double
        Dim lngCount As Integer
        Dim blnRetVal As Boolean
        Dim lngCompanyId As Long
        Dim lngDiscrepancy As Long
        Dim objEOYTotal As VELRERIX.clsEOYTotal
        Dim strWhere As String = ""
        Dim strSQL As String
        Dim vstrCompanyPk As String
        Dim oRsEOYTotal As Recordset
        Dim strWhere3 As String
        Dim strCompanyPk As String
        Dim strPayPeriodDesc As String
        oRsEOYTotal = New ADODB.Recordset
        strWhere3 = ""
        strPayPeriodDesc = ""
        strCompanyPk = ""
        Dim objEOYTotals As New clsEoytotals
        ' An upper bound of 12 gives indices 0 to 12. Row sections index these arrays directly, so
        ' a section outside that range raises an error.
        ReDim dblASPPCompensation(12)
        ReDim dblASPPRecovery(12)
        ReDim dblShPPCompensation(12)
        ReDim dblShPPRecovery(12)
        ReDim dblOSPPCompensation(12)
        ReDim dblOSPPRecovery(12)
        ReDim dblSAPNIComp(12)
        ReDim dblSAPRecovery(12)
        ReDim dblSMPNIComp(12)
        ReDim dblSMPRecovery(12)
        On Error GoTo Err_Handler
        ' The query sums the remittance amounts per company, section, user, pay frequency, pay
        ' period and period description.
        strSQL = "SELECT   tblReportIRRemittance.lngSection, " _
                        & " tblReportIRRemittance.lngFKCompany, " _
                        & "tblReportIRRemittance.lngFKUser, " _
                        & "SUM(tblReportIRRemittance.dblIncomeTax) AS dblIncomeTax, " _
                        & "SUM(tblReportIRRemittance.dblSloan) AS dblSloan," _
                        & "SUM(tblReportIRRemittance.dblNetNic) AS dblNetNic, " _
                        & "SUM(tblReportIRRemittance.dblSicknessPaymentRec) AS dblSicknessPaymentRec, " _
                        & "SUM(tblReportIRRemittance.dblMaternityPaymentRec) AS dblMaternityPaymentRec, " _
                        & "SUM(tblReportIRRemittance.dblMaternityPaymentNIComp) AS dblMaternityPaymentNIComp, " _
                        & "SUM(tblReportIRRemittance.dblOrdPatPaymentRec) AS dblOrdPatPaymentRec, " _
                        & " SUM(tblReportIRRemittance.dblAddPatPaymentRec) AS dblAddPatPaymentRec, " _
                        & "SUM(tblReportIRRemittance.dblSharedPLRec) AS dblSharedPLRec, " _
                        & " SUM(tblReportIRRemittance.dblOrdPatPaymentNIComp) as dblOrdPatPaymentNIComp, " _
                        & " SUM(tblReportIRRemittance.dblAddPatPaymentNIComp) as dblAddPatPaymentNIComp, " _
                        & " SUM(tblReportIRRemittance.dblSharedPLNIComp) as dblSharedPLNIComp," _
                        & "SUM(tblReportIRRemittance.dblAdoptionPaymentRec) " _
                        & " AS dblAdoptionPaymentRec, SUM(tblReportIRRemittance.dblAdoptionPaymentNIComp) AS dblAdoptionPaymentNIComp, " _
                        & " SUM(tblReportIRRemittance.dblSubContractorTax) AS dblSubContractorTax, " _
                        & "tblLUPayFrequency.strPayFrequency, " _
                        & " tblReportIRRemittance.lngPayPeriod," _
                        & " tblReportIRRemittance.strPayPeriodDesc," _
                        & " SUM(tblReportIRRemittance.dblSSPRec2) as dblSSPRec2" _
                        & " FROM   tblReportIRRemittance INNER JOIN " _
                       & " tblLUPayFrequency ON tblReportIRRemittance.lngFKLUPayFrequency = tblLUPayFrequency.lngPKLUPayFrequency "
        ' The filter code given to BuildWhereSQL depends only on whether the report is global.
        If gObjReportValues.GlobalReport = False Then
            BuildWhereSQL(strWhere, "02", strSQL)
        Else
            BuildWhereSQL(strWhere, "50", strSQL)
        End If

        IRRemittancePrepSQL(strWhere, "qryReportIRRemittance")

        ' Limits the rows to those held for the current user, which is also one of the grouping
        ' columns.
        strWhere = strWhere & " and lngFKUser = " & gobjGlobalData.CurrentUser.PKUser
        strSQL = strSQL & strWhere


        ' The built filter names the company key of tblCompany, which is not in the FROM clause,
        ' so it is pointed at the remittance table's company column.
        strSQL = strSQL.Replace("tblCompany.lngPKCompany", "tblReportIRRemittance.lngFKCompany")
        ' Ordering by company is required. The first pass flushes totals when the company changes,
        ' and each flush overwrites the EOY fields rather than adding, so rows split across the
        ' order would save partial totals.
        strSQL = strSQL & " GROUP  BY tblReportIRRemittance.lngFKCompany, " _
                        & "tblReportIRRemittance.lngSection, " _
                        & "tblReportIRRemittance.lngFKUser, " _
                        & "tblLUPayFrequency.strPayFrequency, " _
                        & "tblReportIRRemittance.lngPayPeriod," _
                        & "tblReportIRRemittance.strPayPeriodDesc " _
                        & " ORDER BY tblReportIRRemittance.lngFKCompany "

        oRs_.LockType = LockTypeEnum.adLockReadOnly
        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, oRs_, LockTypeEnum.adLockReadOnly) Then

            oRsEOYTotal.LockType = LockTypeEnum.adLockReadOnly

            ' lngCompanyId starts at 0, so the first row never triggers a flush.
            While oRs_.EOF = False
                ' When the company changes, the previous company's months are written out before
                ' the current row is added.
                If lngCompanyId <> oRs_.Fields("lngFKCompany").Value And lngCompanyId <> 0 Then


                    BuildColEOYTotals(objEOYTotals, CInt(lngCompanyId))
                    For Each objEOYTotal In objEOYTotals.CollectionObj
                        With objEOYTotal
                            ' Only months inside the tax period are overwritten, and none during
                            ' an HMRC payments export. Every year-end total is still passed to
                            ' TorteTecUpdateEntity.
                            If (.MonthNumber >= gObjReportValues.TaxPeriodStart And .MonthNumber <= gObjReportValues.TaxPeriodEnd) And gObjReportValues.HMRCPaymentsExport = False Then
                                .ASPPCompensation = FormatString(dblASPPCompensation(.MonthNumber), mstr_CURRENCY_FORMAT)
                                .ASPPRecovery = FormatString(dblASPPRecovery(.MonthNumber), mstr_CURRENCY_FORMAT)
                                .ShPPCompensation = FormatString(dblShPPCompensation(.MonthNumber), mstr_CURRENCY_FORMAT)
                                .ShPPRecovery = FormatString(dblShPPRecovery(.MonthNumber), mstr_CURRENCY_FORMAT)
                                .OSPPCompensation = FormatString(dblOSPPCompensation(.MonthNumber), mstr_CURRENCY_FORMAT)
                                .OSPPRecovery = FormatString(dblOSPPRecovery(.MonthNumber), mstr_CURRENCY_FORMAT)
                                .SAPNIComp = FormatString(dblSAPNIComp(.MonthNumber), mstr_CURRENCY_FORMAT)
                                .SAPRecovery = FormatString(dblSAPRecovery(.MonthNumber), mstr_CURRENCY_FORMAT)
                                .SMPNIComp = FormatString(dblSMPNIComp(.MonthNumber), mstr_CURRENCY_FORMAT)
                                .SMPRecovery = FormatString(dblSMPRecovery(.MonthNumber), mstr_CURRENCY_FORMAT)
                            End If
                        End With
                        blnRetVal = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotal)
                    Next


                    ' Months 1 to 12 are zeroed so the next company starts from nothing.
                    For lngCount = 1 To 12
                        dblASPPCompensation(lngCount) = 0
                        dblASPPRecovery(lngCount) = 0
                        dblShPPCompensation(lngCount) = 0
                        dblShPPRecovery(lngCount) = 0
                        dblOSPPCompensation(lngCount) = 0
                        dblOSPPRecovery(lngCount) = 0
                        dblSAPNIComp(lngCount) = 0
                        dblSAPRecovery(lngCount) = 0
                        dblSMPNIComp(lngCount) = 0
                        dblSMPRecovery(lngCount) = 0
                    Next
                End If

                ' The section value serves as the month index.
                lngDiscrepancy = oRs_.Fields("lngSection").Value

                ' The arrays map as ASPP from additional paternity, ShPP from shared parental,
                ' OSPP from ordinary paternity, SAP from adoption and SMP from maternity. E.g. a
                ' section 3 row with dblMaternityPaymentRec 120 adds 120 to dblSMPRecovery(3).
                dblASPPCompensation(lngDiscrepancy) = dblASPPCompensation(lngDiscrepancy) + CDbl(oRs_.Fields("dblAddPatPaymentNIComp").Value)
                dblASPPRecovery(lngDiscrepancy) = dblASPPRecovery(lngDiscrepancy) + oRs_.Fields("dblAddPatPaymentRec").Value
                dblShPPCompensation(lngDiscrepancy) = dblShPPCompensation(lngDiscrepancy) + CDbl(oRs_.Fields("dblSharedPLNIComp").Value)
                dblShPPRecovery(lngDiscrepancy) = dblShPPRecovery(lngDiscrepancy) + oRs_.Fields("dblSharedPLRec").Value
                dblOSPPCompensation(lngDiscrepancy) = dblOSPPCompensation(lngDiscrepancy) + oRs_.Fields("dblOrdPatPaymentNIComp").Value
                dblOSPPRecovery(lngDiscrepancy) = dblOSPPRecovery(lngDiscrepancy) + oRs_.Fields("dblOrdPatPaymentRec").Value
                dblSAPNIComp(lngDiscrepancy) = dblSAPNIComp(lngDiscrepancy) + oRs_.Fields("dblAdoptionPaymentNIComp").Value
                dblSAPRecovery(lngDiscrepancy) = dblSAPRecovery(lngDiscrepancy) + oRs_.Fields("dblAdoptionPaymentRec").Value
                dblSMPNIComp(lngDiscrepancy) = dblSMPNIComp(lngDiscrepancy) + oRs_.Fields("dblMaternityPaymentNIComp").Value
                dblSMPRecovery(lngDiscrepancy) = dblSMPRecovery(lngDiscrepancy) + oRs_.Fields("dblMaternityPaymentRec").Value
                ' Remembers this row's company for the change test on the next row.
                lngCompanyId = oRs_.Fields("lngFKCompany").Value
                oRs_.MoveNext()
            End While
            ' Flushes the last company, which the in-loop test never reaches. This flush is
            ' skipped when there are no rows, on the second quarterly run and during an HMRC
            ' payments export.
            If oRs_.RecordCount > 0 And gObjReportValues.QuarterlyTaxReportSecond = False And gObjReportValues.HMRCPaymentsExport = False Then


                BuildColEOYTotals(objEOYTotals, CInt(lngCompanyId))
                For Each objEOYTotal In objEOYTotals.CollectionObj
                    With objEOYTotal
                        If (.MonthNumber >= gObjReportValues.TaxPeriodStart And .MonthNumber <= gObjReportValues.TaxPeriodEnd) Then
                            .ASPPCompensation = FormatString(dblASPPCompensation(.MonthNumber), mstr_CURRENCY_FORMAT)
                            .ASPPRecovery = FormatString(dblASPPRecovery(.MonthNumber), mstr_CURRENCY_FORMAT)
                            .ShPPCompensation = FormatString(dblShPPCompensation(.MonthNumber), mstr_CURRENCY_FORMAT)
                            .ShPPRecovery = FormatString(dblShPPRecovery(.MonthNumber), mstr_CURRENCY_FORMAT)
                            .OSPPCompensation = FormatString(dblOSPPCompensation(.MonthNumber), mstr_CURRENCY_FORMAT)
                            .OSPPRecovery = FormatString(dblOSPPRecovery(.MonthNumber), mstr_CURRENCY_FORMAT)
                            .SAPNIComp = FormatString(dblSAPNIComp(.MonthNumber), mstr_CURRENCY_FORMAT)
                            .SAPRecovery = FormatString(dblSAPRecovery(.MonthNumber), mstr_CURRENCY_FORMAT)
                            .SMPNIComp = FormatString(dblSMPNIComp(.MonthNumber), mstr_CURRENCY_FORMAT)
                            .SMPRecovery = FormatString(dblSMPRecovery(.MonthNumber), mstr_CURRENCY_FORMAT)
                        End If
                    End With
                    blnRetVal = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotal)
                Next


            End If

            ' Funding allocation runs between the two passes: a non-global report covers the
            ' current company, and a global one covers each key in MultipleCompanies.
            If gObjReportValues.GlobalReport = False Then
                If gobjGlobalData.CurrentConfiguration.AutoAllocateFunding = True Then
                    AutoAllocateFunding(gobjGlobalData.CurrentCompany.PKCompany)
                End If
            Else
                vstrCompanyPk = gObjReportValues.MultipleCompanies
                While vstrCompanyPk.Length <> 0
                    strCompanyPk = GetNextStr(vstrCompanyPk, ",")
                    If gobjGlobalData.CurrentConfiguration.AutoAllocateFunding = True Then
                        AutoAllocateFunding(strCompanyPk)
                    End If
                End While
            End If
            ' Rewinds the same recordset for the second pass.
            If oRs_.RecordCount > 0 Then
                oRs_.MoveFirst()
            Else
            End If
            With oRs_
                Do Until oRs_.EOF
                    ' With auto-adjust on, net due is income tax plus student loan plus net NIC.
                    ' With it off, the ten statutory amounts are also subtracted, e.g. 1000 + 50 +
                    ' 300 − 120 − 4 = 1226 when the other amounts are zero.
                    If gobjGlobalData.CurrentConfiguration.AutoAdjustForStatutoryFunding = True Then
                        dblNetTotalDue = oRs_.Fields("dblIncomeTax").Value + oRs_.Fields("dblSLoan").Value + oRs_.Fields("dblNetNic").Value
                    Else


                        dblNetTotalDue = oRs_.Fields("dblIncomeTax").Value + oRs_.Fields("dblSLoan").Value + oRs_.Fields("dblNetNic").Value _
                               - oRs_.Fields("dblMaternityPaymentRec").Value - oRs_.Fields("dblMaternityPaymentNIComp").Value _
                               - oRs_.Fields("dblOrdPatPaymentRec").Value - oRs_.Fields("dblAddPatPaymentRec").Value _
                               - oRs_.Fields("dblAdoptionPaymentRec").Value - oRs_.Fields("dblAdoptionPaymentNIComp").Value _
                               - oRs_.Fields("dblOrdPatPaymentNIComp").Value - oRs_.Fields("dblAddPatPaymentNIComp").Value _
                               - oRs_.Fields("dblSharedPLRec").Value - oRs_.Fields("dblSharedPLNIComp").Value

                    End If
                    If gobjGlobalData.CurrentConfiguration.AutoAdjustForStatutoryFunding = True Then
                        ' Format to "0.00" and back rounds to two decimal places, e.g. 1226.004
                        ' becomes 1226.00.
                        dblNetTotalDue = CDbl(Format(dblNetTotalDue, "0.00"))
                        BuildBacsArray(oRs_.Fields("lngFKCompany").Value, dblNetTotalDue, oRs_.Fields("dblSubContractorTax").Value)

                    Else
                        ' "WHERE 1=1" lets the filters that follow be appended, each starting with
                        ' "and".
                        strSQL = "SELECT     dblIncentive, lngMonthNumber, lngFKCompany, dblCISDeductions,dblSAPSMPSPPSSPFunding,dblTaxFunding " _
                                 & "FROM         tblEOYTotal WHERE 1=1 "
                        strWhere3 = " "
                        ' For an HMRC export or a global report, CompanyId is overwritten with
                        ' this row's company so the filter targets it. The new value stays in
                        ' gObjReportValues after this function returns.
                        If gObjReportValues.HMRCPaymentsExport = True Or gObjReportValues.GlobalReport Then
                            gObjReportValues.CompanyId = oRs_.Fields("lngFKCompany").Value
                            BuildWhereSQL(strWhere3, "02", strSQL)

                        Else
                            If gObjReportValues.GlobalReport = False Then
                                ' A non-global report with no company set defaults to the current
                                ' company.
                                If gObjReportValues.CompanyId = 0 Then
                                    gObjReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                                End If
                                BuildWhereSQL(strWhere3, "02", strSQL)
                            End If
                        End If
                        ' Picks out the year-end total row for the month that matches this row's
                        ' pay period.
                        strWhere3 = strWhere3 & " and lngMonthNumber = " & oRs_.Fields("lngPayPeriod").Value
                        strSQL = strSQL & strWhere3
                        ' The filter's tblCompany key is renamed to tblEOYTotal's own company
                        ' column.
                        strSQL = strSQL.Replace("tblCompany.lngPKCompany", "lngFKCompany")
                        strPayPeriodDesc = oRs_.Fields("strPayPeriodDesc").Value

                        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, oRsEOYTotal, LockTypeEnum.adLockReadOnly) Then
                            If oRsEOYTotal.EOF = False And oRsEOYTotal.EOF = False Then
                                oRsEOYTotal.MoveFirst()
                                ' The adjustment applies only when the description contains
                                ' "Period" in that exact case. It subtracts CIS deductions and
                                ' incentive and adds both funding columns, e.g. 1226 − 26 − 0 +
                                ' 100 + 0 = 1300.
                                If strPayPeriodDesc.Contains("Period") Then
                                    dblNetTotalDue = dblNetTotalDue - oRsEOYTotal.Fields("dblCISDeductions").Value - oRsEOYTotal.Fields("dblIncentive").Value + oRsEOYTotal.Fields("dblSAPSMPSPPSSPFunding").Value + oRsEOYTotal.Fields("dblTaxFunding").Value
                                End If
                            End If

                            ' With no matching year-end row, or no "Period" in the description,
                            ' the unadjusted amount is still rounded and added. If the query
                            ' itself fails, this row adds nothing.
                            dblNetTotalDue = CDbl(Format(dblNetTotalDue, "0.00"))


                            BuildBacsArray(oRs_.Fields("lngFKCompany").Value, dblNetTotalDue, oRs_.Fields("dblSubContractorTax").Value)

                        End If

                    End If

                    oRs_.MoveNext()
                Loop

            End With


        End If

        BuildIRPayArray = True
        Exit Function

' As elsewhere, errors raised in this assembly get the qualified routine name before being passed
' on to the caller.
Err_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.BuildIRPayArray"


            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

End Module
