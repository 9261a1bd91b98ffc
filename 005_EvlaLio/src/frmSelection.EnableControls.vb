' Sets up the report selection form for the report currently described by gObjReportValues.
' EnableControls applies a baseline of control states, then calls EnableControlsForReport with the
' selection code, then applies overrides chosen by ReportId, and finally sets the section controls
' from the Bureau/Specialist flags. ResizeForm sizes the form by ReportId and switches to a wider
' company-list layout for global or FBI reports. For the email reports it shows the message frame,
' fills it through PopulateMessageCombo and preselects the message stored against the report. Each
' error handler present stamps its routine name onto an error whose source is still the assembly
' name, then re-raises the error to the caller.
Imports VELRERIX
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports GalneRen1718

Partial Friend Class frmSelection
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The order of steps matters. The baseline comes first and EnableControlsForReport runs next,
	''' so the ReportId cases below win over both. The Bureau/Specialist block runs last for every
	''' report, so no case can change the section controls.
	''' </summary>
	Private Sub EnableControls()
        On Error GoTo ErrHandler

        With Me
            ' The three group-by combos and the font size, start and end combos all start in the
            ' display state. Some report cases below reapply this state or give particular combos
            ' the edit state.
            ShowControlColourcbo(Me.cboGroupbylvl1, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourcbo(Me.cboGroupbylvl2, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourcbo(Me.cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourcbo(Me.cboFontSize, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourcbo(Me.cboEnd, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourcbo(Me.cboStart, qgControlTypeEnum.qgControlTypedisplay)
            ' Only the first group-by level label starts enabled.
            Me.lblGroupBylvl.Item(0).Enabled = True
            Me.lblGroupBylvl.Item(1).Enabled = False
            Me.lblGroupBylvl.Item(2).Enabled = False
            ' ControlIndex selects which element of these control arrays is used. chkSuppressEmp
            ' is shown again only for repSFLeaverMultiTaxYear.
            Me.cmdPrinterAlignment(ControlIndex).Visible = False
            Me.cmdTestPrint(ControlIndex).Visible = False
            Me.chkSuperceded(ControlIndex).Visible = False
            Me.chkSuppressEmp(ControlIndex).Visible = False
            Me.chkExcludeEmails(0).Visible = False
            ' The status, join-date and company/employee frames start hidden. Several report cases
            ' below make fraStatus or fraJoinDate visible again.
            Me.fraStatus.Visible = False
            Me.fraJoinDate.Visible = False
            Me.fraCoEmp.Visible = False
            ' optNoEmail is set after optEmailCo and optEmailCo is then hidden, so the only
            ' visible choice starts out as optNoEmail.
            Me.optEmailCo.Checked = True
            Me.optNoEmail.Checked = True
            Me.optEmailCo.Visible = False

        End With

        ' Runs before the ReportId cases, so anything it enables or disables can still be
        ' overridden below.
        EnableControlsForReport(gObjReportValues.SelectionCode)

        ' All four message boxes are cleared for every report. Only the global repP38Summary case
        ' puts text back, into boxes 3 and 4.
        Me.txtP45Msg1.Text = ""
        Me.txtP45Msg2.Text = ""
        Me.txtP45Msg3.Text = ""
        Me.txtP45Msg4.Text = ""

        ' A report with no matching case keeps the states set above.
        Select Case gObjReportValues.ReportId
            Case ReportEnum.repP14Import
                Me.chkIncAlreadyPrinted.Visible = False
            ' Pay frequency option 4 is checked. Controls grouped under code "03" get False and
            ' those under "04" get True. These reports also hide chkIncAlreadyPrinted.
            Case ReportEnum.repEOY, ReportEnum.repEMPPrevEmp, ReportEnum.repEMPNew, ReportEnum.repEMPLost, ReportEnum.repEMPNewNotOnEMP
                Dim blnControl As Boolean

                blnControl = False
                Me.optPayFrequency(4).Checked = True
                EnableControlsByCode("03", blnControl)
                blnControl = True
                EnableControlsByCode("04", blnControl)
                Me.chkIncAlreadyPrinted.Visible = False
                ' repEMPLost is the only report in this group that also locks the end combo.
                If gObjReportValues.ReportId = ReportEnum.repEMPLost Then
                    Me.cboEnd.Enabled = False
                End If
            Case ReportEnum.repTaxCodeChangeNotification, ReportEnum.repTaxCodesP6, ReportEnum.repSWRP6, ReportEnum.repSWRTaxCodeChangeNotification _
               , ReportEnum.repSWRTaxCodesP6, ReportEnum.repAVCEqualsHistory, ReportEnum.repCompleteTaxcodeList _
               , ReportEnum.repTaxCodeP6History, ReportEnum.repSPPCalBestGuess, ReportEnum.repSAPCalBestGuess, ReportEnum.repStudentLoanCalBestGuess _
               , ReportEnum.repAEOBestGuess, ReportEnum.repEPOBestGuess

                Me.cboEnd.Enabled = False

            Case ReportEnum.repAudit, ReportEnum.rep10, ReportEnum.rep75, ReportEnum.rep7A
                ' These reports get their extra edit fields only when printing from a calculation.
                ' Otherwise the case changes nothing.
                If gObjReportValues.PrintFromCalculation Then
                    ShowControlColourTextBox(Me.txtCoName, qgControlTypeEnum.qgControlTypeEdit)
                    ShowControlColourTextBox(Me.txtStaffNumber, qgControlTypeEnum.qgControlTypeEdit)
                    ShowControlColourTextBox(Me.txtEmpName, qgControlTypeEnum.qgControlTypeEdit)
                    Me._lblAuditPayslip_0.Enabled = True
                    Me._lblAuditPayslip_1.Enabled = True
                    Me._lblAuditPayslip_2.Enabled = True
                    Me._lblAuditPayslip_3.Enabled = True
                    Me._lblAuditPayslip_4.Enabled = True
                    ShowControlColourTextBox(Me._txtNINo_0, qgControlTypeEnum.qgControlTypeEdit)
                    ShowControlColourTextBox(Me._txtNINo_1, qgControlTypeEnum.qgControlTypeEdit)
                    ShowControlColourTextBox(Me._txtNINo_2, qgControlTypeEnum.qgControlTypeEdit)
                    ShowControlColourTextBox(Me._txtNINo_3, qgControlTypeEnum.qgControlTypeEdit)
                    ShowControlColourTextBox(Me._txtNINo_4, qgControlTypeEnum.qgControlTypeEdit)
                    Me.cboEnd.Enabled = False
                    Me.cboStart.Enabled = False
                    ' Limits staff number entry to the length configured for the current company.
                    Me.txtStaffNumber.MaxLength = gobjGlobalData.CurrentCompany.StaffNoLength
                End If

            Case ReportEnum.repFPSLeft, ReportEnum.repEPSTaxReconciliation
                ShowControlColourcbo(Me.cboGroupbylvl2, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourcbo(Me.cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)

            ' Division and location stay display-only while both department combos become
            ' editable. The end combo is locked.
            Case ReportEnum.repCompanyPayElements
                ShowControlColourcbo(Me.cboGroupbylvl2, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourcbo(Me.cboGroupbylvl3, qgControlTypeEnum.qgControlTypedisplay)
                Me.cboEnd.Enabled = False
                ShowControlColourcbo(Me.cboDivFrom, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourcbo(Me.cboDivTo, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourcbo(Me.cboDeptFrom, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourcbo(Me.cboDeptTo, qgControlTypeEnum.qgControlTypeEdit)
                ShowControlColourcbo(Me.cboLocFrom, qgControlTypeEnum.qgControlTypedisplay)
                ShowControlColourcbo(Me.cboLocTo, qgControlTypeEnum.qgControlTypedisplay)

            Case ReportEnum.repSFLeaverMultiTaxYear
                Me.chkSuppressEmp(ControlIndex).Visible = True

            Case ReportEnum.rep6822, ReportEnum.rep10SL, ReportEnum.rep6B, ReportEnum.rep6B_01_6BP _
                    , ReportEnum.repDispensation, ReportEnum.repEPLEmpTotals, ReportEnum.repDate18BeforeDed, ReportEnum.repDiffP14Values, ReportEnum.repStartStopNewStarters, ReportEnum.repNoDobOrNi
                Me._lblAuditPayslip_0.Enabled = True
                Me._lblAuditPayslip_1.Enabled = True
                Me._lblAuditPayslip_2.Enabled = True
                Me._lblAuditPayslip_3.Enabled = True
                Me._lblAuditPayslip_4.Enabled = True


            Case ReportEnum.repBenefits
                Me.optPayFrequency(4).Enabled = False
                Me.cboStart.Enabled = False

            Case ReportEnum.repErrorsAndOmissions, ReportEnum.repPaymentNotes
                Me.chkIncAlreadyPrinted.Visible = False

            Case ReportEnum.repPayElementDetail
                ' The whole pay frequency frame is disabled with option 4 checked. The loop
                ' disables options 1 to 4 and leaves option 0 untouched, so the checked option 4
                ' stays checked but cannot be changed.
                Me.fraPayFrequency.Enabled = False
                Me.optPayFrequency(4).Checked = True
                Dim i As Integer
                For i = 1 To 4
                    Me.optPayFrequency(i).Enabled = False
                Next i

            Case ReportEnum.repPMLeavers, ReportEnum.repNILeavers, ReportEnum.repRefused, ReportEnum.repStarters, ReportEnum.repLeaverSummary

                ' For multi-company runs the date frame shows only its start side, because the
                ' "to" label and its MecJoinTo control are hidden.
                If gObjReportValues.MultiCompany Then
                    Me.fraJoinDate.Visible = True
                    Me.lblDateTo.Visible = False
                    Me.MecJoinTo.Visible = False
                End If
                Me.fraStatus.Visible = True
                Me.fraselection.Visible = False
                Me.chkIncAlreadyPrinted.Visible = False

                ' The caption changes even when the frame stays hidden because the run is not
                ' multi-company.
                If gObjReportValues.ReportId = ReportEnum.repLeaverSummary Then
                    Me.fraJoinDate.Text = "Leaving Date Selection"
                End If

            Case ReportEnum.repStarterSummary
                Me.fraStatus.Visible = True
                Me.fraselection.Visible = False
                Me.chkIncAlreadyPrinted.Visible = False

            ' This is a range case over the enum's numeric values. Any ReportEnum member whose
            ' value lies between these two members also gets the "Date Received" frame, so
            ' reordering or inserting enum members changes which reports match.
            Case ReportEnum.repA6_07CAwards To ReportEnum.repSLSwitchOffReport
                Me.fraJoinDate.Visible = True
                Me.fraJoinDate.Text = "Date Received"

            Case ReportEnum.repNewStartersNotPrinted
                Me.fraStatus.Visible = True
                Me.fraselection.Visible = False
                Me.chkIncAlreadyPrinted.Visible = False

            Case ReportEnum.repEmailProgressbyRef
                ' The email message controls are usable only when the Specialist flag is set.
                If gobjGlobalData.Specialist Then
                    Me.fraEmailMessage.Enabled = True
                    Me.cboEmailMessage.Enabled = True
                    Me.cmdAddEmailMessage.Enabled = True
                Else
                    Me.fraEmailMessage.Enabled = False
                    Me.cboEmailMessage.Enabled = False
                    Me.cmdAddEmailMessage.Enabled = False
                End If

            ' These three reports match here and get no changes beyond the baseline.
            Case ReportEnum.rep6B_01_6B_New_

            Case ReportEnum.rep6B_01_6B_Lost_

            Case ReportEnum.rep6B_01_6B_Changed_

            Case ReportEnum.repP38Summary
                ' The reminder text is shown only for the global form of the report.
                If gObjReportValues.GlobalReport Then
                    Me.txtP45Msg3.Text = "Please ensure the P32 HMRC Remittance Advice has been run for all pay periods for the tax year for each company selected."
                    Me.txtP45Msg4.Text = "The figures for this report are obtained from the EOY Totals created by the P32 report."
                End If

            Case ReportEnum.repLeftUnderReview
                Me.fraJoinDate.Visible = True
                Me.fraJoinDate.Text = "Leaving Date Selection"
                ' Both include-leavers checkboxes are hidden for this report.
                Me._chkIncLeavers_0.Visible = False
                Me._chkIncLeavers_1.Visible = False

            Case ReportEnum.repNewSEN
                Me.chkExport(1).Enabled = False
                Me.chkIncAlreadyPrinted.Enabled = False


            Case ReportEnum.repNewSENReviews, ReportEnum.repNewSENReviewsByEffectiveDate
                Me.fraStatus.Visible = True
                Me.fraselection.Visible = False
                ' The status options are relabelled for these reports, and option 0 is checked by
                ' default.
                Me._optStatus_2.Text = ("Created")
                Me._optStatus_3.Text = ("Pending")
                Me._optStatus_4.Text = ("All")
                Me._optStatus_0.Checked = True

                ' Both all-pay-frequency checkboxes are enabled, while the already-printed and
                ' export options are disabled.
                chkAllPayFreq(0).Enabled = True
                chkAllPayFreq(1).Enabled = True
                Me.chkIncAlreadyPrinted.Enabled = False
                Me._chkExport_1.Enabled = False

            Case ReportEnum.repEmailInvcProgessbyRef, ReportEnum.repEmailInvoice
                If gobjGlobalData.Specialist Then
                    Me.fraEmailMessage.Enabled = True
                    Me.cboEmailMessage.Enabled = True
                    Me.cmdAddEmailMessage.Enabled = True
                Else
                    Me.fraEmailMessage.Enabled = False
                    Me.cboEmailMessage.Enabled = False
                    Me.cmdAddEmailMessage.Enabled = False
                End If

            Case ReportEnum.repSENImportExportStatusReport
                Me.fraJoinDate.Visible = True
                Me.fraJoinDate.Text = "Date Submitted"
                Me.chkIncAlreadyPrinted.Enabled = False
                Me._chkExport_1.Enabled = False

            Case ReportEnum.repEnrolmentSummary

                Me.fraJoinDate.Visible = True
                Me.fraJoinDate.Text = "Date"
                Me.grpEnrolment.Visible = True

            Case ReportEnum.repNVRCodeStatusUpdate
                grpNVRStatus.Visible = True
                grpCompanyOptions.Visible = True
                ' Positions are fixed pixel values. BringToFront puts the NVR status group above
                ' any controls it overlaps at that spot.
                grpNVRStatus.Top = 130
                grpNVRStatus.Left = 90
                grpNVRStatus.BringToFront()
                chkAllPayFreq.Item(0).Visible = False
                _chkIncLeavers_0.Visible = False

            Case ReportEnum.repNewNVRSummary
                Me.fraStatus.Visible = True
                Me.fraselection.Visible = False
                Me._optStatus_2.Text = ("Created")
                Me._optStatus_3.Text = ("Pending")
                Me._optStatus_4.Text = ("All")
                Me._optStatus_0.Checked = True
                If gObjReportValues.GlobalReport Then
                    ' The offsets are added to the combo's current position rather than set
                    ' absolutely. The label then follows the moved combo; for example, a combo
                    ' Left of 100 becomes 280 and the label Left becomes 225.
                    Me.cboTaxYearGlobal.Left = Me.cboTaxYearGlobal.Left + 180
                    Me.cboTaxYearGlobal.Top = Me.cboTaxYearGlobal.Top + 40
                    Me.cboTaxYearGlobal.Visible = True
                    Me.lblTaxYearGlobal.Left = Me.cboTaxYearGlobal.Left - 55
                    Me.lblTaxYearGlobal.Top = Me.cboTaxYearGlobal.Top + 2
                    Me.lblTaxYearGlobal.Visible = True


                Else
                    ' Outside global mode the tax-year combo is placed relative to cmdPageSetup,
                    ' and its label sits 17 pixels above it.
                    Me.cboTaxYear.Left = Me.cmdPageSetup.Left - 50
                    Me.cboTaxYear.Top = Me.cmdPageSetup.Top + 80
                    Me.cboTaxYear.Visible = True
                    Me.lblTaxYear.Left = Me.cboTaxYear.Left
                    Me.lblTaxYear.Top = Me.cboTaxYear.Top - 17
                    Me.lblTaxYear.Visible = True


                End If

            Case ReportEnum.repMerlinDetails
                chkIncAlreadyPrinted.Visible = False

        End Select

        ' Bureau or Specialist users see the section combo, its description and its label,
        ' whatever the report.
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            Me.cboSection.Visible = True
            Me.txtDescription.Visible = True
            Me.lblSection.Visible = True
        Else
            Me.cboSection.Visible = False
            Me.txtDescription.Visible = False
            Me.lblSection.Visible = False
        End If


        Exit Sub

ErrHandler:

        With Err
            ' The source is compared case-insensitively, so only errors still carrying the
            ' assembly name get this routine's name.
            If UCase(.Source) = UCase(My.Application.Info.AssemblyName) Then
                .Source = "frmSelection.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub
	
	
	''' <summary>
	''' Maps each group-by type to a fixed level: Department sets level 1, Division level 2 and
	''' Location level 3. Matching is case-sensitive. Any other string changes nothing but still
	''' returns True. Because errors are re-raised, the function never returns False.
	''' </summary>
	Public Function SetGroupbyValues(ByRef sGroupByType As String, ByRef lngGroupbyOrder As Integer) As Boolean
        On Error GoTo ErrHandler

        Select Case sGroupByType
            Case "Department"
                gObjReportValues.GroupByLvl1 = "Department"

            Case "Division"
                gObjReportValues.GroupByLvl2 = "Division"

            Case "Location"
                gObjReportValues.GroupByLvl3 = "Location"

        End Select

        SetGroupbyValues = True

        Exit Function

