' Menu handlers on the main form for year-end submission, statutory payment reports,
' auto-enrolment letters, XML and spreadsheet imports, pension exports and bulk employee updates.
' Most handlers either open a modal form, sometimes setting a mode property first, or call
' RunReportDll with a numeric report id. Before a report runs they make sure the shared
' gObjReportValues exists, and the global variants also set its GlobalReport flag. Company data
' comes from gobjGlobalData.CurrentCompany and is read or written through gobjVELRERIX. Errors are
' handled in one of two ways: Try/Catch with a MsgBox, or On Error GoTo, which renames a generic
' "NORSAVEL" error source to the handler's name before showing or re-raising the error.
Option Strict Off
Option Explicit On
Imports VELRERIX
Imports System.Data
Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when all of these hold: the company's FBI sender id and authentication
    ''' value are non-blank, its tax district lookup succeeds with a non-empty TaxDistrict, and
    ''' TaxRef and AccountOfficeRef are non-blank. In any other case it shows a warning and opens
    ''' frmCompany modally on a chosen tab. Because the result is assigned in Finally, an exception
    ''' still returns False after its message box.
    ''' </summary>
    Public Function ValidateEYU() As Boolean

        ' The return value stays False unless the final Else branch is reached.
        Dim blnUsesISO As Boolean = False
        ' Set when the tax district can't be loaded or has an empty name; later reported as a
        ' missing "Tax district number".
        Dim blnAbort As Boolean = False
        ' Counts the missing items, which decides between the singular and plural message forms.
        Dim lngCount As Integer = 0
        Dim strMessage As String = ""
        Dim strMessagePart1 As String = ""
        Dim strMessagePart2 As String = ""
        Dim intPosn As Integer
        Try
            Dim objTaxDistricts As New clsTaxDistricts

            ' Looks up the district by the company's foreign key; a failed lookup is treated the
            ' same as an empty district name.
            If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", gobjGlobalData.CurrentCompany.FKTaxDistrict, objTaxDistricts) Then
                ' Reads the first item of the returned collection, which is indexed from 1.
                Dim objTaxDistrict As clsTaxDistrict = objTaxDistricts(1)
                If objTaxDistrict.TaxDistrict.Length = 0 Then
                    blnAbort = True
                End If
            Else
                blnAbort = True
            End If
            ' The credentials check comes first, so missing credentials hide any missing tax
            ' details until the credentials are entered. Or is not short-circuiting, so both sides
            ' are evaluated.
            If gobjGlobalData.CurrentCompany.SenderId = "" Or gobjGlobalData.CurrentCompany.AuthenicationValue.Trim() = "" Then
                DisplayWarningMessage(gobjGlobalData.CurrentCompany.CompanyName & " File by Internet (FBI) User ID and Password are missing.")
                ' CompanyTab is set before frmCompany is created, so the tab number is already in
                ' place when the dialog opens. Tab 10 is used for the credentials.
                gobjGlobalData.CompanyTab = 10
                Dim frmMenuScreen1 As New frmCompany()
                With frmMenuScreen1
                    .ShowDialog(Me)
                End With
                frmMenuScreen1 = Nothing
            Else
                'on validation failure display message and go to Details then Employer tab so PAYE and AO details can be entered for employer
                If blnAbort = True Or gobjGlobalData.CurrentCompany.TaxRef.Trim.Length = 0 Or gobjGlobalData.CurrentCompany.AccountOfficeRef.Trim.Length = 0 Then
                    If blnAbort = True Then
                        strMessagePart1 = "Tax district number"
                        lngCount = lngCount + 1
                    End If

                    If gobjGlobalData.CurrentCompany.TaxRef.Trim.Length = 0 Then
                        ' With no earlier item the name starts the list; otherwise it is appended
                        ' after a comma.
                        If lngCount = 0 Then
                            strMessagePart1 = "Tax district reference"
                        Else
                            strMessagePart1 = strMessagePart1 & ", Tax district reference"
                        End If
                        lngCount = lngCount + 1
                    End If
                    If gobjGlobalData.CurrentCompany.AccountOfficeRef.Trim.Length = 0 Then
                        If lngCount = 0 Then
                            strMessagePart1 = "Accounts office reference"
                        Else
                            strMessagePart1 = strMessagePart1 & ", Accounts office reference"
                        End If
                        lngCount = lngCount + 1
                    End If
                    ' A single item gets "is missing". With two or three items the last comma
                    ' becomes " and ": for a missing district reference and accounts office
                    ' reference, the text before the last comma ("Tax district reference") is
                    ' joined by " and " to the text after it, then "are missing." is appended.
                    If lngCount = 1 Then
                        strMessage = strMessagePart1 & " is missing."
                    Else
                        ' A count of 2 or more means at least one comma was added, so LastIndexOf
                        ' never returns -1 here.
                        intPosn = strMessagePart1.LastIndexOf(",")
                        strMessagePart2 = strMessagePart1.Substring(0, intPosn)
                        strMessage = strMessagePart2 & " and " & strMessagePart1.Substring(intPosn + 1)
                        strMessage = strMessage & " are missing."
                    End If
                    DisplayWarningMessage(strMessage)
                    ' Tab 1 is the tab the existing comment calls the Employer tab, used for PAYE
                    ' and accounts office details.
                    gobjGlobalData.CompanyTab = 1
                    Dim frmMenuScreen1 As New frmCompany()
                    With frmMenuScreen1
                        .ShowDialog(Me)
                    End With
                    frmMenuScreen1 = Nothing
                Else
                    ' Only path that returns True.
                    blnUsesISO = True
                End If
            End If
        Catch ex As Exception
            ' The exception text is shown with the method name as a prefix, and execution
            ' continues to Finally.
            MsgBox("ValidateEYU " & ex.Message)
        Finally
            ValidateEYU = blnUsesISO
        End Try

    End Function

    ''' <summary>
    ''' Opens the EYU form modally only if the current company has at least one employee record;
    ''' otherwise it warns and does nothing else.
    ''' </summary>
    Public Function EYU() As Boolean
        ' Errors here are re-raised to the caller, not displayed, unlike the menu click handlers
        ' below.
        On Error GoTo err_Renamed

        If gobjVELRERIX.TorteTecCountEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany) > 0 Then
            Dim frmMenuScreen1 As New frmEYU()
            With frmMenuScreen1
                .ShowDialog()
            End With
            frmMenuScreen1 = Nothing

        Else
            DisplayWarningMessage("An EYU cannot be submitted because there are no employees in the company.")
        End If
        Exit Function
err_Renamed:
        With Err()
            ' UCase makes the comparison case-insensitive. Errors from other sources keep their
            ' original Source.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.EYU"
            End If
            ' Passes the error on with the same number and description, so the caller's handler
            ' sees it.
            .Raise(.Number, .Source, .Description)
        End With
    End Function


    ''' <summary>
    ''' Runs report 200 as a company report (third argument False). Unlike the other report
    ''' handlers, it does not touch gObjReportValues first.
    ''' </summary>
    Private Sub EYUTotalsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EYUTotalsToolStripMenuItem.Click
        Dim dsTemp As New DataSet
        Try
            Call RunReportDll(200, dsTemp, False)
        Catch ex As Exception
            MsgBox("EYUTotalsToolStripMenuItem_Click " & ex.Message)
        End Try

    End Sub

    Private Sub _mnuProExports_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuProExports_2.Click

    End Sub


    Private Sub _mnuProExports_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuProExports_3.Click

    End Sub

    ''' <summary>
    ''' Global version of report 200. Both branches leave GlobalReport True, whether the shared
    ''' values object is new or reused.
    ''' </summary>
    Private Sub EYUTotalsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EYUTotalsToolStripMenuItem1.Click
        Dim dsTemp As New DataSet
        On Error GoTo err_Renamed

        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues()
            gObjReportValues.GlobalReport = True
        Else
            gObjReportValues.GlobalReport = True
        End If

        Call RunReportDll(200, dsTemp, True)

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuHMRCPayments"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub


    ''' <summary>
    ''' Company version of report 201. It creates the shared values only if missing and does not
    ''' reset GlobalReport, so a True left there by an earlier global report stays in effect.
    ''' </summary>
    Private Sub IrregularPaymentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IrregularPaymentToolStripMenuItem.Click
        Dim dsTemp As New DataSet
        On Error GoTo err_Renamed
        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues()
        End If


        ' An empty DataSet is passed; the report call receives it as its data argument.
        Call RunReportDll(201, dsTemp, False)

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.IrregularPaymentToolStripMenuItem"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    ''' <summary>
    ''' Global version of report 201; same pattern as the global EYU totals handler.
    ''' </summary>
    Private Sub IrregularPaymentToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IrregularPaymentToolStripMenuItem1.Click
        Dim dsTemp As New DataSet
        On Error GoTo err_Renamed

        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues()
            gObjReportValues.GlobalReport = True
        Else
            gObjReportValues.GlobalReport = True
        End If

        Call RunReportDll(201, dsTemp, True)

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.IrregularPaymentToolStripMenuItem"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    ''' <summary>
    ''' Opens the CSV employee import screen in FPS XML mode. The flag must be set before ShowDialog
    ''' so the screen knows the mode when it runs.
    ''' </summary>
    Private Sub CompanyImportFromFPSXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompanyImportFromFPSXMLToolStripMenuItem.Click
        'calls the csv import selection screen so that it knows that the import is from an FPS_XML
        'and so treatment of the import can be different

        On Error GoTo err_Renamed
        Dim frmMenuScreen1 As New frmCSVEmployeeImport()

        With frmMenuScreen1
            .FPSXML = True
            .ShowDialog()
        End With
        frmMenuScreen1 = Nothing

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.CompanyImportFromFPSXMLToolStripMenuItem_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Same import screen, but with EPSXML set instead of FPSXML.
    ''' </summary>
    Private Sub CompanyImportFromFPSXMLToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompanyImportFromFPSXMLToolStripMenuItem1.Click
        'calls the csv import selection screen so that it knows that the import is from an EPS_XML
        'and so treatment of the import can be different

        On Error GoTo err_Renamed
        Dim frmMenuScreen1 As New frmCSVEmployeeImport()

        With frmMenuScreen1
            .EPSXML = True
            .ShowDialog()
        End With
        frmMenuScreen1 = Nothing

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.CompanyImportFromFPSXMLToolStripMenuItem_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub
    ''' <summary>
    ''' Same import screen in liability spreadsheet mode; only the LiabilitySpreadsheet flag is set.
    ''' </summary>
    Private Sub CreatedLiabilitySpreadsheetFromFPSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreatedLiabilitySpreadsheetFromFPSToolStripMenuItem.Click

        'calls the csv import selection screen so that it knows that the import is from an FPS_XML
        'and so treatment of the import can be different

        On Error GoTo err_Renamed
        Dim frmMenuScreen1 As New frmCSVEmployeeImport()

        With frmMenuScreen1
            .LiabilitySpreadsheet = True
            .ShowDialog()
        End With
        frmMenuScreen1 = Nothing

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.CreatedLiabilitySpreadsheetFromFPS"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub
    Private Sub _mnuFBI_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuFBI_1.Click


    End Sub

    ''' <summary>
    ''' Global report 202. It has no Handles clause, so it runs only if it is attached with
    ''' AddHandler.
    ''' </summary>
    Private Sub AutoEnrolmentStagingListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dsTemp As New DataSet
        On Error GoTo err_Renamed

        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues()
            gObjReportValues.GlobalReport = True
        Else
            gObjReportValues.GlobalReport = True
        End If

        Call RunReportDll(202, dsTemp, True)


        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuHMRCPayments"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    Private Sub _mnuBatchMaintenance_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuBatchMaintenance_5.Click

    End Sub

    Private Sub BulkEYUsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Company report 203. Like the staging list handler, it has no Handles clause.
    ''' </summary>
    Private Sub AutoEnrolmentEmployeeAssessmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dsTemp As New DataSet
        On Error GoTo err_Renamed
        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues()
        End If


        Call RunReportDll(203, dsTemp, False)

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuCompanyAutoEnrolmentEmployeeAssessmentMenu_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    ''' <summary>
    ''' Delegates to ResubmitFPS; any error raised there is caught and displayed here.
    ''' </summary>
    Private Sub ResubmitFPSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResubmitFPSToolStripMenuItem.Click
        On Error GoTo err_Renamed

        Call ResubmitFPS()
        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.ResubmitFPSToolStripMenuItem_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    Private Sub PayslipCountExportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    ''' <summary>
    ''' Shows the bulk employment allowance form modally, then closes it once the dialog returns.
    ''' </summary>
    Private Sub SetEmploymentAllowanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEmploymentAllowanceToolStripMenuItem.Click
        Try
            Dim frmEmp As New frmBulkEmploymentAllowance
            frmEmp.ShowDialog()
            frmEmp.Close()
            frmEmp = Nothing
        Catch ex As Exception
            MsgBox("SetEmploymentAllowanceToolStripMenuItem_Click " & ex.Message)
        End Try

    End Sub
    Private Sub StatutoryPaymentsSummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Opens beneficiary maintenance with PensionMode off.
    ''' </summary>
    Private Sub BeneficiaryMaintenanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeneficiaryMaintenanceToolStripMenuItem.Click
        On Error GoTo err_Renamed
        Dim frmBenLink As New frmBeneficiaries()

        With frmBenLink
            .PensionMode = False
            .ShowDialog()
        End With
        frmBenLink = Nothing

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.Admin-BeneficiaryMaintenance"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Builds its own report values instead of using the shared gObjReportValues: report 78 for the
    ''' current company, flagged global, passed straight to InitReport.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlobalReportStatutoryPaymentsSummary.Click
        On Error GoTo err_Renamed
        Dim objReportValues As New clsReportValues()

        ' Replaces the instance created on the previous line; only this second object is
        ' configured and used.
        objReportValues = New clsReportValues()
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        objReportValues.ReportId = 78
        objReportValues.GlobalReport = True

        Call InitReport(objReportValues)
        objReportValues = Nothing

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.Reports- Global - year end - StatutoryPaymentsSummaryMenuItem_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    Private Sub SetOldPayrollIDFlagToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Marks every employee of the current company: it sets OldPayrollIDUnknown and writes a fixed
    ''' string to OldIRPRNo, then saves each record. A failed save does not stop the loop, but it
    ''' makes the result False and shows a warning. If the employee select fails, nothing is
    ''' updated, blnAllUpdated stays True, and the success message is still shown.
    ''' </summary>
    Public Function SetOldPayrollIDFlag()
        On Error GoTo err_Renamed

        Dim blnReturn As Boolean
        Dim objEmployees As New clsEmployees
        Dim objEmployee As clsEmployee
        Dim blnAllUpdated As Boolean = True

        If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, objEmployees) Then

            For Each objEmployee In objEmployees.CollectionObj
                objEmployee.OldPayrollIDUnknown = True
                objEmployee.OldIRPRNo = "NewToTALMEVIK"
                ' Each employee is saved on its own, so records updated before a failure stay
                ' updated.
                blnReturn = gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee)
                If Not blnReturn Then
                    blnAllUpdated = False
                End If
            Next
        End If
        If Not blnAllUpdated Then
            DisplayWarningMessage("Payroll ID flags could not be set for every employee in the company.")
            Return False
        End If
        DisplayInformationMessage("All Payroll ID flags have been set for every employee in the company.")
        Return True
