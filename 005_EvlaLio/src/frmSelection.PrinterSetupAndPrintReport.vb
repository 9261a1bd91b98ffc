' Prepares and sends a report for printing. It chooses and remembers the printer and paper for
' each user and report, writes edits made on the form back to the employee, company and report
' records, and builds the company list passed to SetUpBacsArray. PrintReport drives the print
' path: once ValidateForm passes, it fills the report values, calls UpdateReportData and then
' SetIRRemBacsArray, and hides the form. PrinterSetup reads the stored user-report printer, shows
' PrintDialog1 and, only on OK, saves the choice and updates the shared printer and duplex values.
' Methods share state through the global gobjGlobalData, gObjReportValues and gobjVELRERIX objects
' rather than through parameters. Helpers tag Err.Source with their own name and re-raise, while
' PrintReport, AlignPrinter and cmdAddEmailMessage_Click show the error to the user.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Drawing.Printing
Imports VELRERIX
Imports BRASAVEL
Imports DORVAVO
Imports GalneRen1718
Imports System.IO
Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Preselects the printer, paper size and paper source last saved for the current user and this
    ''' report, falling back to the printer named in gobjGlobalData.CrystalPrinter, then lets the
    ''' user confirm in PrintDialog1.
    ''' </summary>
    Private Sub PrinterSetup()
        Dim objTalmevikPrinter As clsPrinter
        Dim lngFKPrinter As Integer
        Dim objPrinters As clsPrinters
        Dim lngPKUserReportPrinter As Integer
        Dim objUserReportPrinters As clsUserReportPrinters
        Dim PrintDoc As New Printing.PrintDocument
        Dim intCount As Integer
        Dim intPaperSizeCount As Integer
        Dim intPaperSourceCount As Integer
        Dim blnSuccess As Boolean
        Dim objReports As clsReports
        Dim lngPKReport As Integer
        Dim blnRetried As Boolean
        On Error GoTo ErrorRoutine

        'Code Checked
        'check if talmevik directory exists. If so, display debug info
        If Directory.Exists("TALMEVIK DEV MSG") Then
            MsgBox("Select report table")
        End If

        objReports = New clsReports
        lngPKReport = gObjReportValues.ReportId
        ' Fills objReports with the report whose ReportNumber equals the current ReportId; the
        ' lines below read only its first item, objReports(1).
        blnSuccess = gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", lngPKReport, objReports)

        'Get Last used printer
        If Directory.Exists("TALMEVIK DEV MSG") Then
            MsgBox("Printing.PrinterSettings")
        End If
        ' A new PrinterSettings starts on the system default printer, so any setting not
        ' overwritten below is shown with the default printer's values.
        PrintDialog1.PrinterSettings = New Printing.PrinterSettings
        If Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("Printing.PrinterSettings")
        PrintDialog1.ShowNetwork = True
        ' Looks up the saved user-report-printer key for the current user and report; the select
        ' on the next line decides whether a saved choice exists at all.
        lngPKUserReportPrinter = gobjVELRERIX.TorteTecReturnUserReportPrinterPK(gobjGlobalData.CurrentUser.PKUser, objReports(1).PKReport)
        objUserReportPrinters = New clsUserReportPrinters
        If gobjVELRERIX.TorteTecSelectEntity("UserReportPrinter", lngPKUserReportPrinter, objUserReportPrinters) Then
            lngFKPrinter = objUserReportPrinters(1).FKPrinter
            objPrinters = New clsPrinters
            ' The printer name is set before the paper loops because PaperSizes and PaperSources
            ' are read from whichever printer the settings currently name.
            If gobjVELRERIX.TorteTecSelectEntity("Printer", lngFKPrinter, objPrinters) Then PrintDialog1.PrinterSettings.PrinterName = objPrinters(1).DeviceName
            ' Matches the saved paper size by RawKind; if no size on this printer matches, the
            ' printer's default paper size is kept. Example: a saved PaperSize of 5 selects the
            ' entry whose RawKind is 5.
            For intCount = 0 To PrintDialog1.PrinterSettings.PaperSizes.Count - 1
                If objUserReportPrinters(1).PaperSize = PrintDialog1.PrinterSettings.PaperSizes(intCount).RawKind Then
                    PrintDialog1.PrinterSettings.DefaultPageSettings.PaperSize = PrintDialog1.PrinterSettings.PaperSizes(intCount)
                End If
            Next
            ' Same matching for the saved paper bin against this printer's paper sources, again
            ' keeping the default when nothing matches.
            For intCount = 0 To PrintDialog1.PrinterSettings.PaperSources.Count - 1
                If objUserReportPrinters(1).PaperBin = PrintDialog1.PrinterSettings.PaperSources(intCount).RawKind Then
                    PrintDialog1.PrinterSettings.DefaultPageSettings.PaperSource = PrintDialog1.PrinterSettings.PaperSources(intCount)
                End If
            Next
        Else
            ' With no saved record, the printer key is found from the name held in
            ' gobjGlobalData.CrystalPrinter and used by the select just below.
            lngFKPrinter = gobjVELRERIX.TorteTecReturnPrinterPK(gobjGlobalData.CrystalPrinter)
        End If
        ' Runs after both branches, so a saved printer name is applied a second time here, while
        ' in the fallback branch this is the only place the name is set.
        objPrinters = New clsPrinters
        If gobjVELRERIX.TorteTecSelectEntity("Printer", lngFKPrinter, objPrinters) Then
            If Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("Printing.PrinterName")
            PrintDialog1.PrinterSettings.PrinterName = objPrinters(1).DeviceName
        End If

        If Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("PrintDialog1.ShowDialog")
        ' If the user does not press OK, the duplex, printer name and paper settings below are
        ' neither applied nor saved.
        If PrintDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        If Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("PageSettings.PrinterSettings.RawKind")
        ' Duplex and printer name are copied to gobjGlobalData so later printing uses the choice
        ' the user confirmed.
        gobjGlobalData.Duplex = PrintDialog1.PrinterSettings.Duplex

        If Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("PageSetupDialog1.PrinterSettings.PrinterName")
        gobjGlobalData.CrystalPrinter = PrintDialog1.PrinterSettings.PrinterName

        'Save printer settings to report table
        If Directory.Exists("TALMEVIK DEV MSG") Then MsgBox("save printer settings to report table")
        ' Persists the printer name, duplex, paper source RawKind and paper size RawKind for this
        ' user and report; the matching loops above read these values back the next time
        ' PrinterSetup runs.
        modSelection.SaveUserReportPrinters(gobjGlobalData.CrystalPrinter, objReports.Item(1).PKReport, CInt(PrintDialog1.PrinterSettings.Duplex), CInt(PrintDialog1.PrinterSettings.DefaultPageSettings.PaperSource.RawKind), CInt(PrintDialog1.PrinterSettings.DefaultPageSettings.PaperSize.RawKind))

        objTalmevikPrinter = Nothing
        objReports = Nothing
        objPrinters = Nothing
        Exit Sub

ErrorRoutine:
        With Err
            ' Only a source equal to this assembly's name is relabelled, so a source already set
            ' deeper in the call chain is kept.
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.PrinterSetup"
            If Err.Number = 5 And Not blnRetried Then
                blnRetried = True
                Me.PrintDialog1.PrinterSettings = New Printing.PrinterSettings
                PrintDialog1.ShowNetwork = True
                ' The first error 5 gives the print dialog fresh printer settings, then Resume re-runs
                ' the statement that raised it. Any other error is re-raised with this method
                ' named as the source.
                Resume
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Runs the print action: it sets up the report values for printing rather than preview, saves
    ''' form edits, builds the company list and hides the form. Errors are shown here and are not
    ''' passed to the caller.
    ''' </summary>
    Private Sub PrintReport()
        On Error GoTo ErrorRoutine

        ' When ValidateForm fails nothing is prepared and the form stays shown.
        If ValidateForm Then
            gObjReportValues.PrintPreview = False

            'Load the report values object
            PrepareReportValues(False)


            'Update the report values with the latest data

            UpdateReportData()

            ' Runs after UpdateReportData so the company list reflects the final selection; Hide
            ' keeps the form instance for the caller to read.
            SetIRRemBacsArray()
            Hide()
        End If
        Exit Sub

