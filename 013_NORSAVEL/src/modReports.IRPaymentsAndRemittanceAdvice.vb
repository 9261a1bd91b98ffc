Imports NORSAVEL.modEnums
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modSQL
Imports NORSAVEL.modReportsExtras
Imports NORSAVEL.modTablesAndFieldsExtra
Imports System.Math
Imports NORSAVEL.modApplicationAudit
Imports NORSAVEL.modErrorHandler
Imports NORSAVEL.modReportsExtras2
Imports NORSAVEL.modProgressBar
Imports NORSAVEL.modReportsProc
Imports NORSAVEL.modPayrollRoutines
Partial Module modReports

    'Declarations

    'End of Declarations

    'Functions and Procedures

    Public Sub AutoAllocateFunding(vlngPKCompany As Long) ' Added 15.12.2006
        'The Sub will allocate funding which has to be remitted to HMRC on
        '19th of the following month i.e. December funding to be remitted to HMRC
        '(if Co is an NIC payer) is allocated to period 12 even though
        'HMRC remitted for periods 8,9,10,11 just as they remite for those periods
        'to QTAC in Oct, Nov, Dec, Jan

        'This Sub will always be run against the last period of the tax year when
        'payroll is being cleared away so run it after month 5 of the following tax
        'year i.e. if quarterly accounting periods, run it in [periods 8,9,10,11]
        'for Oct, Nov,Dec, Jan

        'Currently used in the Monthly payroll workflow

        '==============================================================================

        Dim rstTotHMRCDueQTAC As New ADODB.Recordset
        Dim UpdatedOK As Boolean
        Dim sSQL As String
        Dim strWhereClause As String = ""
        Dim lngComPayPeriod As Double
        Dim dblActTotalDueHMRC As Double
        Dim dblBalance As Double
        Dim objFunds As VELRERIX.clsEOYTotal

        On Error GoTo ErrorHandler

        Dim objEOYTotals As New VELRERIX.clsEoytotals

        ' Nothing is allocated or saved when the company has no EOYTotal rows.
        If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", vlngPKCompany, objEOYTotals, "") Then

            'ReportIRRemittance is a table and not a Report
            sSQL = "SELECT     tblReportIRRemittance.lngFKCompany, tblReportIRRemittance.lngFKUser, " _
                            & "SUM(tblReportIRRemittance.dblIncomeTax) AS dblIncomeTax, " _
                            & "SUM(tblReportIRRemittance.dblSloan) AS dblSloan," _
                            & "SUM(tblReportIRRemittance.dblNetNic) AS dblNetNic, " _
                            & "SUM(tblReportIRRemittance.dblSicknessPaymentRec) AS dblSicknessPaymentRec, " _
                            & "SUM(tblReportIRRemittance.dblMaternityPaymentRec) AS dblMaternityPaymentRec, " _
                            & "SUM(tblReportIRRemittance.dblMaternityPaymentNIComp) AS dblMaternityPaymentNIComp, " _
                            & "SUM(tblReportIRRemittance.dblOrdPatPaymentRec) AS dblOrdPatPaymentRec, " _
                            & " SUM(tblReportIRRemittance.dblAddPatPaymentRec) AS dblAddPatPaymentRec, " _
                            & "SUM(tblReportIRRemittance.dblOrdPatPaymentNIComp) as dblOrdPatPaymentNIComp, " _
                            & " SUM(tblReportIRRemittance.dblAddPatPaymentNIComp) as dblAddPatPaymentNIComp," _
                            & "SUM(tblReportIRRemittance.dblAdoptionPaymentRec) " _
                            & " AS dblAdoptionPaymentRec, " _
                            & "SUM(tblReportIRRemittance.dblAdoptionPaymentNIComp) " _
                            & "AS dblAdoptionPaymentNIComp, " _
                            & " SUM(tblReportIRRemittance.dblSubContractorTax) AS dblSubContractorTax, " _
                            & "tblLUPayFrequency.strPayFrequency, " _
                            & " tblReportIRRemittance.lngPayPeriod, " _
                            & "tblReportIRRemittance.strPayPeriodDesc, " _
                            & "SUM(tblReportIRRemittance.dblSSPRec2) as dblSSPRec2 " _
                            & "FROM   tblReportIRRemittance INNER JOIN " _
                            & " tblLUPayFrequency ON tblReportIRRemittance.lngFKLUPayFrequency = " _
                            & "tblLUPayFrequency.lngPKLUPayFrequency "

            If Not gObjReportValues.GlobalReport Then
                Call BuildWhereSQL(strWhereClause, "02", sSQL)
            Else
                Call BuildWhereSQL(strWhereClause, "50", sSQL)
            End If
            Call IRRemittancePrepSQL(strWhereClause, "HMRC Remittance")
            ' Only rows written for the current user are summed.
            strWhereClause = strWhereClause & " and lngFKUser = " & gobjGlobalData.CurrentUser.PKUser
            sSQL = sSQL & strWhereClause

            ' The query joins only tblReportIRRemittance and tblLUPayFrequency, so any company
            ' filter written against tblCompany.lngPKCompany is pointed at the remittance table's
            ' company key. The replace runs over the whole statement after the where clause has
            ' been appended.
            sSQL = sSQL.Replace("tblCompany.lngPKCompany", "tblReportIRRemittance.lngFKCompany")

            sSQL = sSQL & "GROUP " _
                            & " BY tblReportIRRemittance.lngFKCompany, tblReportIRRemittance.lngFKUser, " _
                            & "tblLUPayFrequency.strPayFrequency, " _
                            & "tblReportIRRemittance.lngPayPeriod," _
                            & "tblReportIRRemittance.strPayPeriodDesc "

            rstTotHMRCDueQTAC.LockType = ADODB.LockTypeEnum.adLockReadOnly

            If gobjVELRERIX.TorteTecSelectRecordset(sSQL, rstTotHMRCDueQTAC, ADODB.LockTypeEnum.adLockReadOnly) Then

            End If

            ' This first pass totals the funding already stored across all of the company's
            ' EOYTotal rows. That sum is the pool shared out below.
            For Each objFunds In objEOYTotals.CollectionObj
                dblActTotalDueHMRC = dblActTotalDueHMRC + objFunds.SAPSMPSPPSSPFunding
            Next

            ' This second pass shares the pool out period by period, in collection order. Each
            ' period's claim is its statutory recoveries plus NI compensation. The tax, NIC and
            ' student loan due for that period is taken off only when the claim is larger; a
            ' smaller claim is kept whole. Example: claim 500 with 300 due gives 200, while claim
            ' 200 with 300 due stays 200.
            For Each objFunds In objEOYTotals.CollectionObj

                'Issue - how do we ensure we allocate all the PL within the data available,
                'we do not need to account for period 12's Salaries (Reimb PL) because it has
                'now been remitted,so NOT include Period 12 in the totals activity
                lngComPayPeriod = 0
                rstTotHMRCDueQTAC.MoveFirst()
                ' Scans from the first row for this period's row. The first row with a matching
                ' lngPayPeriod wins.
                Do While Not rstTotHMRCDueQTAC.EOF
                    If rstTotHMRCDueQTAC.Fields("lngPayPeriod").Value = objFunds.MonthNumber Then
                        lngComPayPeriod = rstTotHMRCDueQTAC.Fields("dblIncomeTax").Value + rstTotHMRCDueQTAC.Fields("dblNetNic").Value + rstTotHMRCDueQTAC.Fields("dblSloan").Value
                        Exit Do
                    Else
                        rstTotHMRCDueQTAC.MoveNext()
                    End If
                Loop


                dblBalance = objFunds.SAPRecovery + objFunds.SMPRecovery + objFunds.SSPRecovery + objFunds.OSPPRecovery + objFunds.ASPPCompensation + objFunds.OSPPCompensation + objFunds.SAPNIComp + _
                    objFunds.SMPNIComp + objFunds.ShPPCompensation + objFunds.ShPPRecovery

                If dblBalance > lngComPayPeriod Then
                    dblBalance = dblBalance - lngComPayPeriod
                Else
                    dblBalance = dblBalance
                End If

                ' A period takes its full claim while the pool covers it, otherwise whatever is
                ' left, and the pool shrinks by that amount. Example: pool 1000 with claims 200
                ' then 900 gives 200 then 800, and every later period gets 0.
                If dblBalance <= dblActTotalDueHMRC Then
                    objFunds.SAPSMPSPPSSPFunding = dblBalance
                    dblActTotalDueHMRC = dblActTotalDueHMRC - dblBalance
                Else
                    objFunds.SAPSMPSPPSSPFunding = dblActTotalDueHMRC
                    dblActTotalDueHMRC = 0
                End If

                ' Period 12 also receives whatever the pool still holds after its own share, so
                ' funding not claimed by earlier periods ends up there.
                If objFunds.MonthNumber = 12 Then
                    objFunds.SAPSMPSPPSSPFunding = objFunds.SAPSMPSPPSSPFunding + dblActTotalDueHMRC
                End If

                ' Each period is saved separately; a failed update does not stop the loop and
                ' UpdatedOK is not checked.
                UpdatedOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objFunds)
            Next
        End If

        If rstTotHMRCDueQTAC.State = ADODB.ObjectStateEnum.adStateOpen Then rstTotHMRCDueQTAC.Close()
        rstTotHMRCDueQTAC = Nothing

        Exit Sub