' Reached only through On Error, because both normal paths Return before it.
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.SetOldPayrollIDFlagToolStripMenuItem_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Function

    ''' <summary>
    ''' Calls SetOldPayrollIDFlag and ignores its return value; the user learns the outcome from the
    ''' messages it shows.
    ''' </summary>
    Private Sub SetOldPayrollIDFlagToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetOldPayrollIDFlagToolStripMenuItem.Click
        On Error GoTo err_Renamed
        Call SetOldPayrollIDFlag()

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.SetOldPayrollIDFlagToolStripMenuItem_Click_1"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Company report 205. It creates the shared values if missing and leaves GlobalReport as it
    ''' is; the letter handlers below follow the same pattern.
    ''' </summary>
    Private Sub Letter1PostponementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Letter1PostponementToolStripMenuItem.Click
        Dim dsTemp As New DataSet
        On Error GoTo err_Renamed

        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues()
        End If


        Call RunReportDll(205, dsTemp, False)

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.Letter1PostponementToolStripMenuItem_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Company report 206.
    ''' </summary>
    Private Sub Letter216thBirthdayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Letter216thBirthdayToolStripMenuItem.Click
        Dim dsTemp As New DataSet
        On Error GoTo err_Renamed

        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues()
        End If


        Call RunReportDll(206, dsTemp, False)

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.Letter216thBirthdayToolStripMenuItem_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Company report 204.
    ''' </summary>
    Private Sub GeneralNoticeALetter1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralNoticeALetter1ToolStripMenuItem.Click
        Dim dsTemp As New DataSet
        On Error GoTo err_Renamed

        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues()
        End If


        Call RunReportDll(204, dsTemp, False)

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.GeneralNoticeALetter1ToolStripMenuItem_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Company report 208.
    ''' </summary>
    Private Sub mnuLetter1NonPostponementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLetter1NonPostponementToolStripMenuItem.Click

        Dim dsTemp As New DataSet
        On Error GoTo err_Renamed

        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues()
        End If


        Call RunReportDll(208, dsTemp, False)

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuLetter1NonPostponementToolStripMenuItem_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Company report 210.
    ''' </summary>
    Private Sub mnuLetter2NonPostponement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLetter2NonPostponement.Click

        Dim dsTemp As New DataSet
        On Error GoTo err_Renamed

        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues()
        End If


        Call RunReportDll(210, dsTemp, False)

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuLetter2NonPostponement_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    ''' <summary>
    ''' Company report 211.
    ''' </summary>
    Private Sub mnuLetter3NonPostponement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLetter3NonPostponement.Click

        Dim dsTemp As New DataSet
        On Error GoTo err_Renamed

        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues()
        End If


        Call RunReportDll(211, dsTemp, False)

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuLetter3NonPostponement_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    ''' <summary>
    ''' Company report 212.
    ''' </summary>
    Private Sub mnuAELetter4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAELetter4.Click

        Dim dsTemp As New DataSet
        On Error GoTo err_Renamed

        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues()
        End If


        Call RunReportDll(212, dsTemp, False)

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.mnuAELetter4_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    ''' <summary>
    ''' Opens the pension export selection with the provider string "NEST". The property is set
    ''' before ShowDialog so the form opens in that mode.
    ''' </summary>
    Private Sub NESTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NESTToolStripMenuItem.Click
        Dim frmEntity As New frmSelectPensionExport()

        With frmEntity
            .PensionProvider = "NEST"
            .ShowDialog()
        End With
        frmEntity = Nothing

    End Sub

    ''' <summary>
    ''' Same selection form with the provider string "NOW".
    ''' </summary>
    Private Sub NOWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NOWToolStripMenuItem.Click
        Dim frmEntity As New frmSelectPensionExport()

        With frmEntity
            .PensionProvider = "NOW"
            .ShowDialog()
        End With
        frmEntity = Nothing

    End Sub

    ''' <summary>
    ''' Opens the user-defined pension export selection only if at least one stored PensionExport
    ''' has a FileDefinitionName other than "NEST" or "NOW". Definitions NEST and NOW alone give a
    ''' warning, while NEST plus any other name opens the form.
    ''' </summary>
    Private Sub OtherPensionFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherPensionFilesToolStripMenuItem.Click

        Dim objPensionExports As New clsPensionExports
        Dim objPensionExport As clsPensionExport
        Dim blnHaveOtherFiles As Boolean

        If gobjVELRERIX.TorteTecSelectEntities("PensionExport", clsQTACBL.TorteTecFieldSelectionEnum.qgGetSelectedFields, objPensionExports) Then
            ' An empty collection gets its own message, separate from the case with only NEST/NOW
            ' definitions.
            If objPensionExports.Count = 0 Then
                DisplayWarningMessage("No pension definitions exist.")
            Else
                blnHaveOtherFiles = False
                For Each objPensionExport In objPensionExports.CollectionObj
                    If objPensionExport.FileDefinitionName = "NEST" Or objPensionExport.FileDefinitionName = "NOW" Then
                        blnHaveOtherFiles = False
                    Else
                        blnHaveOtherFiles = True
                        ' The first qualifying definition settles the result, so the rest of the
                        ' collection is not checked.
                        Exit For
                    End If
                Next
                If blnHaveOtherFiles Then
                    Dim frmEntity As New frmSelectPensionExport()

                    With frmEntity
                        .PensionProvider = "USERDEFINED"
                        .ShowDialog()
                    End With
                    frmEntity = Nothing
                Else
                    DisplayWarningMessage("No Pension files have been created.")
                End If

            End If
        Else
            ' A failed select is reported the same way as having only NEST/NOW definitions.
            DisplayWarningMessage("No Pension files have been created.")
        End If
        objPensionExports = Nothing
    End Sub


    ''' <summary>
    ''' First rebuilds the statutory payment totals for the current company, then runs report 78 on
    ''' them. Any error in the build steps jumps to the handler before InitReport is called.
    ''' </summary>
    Private Sub SummaryOfPaymentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryOfPaymentsToolStripMenuItem.Click


        Dim objEOYTotals As New clsEOYTotals
        On Error GoTo err_Renamed


        Dim objReportValues As New clsReportValues()
        ' Changes shared global state, and the value stays in place after this handler ends.
        gobjGlobalData.FBIType = qgFBIType.qgFBINone

        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 18
            ' LeftString takes "2018", and with Option Strict Off the subtraction converts it to a
            ' number: 2018 - 1 = 2017.
            .TaxYear = LeftString("2018-04-05", 4) - 1
            ' Periods 1 to 12 with a Monthly frequency cover a full tax year of monthly periods.
            .TaxPeriodStart = 1
            .TaxPeriodEnd = 12
            .PayFrequency = "Monthly"
        End With

        ' The connection is set up before the three build calls, which run in order: statutory
        ' payment data, the EOY totals collection, then the insert or update of the statutory
        ' values from that collection.
        Call SetUpConnection()
        Call BuildStatPaymentsRS(objReportValues, False, gobjGlobalData.CurrentCompany.PKCompany)
        Call BuildColEOYTotals(objEOYTotals, gobjGlobalData.CurrentCompany.PKCompany)
        Call UpdateInsertStatutoryValues(objEOYTotals, gobjGlobalData.CurrentCompany.PKCompany)

        objReportValues = Nothing
        ' A fresh values object is used for the report, so the tax year and period settings from
        ' report 18 do not carry over. GlobalReport is not set here.
        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 78
            Call InitReport(objReportValues)
        End With


        objReportValues = Nothing
        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.SummaryOfPaymentsToolStripMenuItem_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub

    ''' <summary>
    ''' Opens the bulk EYU form modally.
    ''' </summary>
    Private Sub BulkEYUToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BulkEYUToolStripMenuItem.Click
        On Error GoTo err_Renamed
        Dim frmMenuScreen1 As New frmBulkEYU()

        With frmMenuScreen1

            .ShowDialog()
        End With
        frmMenuScreen1 = Nothing

        Exit Sub
err_Renamed:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMDI.BulkEYUsToolStripMenuItem_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
    End Sub
End Class
