' Builds the SQL WHERE text and date ranges for the tax-period-based remittance reports, and works
' out the print margins and printer for SSRS reports. IRRemittancePrepSQL is the entry point for
' the filter: it calls BuildIRRemittanceSQLMonthly, which either delegates to
' ReturnDatesforMonthSQL (which uses ReturnDatesForMonth) or appends a monthly-period condition
' OR'd with a weekly-period condition. BuildIRRemittanceSQLMonthly rewrites its period arguments
' to weekly periods, and IRRemittancePrepSQL keeps them in module fields for later filtering.
' AdjustSSRSMargins calls SaveDefaultPrinter to settle gobjGlobalData.Defaultprinter, then applies
' that printer/report pair's stored margin offsets. Settings are read from shared globals such as
' gObjReportValues and gobjGlobalData.
Imports VELRERIX

Partial Module modReports

    ''QC6
    ''END QC6

    Public Function AdjustSSRSMargins(ByVal vlngReportId As Integer, ByRef rdblLeft As Double, ByRef rdblTop As Double) As Boolean
        'criteria for margins in ssrs if they have changed on my computer in settings - can they have changed on the printer?

        Dim objReports As clsReports
        Dim objPrinterReports As clsPrinterReports
        Dim lngPkPrinter As Integer
        Dim objPrinters As clsPrinters

        Dim lngPKReport As Integer
        Dim dblOffsetTop As Double
        Dim dblOffsetLeft As Double

        On Error GoTo ErrLbl

        'needs resetting when printing a different report so carry over problem from one report/printer to next doesn't occur
        mdblInitialTopMargin = 0
        ' Both module fields are zeroed first, so the two following lines always copy the incoming
        ' margins into them. The returned margins therefore start from the values this call
        ' received, with no offset carried over from an earlier report or printer.
        mdblInitialLeftMargin = 0
        If mdblInitialTopMargin = 0 Then mdblInitialTopMargin = rdblTop
        If mdblInitialLeftMargin = 0 Then mdblInitialLeftMargin = rdblLeft

        rdblTop = mdblInitialTopMargin
        rdblLeft = mdblInitialLeftMargin

        ' Diagnostic message boxes appear only when a folder with this name exists beside the
        ' executable; otherwise these checks do nothing.
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then MsgBox("reports coll adjust")

        ' Finds the report's primary key by matching ReportNumber against the current report id.
        ' If nothing matches, lngPKReport stays 0.
        objReports = New clsReports
        With gobjVELRERIX
            If .TorteTecSelectEntities("Report", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectAll, objReports) Then
                For Each objReport As clsReport In objReports.CollectionObj
                    With objReport
                        If .ReportNumber = gObjReportValues.ReportId Then
                            lngPKReport = .PKReport
                            Exit For
                        End If
                    End With
                Next
            End If
        End With

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then MsgBox("SaveDefaultPrinter")
        ' Must run before the printer loop, because it sets gobjGlobalData.Defaultprinter, which
        ' is the name matched below.
        SaveDefaultPrinter()

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then MsgBox("loop through printers")
        objPrinters = New clsPrinters
        With gobjVELRERIX
            If .TorteTecSelectEntities("Printer", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectAll, objPrinters) Then
                For Each objPrinter As clsPrinter In objPrinters.CollectionObj
                    With objPrinter
                        ' The device name comparison ignores case. If no printer matches,
                        ' lngPkPrinter stays 0.
                        If UCase(.DeviceName) = UCase(gobjGlobalData.Defaultprinter) Then
                            lngPkPrinter = .PKPrinter
                            Exit For
                        End If
                    End With
                Next
            End If
        End With

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then MsgBox("printer report")
        objPrinterReports = New clsPrinterReports
        With gobjVELRERIX
            If .TorteTecSelectEntities("PrinterReport", clsQTACBL.TorteTecFieldSelectionEnum.qgSelectAll, objPrinterReports) Then
                For Each objPrinterReport As clsPrinterReport In objPrinterReports.CollectionObj

                    With objPrinterReport
                        ' Only the first PrinterReport row for this report/printer pair is used.
                        ' With no matching row, both offsets stay 0 and the margins come back as
                        ' received.
                        If .FKReport = lngPKReport And .FKPrinter = lngPkPrinter Then
                            dblOffsetTop = .MarginOffsetTop
                            dblOffsetLeft = .MarginOffsetLeft
                            Exit For
                        End If
                    End With
                Next
            End If
        End With

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then MsgBox("set margins")

        ' Offsets are added to the incoming margins. For example, left 1.0 with offset -0.25 gives
        ' 0.75, and top 0.5 with offset -0.5 sums to 0 and is stored as 0.
        If rdblLeft + dblOffsetLeft <> 0 Then
            rdblLeft = rdblLeft + dblOffsetLeft
        Else
            rdblLeft = 0
        End If
        If rdblTop + dblOffsetTop <> 0 Then
            rdblTop = rdblTop + dblOffsetTop
        Else
            rdblTop = 0
        End If
        Return True