ErrorHandler:
        With Err

            If UCase(.Source) = "NORSAVEL" Then

                'If we receive an error in this module we want to report it as coming from this routine
                'because that is where the error occurred. We did not "Raise" the error deliberately.
                .Source = "modReports.AutoAllocateFunding"
            End If
        End With

        ' Errors end here with a message and are not passed to the caller, so periods already
        ' saved stay saved.
        DisplayErrorMessage(Err)
        If rstTotHMRCDueQTAC IsNot Nothing AndAlso rstTotHMRCDueQTAC.State = ADODB.ObjectStateEnum.adStateOpen Then rstTotHMRCDueQTAC.Close()

    End Sub

    ''' <summary>
    ''' For each company in the module arrays, stores the amount due for TaxPeriodEnd along with the
    ''' subcontractor tax, asking before it replaces a different nonzero figure. The amount due is
    ''' net total due less employment allowance plus apprenticeship levy paid. Example: net due
    ''' 5000.00, allowance 250.00 and levy 100.00 give 4850.00. Errors are passed on to the caller.
    ''' </summary>
    Public Function SaveIRPaymentsArray() As Boolean
        '=====================================================================
        'Save or Update the relevant Calculated IR in the company FY period 

        Dim objEOYTotals As New VELRERIX.clsEoytotals
        Dim bUpdateRequired As Boolean = False
        Dim iOuterLoop As Integer
        Dim iInnerLoop As Integer
        Dim UpToDate As Boolean
        Dim UpdatedOK As Boolean
        Dim strPrompt As String
        Dim bOverWrite As Boolean
        Dim bAdjustForStat As Boolean
        Dim bYesToAll As Boolean
        Dim bNoToAll As Boolean
        Dim bClearYesToAll As Boolean
        Dim bClearNoToAll As Boolean
        Dim SaveSubContractorTax As Boolean
        Dim NoSaveSubContractorTax As Boolean
        Dim objEoyTotal As VELRERIX.clsEOYTotal
        Dim dblTotalEA As Double
        Dim dblLeviesReclaimed As Double
        Dim tempEOYTotals As VELRERIX.clsEoytotals
        Dim frmProgress As frmProgress
        Dim prgProgress As ProgressBar
        Dim objTempFunds As VELRERIX.clsEOYTotal
        Dim bNoRecForCurrentPeriodExist As Boolean
        Dim objCompany As VELRERIX.clsCompanys

        On Error GoTo ErrorHandler

        'correct the current totals if required
        If Not gobjGlobalData.NOUpdateOfEOYTotals And Not gObjReportValues.HMRCPaymentsExport Then

            ' The progress form exists only when ClearEmploymentAllowance is off. Every later use
            ' of frmProgress checks the same flag because it is Nothing otherwise.
            If Not gObjReportValues.ClearEmploymentAllowance Then
                'Initialise the progress frame
                frmProgress = New frmProgress
                prgProgress = frmProgress.prgProgress
                prgProgress.Minimum = 0
                prgProgress.Maximum = mlngCompanyCount
                prgProgress.Value = 0
                prgProgress.Visible = True
                prgProgress = Nothing
                frmProgress.lblInfo.Text = "Populate Calculated IR Returns"
            End If

            If Not gObjReportValues.ClearEmploymentAllowance Then
                'Show the progress frame
                frmProgress.Show()
            End If
            For iOuterLoop = 0 To mlngCompanyCount - 1
                ' These are reset for each company so allowance and levy totals do not carry into
                ' the next one.
                dblTotalEA = 0
                dblLeviesReclaimed = 0
                objCompany = New VELRERIX.clsCompanys
                UpdatedOK = gobjVELRERIX.TorteTecSelectEntity("Company", mlngCompanyPK(iOuterLoop), objCompany)

                objEOYTotals = New VELRERIX.clsEoytotals

                If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(mlngCompanyPK(iOuterLoop), gObjReportValues.TaxPeriodEnd, objEOYTotals) Then

                    'Get the total EA for the year if we are clearing normally, otherwise use current
                    'period EA
                    If gObjReportValues.TaxPeriodStart <> gObjReportValues.TaxPeriodEnd Then

                        For iInnerLoop = gObjReportValues.TaxPeriodStart To gObjReportValues.TaxPeriodEnd
                            'We have to use a separate collection here because tortetec hijacks the recordset
                            tempEOYTotals = New VELRERIX.clsEoytotals

                            If gobjVELRERIX.TorteTecSelectEOYTotalsForCompany(mlngCompanyPK(iOuterLoop), iInnerLoop, tempEOYTotals) Then
                                dblTotalEA = dblTotalEA + tempEOYTotals.Item(1).EmploymentAllowance
                                dblLeviesReclaimed = dblLeviesReclaimed + tempEOYTotals.Item(1).ApprenticeLevyPaid
                            End If
                        Next
                    Else
                        dblTotalEA = objEOYTotals.Item(1).EmploymentAllowance
                        dblLeviesReclaimed = objEOYTotals.Item(1).ApprenticeLevyPaid
                    End If
                    'Check whether have already checked about the global response already
                    If gobjGlobalData.CurrentConfiguration.AutoAdjustForStatutoryFunding Then
                        bClearNoToAll = True
                    Else
                        ' Yes to All and No to All persist across the company loop, so later
                        ' companies reuse the answer without a dialog.
                        If bYesToAll Then
                            bOverWrite = True
                            GoTo SkipChecks
                        End If

                        If bNoToAll Then
                            bOverWrite = False
                            GoTo SkipChecks
                        End If

                        ' Amounts are compared as two-decimal strings, so differences below a
                        ' penny do not prompt. A stored zero or an equal amount is overwritten
                        ' without asking.
                        If (objEOYTotals.Item(1).CalculatedIRReturns <> 0 And
                            FormatString(objEOYTotals.Item(1).CalculatedIRReturns, mstr_CURRENCY_FORMAT) <>
                            FormatString(mdblNetTotalDue(iOuterLoop) - dblTotalEA + dblLeviesReclaimed, mstr_CURRENCY_FORMAT)) Then
                            Dim frmOverWrite As frmYesToAll
                            strPrompt = "The current Calculated IR Returns for Company " & vbCrLf &
                                        objCompany.Item(1).CompanyName & " in this period is  " &
                                        "£" & FormatString(objEOYTotals.Item(1).CalculatedIRReturns, mstr_CURRENCY_FORMAT) &
                                        vbCrLf & vbCrLf & "Do you want to overwrite it with " & "£" &
                                        FormatString(mdblNetTotalDue(iOuterLoop) - dblTotalEA + dblLeviesReclaimed, mstr_CURRENCY_FORMAT) & " ?"

                            'v1 columns repositioned

                            frmOverWrite = New frmYesToAll
                            frmOverWrite.lblCaption.Text = strPrompt

                            ' For a single-company report the to-all buttons are hidden, leaving
                            ' only Yes and No.
                            If Not gObjReportValues.GlobalReport Then
                                frmOverWrite.cmdYesToAll.Item(1).Visible = False
                                frmOverWrite.cmdNoToAll.Visible = False
                            End If

                            ' If gobjGlobalData.YesNo already holds a to-all answer from an
                            ' earlier dialog, no dialog is shown and that answer is applied below.
                            ' Otherwise the answer is read from it after the dialog closes.
                            If gobjGlobalData.YesNo = qgYesNo.qgYesToAll Or gobjGlobalData.YesNo = qgYesNo.qgNoToAll Then
                                If Not gObjReportValues.ClearEmploymentAllowance Then
                                    frmProgress.prgProgress.Value = iOuterLoop
                                End If
                                Application.DoEvents()
                            Else
                                frmOverWrite.ShowDialog()
                            End If
                            frmOverWrite = Nothing

                            If (gobjGlobalData.YesNo = qgYesNo.qgYes) Then
                                bOverWrite = True
                            Else
                                If (gobjGlobalData.YesNo = qgYesNo.qgYesToAll) Then
                                    bOverWrite = True

                                    'set the global response too 
                                    bYesToAll = True

                                Else
                                    If (gobjGlobalData.YesNo = qgYesNo.qgNoToAll) Then
                                        bOverWrite = False

                                        'set the global response too 
                                        bNoToAll = True

                                    ElseIf (gobjGlobalData.YesNo = qgYesNo.qgNo) Then
                                        bOverWrite = False
                                    End If
                                End If
                            End If
                        Else
                            bOverWrite = True
                        End If
                    End If