ErrorRoutine:
        With Err
            If UCase(.Source) = UCase("EvlaLio") Then .Source = "frmSelection.PrintReport"
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Shows the printer adjustment form modally and then disposes it, because a form shown with
    ''' ShowDialog is not disposed automatically when it closes.
    ''' </summary>
    Private Sub AlignPrinter()
        On Error GoTo ErrorRoutine

        With New frmPrinterAdjustment

            .ShowDialog()
            .Dispose()

        End With
        Exit Sub

ErrorRoutine:
        With Err
            If UCase(.Source) = UCase("EvlaLio") Then .Source = "frmSelection.AlignPrinter"
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Maps the checked optAverageHours button, index 0 to 3, to a divisor of 17, 26, 52 or 12;
    ''' with none checked the function returns 0.
    ''' </summary>
    Public Function ReturnAverageHoursDivisor() As Integer
        On Error GoTo ErrorRoutine

        If optAverageHours(0).Checked = True Then
            ReturnAverageHoursDivisor = 17
        ElseIf optAverageHours(1).Checked = True Then
            ReturnAverageHoursDivisor = 26
        ElseIf optAverageHours(2).Checked = True Then
            ReturnAverageHoursDivisor = 52
        ElseIf optAverageHours(3).Checked = True Then
            ReturnAverageHoursDivisor = 12
        End If

        Exit Function