ErrLbl:
        With Err
            ' Errors raised inside this assembly are relabelled with this routine's name before
            ' being re-raised to the caller. Errors from other sources keep their source.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.AdjustSSRSMargins"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Settles gobjGlobalData.Defaultprinter in order of preference. The report's own PrinterName
    ''' comes first. Next is the device of a user-report-printer row for the current user. The
    ''' Windows default printer is the fallback. Always returns True unless an error other than 484
    ''' is raised.
    ''' </summary>
    Public Function SaveDefaultPrinter() As Boolean
        Dim objPrintDoc As New System.Drawing.Printing.PrintDocument
        Dim objReports As New clsReports
        Dim objPrinterReports As New clsPrinterReports
        Dim objPrinters As New clsPrinters
        Dim objURPs As New clsUserReportPrinters
        Dim objURP As New clsUserReportPrinter
        'QC6
        On Error GoTo ErrLbl

        'find the current default printer
        gobjGlobalData.Defaultprinter = objPrintDoc.PrinterSettings.PrinterName
        With gobjVELRERIX
            ' The report is located by ReportNumber, and only the first returned row is examined.
            If .TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, objReports) Then
                If objReports.Item(1).PrinterName.Length > 0 Then
                    gobjGlobalData.Defaultprinter = objReports.Item(1).PrinterName
                Else
                    'if there were no report printers then look at the user report printers
                    If .TorteTecSelectEntityByFK("UserReportPrinter", "Report", objReports(1).PKReport, objURPs) Then
                        'there is a user report printer for this userID and this report so could find the printer for its PkPrinter
                        For Each objURP In objURPs.CollectionObj
                            ' The loop does not exit on a match, so if the current user has
                            ' several rows for this report, the last one with a non-empty device
                            ' name wins.
                            If objURP.FKUser = gobjGlobalData.CurrentUser.PKUser Then
                                If .TorteTecSelectEntity("Printer", objURP.FKPrinter, objPrinters) Then
                                    If objPrinters.Item(1).DeviceName.Length > 0 Then
                                        gobjGlobalData.Defaultprinter = objPrinters.Item(1).DeviceName
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            End If
        End With
        ' A stored printer name of the literal text "null" is treated as no printer and replaced
        ' with the Windows default.
        If gobjGlobalData.Defaultprinter = "null" Then
            gobjGlobalData.Defaultprinter = objPrintDoc.PrinterSettings.PrinterName
        End If
        SaveDefaultPrinter = True


        Exit Function