ErrHandler:

        With Err
            ' This comparison is case-sensitive, unlike the one in EnableControls.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.SetGroupbyValues"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Defaults all three group-by levels to "Company". There is no error handler here, so failures
    ''' go straight to the caller.
    ''' </summary>
    Private Sub PopulateGroupbyCboDfltVal()

        Me.SetDefaultGroupByValue("Company", 1)

        Me.SetDefaultGroupByValue("Company", 2)

        Me.SetDefaultGroupByValue("Company", 3)

    End Sub

	''' <summary>
	''' Each later block can overwrite the sizes set by an earlier one. The ReportId sizing comes
	''' first, then the global/FBI layout, then the repP38Summary and repFPSNew global adjustments,
	''' and last the email frame, which adds to whatever height is already set.
	''' </summary>
	<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> Public Function ResizeForm() As Boolean
        On Error GoTo ErrHandler
        Dim objReports As clsReports
        Dim lngmessageid As Integer
        Dim lngReportId As Integer
        Me.Width = 550

        fraReportControls.Width = 538
        Select Case gObjReportValues.ReportId
            Case ReportEnum.repAudit, ReportEnum.rep10, ReportEnum.rep75, ReportEnum.rep7A, ReportEnum.rep6822, ReportEnum.rep10SL _
        , ReportEnum.rep6B, ReportEnum.rep6B_01_6BP, ReportEnum.repDispensation, ReportEnum.repEPLEmpTotals, ReportEnum.repDate18BeforeDed _
        , ReportEnum.repDiffP14Values, ReportEnum.repStartStopNewStarters, ReportEnum.repNoDobOrNi, ReportEnum.repFPSFull, ReportEnum.repP14Rectification, ReportEnum.repMaleFemale

                ' Heights are given in twips and converted to pixels, while widths are set
                ' directly as pixel numbers.
                Me.Height = TwipsToPixelsYNET(6945)
                fraReportControls.Height = TwipsToPixelsYNET(6375)

            Case ReportEnum.repFPSNew
                fraReportControls.Height = TwipsToPixelsYNET(3735)
                Me.Height = TwipsToPixelsYNET(5130)

            Case ReportEnum.repPayElementDetail, ReportEnum.repXMLPayDetail
                fraReportControls.Height = TwipsToPixelsYNET(3735)
                Me.Height = TwipsToPixelsYNET(4305)

            Case ReportEnum.repEmailProgressbyRef, ReportEnum.repTaxYear2015
                Me.Height = TwipsToPixelsYNET(5275)
                fraReportControls.Height = TwipsToPixelsYNET(4305)


            Case Else
                fraReportControls.Height = TwipsToPixelsYNET(3735)
                Me.Height = TwipsToPixelsYNET(4305)
        End Select
        ' Any report passing this test also passes the next one, so PopulateCompanyListFaster runs
        ' twice in that case.
        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And gObjReportValues.GlobalReport Then
            Call PopulateCompanyListFaster()
        ElseIf gObjReportValues.FBIReport Then
            Call PopulateCompanyListFaster()
        End If
        If (gObjReportValues.GlobalReport Or gObjReportValues.FBIReport) Then
            'global reports
            Call PopulateCompanyListFaster()
            ' The global layout moves the report controls right to make room for the company list,
            ' and widens the form to 680.
            fraReportControls.Left = 308
            fraReportControls.Width = 354
            fraReportControls.Height = TwipsToPixelsYNET(6735)
            Me.Width = 680
            Me.Height = TwipsToPixelsYNET(7335)
            _fraControls_0.Visible = False
            _fraControls_1.Width = 346    'width of frame shadowing combo box
            ' With no company selected, print and preview stay disabled.
            If lstCompany.SelectedItems.Count = 0 Then
                cmdPrintPreview(ControlIndex).Enabled = False
                cmdPrint(ControlIndex).Enabled = False
            End If
        Else
            'standard report  
            fraReportControls.Left = 0
            Me.Width = 550
            _fraControls_0.Visible = True
            _fraControls_1.Width = 273    'width of frame shadowing combo box
        End If
        If gObjReportValues.ReportId = ReportEnum.repP38Summary And gObjReportValues.GlobalReport Then
            ' This value is in pixels and is not converted from twips. It replaces the height set
            ' by the global layout.
            Me.Height = 575
        End If

        ' The global repFPSNew height replaces the global-layout height, and the tax code frame is
        ' moved down to fit.
        If gObjReportValues.GlobalReport And gObjReportValues.ReportId = ReportEnum.repFPSNew Then
            Me.Height = TwipsToPixelsYNET(8295)
            Me.fraCTtaxcode.Left = TwipsToPixelsXNET(1600)
            Me.fraCTtaxcode.Top = TwipsToPixelsYNET(6840)
        End If
        lngReportId = gObjReportValues.ReportId
        If gObjReportValues.ReportId = ReportEnum.repEmailInvoice Or gObjReportValues.ReportId = ReportEnum.repEMPNewNotOnEMP _
            Or gObjReportValues.ReportId = ReportEnum.repEmailProgressbyRef Or gObjReportValues.ReportId = ReportEnum.repEmailInvcProgessbyRef Then
            ' The message frame sits 90 pixels above the form's new height. For example, a form
            ' height of 500 becomes 560 and the frame's Top becomes 470.
            Me.Height = Me.Height + 60
            Me.fraEmailMessage.Visible = True
            Me.fraEmailMessage.Top = Me.Height - 90
            ' Filling the combo selects its first item, which the stored report message can then
            ' replace.
            Call PopulateMessageCombo()

            objReports = New clsReports
            ' Looks up the Report entity by ReportNumber. Its FKReportMessage is matched against
            ' the item data of the combo entries to choose the selection.
            If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", lngReportId, objReports) Then
                ' A null message key leaves the selection made by PopulateMessageCombo unchanged.
                If Not IsDBNull(objReports(1).FKReportMessage) Then
                    lngmessageid = objReports(1).FKReportMessage
                    Me.cboEmailMessage.SelectedIndex = GetListIndexFromItemDataCbo(Me.cboEmailMessage, lngmessageid)
                End If

            End If

            ' If nothing is selected after the lookup but the combo has items, the first message
            ' is selected.
            If Me.cboEmailMessage.SelectedIndex = -1 AndAlso Me.cboEmailMessage.Items.Count > 0 Then
                Me.cboEmailMessage.SelectedIndex = 0
            End If
        End If

        ' Pressing Enter on the form triggers the print button for the current ControlIndex.
        Me.AcceptButton = Me.cmdPrint(ControlIndex)

        Exit Function

ErrHandler:

        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.ResizeForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
	
	''' <summary>
	''' Loads every ReportMessage entity sorted ascending by message name under a wait cursor. It
	''' fills cboEmailMessage with items carrying the primary key and the name, and selects the
	''' first item. The result of the select call is overwritten with True, so the function returns
	''' True whenever no error is raised.
	''' </summary>
	<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> Private Function PopulateMessageCombo() As Boolean

        Dim objReportMessage As clsReportMessage
        Dim objReportMessages As clsReportMessages
        Dim colSortDetails As Collection

        Dim oldCursor As System.Windows.Forms.Cursor

        On Error GoTo ErrHandler

        oldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor


        objReportMessages = New clsReportMessages

        colSortDetails = New Collection
        ' The sort field is passed by its field name inside a collection.
        colSortDetails.Add("strMessageName")
        With objReportMessages
            PopulateMessageCombo = gobjVELRERIX.TorteTecSelectEntities("ReportMessage", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecIncludeAllExcludeSpecifiedFields, objReportMessages _
                                    , colSortDetails, clsQTACBL.TorteTecSortOrderEnum.TorteTecSortAscending)

            ' The combo is filled only when the collection holds items. Otherwise it is emptied
            ' and the user is told that the list could not be obtained.
            If .Count > 0 Then
                With Me.cboEmailMessage
                    .Items.Clear()
                    For Each objReportMessage In objReportMessages.CollectionObj
                        ' Storing PKReportMessage as the item data is what lets ResizeForm find a
                        ' message by its key through GetListIndexFromItemDataCbo.
                        .Items.Add(New DataItem(objReportMessage.PKReportMessage, objReportMessage.MessageName))
                    Next
                    .SelectedIndex = 0
                End With
            Else
                Me.cboEmailMessage.Items.Clear()
                DisplayInformationMessage("Couldn't obtain list of Email messages")
            End If
        End With
        ' The cursor saved before the load is restored on the normal path.
        System.Windows.Forms.Cursor.Current = oldCursor

        objReportMessage = Nothing
        objReportMessages = Nothing
        PopulateMessageCombo = True

        Exit Function
ErrHandler:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.AssemblyName) Then
                .Source = "frmSelection.PopulateMessageCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Class