ErrorRoutine:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.ReturnAverageHoursDivisor"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Writes form edits back to stored records before printing and returns CInt of the last update
    ''' result, which is -1 when that update succeeded and 0 when it failed or no update ran.
    ''' Example: report 72 with an unchanged period makes no update and returns 0.
    ''' </summary>
    Public Function UpdateReportData() As Integer
        On Error GoTo ErrorRoutine

        Dim intAverageHoursDivisor As Integer
        Dim blnSuccess As Boolean
        Dim blnUpdateEmployee As Boolean
        Dim objItem As DataItem
        Dim lngPKMessage As Integer
        Dim objReports As clsReports
        Dim objReport As clsReport

        'Update Average Hours

        If gObjReportValues.ReportId = 72 Then
            intAverageHoursDivisor = ReturnAverageHoursDivisor
            ' The company record is written only when the chosen divisor differs from the stored
            ' period.
            If gobjGlobalData.CurrentCompany.AverageHoursPeriod <> intAverageHoursDivisor Then

                gobjGlobalData.CurrentCompany.AverageHoursPeriod = intAverageHoursDivisor
                blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)

            End If
        Else
            'Update employee record if required
            If gobjGlobalData.CurrentUser.QPayMode = False Then
                If Len(txtStaffNumber.Text) > 0 Then
                    gobjGlobalData.CurrentEmployee.StaffNo = txtStaffNumber.Text
                End If
                ' The surname is replaced only when the box is non-empty, not the placeholder
                ' "TALMEVIK Calculation" and actually different; only this change sets
                ' ResultsVisible below.
                If Len(txtEmpName.Text) > 0 And Not txtEmpName.Text = "TALMEVIK Calculation" And Not gobjGlobalData.CurrentEmployee.Surname = txtEmpName.Text Then
                    gobjGlobalData.CurrentEmployee.Surname = txtEmpName.Text
                    blnUpdateEmployee = True
                End If
                ' The NI number is rebuilt from the five boxes only when the first box has text;
                ' for example "A","B","C","D","E" gives "ABCDE".
                If Len(_txtNINo_0.Text) > 0 Then
                    gobjGlobalData.CurrentEmployee.NINumber = _txtNINo_0.Text & _txtNINo_1.Text & _txtNINo_2.Text & _txtNINo_3.Text & _txtNINo_4.Text
                End If
                ' Outside QPay mode the employee record is saved every time, even when no field
                ' changed.
                blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                If blnUpdateEmployee = True Then
                    gobjGlobalData.ResultsVisible = True
                End If
                ' An empty message box keeps the previous PayslipMessage.
                If Len(txtPayslipMsg.Text) > 0 Then
                    gobjGlobalData.PayslipMessage = txtPayslipMsg.Text
                End If
            End If
        End If

        'Update the message selected on the form to the report table
        If gObjReportValues.ReportId = 184 Or gObjReportValues.ReportId = 195 Or gObjReportValues.ReportId = 163 Then
            ' For these three reports the selected message's ID is stored as the report's
            ' FKReportMessage. An item must be selected, because SelectedIndex -1 makes the Items
            ' indexer raise an error that goes to the error routine.
            objItem = CType(cboEmailMessage.Items(cboEmailMessage.SelectedIndex), DataItem)
            lngPKMessage = CInt(objItem.ID)
            objReports = New clsReports()
            blnSuccess = gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, objReports)
            If blnSuccess Then
                objReport = objReports.Item(1)
                objReport.FKReportMessage = lngPKMessage
                blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Report", objReport)
            End If

        End If

        Return CInt(blnSuccess)

ErrorRoutine:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.UpdateReportData"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' For report 72, sets the start period to the end period minus the divisor, with a minimum of
    ''' 1. Example: cboEnd "30" with divisor 26 gives "4", and cboEnd "10" with divisor 17 gives -7,
    ''' which becomes "1". Returns -1 on every path, including the empty-cboEnd warning; a
    ''' non-numeric cboEnd makes CInt raise an error, which is re-raised.
    ''' </summary>
    Public Function SetAverageHours() As Integer
        On Error GoTo ErrorRoutine

        Dim intPeriodUnits As Integer
        Dim intAverageHoursDivisor As Integer

        'Update Average Hours
        If gObjReportValues.ReportId = 72 Then
            intAverageHoursDivisor = ReturnAverageHoursDivisor
            If cboEnd.Text = "" Then
                DisplayWarningMessage("You must create an employee to run this report")
                Return -1
            Else
                intPeriodUnits = CInt(cboEnd.Text) - intAverageHoursDivisor
                If intPeriodUnits < 1 Then intPeriodUnits = 1
                cboStart.Text = CStr(intPeriodUnits)
            End If
        End If
        Return -1

ErrorRoutine:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.SetAverageHours"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Refills cboSection with the sections ordered by lngPKSection ascending, preceded by an "All"
    ''' entry with ID -99 for the listed global reports. Returns True whenever no error is raised,
    ''' so an empty select leaves just "All" or an empty list.
    ''' </summary>
    Private Function PopulateSections() As Boolean
        On Error GoTo ErrorRoutine

        Dim blnSuccess As Boolean = False
        Dim strOrderCol As Collection
        Dim objSections As New clsSections
        Dim objSection As clsSection

        strOrderCol = New Collection
        strOrderCol.Add("lngPKSection")


        blnSuccess = gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionNoDataStructures, objSections, strOrderCol, clsQTACBL.TorteTecSortOrderEnum.qgSortAsc)
        'if no records returned then no Section information has been configured for this company. Allow the user to continue.
        With cboSection.Items
            ' Clearing first stops repeated calls from duplicating entries.
            .Clear()
            If gObjReportValues.GlobalReport Then
                If gObjReportValues.ReportId = 15 Or gObjReportValues.ReportId = 38 Or gObjReportValues.ReportId = 39 Or _
                    gObjReportValues.ReportId = 83 Or gObjReportValues.ReportId = 93 Or _
                    gObjReportValues.ReportId = 92 Or gObjReportValues.ReportId = 35 Or _
                    gObjReportValues.ReportId = 15 Or gObjReportValues.ReportId = 107 Or _
                    gObjReportValues.ReportId = 114 Or gObjReportValues.ReportId = 120 Or _
                    gObjReportValues.ReportId = 123 Or gObjReportValues.ReportId = 134 Or _
                    gObjReportValues.ReportId = 135 Or gObjReportValues.ReportId = 139 Or _
                    gObjReportValues.ReportId = 149 Or gObjReportValues.ReportId = 159 Or _
                    gObjReportValues.ReportId = 167 Or gObjReportValues.ReportId = 182 Or _
                    gObjReportValues.ReportId = 183 Then
                    .Add(New DataItem(-99, "All"))
                End If
            End If
            If objSections.Count > 0 Then
                For Each objSection In objSections.CollectionObj
                    .Add(New DataItem(objSection.PKSection, objSection.Section))
                Next
            End If
        End With
        blnSuccess = True
        Return blnSuccess

