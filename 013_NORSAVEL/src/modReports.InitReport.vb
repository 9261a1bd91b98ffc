' Runs one report end to end for the report id carried in the values object. PrepareReport fills
' the shared mobjReport and mrstReportData. If it succeeds, the code applies page margins, title
' shading and orientation for that id, then exports to PDF, prints, or shows the viewer. For some
' ids it then gathers the employees in the report data and submits RTI documents company by
' company; for report 82 it builds IR payment arrays and updates P32 run flags. When an employment
' allowance clear is requested, the function calls itself once per month, silently, for months 1
' to 12. If PrepareReport fails, only a no-data outcome is decided.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.Shared
Partial Module modReports
    ''' <summary>
    ''' Returns False when an RTI submission or final employee batch fails, or when PrepareReport
    ''' finds no data for most ids. It returns True otherwise, including the no-data cases for ids
    ''' 70, 108 and plain 18. vobjCalcAuditRpt is accepted but not read in this body.
    ''' </summary>
    Function InitReport(ByVal vobjReportValues As clsReportValues, Optional ByVal vobjCalcAuditRpt As clsCalcAuditRpt = Nothing) As Boolean

        ' After GetReportName fills it by reference, this holds the report name. It is reused as
        ' the name part of the auto-export PDF file name.
        Dim strSQL As String = "" 'Report name
        ' Used only to walk the recordset's field names for debug output.
        Dim intCounter As Integer
        Dim lngReportId As Long
        Dim PageMargins As PageMargins
        ' Passed by reference so TorteTecReturnConnection can fill it; it is only copied to the
        ' module connection when that call reports success.
        Dim cnnTorteTec As New ADODB.Connection
        Dim blnResult As Boolean = True
        Dim strVersion As String
        Dim lngMinor As Long
        Dim lngP60Year As Long
        Dim strEmployeeRTIList As String
        Dim strAllEmployeeRTIList As String
        Dim strEmployee As String
        Dim strPKEmployee As String
        ' Counts the distinct employees added since the last 500-employee batch was sent. It
        ' starts at the default of zero and is reset after each full batch.
        Dim intNoOfRTIRecords As Integer
        Dim objEmployees As VELRERIX.clsEmployees
        Dim objEmployee As VELRERIX.clsEmployee
        Dim oEmployee As VELRERIX.clsEmployee
        ' Company key of the previous employee in the FPS loops. Starting it at -1 makes the first
        ' employee always count as a new company.
        Dim lngLastCompany As Integer
        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim lngFKLUPayFrequency As Long
        Dim strPeriod As String = ""
        Dim strTitleShading As String = ""
        Dim strPayFrequency As String = ""
        ' Final flag for the EPS sent after a P32 report: False for action 1, True for any other
        ' nonzero action.
        Dim blnP32Final As Boolean
        Dim blnHideErrorMsg As Boolean
        Dim blnHideReports As Boolean
        Dim oCompany As VELRERIX.clsCompany
        Dim oCompanys As VELRERIX.clsCompanys
        Dim oEmployees As VELRERIX.clsEmployees
        Dim objCompanyEmployees As VELRERIX.clsEmployees
        Dim oCompanyStore As VELRERIX.clsCompany
        Dim objProgress As frmProgress
        Dim lngMonth As Integer

        ' Starts False on every call, including recursive ones. It records whether the IR payment
        ' arrays were already built and saved during this call, so the report 82 paths don't build
        ' them twice.
        Dim blnRTICall As Boolean = False
        Dim lngPrevCompany As Integer

        ' Every runtime error below jumps to errTrap. Some error kinds resume at the following
        ' statement, so a failing step inside this body can be skipped without the caller seeing
        ' it.
        On Error GoTo errTrap

        ' If no connection is returned, mcnnTorteTec keeps its previous value.
        If gobjVELRERIX.TorteTecReturnConnection(cnnTorteTec) Then
            mcnnTorteTec = cnnTorteTec
        End If

        ' From here on the code works through the shared gObjReportValues, not the parameter. The
        ' recursive monthly calls pass gObjReportValues back in, so the period and flags set
        ' before each call are what the inner call sees.
        gObjReportValues = vobjReportValues

        'For the reports with running totals, need to create the autoreportsfolder before the AutoExport is run
        Call GetReportName(gObjReportValues.ReportId, strSQL)
        ' Storing the name before the selection dialog and PrepareReport makes it available to
        ' anything that reads gObjReportValues during those steps.
        gObjReportValues.ReportName = strSQL

        If gobjGlobalData.CurrentUser.ShowReportSelection Then

            ' The dialog is modal, so the code below waits until the user closes it. It is then
            ' closed and released.
            Dim frm As New frmReportSelection()

            frm.ShowDialog()
            frm.Close()
            frm = Nothing

        End If

        ' A False result means there is nothing to report; the final Else branch then decides the
        ' message and return value for that case.
        If PrepareReport() Then

            ' lngMinor comes back by reference. The value 99 picks an alternative margin set for
            ' ids 15, 54, 38, 123, 161, 162 and 171, and also blanks strVersion.
            strVersion = EXEMajorMinorVersion(lngReportId, lngMinor)

            If lngMinor = 99 Then
                strVersion = ""
            End If

            ' PageMargins is a Crystal structure measured in twips, 1440 to the inch, so a
            ' leftMargin of 720 is half an inch. It is declared without New, so any field a case
            ' doesn't set stays zero. Ids 24 and Case Else apply margins straight to mobjReport;
            ' every other case hands them to AdjustMargins.
            Select Case gObjReportValues.ReportId
            Case 24
                PageMargins.rightMargin = 0
                PageMargins.leftMargin = 250
                PageMargins.topMargin = 244
                PageMargins.bottomMargin = 335
                ' Only this case and Case Else bypass AdjustMargins and apply the values unchanged
                ' through the report's print options.
                mobjReport.PrintOptions.ApplyPageMargins(PageMargins)

            Case 49
                PageMargins.rightMargin = 200
                PageMargins.leftMargin = 0
                PageMargins.topMargin = 150
                PageMargins.bottomMargin = 300
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 16, 77
                PageMargins.rightMargin = 0
                PageMargins.topMargin = 750
                PageMargins.leftMargin = 1418
                PageMargins.bottomMargin = 238
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 33
                PageMargins.leftMargin = 244
                PageMargins.topMargin = 0
                PageMargins.rightMargin = 0
                PageMargins.bottomMargin = 244
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 15, 54

                ' Whenever a folder named QTAC DEV MSG exists beside the executable, a modal
                ' message box halts at this step. The same check repeats through the function as a
                ' step-by-step trace, so each step waits for OK while that folder is present.
                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                    Call MsgBox("set margins", vbOKOnly)
                End If

                ' With lngMinor 99 the left margin is 1021 and the top 1701; otherwise the left is
                ' 1650 and the top 1225.
                If lngMinor = 99 Then
                    PageMargins.leftMargin = 1021
                    PageMargins.topMargin = 1701
                    PageMargins.rightMargin = 397
                    PageMargins.bottomMargin = 0
                Else
                    PageMargins.leftMargin = 1650
                    PageMargins.topMargin = 1225
                    ' When NoRightMarginQC01 is off, rightMargin is not assigned and keeps its
                    ' default of zero.
                    If gobjGlobalData.NoRightMarginQC01 Then
                        PageMargins.rightMargin = 0
                    End If
                    PageMargins.bottomMargin = 0
                End If

                ' The Nothing check must come first because Substring is called on the same value.
                ' A group shorter than two characters would make Substring throw and send control
                ' to errTrap.
                If Not gobjGlobalData.RegistrationDetails.RegistrationPINGroup1 Is Nothing Then
                    ' The group is joined with its own first two characters and compared with a
                    ' fixed string. A match only overrides the top margin set above, to 1725
                    ' twips.
                    If gobjGlobalData.RegistrationDetails.RegistrationPINGroup1 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup1.Substring(0, 2) = "111542" Then
                        PageMargins.topMargin = 1725
                    End If
                End If

                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 31
                PageMargins.leftMargin = 288
                PageMargins.rightMargin = 245
                PageMargins.topMargin = 346
                PageMargins.bottomMargin = 346
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 38
                ' Ids 38, 123 and 171 share the same margins when lngMinor is 99. In the other
                ' branch, 123 and 171 share values, while 38 uses its own.
                If lngMinor = 99 Then
                    PageMargins.leftMargin = 907
                    PageMargins.rightMargin = 397
                    PageMargins.topMargin = 369
                    PageMargins.bottomMargin = 0
                Else
                    PageMargins.leftMargin = 300
                    PageMargins.rightMargin = 0
                    PageMargins.topMargin = 1200
                    PageMargins.bottomMargin = 0
                End If
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 35
                PageMargins.leftMargin = 1195
                PageMargins.rightMargin = 346
                PageMargins.topMargin = 432
                PageMargins.bottomMargin = 331
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            ' Ids 35 and 39 differ only in top margin: 432 against 964 twips.
            Case 39
                PageMargins.leftMargin = 1191
                PageMargins.rightMargin = 346
                PageMargins.topMargin = 964
                PageMargins.bottomMargin = 335
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            ' The three ids share one margin set. The same pattern holds for 31, 91 and 122, and
            ' for 60, 71, 86 and 136, which are listed as separate cases with identical values.
            Case 23, 36, 37
                PageMargins.leftMargin = 822
                PageMargins.rightMargin = 193
                PageMargins.topMargin = 1191
                PageMargins.bottomMargin = 658
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 21
                PageMargins.leftMargin = 0
                PageMargins.rightMargin = 403
                PageMargins.topMargin = 0
                PageMargins.bottomMargin = 302
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 13
                PageMargins.leftMargin = 700
                PageMargins.rightMargin = 360
                PageMargins.topMargin = 400
                PageMargins.bottomMargin = 160
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 83
                PageMargins.leftMargin = 198
                PageMargins.rightMargin = 193
                PageMargins.topMargin = 297
                PageMargins.bottomMargin = 0
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 91
                PageMargins.leftMargin = 288
                PageMargins.rightMargin = 245
                PageMargins.topMargin = 346
                PageMargins.bottomMargin = 346
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 92
                PageMargins.leftMargin = 250
                PageMargins.rightMargin = 100
                PageMargins.topMargin = 200
                PageMargins.bottomMargin = 100
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 93
                PageMargins.leftMargin = 250
                PageMargins.rightMargin = 0
                PageMargins.topMargin = 200
                PageMargins.bottomMargin = 100
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 60
                PageMargins.topMargin = 200
                PageMargins.bottomMargin = 600
                PageMargins.leftMargin = 700
                PageMargins.rightMargin = 360
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 86
                PageMargins.topMargin = 200
                PageMargins.bottomMargin = 600
                PageMargins.leftMargin = 700
                PageMargins.rightMargin = 360
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 71
                PageMargins.topMargin = 200
                PageMargins.bottomMargin = 600
                PageMargins.leftMargin = 700
                PageMargins.rightMargin = 360
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 64
                PageMargins.topMargin = 300
                PageMargins.bottomMargin = 350
                PageMargins.leftMargin = 238
                PageMargins.rightMargin = 238
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 107
                PageMargins.topMargin = 369
                PageMargins.bottomMargin = 0
                PageMargins.leftMargin = 500
                PageMargins.rightMargin = 0
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 114
                'This is a portrait report being printed on landscape paper
                PageMargins.topMargin = 200
                PageMargins.bottomMargin = 0
                PageMargins.leftMargin = 0
                PageMargins.rightMargin = 360
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 120
                PageMargins.topMargin = 50
                PageMargins.bottomMargin = 0
                PageMargins.leftMargin = 357
                PageMargins.rightMargin = 357
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 122
                PageMargins.leftMargin = 288
                PageMargins.rightMargin = 245
                PageMargins.topMargin = 346
                PageMargins.bottomMargin = 346
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 123
                If lngMinor = 99 Then
                    PageMargins.leftMargin = 907
                    PageMargins.rightMargin = 397
                    PageMargins.topMargin = 369
                    PageMargins.bottomMargin = 0
                Else
                    PageMargins.leftMargin = 525
                    PageMargins.rightMargin = 397
                    PageMargins.topMargin = 1200
                    PageMargins.bottomMargin = 0
                End If
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 134
                PageMargins.leftMargin = 192
                PageMargins.rightMargin = 192
                PageMargins.topMargin = 90
                PageMargins.bottomMargin = 100
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 135
                PageMargins.leftMargin = 737
                PageMargins.rightMargin = 346
                PageMargins.topMargin = 675
                PageMargins.bottomMargin = 0
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 136
                PageMargins.topMargin = 200
                PageMargins.bottomMargin = 600
                PageMargins.leftMargin = 700
                PageMargins.rightMargin = 360
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 139
                PageMargins.leftMargin = 192
                PageMargins.rightMargin = 192
                PageMargins.topMargin = 58
                PageMargins.bottomMargin = 720
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 149
                PageMargins.leftMargin = 0
                PageMargins.rightMargin = 0
                PageMargins.topMargin = 0
                PageMargins.bottomMargin = 0
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 159
                PageMargins.leftMargin = 910
                PageMargins.rightMargin = 397
                PageMargins.topMargin = 780
                PageMargins.bottomMargin = 0
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 163
                PageMargins.leftMargin = 100
                PageMargins.rightMargin = 100
                PageMargins.topMargin = 100
                PageMargins.bottomMargin = 100
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 161
                ' Ids 161 and 162 match when lngMinor is 99. Otherwise 161 uses left 700 and top
                ' 1000, while 162 uses left 900 and top 950.
                If lngMinor = 99 Then
                    PageMargins.leftMargin = 700
                    PageMargins.rightMargin = 245
                    PageMargins.topMargin = 650
                    PageMargins.bottomMargin = 346
                Else
                    PageMargins.leftMargin = 700
                    PageMargins.rightMargin = 245
                    PageMargins.topMargin = 1000
                    PageMargins.bottomMargin = 346
                End If
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 162
                If lngMinor = 99 Then
                    PageMargins.leftMargin = 700
                    PageMargins.rightMargin = 245
                    PageMargins.topMargin = 650
                    PageMargins.bottomMargin = 346
                Else
                    PageMargins.leftMargin = 900
                    PageMargins.rightMargin = 245
                    PageMargins.topMargin = 950
                    PageMargins.bottomMargin = 346
                End If
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 167
                PageMargins.leftMargin = 100
                PageMargins.rightMargin = 100
                PageMargins.topMargin = 600
                PageMargins.bottomMargin = 100
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 171
                If lngMinor = 99 Then
                    PageMargins.leftMargin = 907
                    PageMargins.rightMargin = 397
                    PageMargins.topMargin = 369
                    PageMargins.bottomMargin = 0
                Else
                    PageMargins.leftMargin = 525
                    PageMargins.rightMargin = 397
                    PageMargins.topMargin = 1200
                    PageMargins.bottomMargin = 0
                End If
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case 82
                PageMargins.topMargin = 750
                ' Report 82 keeps the default bottom margin of 162 twips but uses a left margin of
                ' 100 instead of 700.
                PageMargins.bottomMargin = 162 '255

                PageMargins.leftMargin = 100
                PageMargins.rightMargin = 360
                Call AdjustMargins(gObjReportValues.ReportId, PageMargins)

            Case Else
                ' Reports without their own case get 700 left, 360 right and 750 top. The bottom
                ' is 250 twips for font size 6 and 162 for any other size.
                If gObjReportValues.FontSize = 6 Then
                    PageMargins.topMargin = 750
                    PageMargins.bottomMargin = 250 '255

                    PageMargins.leftMargin = 700
                    PageMargins.rightMargin = 360
                    mobjReport.PrintOptions.ApplyPageMargins(PageMargins)

                Else
                    PageMargins.topMargin = 750
                    PageMargins.bottomMargin = 162 '255

                    PageMargins.leftMargin = 700
                    PageMargins.rightMargin = 360
                    mobjReport.PrintOptions.ApplyPageMargins(PageMargins)
                End If
            End Select

            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                Call MsgBox("SuppressTitleShading", vbOKOnly)
            End If

            ' Title shading is left alone when reports are hidden or the id is 43.
            If gobjGlobalData.HideReports Or gObjReportValues.ReportId = 43 Then

            Else

                ' Shading is suppressed unless payroll.ini's Database section has TitleShading set
                ' exactly to N. Any other value, a missing key or a failed read all lead to
                ' SuppressTitleShading.
                If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "TitleShading", strTitleShading) Then
                    If strTitleShading = "N" Then
                        'do nothing
                    Else
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                            Call MsgBox("it's going to call SuppressTitleShading because strTitleShading = N ", vbOKOnly)
                        End If
                        Call SuppressTitleShading()
                    End If
                Else
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                        Call MsgBox("it's going to call SuppressTitleShading no payroll.ini setting ", vbOKOnly)
                    End If
                    Call SuppressTitleShading()
                End If

            End If

            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                Call MsgBox("SetDefaultOrientation", vbOKOnly)
            End If

            ' Orientation is set after the margins, so the orientation applied here is what the
            ' report is printed or previewed with.
            Call SetDefaultOrientation(mobjReport, gObjReportValues.ReportId)

            ' A silent run produces no output at all; it only reaches the IR payment array step
            ' further down.
            If gObjReportValues.RunSilently Then
                'do nothing
            Else
                ' The print and export path binds the data itself. The preview path instead passes
                ' the recordset to the viewer form.
                If gObjReportValues.PrintPreview = False Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    'Sends records to the report
                    mobjReport.SetDataSource(mrstReportData)
                    If gObjReportValues.Export Then
                        ' Reading the name again refreshes strSQL for the file name.
                        Call GetReportName(gObjReportValues.ReportId, strSQL)
                        ' Worked example: start 3 and end 3 give 3, while start 1 and end 3 give 1
                        ' - 3.
                        If gObjReportValues.TaxPeriodStart = gObjReportValues.TaxPeriodEnd Then
                            strPeriod = gObjReportValues.TaxPeriodStart
                        Else
                            strPeriod = gObjReportValues.TaxPeriodStart & " - " & gObjReportValues.TaxPeriodEnd
                        End If

                        If gObjReportValues.ExportPDFPath = "" Then
                            ' Without an explicit path, the file goes to the company's auto
                            ' reports folder. Its name is company name, report name, pay frequency
                            ' and period separated by spaces, for example a monthly run for
                            ' periods 1 to 3 ends in Monthly 1 - 3.pdf.
                            mobjReport.ExportToDisk(ExportFormatType.PortableDocFormat, gobjGlobalData.CurrentCompany.AutoReportsFolder & "\" & gobjGlobalData.CurrentCompany.CompanyName & " " & strSQL & " " & gObjReportValues.PayFrequency & " " & strPeriod & ".pdf")
                        Else
                            mobjReport.ExportToDisk(ExportFormatType.PortableDocFormat, gObjReportValues.ExportPDFPath)
                        End If
                    Else
                        ' One copy, uncollated; start and end page of 0 print the whole report. If
                        ' ResetPrinterName is set, the report printer is then switched back to the
                        ' original default.
                        mobjReport.PrintToPrinter(1, False, 0, 0)
                        If (gobjGlobalData.ResetPrinterName) Then
                            gobjGlobalData.CrystalPrinter = gobjGlobalData.OriginalDefaultPrinter
                        End If
                    End If
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                Else

                    'Previews the contents of the report
                    With frmReportViewer
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                            Call MsgBox(".Report = mobjReport", vbOKOnly)
                        End If
                        ' The viewer is the default form instance, so the report object is handed
                        ' over before the form is shown.
                        .Report = mobjReport
                        ' With NoFields set, only ids 43, 41 and 144 give the viewer a recordset.
                        ' The form is always shown modally on this path, even when reports are
                        ' hidden.
                        If gObjReportValues.NoFields Then
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                                Call MsgBox(".Recordset = mrstReportData", vbOKOnly)
                            End If
                            If gObjReportValues.ReportId = 43 Or gObjReportValues.ReportId = 41 Or gObjReportValues.ReportId = 144 Then
                                .Recordset = mrstReportData
                            End If
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                                Call MsgBox("ShowDialog", vbOKOnly)
                            End If
                            .ShowDialog()

                            'Needed to ensure even without change to sort order the report gets rerun
                            gObjReportValues.PrintPreview = True
                        Else
                            ' On the normal preview path, pay method text is set before the data
                            ' is attached. When reports are hidden, the form is hidden instead of
                            ' shown, so no modal wait takes place.
                            SetTextForPayMethod()
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                                Call MsgBox(".Recordset = mrstReportData", vbOKOnly)
                            End If
                            .Recordset = mrstReportData
                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                                Call MsgBox("set .Recordset", vbOKOnly)
                            End If

                            If gobjGlobalData.HideReports Then
                                .Hide()
                            Else
                                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                                    Call MsgBox("ShowDialog", vbOKOnly)
                                End If
                                .ShowDialog()
                            End If

                            'Needed to ensure even without change to sort order the report gets rerun
                            gObjReportValues.PrintPreview = True
                        End If
                    End With
                End If
            End If

            ' RTI handling runs only for non-silent runs with a current company and QPayMode on.
            ' It also needs configuration, company and user RTI flags all set, and a payslip or
            ' P32 action of 1 or 2.
            If gObjReportValues.RunSilently = False Then
                If Not gobjGlobalData.CurrentCompany Is Nothing And gobjGlobalData.CurrentUser.QPayMode Then
                    If gobjGlobalData.CurrentConfiguration.RTIEnabled And _
                    gobjGlobalData.CurrentCompany.RTIEnabled And _
                    gobjGlobalData.CurrentUser.FBIAllowed And _
                    (gObjReportValues.RTIActionAfterPayslip = 1 Or _
                    gObjReportValues.RTIActionAfterPayslip = 2 Or _
                    (gObjReportValues.RTIActionAfterP32Report = 1 Or _
                    gObjReportValues.RTIActionAfterP32Report = 2)) Then
                        ' Every id in the all-employees list is wrapped in commas, so Contains can
                        ' test an exact id. For example, a list of ,12,345, does not contain ,45,
                        ' because a 3, not a comma, comes before the 45.
                        strEmployeeRTIList = ""
                        strAllEmployeeRTIList = ","
                        objEmployees = New VELRERIX.clsEmployees
                        oEmployees = New VELRERIX.clsEmployees
                        strEmployee = ""
                        ' These ids gather employees from the report data and may send an FPS. Any
                        ' other id only does something here when it is 82.
                        If gObjReportValues.ReportId = 15 Or _
                        gObjReportValues.ReportId = 35 Or _
                        gObjReportValues.ReportId = 38 Or _
                        gObjReportValues.ReportId = 39 Or _
                        gObjReportValues.ReportId = 83 Or _
                        gObjReportValues.ReportId = 92 Or _
                        gObjReportValues.ReportId = 93 Or _
                        gObjReportValues.ReportId = 107 Or _
                        gObjReportValues.ReportId = 114 Or _
                        gObjReportValues.ReportId = 120 Or _
                        gObjReportValues.ReportId = 123 Or _
                        gObjReportValues.ReportId = 134 Or _
                        gObjReportValues.ReportId = 135 Or _
                        gObjReportValues.ReportId = 139 Or _
                        gObjReportValues.ReportId = 159 Or _
                        gObjReportValues.ReportId = 160 Or _
                        gObjReportValues.ReportId = 171 Or _
                        gObjReportValues.ReportId = 149 Then

                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                                Call MsgBox("build up list of employees", vbOKOnly)
                            End If

                            ' The recordset is rewound first, so the scan starts at the first row.
                            ' The field loop below only writes names to the debug output.
                            mrstReportData.MoveFirst()
                            intCounter = 0
                            For intCounter = 0 To mrstReportData.Fields.Count - 1
                                Debug.Print(mrstReportData.Fields(intCounter).Name)
                            Next

                            Do While Not mrstReportData.EOF
                                ' Each id gets a trailing comma, so 123 becomes 123, and a batch
                                ' is simply a concatenation of these.
                                strEmployee = mrstReportData.Fields("lngPKEmployee").Value.ToString() & ","
                                ' While the payslip action is nonzero, each employee is loaded on
                                ' its own. If any of them has a LastPayStatus other than 0 or 3,
                                ' the action drops to 0 for the whole run, which skips both FPS
                                ' branches below. Once it is 0, later rows skip this lookup, and a
                                ' failed lookup leaves the action unchanged.
                                If gObjReportValues.RTIActionAfterPayslip <> 0 Then
                                    strPKEmployee = strEmployee
                                    strPKEmployee = strPKEmployee.Replace(",", "")
                                    oEmployees = New VELRERIX.clsEmployees
                                    If gobjVELRERIX.TorteTecSelectEntity("Employee", CLng(strPKEmployee), oEmployees) Then
                                        If oEmployees(1).LastPayStatus <> 0 And oEmployees(1).LastPayStatus <> 3 Then
                                            gObjReportValues.RTIActionAfterPayslip = 0
                                        End If
                                    End If
                                End If
                                If Not strAllEmployeeRTIList.Contains("," & strEmployee) Then
                                    'don't want to add the same employee again
                                    strAllEmployeeRTIList = strAllEmployeeRTIList & strEmployee
                                    strEmployeeRTIList = strEmployeeRTIList & strEmployee
                                    intNoOfRTIRecords = intNoOfRTIRecords + 1
                                End If
                                ' Employees are fetched in batches of 500, with the trailing comma
                                ' cut off first. A failed full batch zeroes the payslip action but
                                ' leaves blnResult alone. For 1203 distinct employees, two batches
                                ' of 500 go out in the loop and 203 after it.
                                If intNoOfRTIRecords = 500 Then
                                    strEmployeeRTIList = strEmployeeRTIList.Substring(0, strEmployeeRTIList.Length - 1)
                                    If gobjVELRERIX.TorteTecSelectEmployeesFromInClause(strEmployeeRTIList, objEmployees) Then
                                        'Success
                                    Else
                                        gObjReportValues.RTIActionAfterPayslip = 0
                                    End If
                                    intNoOfRTIRecords = 0
                                    strEmployeeRTIList = ""
                                End If
                                mrstReportData.MoveNext()
                            Loop

                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                                Call MsgBox("finish list of employees", vbOKOnly)
                            End If

                            ' The remaining partial batch is fetched into the same objEmployees
                            ' collection as the full batches. Its success becomes the function's
                            ' return value.
                            If strEmployeeRTIList.Length > 0 Then
                                'Still some records to process
                                If strEmployeeRTIList.EndsWith(",") Then
                                    strEmployeeRTIList = strEmployeeRTIList.Substring(0, strEmployeeRTIList.Length - 1)
                                End If
                                blnResult = gobjVELRERIX.TorteTecSelectEmployeesFromInClause(strEmployeeRTIList, objEmployees)
                            End If

                            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                                Call MsgBox("TorteTecSelectEmployeesFromInClause finished", vbOKOnly)
                            End If

                            ' If no employees were fetched, no RTI document is sent. If the pay
                            ' frequency table fails to load, lngFKLUPayFrequency stays 0 for the
                            ' submissions.
                            If objEmployees.Count > 0 Then
                                strPayFrequency = gObjReportValues.PayFrequency
                                objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys

                                If gobjVELRERIX.TorteTecSelectEntities("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objLUPayFrequencys, Nothing, 0) Then
                                    'Success.
                                    Call IdentifyLUPayFrequencyRecord(strPayFrequency, objLUPayFrequencys, lngFKLUPayFrequency)
                                End If

                                'RTI UPDATE
                                If gObjReportValues.RTIActionAfterPayslip = 2 Then
                                    ' Action 2 and action 1 take the same route, except that the
                                    ' last argument to the FPS call is True here and False under
                                    ' action 1. A global report submits per company; otherwise a
                                    ' single FPS is sent for the current company.
                                    If gObjReportValues.GlobalReport Then
                                        ' The submissions work with the global current company. It
                                        ' is saved here and restored after the loop, so the
                                        ' caller's company is back in place afterwards.
                                        oCompanyStore = gobjGlobalData.CurrentCompany

                                        'This is to stop it running twice for the same company
                                        lngLastCompany = -1
                                        For Each objEmployee In objEmployees.CollectionObj
                                            oCompany = New VELRERIX.clsCompany
                                            oCompanys = New VELRERIX.clsCompanys

                                            ' Each company's FPS receives a new, empty employee
                                            ' collection. The EA call after it receives the full
                                            ' objEmployees.
                                            objCompanyEmployees = New VELRERIX.clsEmployees

                                            ' A new submission starts only when the company
                                            ' differs from the previous employee's. Non-adjacent
                                            ' employees of one company therefore submit again:
                                            ' companies 5, 5, 7, 5 lead to submissions for 5, 7
                                            ' and 5.
                                            If objEmployee.FKCompany <> lngLastCompany Then
                                                If gobjVELRERIX.TorteTecSelectEntity("Company", objEmployee.FKCompany, oCompanys) Then
                                                    oCompany = oCompanys(1)
                                                    gobjGlobalData.CurrentCompany = oCompany

                                                    blnResult = CallSubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_FPS, _
                                                    oCompany, _
                                                    lngFKLUPayFrequency, _
                                                    gObjReportValues.TaxPeriodStart, gObjReportValues.TaxPeriodEnd, False, False, objCompanyEmployees, lngP60Year, True)
                                                    If blnResult Then
                                                        ' The EA document follows only after a successful
                                                        ' FPS and only for allowance codes 1 or 3. Its
                                                        ' result is not checked.
                                                        If gobjGlobalData.CurrentCompany.EmploymentAllowance = 1 Or gobjGlobalData.CurrentCompany.EmploymentAllowance = 3 Then
                                                            'Send second one
                                                            Call SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_EA, _
                                                            gobjGlobalData.CurrentCompany, _
                                                            lngFKLUPayFrequency, gObjReportValues.TaxPeriodStart, gObjReportValues.TaxPeriodEnd, False, False, objEmployees, lngP60Year, True, False, False, False, -1)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            'lngLastCompany holds the value of the last company that was processed.
                                            lngLastCompany = objEmployee.FKCompany
                                        Next

                                        gobjGlobalData.CurrentCompany = oCompanyStore

                                    Else

                                        'One company imported
                                        blnResult = CallSubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_FPS, _
                                        gobjGlobalData.CurrentCompany, _
                                        lngFKLUPayFrequency, _
                                        gObjReportValues.TaxPeriodStart, gObjReportValues.TaxPeriodEnd, False, False, objEmployees, lngP60Year, True)
                                        ' The single-company FPS gets the full fetched collection,
                                        ' and the same EA rule as the global path follows it.
                                        If blnResult Then
                                            If gobjGlobalData.CurrentCompany.EmploymentAllowance = 1 Or gobjGlobalData.CurrentCompany.EmploymentAllowance = 3 Then
                                                'Send second one
                                                Call SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_EA, _
                                                gobjGlobalData.CurrentCompany, _
                                                lngFKLUPayFrequency, gObjReportValues.TaxPeriodStart, gObjReportValues.TaxPeriodEnd, False, False, objEmployees, lngP60Year, True, False, False, False, -1)
                                            End If
                                        End If

                                    End If

                                ElseIf gObjReportValues.RTIActionAfterPayslip = 1 Then
                                    ' Same per-company walk as action 2, but the FPS final
                                    ' argument is False.
                                    If gObjReportValues.GlobalReport Then
                                        oCompanyStore = gobjGlobalData.CurrentCompany

                                        'This is to stop it running twice for the same company
                                        lngLastCompany = -1
                                        For Each oEmployee In objEmployees.CollectionObj
                                            oCompany = New VELRERIX.clsCompany
                                            oCompanys = New VELRERIX.clsCompanys

                                            objCompanyEmployees = New VELRERIX.clsEmployees

                                            If oEmployee.FKCompany <> lngLastCompany Then
                                                If gobjVELRERIX.TorteTecSelectEntity("Company", oEmployee.FKCompany, oCompanys) Then
                                                    oCompany = oCompanys(1)
                                                    gobjGlobalData.CurrentCompany = oCompany

                                                    blnResult = CallSubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_FPS, _
                                                    oCompany, _
                                                    lngFKLUPayFrequency, _
                                                    gObjReportValues.TaxPeriodStart, gObjReportValues.TaxPeriodEnd, False, False, objCompanyEmployees, lngP60Year, False)
                                                    If blnResult Then
                                                        If gobjGlobalData.CurrentCompany.EmploymentAllowance = 1 Or gobjGlobalData.CurrentCompany.EmploymentAllowance = 3 Then
                                                            'Send second one
                                                            Call SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_EA, _
                                                            gobjGlobalData.CurrentCompany, _
                                                            lngFKLUPayFrequency, gObjReportValues.TaxPeriodStart, gObjReportValues.TaxPeriodEnd, False, False, objEmployees, lngP60Year, True, False, False, False, -1)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            'lngLastCompany holds the value of the last company that was processed.
                                            lngLastCompany = oEmployee.FKCompany
                                        Next

                                        gobjGlobalData.CurrentCompany = oCompanyStore

                                    Else

                                        'One company imported
                                        blnResult = CallSubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_FPS, _
                                        gobjGlobalData.CurrentCompany, _
                                        lngFKLUPayFrequency, _
                                        gObjReportValues.TaxPeriodStart, gObjReportValues.TaxPeriodEnd, False, False, objEmployees, lngP60Year, False)
                                        If blnResult Then
                                            If gobjGlobalData.CurrentCompany.EmploymentAllowance = 1 Or gobjGlobalData.CurrentCompany.EmploymentAllowance = 3 Then
                                                'Send second one
                                                Call SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_EA, _
                                                gobjGlobalData.CurrentCompany, _
                                                lngFKLUPayFrequency, gObjReportValues.TaxPeriodStart, gObjReportValues.TaxPeriodEnd, False, False, objEmployees, lngP60Year, True, False, False, False, -1)
                                            End If
                                        End If

                                    End If

                                End If

                            End If

                        Else
                            ' Report 82 looks up the pay frequency key the same way as the payslip
                            ' path, then takes a global or single-company route.
                            If gObjReportValues.ReportId = 82 Then
                                strPayFrequency = gObjReportValues.PayFrequency
                                objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys

                                If gobjVELRERIX.TorteTecSelectEntities("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objLUPayFrequencys, Nothing, 0) Then
                                    'Success.
                                    Call IdentifyLUPayFrequencyRecord(strPayFrequency, objLUPayFrequencys, lngFKLUPayFrequency)
                                End If

                                objCompanyEmployees = New VELRERIX.clsEmployees
                                ' Global P32: the IR payment arrays are built once, then rows are
                                ' walked by lngPKCompany. On each change of company, an EPS is
                                ' sent with final False, whatever the P32 action is. The P32 run
                                ' flag is updated for that company even when loading the company
                                ' fails.
                                If gObjReportValues.GlobalReport Then
                                    oCompanyStore = gobjGlobalData.CurrentCompany
                                    lngPrevCompany = -1
                                    Call BuildIRPayArray()
                                    Call SaveIRPaymentsArray()
                                    blnRTICall = True
                                    ' BOF and EOF both true means the recordset is empty, and
                                    ' MoveFirst would fail, so the walk is skipped.
                                    If Not (mrstReportData.BOF And mrstReportData.EOF) Then
                                        mrstReportData.MoveFirst()
                                        Do While Not mrstReportData.EOF
                                            oCompany = New VELRERIX.clsCompany
                                            oCompanys = New VELRERIX.clsCompanys
                                            If mrstReportData.Fields("lngPKCompany").Value <> lngPrevCompany Then
                                                lngPrevCompany = CInt(mrstReportData.Fields("lngPKCompany").Value)
                                                If gobjVELRERIX.TorteTecSelectEntity("Company", lngPrevCompany, oCompanys) Then
                                                    oCompany = oCompanys(1)
                                                    gobjGlobalData.CurrentCompany = oCompany
                                                    blnResult = CallSubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_EPS, _
                                                    oCompany, _
                                                    lngFKLUPayFrequency, _
                                                    gObjReportValues.TaxPeriodStart, gObjReportValues.TaxPeriodEnd, False, False, objCompanyEmployees, lngP60Year, False)
                                                End If
                                                Call UpdateP32ReportRun(lngPrevCompany)
                                            End If
                                            mrstReportData.MoveNext()
                                        Loop
                                    End If
                                    gobjGlobalData.CurrentCompany = oCompanyStore
                                Else
                                    ' Single company: the P32 run flag is updated before any EPS
                                    ' work. Arrays are built and an EPS sent only when the P32
                                    ' action is nonzero.
                                    Call UpdateP32ReportRun(CInt(gobjGlobalData.CurrentCompany.PKCompany))
                                    If gObjReportValues.RTIActionAfterP32Report <> 0 Then
                                        Call BuildIRPayArray()
                                        Call SaveIRPaymentsArray()
                                        blnRTICall = True
                                        If gObjReportValues.RTIActionAfterP32Report = 1 Then
                                            blnP32Final = False
                                        Else
                                            blnP32Final = True
                                        End If
                                        blnResult = CallSubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_EPS, _
                                        gobjGlobalData.CurrentCompany, _
                                        lngFKLUPayFrequency, _
                                        gObjReportValues.TaxPeriodStart, gObjReportValues.TaxPeriodEnd, False, False, objCompanyEmployees, lngP60Year, blnP32Final)
                                    Else
                                        ' Reached only with a zero P32 action, so the IR payment
                                        ' arrays are still built even when no EPS goes out.
                                        If gObjReportValues.ReportId = 82 Then
                                            If Not blnRTICall Then
                                                Call BuildIRPayArray()
                                                Call SaveIRPaymentsArray()
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                            Call MsgBox("RTI calls finished", vbOKOnly)
                        End If

                        ' The recordset is closed and released only when the RTI conditions held.
                        ' On the other branch, mrstReportData is left as it is.
                        mrstReportData.Close()
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                            Call MsgBox("close RS", vbOKOnly)
                        End If

                        mrstReportData = Nothing
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                            Call MsgBox("RS set to nothing", vbOKOnly)
                        End If

                    Else
                        ' With RTI conditions not met, report 82 still builds its arrays and
                        ' updates P32 run flags. For a global report, the comma list of companies
                        ' is consumed one id at a time, for example 4,9 updates company 4 and then
                        ' 9.
                        If gObjReportValues.ReportId = 82 Then
                            If Not blnRTICall Then
                                Call BuildIRPayArray()
                                Call SaveIRPaymentsArray()
                            End If
                            If gObjReportValues.GlobalReport Then
                                ' The loop ends only because GetNextStr shortens MultipleCompanies
                                ' on each call; until the list is empty, the loop keeps taking
                                ' ids.
                                Do While gObjReportValues.MultipleCompanies.Length <> 0
                                    lngPrevCompany = CInt(GetNextStr(gObjReportValues.MultipleCompanies, ","))
                                    Call UpdateP32ReportRun(lngPrevCompany)
                                Loop
                            Else
                                Call UpdateP32ReportRun(CInt(gobjGlobalData.CurrentCompany.PKCompany))
                            End If
                        End If
                    End If
                End If
                ' Resetting the shared yes/no answer after an interactive run means a Yes to all
                ' given during it does not carry into the next report.
                gobjGlobalData.YesNo = qgYesNo.qgUnset

            Else
                ' Silent runs, including the monthly recursive calls below, only build and save
                ' the IR payment arrays.
                Call BuildIRPayArray()
                Call SaveIRPaymentsArray()
                blnRTICall = True
            End If     'gObjReportValues.RunSilently

            ' The flag is cleared before recursing so that the inner calls, which see the same
            ' object, don't enter this block again.
            If gObjReportValues.ReportId = 82 And gObjReportValues.ClearEmploymentAllowance Then
                gObjReportValues.ClearEmploymentAllowance = False
                ' The company list is trimmed of a leading and trailing comma, so ,4,9, becomes
                ' 4,9 before SetUpBacsArray reads it.
                gObjReportValues.MultipleCompanies = gObjReportValues.EmpAllowanceCompanies
                If gObjReportValues.MultipleCompanies.StartsWith(",") Then
                    gObjReportValues.MultipleCompanies = gObjReportValues.MultipleCompanies.Substring(1)
                End If
                If gObjReportValues.MultipleCompanies.EndsWith(",") Then
                    gObjReportValues.MultipleCompanies = gObjReportValues.MultipleCompanies.Substring(0, gObjReportValues.MultipleCompanies.Length - 1)
                End If

                ' HideReports is saved and then forced on. RunSilently and EmpAllowance are also
                ' set on the shared values and are not restored after the loop.
                blnHideReports = gobjGlobalData.HideReports
                gobjGlobalData.HideReports = True
                gObjReportValues.RunSilently = True
                gObjReportValues.EmpAllowance = True

                ' Yes to all is set so the recursive runs answer prompts without stopping.
                gobjGlobalData.YesNo = qgYesNo.qgYesToAll

                objProgress = New frmProgress
                With objProgress
                    .Show()
                    .Text = "Clear Employment Allowance"
                    .lblInfo.Text = "Clearing ..."
                    .prgProgress.Minimum = 0
                    .prgProgress.Maximum = 12 'Months
                    .prgProgress.Value = 1
                End With

                ' Each month clears this user's ReportIRRemittance rows, rebuilds the BACS array
                ' and sets start and end period to the month number, then reruns the whole report
                ' silently. The delete result goes into blnResult but is overwritten before it is
                ' returned.
                For lngMonth = 1 To 12

                    objProgress.prgProgress.Value = lngMonth
                    System.Windows.Forms.Application.DoEvents()

                    'Need to clear out the report run data as we also use this tables to store the amounts for the next round.
                    blnResult = gobjVELRERIX.TorteTecDeleteEntityByFK("ReportIRRemittance", "User", gobjGlobalData.CurrentUser.PKUser) <> 0

                    If gObjReportValues.GlobalReport Then
                        ' A global run passes the allowance company count and list; a single
                        ' company passes 1 and its own id.
                        Call SetUpBacsArray(CInt(gObjReportValues.EmpAllowanceCount), gObjReportValues.MultipleCompanies)
                    Else
                        Call SetUpBacsArray(1, gObjReportValues.CompanyId)
                    End If
                    gObjReportValues.TaxPeriodStart = lngMonth
                    gObjReportValues.TaxPeriodEnd = lngMonth

                    ' The caller's HideErrorMsg is captured only before the first month, since
                    ' later months see the forced True value.
                    If lngMonth = 1 Then
                        blnHideErrorMsg = gobjGlobalData.HideErrorMsg
                    End If
                    gobjGlobalData.HideErrorMsg = True
                    ' Each inner call prepares its own report and, on success, disposes and clears
                    ' mobjReport. The release block below may therefore find it already Nothing.
                    Call InitReport(gObjReportValues, Nothing)
                Next

                ' Hidden and error-message settings are restored only on this normal path; errTrap
                ' does not restore them.
                gobjGlobalData.HideErrorMsg = blnHideErrorMsg
                gobjGlobalData.HideReports = blnHideReports
                gobjGlobalData.YesNo = qgYesNo.qgUnset

                objProgress.Close()
                objProgress = Nothing
            End If

            'Releases the Report object
            If (Not mobjReport Is Nothing) Then
                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                    Call MsgBox("start dispose report", vbOKOnly)
                End If

                ' When DisableDisposeReport is set, Dispose is skipped, but the reference is still
                ' cleared below.
                If gobjGlobalData.DisableDisposeReport Then

                Else
                    mobjReport.Dispose()
                End If

                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                    Call MsgBox("fin dispose report", vbOKOnly)
                End If

                mobjReport = Nothing
                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                    Call MsgBox(" report set to nothing", vbOKOnly)
                End If

            End If

            ' Both steps run after every successful prepare, including silent and recursive
            ' monthly calls.
            Call PrintAnomalyReportForDeceased()

            Call UpdatePrintedFlags()

            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                Call MsgBox(" flags updated", vbOKOnly)
            End If

            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                Call MsgBox("fin running IR REM", vbOKOnly)
            End If

        Else

            ' No-data handling. Ids 70 without bureau details and 108 return True with no message,
            ' because blnResult starts True.
            If (gObjReportValues.ReportId = 70) And (Not mblnBureauDetails) Then
                'Do nothing as this is dealt with from the BureauClients screen
            Else

                If (gObjReportValues.ReportId = 108) Then

                    'do nothing

                Else

                    ' Id 18 returns False when QuarterlyTaxReportFirst is set and True otherwise,
                    ' with no message either way.
                    If gObjReportValues.ReportId = 18 And gObjReportValues.QuarterlyTaxReportFirst Then
                        blnResult = False
                    Else

                        If (gObjReportValues.ReportId = 18) Then

                            'NO MESSAGE NEEDED.

                        Else

                            ' Automated runs record the lack of data in a flag instead of showing
                            ' a box. The box is also skipped when error messages are hidden or the
                            ' report was cancelled.
                            If gobjGlobalData.AutomatedReports Or gObjReportValues.AutomatedReports Then
                                gobjGlobalData.NoDataForReport = True
                            Else

                                If Not (gobjGlobalData.HideErrorMsg) Then
                                    If mblnReportCancelled = False Then
                                        Call MsgBox("No data selected for this report", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, My.Application.Info.Title)
                                    End If
                                End If
                            End If
                            blnResult = False
                        End If
                    End If
                End If

            End If
        End If

        InitReport = blnResult
        Exit Function

errTrap:
        With Err()
            ' Errors whose text contains this phrase, and error numbers 5 and 484, resume at the
            ' statement after the one that failed. Processing carries on with that step skipped.
            If Err.Description.IndexOf("Specified method is not supported") >= 0 Then
                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\QTAC DEV MSG") Then
                    Call MsgBox("caught error", vbOKOnly)
                End If
                Resume Next
            End If
            If Err.Number = 5 Then
                Resume Next
            End If

            If Err.Number = 484 Then
                Resume Next
            End If

            ' Only errors raised in this assembly get their source renamed to this routine; others
            ' keep their own source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.InitReport"
            End If
            ' A progress form left open by the monthly loop is closed before the error is raised
            ' again to the caller.
            If Not objProgress Is Nothing Then
                objProgress.Close()
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
