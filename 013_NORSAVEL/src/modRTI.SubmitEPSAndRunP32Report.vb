Imports NORSAVEL.modEnums
Imports NORSAVEL.modGeneric
Imports BRASAVEL
Imports TelreNia1718
Imports VELRERIX

Partial Module modRTI


    Public Function QuerySubmisssionStatusForAllCompanies() As Integer
        Dim blnRunReport As Boolean
        Dim colCompanys As New Collection
        Dim objCompany As clsCompanys
        Dim lngCount As Integer
        Dim lngRecordsToProcess As Integer
        Dim objFBIMain As frmFBIMain
        Dim frmProgress As frmProgress = Nothing
        Dim lngProgWidth As Integer
        Dim rstRTILogs As ADODB.Recordset
        Dim lngRowsProcessed As Integer
        Dim blnOK As Boolean
        Dim strText As String = ""
        Dim strCompany As String = ""

        lngRecordsToProcess = 0
        blnRunReport = True

        On Error GoTo LocalErr

        rstRTILogs = New ADODB.Recordset
        If gobjVELRERIX.TorteTecSelectRTILogByStatus("P", rstRTILogs) Then

            ' BOF and EOF both being true means the recordset is empty. In that case nothing is
            ' shown and 0 is returned.
            If Not (rstRTILogs.BOF And rstRTILogs.EOF) Then
                If BRASAVEL.clsConfiguration.IsTestModeSet Then
                    If MsgBox("You are in test mode. Do you want to retrieve pending submissions?",
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
                        blnRunReport = False
                    End If
                End If

                If blnRunReport = True Then

                    ' This count becomes the progress bar Maximum, so it must match the number of
                    ' rows the loop will visit.
                    lngRecordsToProcess = rstRTILogs.RecordCount


                    frmProgress = New frmProgress
                    ' The form, label and bar are doubled in width so the long status text fits.
                    frmProgress.Width = frmProgress.Width * 2
                    frmProgress.lblInfo.Width = frmProgress.lblInfo.Width * 2
                    With frmProgress.prgProgress
                        .Width = .Width * 2
                        .Minimum = 0
                        .Maximum = lngRecordsToProcess
                        .Value = 0
                        .Visible = True
                    End With
                    frmProgress.Text = "Retrieving HMRC RTI submission responses"

                    frmProgress.Show()



                    lngRowsProcessed = 0
                    While Not rstRTILogs.EOF

                        'populate gobjglobaldata with the next company
                        'in the recordset
                        gobjGlobalData.UniqueID = GenerateUniqueID(rstRTILogs("lngFKLUPayFrequency").Value, rstRTILogs("lngStartPeriod").Value, rstRTILogs("lngEndPeriod").Value, rstRTILogs("lngPKRTILog").Value)

                        lngRowsProcessed = lngRowsProcessed + 1

                        If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
                            strCompany = rstRTILogs("strClientNumber").Value
                        Else
                            strCompany = rstRTILogs("strCompanyname").Value
                        End If

                        strText = "Retrieving record " & lngRowsProcessed & " of " & lngRecordsToProcess & " for " & strCompany & " " & rstRTILogs("strRTIMessageType").Value & " Period " & rstRTILogs("lngEndPeriod").Value

                        frmProgress.prgProgress.Value = lngRowsProcessed
                        frmProgress.lblInfo.Text = strText

                        ' Message types other than FPS, EPS and EYU leave FBIType as set by the
                        ' previous row.
                        Select Case rstRTILogs("strRTIMessageType").Value

                            Case "FPS"
                                gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS

                            Case "EPS"
                                gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS

                            Case "EYU"
                                gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU

                        End Select

                        objCompany = New clsCompanys
                        blnOK = gobjVELRERIX.TorteTecSelectEntity("Company", CInt(rstRTILogs("lngFKCompany").Value), objCompany)

                        gobjGlobalData.CurrentCompany = objCompany.Item(1)


                        'HACK: Add in with test harness
                        'once live, must prevent 'test' test data being submitted via test data tester screen
                        If IO.Directory.Exists("C:\TALMEVIK Developer") Then
                            gobjGlobalData.FBITest = True
                        End If


                        ' ShowDialog blocks, so each pending submission is queried one at a time,
                        ' using the global UniqueID, FBIType and CurrentCompany set above for this
                        ' row.
                        objFBIMain = New frmFBIMain
                        With objFBIMain
                            .QuerySubmissionStatus = True
                            .tmrQueryStatus.Enabled = True
                            .cmdSubmit.Enabled = False
                            .PKCompany = CInt(rstRTILogs("lngFKCompany").Value)
                            .ShowDialog()
                        End With
                        objFBIMain.Dispose()
                        objFBIMain = Nothing


                        ' MoveNext must stay after the dialog closes. Without it the loop would
                        ' never reach EOF.
                        rstRTILogs.MoveNext()


                    End While
                    frmProgress.Dispose()
                    frmProgress = Nothing

                End If
            End If
        End If

        ' This returns the number of pending rows. It is 0 when there are none, the query fails or
        ' the user declines in test mode.
        QuerySubmisssionStatusForAllCompanies = lngRecordsToProcess

        Exit Function

LocalErr:
        If Not frmProgress Is Nothing Then frmProgress.Dispose()
        With Err
            ' Only a Source of the bare project name is replaced by this routine's name, so a more
            ' specific source from deeper calls is kept when re-raised.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.QuerySubmisssionStatusForAllCompanies"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function RunP32Report() As Boolean

        '1) First and foremost, only offer to run P32 if it is past 15th of the rti tax month / or the year of the tax month date is different to that of the end of the financial year.

        'a) Run the report
        'b) if the correct rti tax month is 04 - 2016 then your SQL should be ->
        '           SELECT* from tbleoytotal where lngmonthnumber = 4 and tbleoytotal.lngFKCompany = (9 from example) 'AND datrTaxMonthEndDate > now() (may not be needed)
        '           and check if the record exists for that month. If so then check if the p32 report has been run. If this is false, then display

        Dim vblnShowReport As Boolean = False
        Dim vintTaxYearStart As Integer
        Dim vintTaxYearEnd As Integer
        Dim vintP32MonthNumber As Integer
        Dim vdtmRevisedStartPeriod As Date
        Dim vdtmRevisedEndPeriod As Date
        Dim vrstEoY As ADODB.Recordset
        Dim vblnResult As Boolean
        Dim vstrSQL As String = ""

        RunP32Report = False
        Dim vstrCompanyName As String = ""

        On Error GoTo LocalErr


        ' TaxYear must begin and end with four digits. Otherwise the implicit conversion to
        ' Integer raises and the error goes to LocalErr.
        vintTaxYearStart = gobjGlobalData.TaxYear.Substring(0, 4)
        vintTaxYearEnd = Microsoft.VisualBasic.Right(gobjGlobalData.TaxYear, 4)

        ' Offers are only made from the 15th to the 19th inclusive, and only when the current year
        ' matches either year of TaxYear. Outside the window the result is False.
        If Today.Day >= 15 And
        Today.Day <= 19 And
        (Today.Year = vintTaxYearStart Or Today.Year = vintTaxYearEnd) Then


            'check if the P32 Report has been run for this period
            If Not gobjGlobalData.Specialist Then
                ' Maps the calendar month to the tax month that ended on the 5th of it, since tax
                ' months run from the 6th to the 5th. For example, June gives 6 - 4 = 2, April
                ' gives 4 + 8 = 12 and January gives 1 + 8 = 9.
                If Today.Month > 4 Then
                    vintP32MonthNumber = Today.Month - 4
                Else
                    vintP32MonthNumber = Today.Month + 8
                End If

                GetDateRangeFromMonthNumber(vintP32MonthNumber, vdtmRevisedStartPeriod, vdtmRevisedEndPeriod, gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly)


                vrstEoY = New ADODB.Recordset
                ' tbleoytotal is queried only if the company had pay in the range. With no pay the
                ' result stays False, which covers a company's first month.
                If gobjVELRERIX.TALMEVIKSelectCompanyPayBetweenDates(gobjGlobalData.CurrentCompany.PKCompany, vdtmRevisedStartPeriod, vdtmRevisedEndPeriod, vrstEoY) = True Then
                    vrstEoY = New ADODB.Recordset
                    ' A row with blnP32ReportRun = 0 means the month has totals but the report has
                    ' not been run, so any row returned triggers the offer.
                    vstrSQL = "select * from tbleoytotal where lngfkcompany = " & gobjGlobalData.CurrentCompany.PKCompany & " and lngmonthnumber = " & vintP32MonthNumber &
                              " and  blnP32ReportRun = 0"

                    If gobjVELRERIX.TorteTecSelectRecordset(vstrSQL, vrstEoY, 1) = True Then
                        If Not (vrstEoY.BOF And vrstEoY.EOF) Then
                            vblnShowReport = True
                        End If
                    End If
                Else
                    'Else this might just be the company's first month
                    'so do nothing
                End If
            End If
        End If

        RunP32Report = vblnShowReport

        Exit Function

LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.RunP32Report"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function SubmitEPS(ByRef rintTaxMonthToSubmit As Integer) As Boolean

        '1) First and foremost, only offer to submit EPS if its your company's 'end of year' tax month. 
        '2) EPS must not be submitted if an FPS for the end of year month for the employee has not been run 
        '	i. However, if no employee records have been paid then it should be submitted if there is no FPS (TMR35i)
        '3) Make sure nothing has been run of this month number with a status of P or S.
        '	i. If there is then do not offer EPS run
        '	ii. b) if the correct rti tax month is 04 - 2016 then your SQL should be ->
        '		SELECT* from tbleoytotal where lngmonthnumber = 4 and tbleoytotal.lngFKCompany = (9 from example) 'AND datrTaxMonthEndDate > now() (may not be needed)
        '		and check if the record exists for that month. If so then check the foreign key lngfkrtilog to determine if any SSP, SMP etc items have been run.
        '		If 0 then do not attempt to run EPS, get employees paying FPS. If a result returned then run EPS, if no result then run FPS
        '		If a value, then limit EPS to SSP. Get the status of the specified RTI log number and determine if EPS can be run. 
        '		If it can then offer to run EPS

        Dim vblnShowReport As Boolean = False
        Dim vintTaxYearStart As Integer
        Dim vintTaxYearEnd As Integer
        Dim vobjRTILog As clsRTILogs
        Dim vblnOK As Boolean
        Dim vintEPSMonthNumber As Integer
        Dim vdtmRevisedStartPeriod As Date
        Dim vdtmRevisedEndPeriod As Date
        Dim vrstEoYPay As ADODB.Recordset
        Dim vrstEoY As ADODB.Recordset
        Dim vintRTILog As Integer
        Dim vstrSQL As String = ""

        SubmitEPS = False
        Dim vstrCompanyName As String = ""

        On Error GoTo LocalErr


        vintTaxYearStart = gobjGlobalData.TaxYear.Substring(0, 4)
        vintTaxYearEnd = Microsoft.VisualBasic.Right(gobjGlobalData.TaxYear, 4)

        If Today.Day >= 15 And
        Today.Day <= 19 And
        (Today.Year = vintTaxYearStart Or Today.Year = vintTaxYearEnd) Then

            'check if the P32 Report has been submitted for this period
            If Not gobjGlobalData.Specialist Then
                ' Same month mapping as RunP32Report. For example, on 16 May this gives 5 - 4 = 1.
                If Today.Month > 4 Then
                    vintEPSMonthNumber = Today.Month - 4
                Else
                    vintEPSMonthNumber = Today.Month + 8
                End If

                GetDateRangeFromMonthNumber(vintEPSMonthNumber, vdtmRevisedStartPeriod, vdtmRevisedEndPeriod, gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly)


                vrstEoY = New ADODB.Recordset
                If gobjVELRERIX.TALMEVIKSelectCompanyPayBetweenDates(gobjGlobalData.CurrentCompany.PKCompany, vdtmRevisedStartPeriod, vdtmRevisedEndPeriod, vrstEoY) = True Then
                    vrstEoY = New ADODB.Recordset
                    vstrSQL = "select * from tbleoytotal where lngfkcompany = " & gobjGlobalData.CurrentCompany.PKCompany & " and lngmonthnumber = " & vintEPSMonthNumber

                    If gobjVELRERIX.TorteTecSelectRecordset(vstrSQL, vrstEoY, 1) = True Then
                        If Not (vrstEoY.BOF And vrstEoY.EOF) Then
                            ' Only the first tbleoytotal row for the month is used.
                            vrstEoY.MoveFirst()
                            'Determine the latest 'non-pending' rti log 
                            vintRTILog = CInt(vrstEoY("lngFKRTILog").Value)

                            'If 0 then determine if there are any SSP items
                            If vintRTILog = 0 Then
                                If StatutoryRecovery(vrstEoY) Then
                                    vblnShowReport = True
                                End If
                            Else
                                'Else there has been an RTI log for that tax month

                                vobjRTILog = New clsRTILogs
                                vblnOK = gobjVELRERIX.TorteTecSelectEntity("RTILog", vintRTILog, vobjRTILog)

                                If vblnOK Then
                                    ' An existing log blocks the offer while its status is P or S.
                                    If vobjRTILog.Item(1).Status <> "P" And vobjRTILog.Item(1).Status <> "S" Then
                                        vblnShowReport = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                    'Else this might just be the company's first month
                    'so do nothing
                End If
            End If
        End If

        ' The month is returned even when the result is False. It is 0 when outside the date
        ' window or for Specialist users.
        rintTaxMonthToSubmit = vintEPSMonthNumber
        SubmitEPS = vblnShowReport

        Exit Function

LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.SubmitEPS"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function PeriodOfInactivity() As Boolean
        '3) Make sure nothing has been run of this month number with a status of P or S.
        '	i. If there is then do not offer EPS run
        '	ii. b) if the correct rti tax month is 04 - 2016 then your SQL should be ->
        '		SELECT* from tbleoytotal where lngmonthnumber = 4 and tbleoytotal.lngFKCompany = (9 from example) 'AND datrTaxMonthEndDate > now() (may not be needed)
        '		and check if the record exists for that month. If so then check the foreign key lngfkrtilog to determine if any SSP, SMP etc items have been run.

        Dim vblnShowReport As Boolean = False
        Dim vintTaxYearStart As Integer
        Dim vintTaxYearEnd As Integer
        Dim vobjRTILog As clsRTILogs
        Dim vblnOK As Boolean
        Dim vintEPSMonthNumber As Integer
        Dim vdtmRevisedStartPeriod As Date
        Dim vdtmRevisedEndPeriod As Date
        Dim vblnShowSSPReport As Boolean
        Dim vrstEoY As ADODB.Recordset
        Dim vintRTILog As Integer
        Dim vstrSQL As String = ""

        PeriodOfInactivity = False
        Dim vstrCompanyName As String = ""

        On Error GoTo LocalErr


        vintTaxYearStart = gobjGlobalData.TaxYear.Substring(0, 4)
        vintTaxYearEnd = Microsoft.VisualBasic.Right(gobjGlobalData.TaxYear, 4)

        ' The inactivity window is wider than the P32 and EPS windows: the 6th to the 19th
        ' inclusive.
        If Today.Day >= 6 And
        Today.Day <= 19 And
        (Today.Year = vintTaxYearStart Or Today.Year = vintTaxYearEnd) Then

            'check if the P32 Report has been submitted for this period
            If Not gobjGlobalData.Specialist Then
                'retrieve employee then query tbleoytotal for the lngtaxyearstart and and end of the period
                'if a record is returned then do the current code

                'if no record returned then use eytotal payments information

                If Today.Month > 4 Then
                    ' Same month mapping as RunP32Report. The result is also the period whose end
                    ' date is compared with EPSInactivityDate below.
                    vintEPSMonthNumber = Today.Month - 4
                Else
                    vintEPSMonthNumber = Today.Month + 8
                End If

                GetDateRangeFromMonthNumber(vintEPSMonthNumber, vdtmRevisedStartPeriod, vdtmRevisedEndPeriod, gobjGlobalData.CurrentCompany.HMRCPaymentQuarterly)



                vrstEoY = New ADODB.Recordset
                ' This is the reverse of RunP32Report and SubmitEPS. Inactivity is only considered
                ' when the company had no pay in the tax month's date range.
                If gobjVELRERIX.TALMEVIKSelectCompanyPayBetweenDates(gobjGlobalData.CurrentCompany.PKCompany, vdtmRevisedStartPeriod, vdtmRevisedEndPeriod, vrstEoY) = False Then
                    vrstEoY = New ADODB.Recordset
                    vstrSQL = "select * from tbleoytotal where lngfkcompany = " & gobjGlobalData.CurrentCompany.PKCompany & " and lngmonthnumber = " & vintEPSMonthNumber


                    'IF THE RECORD DOESN'T EXIST IT MAY BE BECAUSE THE COMPANY HASN'T PAYED ANY EMPLOYEES THIS MONTH

                    'IF SO THE EMPLOYEE'S EOY TOTALS WILL HAVE IT

                    'THE PROBLEM WITH THIS IS WE DON'T KNOW IF THE QUARTER IS THE SAME FOR ALL EMPLOYEES
                    'AS IT IS THEORETICALLY POSSIBLE, FOR CHANGING EMPLOYMENT TYPES
                    'SO GET THE PAY MONTH THAT IS HIGHER THAN THE CURRENT PAY MONTH

                    Dim vobjEmployeeBF As New clsEmployeeBFs

                    vblnOK = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeBF", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, vobjEmployeeBF, "")

                    If vblnOK Then
                        ' Only the first brought-forward row for the current employee is read. The
                        ' report is offered when its TaxWM is below the tax month. For example, a
                        ' TaxWM of 1 against tax month 3 shows it.
                        If vobjEmployeeBF.Item(1).TaxWM < vintEPSMonthNumber Then
                            vblnShowReport = True
                        Else
                            vblnShowReport = False
                        End If
                    Else
                        ' This fallback is used only when no EmployeeBF row was found. A zero RTI
                        ' log, or a log whose status is neither P nor S, offers the report.
                        If gobjVELRERIX.TorteTecSelectRecordset(vstrSQL, vrstEoY, 1) = True Then
                            If Not (vrstEoY.BOF And vrstEoY.EOF) Then
                                vrstEoY.MoveFirst()
                                'Determine the latest 'non-pending' rti log 
                                vintRTILog = CInt(vrstEoY("lngFKRTILog").Value)

                                If vintRTILog = 0 Then
                                    vblnShowReport = True
                                Else
                                    'Else there has been an RTI log for that tax month

                                    vobjRTILog = New clsRTILogs
                                    vblnOK = gobjVELRERIX.TorteTecSelectEntity("RTILog", vintRTILog, vobjRTILog)

                                    If vblnOK Then
                                        'only if accepted successfully 
                                        If vobjRTILog.Item(1).Status <> "P" And vobjRTILog.Item(1).Status <> "S" Then
                                            vblnShowReport = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                'Else this might just be the company's first month
                'so do nothing
            End If
        End If

        If vblnShowReport Then

            'If not before the EPS pay closure date then lock it down
            If gobjGlobalData.CurrentCompany.EPSInactivityDate > vdtmRevisedEndPeriod Then
                vblnShowReport = False
            Else
                'OK, if it's monthly or quarterly must check if it's their annual tax month, if so then allow to be submitted
                If gobjGlobalData.CurrentCompany.HMRCPayment = 3 Then
                    If Today.Month = gobjGlobalData.CurrentCompany.AnnualTaxMonth _
                        And Today.Day >= 6 And
                        Today.Day <= 19 And
                        (Today.Year = vintTaxYearStart Or Today.Year = vintTaxYearEnd) Then

                        vblnShowReport = True
                    Else
                        vblnShowReport = False
                    End If
                End If
            End If
        End If


        PeriodOfInactivity = vblnShowReport


        Exit Function

LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.PeriodOfInactivity"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function StatutoryRecovery(ByVal vrst As ADODB.Recordset) As Boolean
        Dim varResult As Double


        On Error GoTo LocalErr


        ' This sums thirteen recovery, compensation, NIC holiday and CIS columns. Any non-zero
        ' total returns True, so amounts that cancel to zero return False.
        varResult = vrst("dblSSPRecovery").Value + vrst("dblSMPRecovery").Value + vrst("dblSMPNIComp").Value + vrst("dblOSPPRecovery").Value + vrst("dblOSPPCompensation").Value _
        + vrst("dblASPPRecovery").Value + vrst("dblASPPCompensation").Value + vrst("dblShPPCompensation").Value + vrst("dblShPPRecovery").Value + vrst("dblSAPRecovery").Value _
        + vrst("dblSAPNIComp").Value + vrst("dblNICHoliday").Value + vrst("dblCISDeductions").Value

        StatutoryRecovery = (varResult <> 0)

        Exit Function

LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.StatutoryRecovery"
            End If
            ' Unlike most routines here, errors are displayed rather than re-raised, and the
            ' function then returns False.
            DisplayErrorMessage(Err)
        End With

    End Function

    Public Function RunP32ReportWithSilentOption(ByVal vblnSilently As Boolean) As Boolean

        Dim objTreeView As New TreeView
        Dim vstrSelectedTree As String
        Dim vobjReportValues As clsReportValues

        On Error GoTo LocalErr

        ' This needs frmMain to be open, with tvwCompany inside fraTreeView and a node selected.
        ' Otherwise the error is displayed and False is returned.
        objTreeView = CType(Application.OpenForms.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany"), System.Windows.Forms.TreeView)
        vstrSelectedTree = objTreeView.SelectedNode.Name

        vobjReportValues = New clsReportValues
        With vobjReportValues
            .RunSilently = vblnSilently
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 82

            ' The prefix of the selected node's name decides the report scope. Company is the
            ' default already set above, employee and Level nodes add their own filter, and a name
            ' shorter than the tested prefix raises.
            If vstrSelectedTree.Substring(0, 3) = "Com" Then
                vobjReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf vstrSelectedTree.Substring(0, 3) = "Emp" Then
                vobjReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            ElseIf vstrSelectedTree.Substring(0, 5) = "Level" Then
                Call PopDeptDivLocForRptVal(vobjReportValues)
            End If

        End With
        ' Only the first four characters of TaxYear are passed to the report.
        vobjReportValues.TaxYear = LeftString(gobjGlobalData.TaxYear, 4)

        Call InitReport(vobjReportValues, Nothing)
        vobjReportValues = Nothing

        RunP32ReportWithSilentOption = True


        Exit Function

LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.RunP32ReportWithSilentOption"
            End If
            DisplayErrorMessage(Err)
        End With

    End Function

    Public Function SetNumberOfParts(ByVal vlngfktaxdistrict As Integer, ByVal vstrTaxRef As String, ByRef rRst As ADODB.Recordset) As Integer

        Dim vlngNumberOfParts As Integer = 0
        Dim vrst As ADODB.Recordset
        Dim vblnOK As Boolean
        Dim vstrSQL As String = ""

        On Error GoTo LocalErr

        vrst = New ADODB.Recordset
        ' Only open companies sharing both the tax district and the tax reference are counted.
        ' Quotes in the reference are doubled so the SQL literal stays intact.
        vstrSQL = "select count(lngpkcompany) as CompanyCount, blnRTIOnboarded from tblcompany " &
             " where lngfktaxdistrict = " & vlngfktaxdistrict & " and strtaxref = '" & Replace(vstrTaxRef, "'", "''") & "' and blnClosed = 0 group by blnRTIOnboarded"

        vblnOK = gobjVELRERIX.TorteTecSelectRecordset(vstrSQL, vrst, 1)
        If vblnOK Then
            If Not (vrst.BOF And vrst.EOF) Then
                vrst.MoveFirst()
                ' Grouping by blnRTIOnboarded can return two rows, but the count comes from the
                ' first row only. The full recordset is handed back so the caller can read both
                ' groups.
                vlngNumberOfParts = vrst.Fields("CompanyCount").Value


            End If
        End If

        rRst = vrst

        ' The result is 0 when the query fails or no open company matches.
        SetNumberOfParts = vlngNumberOfParts

        Exit Function

LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.SetNumberOfParts"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function ReturnTaxWeek(ByVal vdtmdate As Date) As Integer
        Dim num As Integer = 0


        On Error GoTo LocalErr


        Return num


LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.ReturnTaxWeek"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function MoreThan250EmployeesInCompanies(ByVal vcolCompanys As clsCompanys, ByRef rstrPKsOfCompaniesWithSameTaxRef As String) As Boolean
        Dim objcompany As VELRERIX.clsCompany
        Dim vintNoOfEmployeePerComp As Integer = 0
        Dim vintTotalNoOfEmployeesForCompanys As Integer = 0
        Dim vstrCompanyPK As String = ""

        On Error GoTo LocalErr

        For Each objcompany In vcolCompanys.CollectionObj
            ' Counting stops once the total passes 250, which saves queries. For example, 120 +
            ' 140 = 260 returns True and later companies are not counted. A total of exactly 250
            ' returns False.
            If Not vintTotalNoOfEmployeesForCompanys > 250 Then

                vintNoOfEmployeePerComp = gobjVELRERIX.TorteTecCountEntityByFK("Employee", "Company", objcompany.PKCompany)

                vintTotalNoOfEmployeesForCompanys = vintTotalNoOfEmployeesForCompanys + vintNoOfEmployeePerComp

                If vintTotalNoOfEmployeesForCompanys > 250 Then
                    MoreThan250EmployeesInCompanies = True
                End If
            End If

            ' Every company's key is still listed, whether or not it was counted.
            vstrCompanyPK = vstrCompanyPK & objcompany.PKCompany.ToString & ","
        Next

        ' This drops the trailing comma. An empty collection makes Substring raise, and the error
        ' is re-raised to the caller.
        vstrCompanyPK = vstrCompanyPK.Substring(0, vstrCompanyPK.Length - 1)

        rstrPKsOfCompaniesWithSameTaxRef = vstrCompanyPK


        Exit Function


LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modRTI.MoreThan250EmployeesInCompanies"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Module