ErrorRoutine:
        With Err
            If UCase(.Source) = UCase("EvlaLio") Then .Source = "frmSelection.PopulateSections"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Builds a comma-terminated list of company IDs and a count for SetUpBacsArray. For global or
    ''' FBI reports it uses the selected lstCompany items, for example IDs 3 and 7 give "3,7," with
    ''' count 2, and no selection gives "" with count 0. Otherwise it passes only the current
    ''' company, for example "12," with count 1.
    ''' </summary>
    Private Function SetIRRemBacsArray() As Boolean
        On Error GoTo ErrorRoutine

        Dim strCompanyList As String = ""
        Dim intCountSelected As Integer
        Dim intCount As Integer
        Dim objItem As DataItem
        Dim blnSuccess As Boolean

        If gObjReportValues.GlobalReport = True Or gObjReportValues.FBIReport Then
            'check what has been selected 
            For intCount = 0 To lstCompany.Items.Count - 1
                If lstCompany.GetSelected(intCount) Then
                    intCountSelected = intCountSelected + 1
                    objItem = CType(lstCompany.Items(intCount), DataItem)
                    strCompanyList = strCompanyList & objItem.ID & ","
                End If
            Next
        Else
            intCountSelected = 1
            strCompanyList = CStr(gobjGlobalData.CurrentCompany.PKCompany) & ","

        End If

        'set up the bacs array
        SetUpBacsArray(intCountSelected, strCompanyList)


        Exit Function