SkipChecks:

                    ' Subcontractor tax has its own to-all flags, independent of the answers given
                    ' for the IR figure, and its dialog always shows every button.
                    If SaveSubContractorTax Then
                        bAdjustForStat = True
                    Else
                        If NoSaveSubContractorTax Then
                            bAdjustForStat = False
                        Else
                            ' This follows the same rule as the IR figure: prompt only when the
                            ' stored value is nonzero and differs at penny level.
                            If objEOYTotals.Item(1).SubContractorPayments <> 0 And
                                FormatString(objEOYTotals.Item(1).SubContractorPayments, mstr_CURRENCY_FORMAT) <>
                                FormatString(mdblSubContractorTax(iOuterLoop), mstr_CURRENCY_FORMAT) Then
                                Dim frmOverWrite As frmYesToAll

                                strPrompt = "The current Sub Contractor Tax for Company " & vbCrLf &
                                            objCompany.Item(1).CompanyName & " in this period is  " &
                                            "£" & FormatString(objEOYTotals.Item(1).SubContractorPayments,
                                                               mstr_CURRENCY_FORMAT) &
                                            vbCrLf & vbCrLf & "Do you want to overwrite it with " & "£" &
                                            FormatString(mdblSubContractorTax(iOuterLoop), mstr_CURRENCY_FORMAT) & " ?"

                                frmOverWrite = New frmYesToAll
                                frmOverWrite.lblCaption.Text = strPrompt
                                frmOverWrite.ShowDialog()
                                frmOverWrite = Nothing

                                If (gobjGlobalData.YesNo = qgYesNo.qgYes) Then
                                    bAdjustForStat = True
                                Else
                                    If (gobjGlobalData.YesNo = qgYesNo.qgYesToAll) Then
                                        bAdjustForStat = True

                                        'set the global response too 
                                        SaveSubContractorTax = True

                                    Else
                                        If (gobjGlobalData.YesNo = qgYesNo.qgNoToAll) Then
                                            bAdjustForStat = False

                                            'set the global response too 
                                            NoSaveSubContractorTax = True

                                        ElseIf (gobjGlobalData.YesNo = qgYesNo.qgNo) Then
                                            bAdjustForStat = False
                                        End If
                                    End If
                                End If
                            Else

                                bAdjustForStat = True
                            End If
                        End If
                    End If

                    'Populate the CalculatedIRReturns field of the relevant EOYTotal
                    'v1 Columns repositioned
                    If bOverWrite Then
                        objEOYTotals.Item(1).CalculatedIRReturns = FormatString(mdblNetTotalDue(iOuterLoop) - dblTotalEA + dblLeviesReclaimed, mstr_CURRENCY_FORMAT)

                        'There should only be one period
                        For iInnerLoop = gObjReportValues.TaxPeriodStart To gObjReportValues.TaxPeriodEnd
                            ' Overwriting the figure also clears the row's FKRTILog link.
                            objEOYTotals.Item(1).FKRTILog = 0
                        Next

                    End If
                    If bAdjustForStat Then
                        objEOYTotals.Item(1).SubContractorPayments = mdblSubContractorTax(iOuterLoop)
                    End If
                    ' One update covers both fields. Nothing is written when both answers were No.
                    If bOverWrite Or bAdjustForStat Then
                        UpdatedOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals.Item(1))
                        'Issue
                        'Don't really know what to do if no update possible
                    End If
                Else
                    ' No row exists for the end period, so a new one is inserted with both figures
                    ' and no prompt; -1 marks it as new.
                    objEoyTotal = New VELRERIX.clsEOYTotal

                    With objEoyTotal

                        .PKEOYTotal = -1
                        .FKCompany = mlngCompanyPK(iOuterLoop)
                        .MonthNumber = gObjReportValues.TaxPeriodEnd

                        .CalculatedIRReturns = FormatString(mdblNetTotalDue(iOuterLoop) - dblTotalEA + dblLeviesReclaimed, mstr_CURRENCY_FORMAT)

                        .SubContractorPayments = mdblSubContractorTax(iOuterLoop)
                    End With

                    UpdatedOK = gobjVELRERIX.TorteTecInsertEntity("EOYTotal", objEoyTotal, -1)

                End If

                'Now, if required, clear totals in periods before the last period for this company only, if we are performing the reverse
                'slice down clearing approach...

                If gObjReportValues.TaxPeriodEnd <> gObjReportValues.TaxPeriodStart Then


                    objEOYTotals = New VELRERIX.clsEoytotals

                    If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", mlngCompanyPK(iOuterLoop), objEOYTotals, "") Then
                        bNoRecForCurrentPeriodExist = False
                        For Each objTempFunds In objEOYTotals.CollectionObj
                            If objTempFunds.CalculatedIRReturns <> 0 And objTempFunds.MonthNumber <> gObjReportValues.TaxPeriodEnd Then
                                bNoRecForCurrentPeriodExist = True
                                Exit For
                            End If
                        Next
                    End If
                End If


                ' This is asked once per company unless a clear-to-all answer exists; auto mode
                ' never reaches the dialog.
                If bNoRecForCurrentPeriodExist And Not bClearYesToAll And Not bClearNoToAll Then
                    Dim frmOverWrite As frmYesToAll
                    strPrompt = "Clear the period totals for periods " & gObjReportValues.TaxPeriodStart & " to " & gObjReportValues.TaxPeriodEnd - 1 _
                                   & vbCrLf & "for " & objCompany.Item(1).CompanyName & " ?"

                    frmOverWrite = New frmYesToAll
                    frmOverWrite.lblCaption.Text = strPrompt
                    frmOverWrite.ShowDialog()
                    frmOverWrite = Nothing

                    If (gobjGlobalData.YesNo = qgYesNo.qgYes) Then
                        UpToDate = True
                    Else

                        If (gobjGlobalData.YesNo = qgYesNo.qgYesToAll) Then
                            UpToDate = True

                            'set the global response too 
                            bClearYesToAll = True

                        Else
                            If (gobjGlobalData.YesNo = qgYesNo.qgNoToAll) Then
                                UpToDate = False

                                'set the global response too 
                                bClearNoToAll = True
                            ElseIf gobjGlobalData.YesNo = qgYesNo.qgNo Then
                                UpToDate = False
                            End If
                        End If
                    End If
                Else

                    ' Without a dialog, earlier periods are cleared only after a Yes to All.
                    If bClearYesToAll Then
                        UpToDate = True
                    Else
                        UpToDate = False
                    End If


                End If

                ' When the range spans several periods this iterates all of the company's rows,
                ' otherwise only the end-period row loaded earlier. Cleared rows get zero for both
                ' the IR figure and the subcontractor tax.
                If UpToDate Or gobjGlobalData.CurrentConfiguration.AutoAdjustForStatutoryFunding Then
                    For Each objEoyTotal In objEOYTotals.CollectionObj
                        ' The auto branch also rewrites the end-period figure, since bOverWrite
                        ' stayed False above.
                        If gobjGlobalData.CurrentConfiguration.AutoAdjustForStatutoryFunding Then
                            If objEoyTotal.MonthNumber = gObjReportValues.TaxPeriodEnd Then
                                objEoyTotal.CalculatedIRReturns = FormatString(mdblNetTotalDue(iOuterLoop) - dblTotalEA + dblLeviesReclaimed, mstr_CURRENCY_FORMAT)
                                UpdatedOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEoyTotal)
                            End If
                            If objEoyTotal.CalculatedIRReturns <> 0 And objEoyTotal.MonthNumber < gObjReportValues.TaxPeriodEnd And objEoyTotal.MonthNumber >= gObjReportValues.TaxPeriodStart Then
                                objEoyTotal.CalculatedIRReturns = 0
                                objEoyTotal.SubContractorPayments = 0
                                bUpdateRequired = True
                            End If
                            ' The RTI check uses the flag of gobjGlobalData.CurrentCompany, not of
                            ' the company being processed. A row linked to an RTI log is saved
                            ' even when nothing in it was cleared.
                            If gobjGlobalData.CurrentConfiguration.RTIEnabled And gobjGlobalData.CurrentCompany.RTIEnabled And objEoyTotal.FKRTILog > 0 Then
                                bUpdateRequired = True
                            End If
                            If bUpdateRequired Then
                                UpdatedOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEoyTotal)
                            End If

                        Else
                            ' bUpdateRequired is reset for each row here, so only cleared or
                            ' RTI-linked rows are saved.
                            bUpdateRequired = False
                            If objEoyTotal.CalculatedIRReturns <> 0 And objEoyTotal.MonthNumber < gObjReportValues.TaxPeriodEnd And objEoyTotal.MonthNumber >= gObjReportValues.TaxPeriodStart Then
                                objEoyTotal.CalculatedIRReturns = 0
                                objEoyTotal.SubContractorPayments = 0
                                bUpdateRequired = True
                            End If
                            If gobjGlobalData.CurrentConfiguration.RTIEnabled And gobjGlobalData.CurrentCompany.RTIEnabled And objEoyTotal.FKRTILog > 0 Then
                                bUpdateRequired = True
                            End If
                            If bUpdateRequired Then
                                UpdatedOK = gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEoyTotal)
                            End If
                        End If
                    Next
                End If

                ' The bar only moves while a to-all answer is in effect.
                If gobjGlobalData.YesNo = qgYesNo.qgYesToAll Or gobjGlobalData.YesNo = qgYesNo.qgNoToAll Then
                    If Not gObjReportValues.ClearEmploymentAllowance Then
                        frmProgress.prgProgress.Value = iOuterLoop
                        Application.DoEvents()
                    End If
                End If
            Next iOuterLoop

            If Not gObjReportValues.ClearEmploymentAllowance Then
                frmProgress.Visible = False
                frmProgress = Nothing
            End If

        End If


        ' Returns the result of the last select, update or insert, which need not reflect every
        ' company.
        Return UpdatedOK