ErrLbl:
        'if no printer report then use the default windows one instead
        If Err.Number = 484 Then
            ' Error 484 resumes at the statement after the failing one, so the lookup carries on
            ' with whatever printer name is already set.
            Resume Next
        End If
        With Err
            ' Only errors whose source is "NORSAVEL" (compared without case) are relabelled before
            ' being re-raised.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports.SaveDefaultPrinter"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Appends a date-range condition on the date field named by vstrPayWM. The range runs from the
    ''' first day of the start tax month to the last day of the end tax month. The period arguments
    ''' are not changed. The function's return value stays False on success.
    ''' </summary>
    Public Function ReturnDatesforMonthSQL(ByRef rlngTaxPeriodStart As Integer, ByRef rlngTaxPeriodEnd As Integer, ByRef rstrWhere As String, ByVal vstrQueryName As String, ByVal vstrPayWM As String) As Boolean
        Dim strClause As String = ""
        Dim dtmStartDateStart As Date
        Dim dtmEndDateStart As Date
        Dim dtmStartDateEnd As Date
        Dim dtmEndDateEnd As Date

        On Error GoTo ErrLbl
        ReturnDatesforMonthSQL = False

        ' Only the start date of the first period and the end date of the last period are used.
        ' The other two dates are computed but not applied.
        ReturnDatesForMonth(rlngTaxPeriodStart, dtmStartDateStart, dtmEndDateStart)
        ReturnDatesForMonth(rlngTaxPeriodEnd, dtmStartDateEnd, dtmEndDateEnd)

        strClause = "Between"
        ' For example, periods 1 to 3 with a tax-year text beginning "2023" give Between
        ' 06/04/2023 and 05/07/2023 on the named field.
        BuildSQLWhereCondition(dtmStartDateStart, qgFieldValueType.qgDateField, vstrPayWM, rstrWhere, strClause, dtmEndDateEnd)

        'hmrc
        If vstrQueryName = "HMRC Remittance Report" Then
            ' For the HMRC report, subcontractors are excluded. The result is limited to one
            ' company only when a company is selected and the global remittance option is off.
            ' Each branch closes with ")".
            If gObjReportValues.CompanyId <> 0 Then
                If gObjReportValues.GlobalIRRem Then
                    rstrWhere = rstrWhere & " AND tblEmployee.blnSubcontractor = 0 ) "
                Else
                    rstrWhere = rstrWhere & " AND tblEmployee.blnSubcontractor = 0 and tblCompany.lngPKCompany = " & gObjReportValues.CompanyId & ") "
                End If
            Else
                rstrWhere = rstrWhere & " AND tblEmployee.blnSubcontractor = 0 ) "
            End If
        End If

        Exit Function
ErrLbl:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.ReturnDatesforMonthSQL"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Maps a tax month 1 to 12 onto dates running from the 6th of one calendar month to the 5th of
    ''' the next. The year is taken from the tax-year combo text on frmMDI.
    ''' </summary>
    Public Function ReturnDatesForMonth(ByVal vlngTaxPeriod As Integer, ByRef rdtmStartDate As Date, ByRef rdtmEndDate As Date) As Boolean
        Dim frm As frmMDI
        'QC6

        On Error GoTo ErrLbl
        frm = Application.OpenForms().Item("frmMDI")
        ReturnDatesForMonth = False
        ' The literals are converted to Date by implicit String conversion, which follows the
        ' current culture, so they read as day/month only under a day-first culture. Any period
        ' outside 1 to 12 matches no case, and the ByRef dates are left as they were passed in.
        Select Case vlngTaxPeriod
            Case 1
                rdtmStartDate = "06/04/" & Left(frmMDI.cboTaxYear.Text, 4)
                rdtmEndDate = "05/05/" & Left(frmMDI.cboTaxYear.Text, 4)
            Case 2
                rdtmStartDate = "06/05/" & Left(frmMDI.cboTaxYear.Text, 4)
                rdtmEndDate = "05/06/" & Left(frmMDI.cboTaxYear.Text, 4)
            Case 3
                rdtmStartDate = "06/06/" & Left(frmMDI.cboTaxYear.Text, 4)
                rdtmEndDate = "05/07/" & Left(frmMDI.cboTaxYear.Text, 4)
            Case 4
                rdtmStartDate = "06/07/" & Left(frmMDI.cboTaxYear.Text, 4)
                rdtmEndDate = "05/08/" & Left(frmMDI.cboTaxYear.Text, 4)
            Case 5
                rdtmStartDate = "06/08/" & Left(frmMDI.cboTaxYear.Text, 4)
                rdtmEndDate = "05/09/" & Left(frmMDI.cboTaxYear.Text, 4)
            Case 6
                rdtmStartDate = "06/09/" & Left(frmMDI.cboTaxYear.Text, 4)
                rdtmEndDate = "05/10/" & Left(frmMDI.cboTaxYear.Text, 4)
            Case 7
                rdtmStartDate = "06/10/" & Left(frmMDI.cboTaxYear.Text, 4)
                rdtmEndDate = "05/11/" & Left(frmMDI.cboTaxYear.Text, 4)
            Case 8
                rdtmStartDate = "06/11/" & Left(frmMDI.cboTaxYear.Text, 4)
                rdtmEndDate = "05/12/" & Left(frmMDI.cboTaxYear.Text, 4)
            Case 9
                rdtmStartDate = "06/12/" & Left(frmMDI.cboTaxYear.Text, 4)
                ' From period 9 onward the year comes from the last four characters of the combo
                ' text instead of the first four. With "2023/2024", period 9 gives 06/12/2023 to
                ' 05/01/2024, and period 12 ends 05/04/2024.
                rdtmEndDate = "05/01/" & Right(frmMDI.cboTaxYear.Text, 4)
            Case 10
                rdtmStartDate = "06/01/" & Right(frmMDI.cboTaxYear.Text, 4)
                rdtmEndDate = "05/02/" & Right(frmMDI.cboTaxYear.Text, 4)
            Case 11
                rdtmStartDate = "06/02/" & Right(frmMDI.cboTaxYear.Text, 4)
                rdtmEndDate = "05/03/" & Right(frmMDI.cboTaxYear.Text, 4)
            Case 12
                rdtmStartDate = "06/03/" & Right(frmMDI.cboTaxYear.Text, 4)
                rdtmEndDate = "05/04/" & Right(frmMDI.cboTaxYear.Text, 4)
        End Select


        Exit Function
ErrLbl:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.ReturnDatesForMonth"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Appends a period filter for the named query to rstrWhere. For the general case, the filter
    ''' is monthly periods with monthly-or-longer frequencies, OR weekly periods with weekly-type
    ''' frequencies. On that path, both ByRef period arguments are overwritten with the first and
    ''' last weekly periods, which the caller depends on.
    ''' </summary>
    Public Function BuildIRRemittanceSQLMonthly(ByRef rlngTaxPeriodStart As Integer, ByRef rlngTaxPeriodEnd As Integer, ByRef rstrWhere As String, ByVal vstrQueryName As String) As Boolean

        Dim lblnCISReports As Boolean
        Dim strPeriodField As String
        Dim strClause As String
        Dim lngTaxPeriodStartWeekly() As Integer
        Dim lblnStart As Boolean


        On Error GoTo ErrLbl
        BuildIRRemittanceSQLMonthly = False


        ' If either period is zero or negative, nothing is appended and the periods are returned
        ' unchanged.
        If rlngTaxPeriodStart > 0 And rlngTaxPeriodEnd > 0 Then

            'specific reports
            Select Case vstrQueryName
                ' This query gets no period condition at all.
                Case Is = "qryReportIRRemittanceArray"
                    Return True
                Case Is = "qryReportIRRemSub"
                    strPeriodField = "tblpay.dtmPayDate"
                    ' This query is filtered by pay date rather than period number, using the
                    ' calendar dates of the tax months.
                    ReturnDatesforMonthSQL(rlngTaxPeriodStart, rlngTaxPeriodEnd, rstrWhere, vstrQueryName, strPeriodField)

                    Return True
                Case Else
            End Select

            'these reports need the wm from pay
            Select Case vstrQueryName
                ' Both CIS queries filter on the pay record's week/month number rather than a
                ' remittance-table field.
                Case Is = "qryReportCISMonthlyReturn", "qryReportCISDedStat"
                    lblnCISReports = True
                Case Else
            End Select
            'find the field name for the preiod (- changes depending on report type)
            If lblnCISReports = True Then
                strPeriodField = "tblpay.lngPayWm"
            Else
                Select Case vstrQueryName
                    Case Is = "qryReportIRRemittanceIRPayments"
                        strPeriodField = "tblEOYTotal.lngMonthNumber"
                    Case Is = "qryReportIRRemittanceTaxNI"
                        If gobjGlobalData.ExcludeCTCode Then
                            strPeriodField = "tblIRRemittanceExcludeCT.lngSection"
                        Else
                            strPeriodField = "tblReportIRRemittance.lngSection"
                        End If

                    Case Is = "qryReportIRRemittance"
                        If gobjGlobalData.ExcludeCTCode Then
                            strPeriodField = "tblIRRemittanceExcludeCT.lngSection"
                        Else
                            strPeriodField = "tblReportIRRemittance.lngSection"
                        End If

                        strClause = "Between"
                        '- if excluding SC pay make this more than one period
                        BuildSQLWhereCondition(rlngTaxPeriodStart, qgFieldValueType.qgNumberField, strPeriodField, rstrWhere, strClause, rlngTaxPeriodEnd)

                        If lblnStart Then
                            If gObjReportValues.CompanyId <> 0 Then
                                If gObjReportValues.GlobalIRRem Then
                                    rstrWhere = rstrWhere & " AND tblEmployee.blnSubcontractor = 0 ) "
                                Else
                                    rstrWhere = rstrWhere & " AND tblEmployee.blnSubcontractor = 0 and tblCompany.lngPKCompany = " & gObjReportValues.CompanyId & ") "
                                End If
                            Else
                                rstrWhere = rstrWhere & " AND tblEmployee.blnSubcontractor = 0 ) "
                            End If
                        End If

                        Return True


                    Case Is = "qrySelectSubContractorsForCompany"
                        strPeriodField = "tblPay.lngPayWM"
                    Case Else

                        If gobjGlobalData.ExcludeCTCode Then
                            strPeriodField = "tblIRRemittanceExcludeCT.lngPayPeriod"
                        Else
                            strPeriodField = "tblReportIRRemittance.lngPayPeriod"
                        End If
                End Select
            End If
            strClause = "Between"

            ' Opens two brackets. The inner one closes after the monthly part, and the outer one
            ' closes with the final ")))".
            rstrWhere = rstrWhere & " AND (("

            If lblnStart Then
                rstrWhere = rstrWhere & "(("
            End If

            BuildSQLWhereCondition(rlngTaxPeriodStart, qgFieldValueType.qgNumberField, strPeriodField, rstrWhere, strClause, rlngTaxPeriodEnd)
            '- now include freq selection too
            If gObjReportValues.PayFrequency <> "" Then
                'need to bracket and support of multiple selections 7/8
                strClause = ""
                ' The "(" prefixed to the field name opens a bracket around the four OR'd
                ' frequencies, closed by the ")" after "Annual".
                BuildSQLWhereCondition("Monthly", qgFieldValueType.qgstringField, "(tblLUPayFrequency.strPayFrequency", rstrWhere, strClause)
                rstrWhere = rstrWhere & " OR "
                BuildSQLWhereCondition("Quarterly", qgFieldValueType.qgstringField, "tblLUPayFrequency.strPayFrequency", rstrWhere, strClause)
                rstrWhere = rstrWhere & " OR "

                BuildSQLWhereCondition("Half-Yearly", qgFieldValueType.qgstringField, "tblLUPayFrequency.strPayFrequency", rstrWhere, strClause)
                rstrWhere = rstrWhere & " OR "

                BuildSQLWhereCondition("Annual", qgFieldValueType.qgstringField, "tblLUPayFrequency.strPayFrequency", rstrWhere, strClause)
                rstrWhere = rstrWhere & ")"

            End If

            rstrWhere = rstrWhere & ")"


            ' The weekly alternative reuses the same period field, but with weekly period numbers.
            rstrWhere = rstrWhere & " OR ("

            'same but weekly get from years period to period
            'if a start period then add as much as was put in
            'set start to first week part of month, if in year need to add
            ReDim lngTaxPeriodStartWeekly(0)
            ' The array starts with one unused slot 0 and is filled with the weekly periods of the
            ' start month. The end month's weeks are added only when the range spans more than one
            ' month, or for the subcontractor query.
            GetWeeklyPeriodFromTaxMonth(rlngTaxPeriodStart, lngTaxPeriodStartWeekly, True)
            If rlngTaxPeriodStart <> rlngTaxPeriodEnd Or vstrQueryName = "qrySelectSubContractorsForCompany" Then
                GetWeeklyPeriodFromTaxMonth(rlngTaxPeriodEnd, lngTaxPeriodStartWeekly, True)
            End If

            ' Index 1 is taken as the first week and the last element as the final week. For
            ' example, if the array ends up holding weeks 1 to 4 and then 9 to 13, the weekly
            ' range becomes 1 to 13.
            rlngTaxPeriodStart = lngTaxPeriodStartWeekly(1)
            'then we need the last weekly period for the end of the current month
            rlngTaxPeriodEnd = lngTaxPeriodStartWeekly(UBound(lngTaxPeriodStartWeekly))

            'if weekly include here too
            strClause = "Between"
            BuildSQLWhereCondition(rlngTaxPeriodStart, qgFieldValueType.qgNumberField, strPeriodField, rstrWhere, strClause, rlngTaxPeriodEnd)

            strClause = ""

            rstrWhere = rstrWhere & " AND ("
            'if in a year then the freq field is required
            BuildSQLWhereCondition("Weekly", qgFieldValueType.qgstringField, "tblLUPayFrequency.strPayFrequency", rstrWhere, strClause)
            rstrWhere = rstrWhere & " OR "
            BuildSQLWhereCondition("2-weekly", qgFieldValueType.qgstringField, "tblLUPayFrequency.strPayFrequency", rstrWhere, strClause)
            rstrWhere = rstrWhere & " OR "
            BuildSQLWhereCondition("4-weekly", qgFieldValueType.qgstringField, "tblLUPayFrequency.strPayFrequency", rstrWhere, strClause)
            ' Closes the weekly-frequency list, the weekly group, and the outer bracket opened by
            ' " AND ((".
            rstrWhere = rstrWhere & ")))"

            If lblnStart Then
                If gObjReportValues.CompanyId <> 0 Then
                    If gObjReportValues.GlobalIRRem Then
                        rstrWhere = rstrWhere & " AND tblEmployee.blnSubcontractor = 0 ) "
                    Else
                        rstrWhere = rstrWhere & " AND tblEmployee.blnSubcontractor = 0 and tblCompany.lngPKCompany = " & gObjReportValues.CompanyId & ") "
                    End If
                Else
                    rstrWhere = rstrWhere & " AND tblEmployee.blnSubcontractor = 0 ) "
                End If

            End If

        End If

        Exit Function
ErrLbl:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.BuildIRRemittanceSQLMonthly"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Works out the tax-period range for the current report and has BuildIRRemittanceSQLMonthly
    ''' append the matching filter to rstrWhere. It then stores the resulting periods in module
    ''' fields.
    ''' </summary>
    Public Function IRRemittancePrepSQL(ByRef rstrWhere As String, ByVal vstrQueryName As String) As Boolean
        Dim lngTaxPeriodStart As Integer
        Dim lngTaxPeriodEnd As Integer

        On Error GoTo ErrLbl

        ' The HMRC report always starts from tax month 1, so it covers the year to date up to the
        ' chosen end period.
        If vstrQueryName = "HMRC Remittance Report" Then
            lngTaxPeriodStart = 1
        Else
            lngTaxPeriodStart = gObjReportValues.TaxPeriodStart
        End If

        lngTaxPeriodEnd = gObjReportValues.TaxPeriodEnd

        ' The period variables are passed ByRef and may come back as weekly period numbers. On the
        ' early-return query paths, or when either period is not positive, they stay monthly.
        BuildIRRemittanceSQLMonthly(lngTaxPeriodStart, lngTaxPeriodEnd, rstrWhere, vstrQueryName)

        'calling a fucntion and storing the weeklys within it
        'is used in the filter
        mlngWeeklyTaxPeriodStart = lngTaxPeriodStart
        ' These fields hold whatever the builder left in the variables, so they contain weekly
        ' numbers only on its general path.
        mlngWeeklyTaxPeriodEnd = lngTaxPeriodEnd

        Return True

ErrLbl:
        ' Only errors whose source is "NORSAVEL" (ignoring case) are relabelled. The error is
        ' always re-raised to the caller.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modReports.IRRemittancePrepSQL"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

End Module