ErrorRoutine:
        With Err
            If UCase(.Source) = UCase("EvlaLio") Then .Source = "frmSelection.SetIRRemBacsArray"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function ReturnPrinterDriverName(ByRef rstrPrinterDriver As String, ByVal vstrPrinterName As String) As Boolean
        Return True
    End Function

    Private Sub txtStaffNumber_Enter(eventSender As Object, eventArgs As EventArgs)
        Call SelectText(txtStaffNumber, 0)
    End Sub

    ''' <summary>
    ''' Outside QPay mode the staff number is copied to the current employee as soon as the field is
    ''' left; Cancel is written back unchanged, so this check never holds focus in the box.
    ''' </summary>
    Private Sub txtStaffNumber_Validating(eventSender As Object, eventArgs As CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel
        If gobjGlobalData.CurrentUser.QPayMode = False Then gobjGlobalData.CurrentEmployee.StaffNo = txtStaffNumber.Text
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtChequeNumber_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtChequeNumber.Enter
        Call SelectText(txtChequeNumber, 0)
    End Sub

    Private Sub txtChequeNumber_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles txtChequeNumber.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' ValidDigit returns 0 for a rejected key, and the key is then marked handled so nothing
        ' is inserted.
        KeyAscii = ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by cmdPageSetup and cmdPagesetupGlobal; PDFProWarning runs after whichever dialog was
    ''' shown.
    ''' </summary>
    Private Sub cmdPageSetup_Click(sender As Object, e As EventArgs) Handles cmdPageSetup.Click, cmdPagesetupGlobal.Click
        Dim objPrinter As New frmPrinter
        On Error GoTo ErrHandler

        ' These reports, or the UseTalmevikPrinterForm setting, use the TALMEVIK printer form. All
        ' others use PageSetup.
        If gObjReportValues.ReportId = 175 Or gObjReportValues.ReportId = 176 Or _
            gObjReportValues.ReportId = 120 Or gObjReportValues.ReportId = 177 Or _
            gObjReportValues.ReportId = 114 Or gObjReportValues.ReportId = 92 Or _
            gObjReportValues.ReportId = 93 Or gObjReportValues.ReportId = 35 Or gObjReportValues.ReportId = 184 Or gObjReportValues.ReportId = 195 Or gObjReportValues.ReportId = 185 Or gobjGlobalData.UseTalmevikPrinterForm Then
            objPrinter.ShowDialog()
            objPrinter = Nothing
        Else

            Call PageSetup() 'Call TALMEVIK Print Setup Dialog
        End If
        Call PDFProWarning() 'Check to see if this is the first time this printer has been selected.
        Exit Sub

ErrHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.cmdPrinterSetup_Click"
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub

    ''' <summary>
    ''' All five status options run the same code: for reports 182, 183, 191 and 216 it enables the
    ''' controls with codes "151" and "153", and for other reports it does nothing.
    ''' </summary>
    Private Sub _optStatus_0_Click(sender As Object, e As EventArgs) Handles _optStatus_0.Click
        If gObjReportValues.ReportId = 182 Or gObjReportValues.ReportId = 183 _
        Or gObjReportValues.ReportId = 191 Or gObjReportValues.ReportId = 216 Then
            Call EnableControlsByCode("151", True)
            Call EnableControlsByCode("153", True)
        End If
    End Sub

    Private Sub _optStatus_1_Click(sender As Object, e As EventArgs) Handles _optStatus_1.Click
        If gObjReportValues.ReportId = 182 Or gObjReportValues.ReportId = 183 _
        Or gObjReportValues.ReportId = 191 Or gObjReportValues.ReportId = 216 Then
            Call EnableControlsByCode("151", True)
            Call EnableControlsByCode("153", True)
        End If
    End Sub

    Private Sub _optStatus_2_Click(sender As Object, e As EventArgs) Handles _optStatus_2.Click
        If gObjReportValues.ReportId = 182 Or gObjReportValues.ReportId = 183 _
        Or gObjReportValues.ReportId = 191 Or gObjReportValues.ReportId = 216 Then
            Call EnableControlsByCode("151", True)
            Call EnableControlsByCode("153", True)
        End If

    End Sub

    Private Sub _optStatus_3_Click(sender As Object, e As EventArgs) Handles _optStatus_3.Click
        If gObjReportValues.ReportId = 182 Or gObjReportValues.ReportId = 183 _
        Or gObjReportValues.ReportId = 191 Or gObjReportValues.ReportId = 216 Then
            Call EnableControlsByCode("151", True)
            Call EnableControlsByCode("153", True)
        End If
    End Sub

    Private Sub _optStatus_4_Click(sender As Object, e As EventArgs) Handles _optStatus_4.Click
        If gObjReportValues.ReportId = 182 Or gObjReportValues.ReportId = 183 _
        Or gObjReportValues.ReportId = 191 Or gObjReportValues.ReportId = 216 Then
            Call EnableControlsByCode("151", True)
            Call EnableControlsByCode("153", True)
        End If
    End Sub

    ''' <summary>
    ''' Clears every company selection, then disables the print and preview buttons at ControlIndex.
    ''' </summary>
    Private Sub cmdDeselectAll_Click(sender As Object, e As EventArgs) Handles cmdDeselectAll.Click

        On Error GoTo ErrHandler

        Dim intCount As Integer

        For intCount = 0 To lstCompany.Items.Count - 1
            lstCompany.SetSelected(intCount, False)
        Next

        cmdPrintPreview.Item(ControlIndex).Enabled = False
        cmdPrint.Item(ControlIndex).Enabled = False
        Exit Sub

ErrHandler:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmSelection.cmdDeselectAll_Click"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Sub _cmdPrinterSetup_0_Click(sender As Object, e As EventArgs) Handles _cmdPrinterSetup_0.Click

    End Sub

    Private Sub _cmdPrintPreview_0_Click(sender As Object, e As EventArgs) Handles _cmdPrintPreview_0.Click

    End Sub

    Private Sub _cmdPrintPreview_1_Click(sender As Object, e As EventArgs) Handles _cmdPrintPreview_1.Click

    End Sub

    ''' <summary>
    ''' Opens frmEmailMessage with the current combo text, then reloads the combo and restores that
    ''' text so it stays shown after the refresh.
    ''' </summary>
    Private Sub cmdAddEmailMessage_Click(sender As Object, e As EventArgs) Handles cmdAddEmailMessage.Click

        On Error GoTo ErrHandler
        Dim strMessage As String = ""
        strMessage = cboEmailMessage.Text
        With New frmEmailMessage
            .StartMessage = strMessage
            .ShowDialog()
        End With
        Call PopulateMessageCombo()
        cboEmailMessage.Text = strMessage
        Exit Sub

ErrHandler:
        With Err
            If UCase(.Source) = UCase("EvlaLio") Then .Source = "frmSelection.cmdAddEmailMessage_Click"
            Call DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub _chkSuperceded_1_Click(sender As Object, e As EventArgs) Handles _chkSuperceded_1.Click

    End Sub

    Private Sub grpEnrolment_Enter(sender As Object, e As EventArgs) Handles grpEnrolment.Enter

    End Sub

    ''' <summary>
    ''' A checked box sets the status to failed and an unchecked box sets it to not sent, so the
    ''' status follows the box on every click.
    ''' </summary>
    Private Sub chkFailedSubmission_Click(sender As Object, e As EventArgs) Handles chkFailedSubmission.Click
        If chkFailedSubmission.Checked Then
            gObjReportValues.Status = qgP45P46Status.qgStatusFailed
        Else
            gObjReportValues.Status = qgP45P46Status.qgStatusNotSent
        End If

    End Sub
End Class