ErrorHandler:

        With Err()

            ' Unlike most routines here, errors are relabelled and raised again for the caller to
            ' handle.
            If .Source = My.Application.Info.AssemblyName Then

                'If we receive an error in this module we want to report it as coming from this routine
                'because that is where the error occurred. We did not "Raise" the error deliberately.
                .Source = "modReports.SaveIRPaymentsArray"
            End If

            'Pass the error to the calling procedure

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Sub RemittanceAdvicePAYIR()
        'This procedure shows the PAYE remittance advice form

        On Error GoTo ErrorHandler

        Dim frmReport As New frmPayIRByBacs
        frmReport.ShowDialog()
        frmReport = Nothing

        Exit Sub
ErrorHandler:
        With Err
            'If the .Source is ENTRY_POINT then we never got into this module at all. This catches
            'recursed execution of an error, and ensures that the error is reported at the point of
            'origin.
            If UCase(.Source) = "NORSAVEL" Then
                'If we receive an error in this module we want to report it as coming from this routine
                'because that is where the error occurred. We did not "Raise" the error deliberately.
                .Source = "modReports.RemittanceAdvicePAYIR"
            End If
        End With
        DisplayErrorMessage(Err())
    End Sub

    ''' <summary>
    ''' Returns False when the company is missing, or when the tax office number or the employer
    ''' PAYE reference fails. Each failure adds a validation row, and if any failed the validation
    ''' report runs. On an error the message is shown and False is returned.
    ''' </summary>
    Public Function ValidatePayeRef(vlngPKCompany As Integer) As Boolean

        '========================================================
        'Description:
        '   This function will check TaxDistrictRef and TaxRef are present in the database for
        '   the Company.

        Dim objQTACCompanies As New VELRERIX.clsCompanys
        Dim objTaxDistLocal As VELRERIX.clsTaxDistricts
        Dim objCompany As VELRERIX.clsCompany
        Dim objSelectEmployee As VELRERIX.clsEmployee
        Dim lngCount As Integer
        Dim blnReturnValue As Boolean
        Dim UpToDate As Boolean
        Dim strError As String = ""

        On Error GoTo ErrorHandler

        UpToDate = gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, objQTACCompanies)
        If UpToDate Then
            blnReturnValue = True
            objTaxDistLocal = New VELRERIX.clsTaxDistricts
            ' If the tax district row is missing, the office number is not checked, but the PAYE
            ' reference still is.
            UpToDate = gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", objQTACCompanies.Item(1).FKTaxDistrict, objTaxDistLocal)
            If UpToDate Then
                If Not gobjVELRERIX.ValidateTaxRefOfficeNumber(objTaxDistLocal.Item(1).TaxDistrict, strError) Then
                    lngCount = lngCount + 1
                    objSelectEmployee = New VELRERIX.clsEmployee
                    InsertEOYValidation(objSelectEmployee, vlngPKCompany, strError)
                    blnReturnValue = False
                End If
            End If

            If Not gobjVELRERIX.ValidateEmpPayRef(objQTACCompanies.Item(1).TaxRef, strError) Then
                lngCount = lngCount + 1
                objSelectEmployee = New VELRERIX.clsEmployee
                InsertEOYValidation(objSelectEmployee, vlngPKCompany, strError)
                blnReturnValue = False
            End If

            'Issues
            'for some reason a space is being stuck in front of the PAYE Ref. Strip it. Maybe a gcombo box thing.
            objCompany = objQTACCompanies.Item(1)
            ' This runs after ValidateEmpPayRef, so the check above saw the reference as loaded.
            StripSpaceOutOfPayRef(objCompany)

            ' The report runs before the company's EOYValidation rows are deleted at the end of
            ' this block.
            If lngCount > 0 Then
                RunEOYValidationReport(vlngPKCompany)
                blnReturnValue = False
            Else
                blnReturnValue = True
            End If
            ' Rows are deleted whether or not validation failed, including any left by earlier
            ' runs for this company.
            gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", vlngPKCompany)
        End If

        Return blnReturnValue

ErrorHandler:

        With Err
            'If the .Source is ENTRY_POINT then we never got into this module at all. This catches
            'recursed execution of an error, and ensures that the error is reported at the point of
            'origin.
            If UCase(.Source) = "NORSAVEL" Then
                'If we receive an error in this module we want to report it as coming from this routine
                'because that is where the error occurred. We did not "Raise" the error deliberately.
                .Source = "modReports.ValidatePayeRef"
            End If
        End With

        DisplayErrorMessage(Err())

    End Function

    ''' <summary>
    ''' Sets TaxPeriodEnd to the most popular period for the pay frequency of the node selected in
    ''' tvwCompany, falling back to the company's frequency. Returns the result of
    ''' ExtractLevelsFromTag. TaxPeriodEnd is left unchanged when no period is found.
    ''' </summary>
    Public Function SetPopularPayPeriodForReport() As Boolean

        '========================================================
        'Description:
        '   This function will attempt to create the most popular pay period for the reports when
        'switching reports on the report selection form.

        Dim objTreeView As New TreeView
        Dim objNode As TreeNode
        Dim lngStartPeriod As Integer
        Dim sAction As Integer
        Dim lngLoop As Integer
        Dim lngEndPeriod As Integer
        Dim sPayFreq As String
        Dim blnReturnValue As Boolean
        Dim iLngPayFrequency As Integer
        Dim eLevel1 As qgDisplayLevelsEnum
        Dim lngLevel1key As Integer
        Dim eLevel2 As qgDisplayLevelsEnum
        Dim lngLevel2key As Integer
        Dim eLevel3 As qgDisplayLevelsEnum
        Dim lngLevel3key As Integer

        On Error GoTo ErrorHandler

        ' Needs frmMain open with fraTreeView holding tvwCompany. With no selected node, the .Tag
        ' read below fails and the error handler shows a message.
        objTreeView = Application.OpenForms("frmMain").Controls("fraTreeView").Controls("tvwCompany")

        objNode = objTreeView.SelectedNode

        With objNode

            blnReturnValue = ExtractLevelsFromTag(CStr(.Tag), eLevel1, lngLevel1key, _
                                        eLevel2, lngLevel2key, eLevel3, lngLevel3key)

            iLngPayFrequency = modMain.ReturnLevelPayFrequency(eLevel1, lngLevel1key, eLevel2, lngLevel2key, _
                                             eLevel3, lngLevel3key, gobjGlobalData.CurrentCompany.PKCompany, 0, 1)

            ' -1 means no frequency at the node's level, so the company's own frequency is used.
            If iLngPayFrequency = -1 Then

                iLngPayFrequency = modMain.ReturnCompanyPayFrequency(gobjGlobalData.CurrentCompany.PKCompany)
            End If

            ' Any other frequency is treated as Monthly.
            Select Case iLngPayFrequency
                Case modEnums.qgPayFrequencyEnum.qgPayFrequencyWeekly
                    sPayFreq = "Weekly"
                    lngStartPeriod = 1
                    lngEndPeriod = 52
                Case modEnums.qgPayFrequencyEnum.qgPayFrequency2Weekly
                    sPayFreq = "2-weekly"
                    lngStartPeriod = 2
                    lngEndPeriod = 54
                Case modEnums.qgPayFrequencyEnum.qgPayFrequency4Weekly
                    sPayFreq = "4-weekly"
                    lngStartPeriod = 4
                    lngEndPeriod = 56
                Case modEnums.qgPayFrequencyEnum.qgPayFrequencyMonthly
                    sPayFreq = "Monthly"
                    lngStartPeriod = 1
                    lngEndPeriod = 12
                Case Else
                    sPayFreq = "Monthly"
                    lngStartPeriod = 1
                    lngEndPeriod = 12
            End Select

            sAction = modEnums.qgPayActionEnum.qgPayActionPay

            If modMain.GetMostPopularPayPeriodForPayFreq(sPayFreq, lngLoop, sAction, 0) Then
                gObjReportValues.TaxPeriodEnd = lngLoop
            End If

        End With

        Return blnReturnValue

ErrorHandler:
        With Err
            'If the .Source is ENTRY_POINT then we never got into this module at all. This catches
            'recursed execution of an error, and ensures that the error is reported at the point of
            'origin.
            If UCase(.Source) = "NORSAVEL" Then
                'If we receive an error in this module we want to report it as coming from this routine
                'because that is where the error occurred. We did not "Raise" the error deliberately.
                .Source = "modReports.SetPopularPayPeriodForReport"
            End If
        End With
        DisplayErrorMessage(Err())
    End Function

    ''' <summary>
    ''' Fills both lists with multiples of iStep up to iTimePeriod. Example: step 4 and period 56
    ''' give 4, 8, ..., 56, fourteen entries. iStep must be above zero, because a step of 0 never
    ''' advances the loop. If iTimePeriod is below iStep the lists stay empty apart from any 0 added
    ''' below.
    ''' </summary>
    Public Sub PopulateStartEndPeriods(iStep As Short, iTimePeriod As Short, ByRef rcboStart As ComboBox, ByRef rcboEnd As ComboBox)

        'Procedure to populate the Start and End period combo boxes in the selection
        'form in response to changes in the "wizard" options.

        Dim iLoop As Short

        'Overtype any existing values and clear the combo boxes
        On Error GoTo ErrorHandler

        rcboStart.Items.Clear()
        rcboEnd.Items.Clear()
        If gObjReportValues IsNot Nothing Then
            ' These two reports also offer period 0, in the start list only. It is added as a
            ' number, not a string.
            If gObjReportValues.ReportId = 33 Or gObjReportValues.ReportId = 163 Then
                rcboStart.Items.Add(0)
            End If
        End If

        For iLoop = iStep To iTimePeriod Step iStep
            ' Str puts a leading space before positive numbers; LTrim removes it.
            rcboStart.Items.Add(LTrim(Str(iLoop)))
            rcboEnd.Items.Add(LTrim(Str(iLoop)))
        Next iLoop

        Exit Sub

ErrorHandler:

        With Err
            If .Source = My.Application.Info.AssemblyName Then

                'If we receive an error in this module from a called subroutine we want to report it as
                'coming from this routine because that is where the error occurred. We did not "Raise" the
                'error from the called subroutine so don't report it against that.

                .Source = "modReports.PopulateStartEndPeriods"
            End If

            ' Errors are passed on to the caller after relabelling.
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Sub

End Module
