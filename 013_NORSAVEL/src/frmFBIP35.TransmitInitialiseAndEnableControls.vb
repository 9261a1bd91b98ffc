' Drives the end-of-year file-by-internet form for one of three submission types (P14 part, P35
' part, or full and complete), chosen by gobjGlobalData.FBIType. On load, Initialise sets the
' title, fills the section and company lists and the form, and then EnableControls lays out and
' enables controls for that type. The transmit paths share one sequence: AbortCheck, an optional
' SaveP35Details, copying the summary totals into globals, ModificationActions, then BuildXMLFile.
' The built GovTalk document is then handed to a modal frmFBIMain. Scheduling instead validates
' each selected company, schedules each passing one, and then runs a combined report.
' mblnSchedulingInProgress stops the transmit and schedule handlers from starting while a
' scheduling loop is still running.
Option Strict Off
Option Explicit On
Imports System.IO
Imports VELRERIX
Imports NORSAVEL.modEnums.qgFBIType
Imports NORSAVEL.modEnums.qgModificationActionEnum
Imports NORSAVEL.modEnums.qgControlTypeEnum
Imports NORSAVEL.modEnums.qgDisplayLevelsEnum
Partial Friend Class frmFBIP35
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-entrancy guard for cmdScheduleSubmission_Click. The loop there calls
    ''' Application.DoEvents, so further clicks can be handled mid-loop; both that handler and
    ''' cmdTransmit_Click exit at once while this is True.
    ''' </summary>
    Private mblnSchedulingInProgress As Boolean

#Region "Events"

    ''' <summary>
    ''' Saves only when AbortCheck returns False. The save path passes True as its first argument,
    ''' where the transmit paths pass False.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo cmdSave_Click_Error
        If AbortCheck(True, chkMultiSelect.Checked) = False Then
            SaveP35Details()
        End If

LeaveNicely:
        Exit Sub

cmdSave_Click_Error:


        With Err()
            ' Only errors whose Source is still the bare project name are relabelled with this
            ' handler's name, so errors already tagged by a deeper routine keep their more
            ' specific source.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBI.cmdSave_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' For each selected company, runs EOYValidationReport with every display level set to none and
    ''' schedules the key it yields, or clears ValidationPassed on failure. It then runs one
    ''' combined report over all selected companies and deletes their EOYValidation rows.
    ''' </summary>
    Private Sub cmdScheduleSubmission_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdScheduleSubmission.Click

        Dim lngPK As Long
        Dim objDataItem As DataItem
        Dim lngCompany As Long
        Dim lngCount As Long
        Dim strCompanies As String = ""

        ' The flag is set before the error handler is armed, and both exit paths below reset it.
        If mblnSchedulingInProgress Then Exit Sub
        mblnSchedulingInProgress = True

        On Error GoTo cmdScheduleSubmission_Click_Error

        For lngCount = 0 To lstCompany.Items.Count - 1
            If lstCompany.GetSelected(lngCount) Then
                objDataItem = lstCompany.Items(lngCount)
                ' mlngCurrentCompany is overwritten for every selected company, so after the loop
                ' it holds the last selected one.
                mlngCurrentCompany = CInt(objDataItem.ID)
                ' Builds a list with a trailing comma; selecting IDs 12 and 40 gives "12,40,".
                strCompanies = strCompanies & CStr(mlngCurrentCompany) & ","
                ' lngPK starts at 0 and is assigned nowhere else in this method, so any non-zero
                ' value tested after the loop comes back through this call.
                If EOYValidationReport(mlngCurrentCompany, True, 0, modEnums.qgDisplayLevelsEnum.qgDisplayLevelNone, 0, modEnums.qgDisplayLevelsEnum.qgDisplayLevelNone, 0, modEnums.qgDisplayLevelsEnum.qgDisplayLevelNone, 0, lngPK, chkMultiSelect.Checked) Then
                    ScheduleSubmission(lngPK)
                Else
                    Me.ValidationPassed = False
                End If
            End If
            ' Lets the UI repaint and process input between companies, which is why the
            ' re-entrancy flag is needed.
            Application.DoEvents()
        Next lngCount

        ' lngPK holds the value from the last company whose validation set it. If no company is
        ' selected it stays 0 and only the message below is shown.
        If lngPK > 0 Then
            ' Strips the trailing comma: "12,40," has length 6, so the left 5 characters give
            ' "12,40". The list is not empty here, because lngPK can only become non-zero inside
            ' the selected-company branch.
            strCompanies = LeftString(strCompanies, Len(strCompanies) - 1)
            RunEOYValidationReportForAllCompanies(strCompanies)
            ' The combined report runs first, while the EOYValidation rows still exist, and only
            ' then are they removed per company. The loop ends only once GetNextStr has shortened
            ' strCompanies to empty.
            Do While Len(strCompanies) <> 0
                lngCompany = CInt(GetNextStr(strCompanies, ","))
                gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", lngCompany)
            Loop
        Else
            DisplayValidationMessage("XML built - preview from within the FBI scheduler")
        End If

LeaveNicely:
        ' Must stay before Exit Sub; otherwise the flag would remain True and every later schedule
        ' or transmit click would be ignored.
        mblnSchedulingInProgress = False
        Exit Sub

cmdScheduleSubmission_Click_Error:

        ' The error path resets the flag too, for the same reason as the normal exit.
        mblnSchedulingInProgress = False
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBI.cmdScheduleSubmission_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Sets the global test endpoint to one fixed test service address and then runs the shared
    ''' test transmission, which reads that global.
    ''' </summary>
    Private Sub cmdTPVS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTPVS.Click

        On Error GoTo cmdTPVS_Click_Error

        gobjGlobalData.TestWebsite = "https://www.tpvs.hmrc.gov.uk/EOY/post.slt"
        TransmitTest()

LeaveNicely:
        Exit Sub

cmdTPVS_Click_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBI.cmdTPVS_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Live transmission for the current company. It sets FBITest to False and follows the shared
    ''' sequence. On a successful build it shows frmFBIMain modally with the GovTalk document and
    ''' data; if the save step or the build fails, it closes this form.
    ''' </summary>
    Private Sub cmdTransmit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTransmit.Click

        Dim xdocGovTalk As MSXML2.DOMDocument30
        Dim objGovTalkData As clsGovTalkData
        Dim lngTotalEmployees As Integer
        Dim lngTotalDisabled As Integer
        Dim strWarningMessage As String
        Dim frmNewMDIChild As frmFBIMain
        Dim objCompanys As clsCompanys
        xdocGovTalk = Nothing
        objGovTalkData = Nothing
        ' Checked before the error handler is armed, so a click during scheduling simply returns.
        If mblnSchedulingInProgress Then Exit Sub
        On Error GoTo cmdTransmit_Click_Error
        strWarningMessage = ""
        gobjGlobalData.FBITest = False
        If AbortCheck(False, chkMultiSelect.Checked) = False Then


            ' The P14 part has no P35 tab (EnableControls hides tabP35), so its P35 details are
            ' not saved.
            If gobjGlobalData.FBIType <> modEnums.qgFBIType.qgFBIP14Part Then
                SaveP35Details()
            End If

            ' Copies the summary text as typed into globals before the XML is built. In the P35
            ' part these boxes are editable, so user edits reach BuildXMLFile this way.
            gobjGlobalData.SummaryTotalNIC = txtTotalNICs.Text
            gobjGlobalData.SummaryP14Tax = txtTotalTax.Text
            gobjGlobalData.SummaryStudentLoan = txtSLoanDed.Text


            ' Loads the company record before ModificationActions, so objCompanys(1) can supply
            ' the company name after the save.
            objCompanys = New clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", mlngCurrentCompany, objCompanys) = True Then

            End If
            ' For the part types, the company name comes from the global current company before
            ' saving. For full and complete, UniqueID is cleared and mstrCompany is left as it is.
            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP14Part Then
                gobjGlobalData.UniqueID = txtUniqueID.Text
                mstrCompany = gobjGlobalData.CurrentCompany.CompanyName
            Else
                If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP35Part Then
                    mstrCompany = gobjGlobalData.CurrentCompany.CompanyName
                Else
                    gobjGlobalData.UniqueID = ""
                End If
            End If
            ' When the save step reports failure, the form closes and nothing is built or
            ' transmitted.
            If ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave) = False Then
                Me.Close()
                Exit Sub

            End If

            ' After the save, the part types take the company name from the record loaded above,
            ' not from the global current company.
            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP14Part Then
                gobjGlobalData.UniqueID = txtUniqueID.Text
                mstrCompany = objCompanys(1).CompanyName
            Else
                If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP35Part Then
                    mstrCompany = objCompanys(1).CompanyName
                Else
                    gobjGlobalData.UniqueID = ""
                End If
            End If

            ' chkTestInLive is only visible when the developer directory exists (see
            ' EnableControls); otherwise its unchanged state still decides "Test" or "Live".
            If chkTestInLive.CheckState = CheckState.Checked Then
                gobjGlobalData.TestMessage = "Test"
            Else
                gobjGlobalData.TestMessage = "Live"
            End If
            ' xdocGovTalk and objGovTalkData start as Nothing and are assigned nowhere else here,
            ' so the document handed to frmFBIMain comes back through this call.
            If BuildXMLFile(xdocGovTalk, objGovTalkData, lngTotalEmployees, strWarningMessage, mlngCurrentCompany, mstrCompany, chkMultiSelect.Checked, lngTotalDisabled) = True Then

                frmNewMDIChild = New frmFBIMain
                With frmNewMDIChild
                    .CompanyName_Renamed = mstrCompany
                    .PKCompany = mlngCurrentCompany
                    .xdocGovTalk = xdocGovTalk
                    .GovTalkData = objGovTalkData
                    ' ShowDialog blocks this handler until the submission form closes.
                    .ShowDialog()
                End With
                frmNewMDIChild = Nothing
            Else
                Me.Close()
            End If

        End If

LeaveNicely:
        Exit Sub

cmdTransmit_Click_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBI.cmdTransmit_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Test transmission, reached only from the two test-endpoint buttons after they set
    ''' TestWebsite. It sets FBITest to True and does not check the scheduling flag. After a
    ''' successful build it closes this form and shows frmFBIMain modally, owned by frmMDI.
    ''' </summary>
    Private Sub TransmitTest()

        Dim xdocGovTalk As MSXML2.DOMDocument30
        Dim objGovTalkData As clsGovTalkData
        Dim lngTotalEmployees As Integer
        Dim lngTotalDisabled As Integer
        Dim strWarningMessage As String
        Dim frmNewMDIChild As frmFBIMain
        Dim objCompanys As clsCompanys
        xdocGovTalk = Nothing
        objGovTalkData = Nothing
        On Error GoTo TransmitTest_Error
        strWarningMessage = ""
        ' Marks the run as a test for the code that reads the global state later.
        gobjGlobalData.FBITest = True
        If AbortCheck(False, chkMultiSelect.Checked) = False Then


            If gobjGlobalData.FBIType <> modEnums.qgFBIType.qgFBIP14Part Then
                SaveP35Details()
            End If

            gobjGlobalData.SummaryTotalNIC = txtTotalNICs.Text
            gobjGlobalData.SummaryP14Tax = txtTotalTax.Text
            gobjGlobalData.SummaryStudentLoan = txtSLoanDed.Text


            objCompanys = New clsCompanys

            If gobjVELRERIX.TorteTecSelectEntity("Company", mlngCurrentCompany, objCompanys) = True Then

            End If
            ' Unlike the live path, the P35 part takes its company name from the loaded record
            ' both before and after the save.
            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP14Part Then
                gobjGlobalData.UniqueID = txtUniqueID.Text
                mstrCompany = gobjGlobalData.CurrentCompany.CompanyName
            Else
                If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP35Part Then
                    mstrCompany = objCompanys(1).CompanyName
                End If
            End If

            If ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave) = False Then

                Me.Close()
                Exit Sub

            End If


            ' After the save, every type except the P14 part has UniqueID cleared.
            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP14Part Then
                gobjGlobalData.UniqueID = txtUniqueID.Text
                mstrCompany = objCompanys(1).CompanyName
            Else

                gobjGlobalData.UniqueID = ""

            End If

            If chkTestInLive.CheckState = CheckState.Checked Then
                gobjGlobalData.TestMessage = "Test"
            Else
                gobjGlobalData.TestMessage = "Live"
            End If
            ' The same build as the live path, with FBITest True and TestWebsite already set by
            ' the calling button.
            If BuildXMLFile(xdocGovTalk, objGovTalkData, lngTotalEmployees, strWarningMessage, mlngCurrentCompany, mstrCompany, chkMultiSelect.Checked, lngTotalDisabled) = True Then


                ' This form is closed before the submission form is shown, and the dialog is owned
                ' by frmMDI rather than by this form.
                Me.Close()
                frmNewMDIChild = New frmFBIMain
                With frmNewMDIChild
                    .CompanyName_Renamed = mstrCompany
                    .PKCompany = mlngCurrentCompany
                    .xdocGovTalk = xdocGovTalk
                    .GovTalkData = objGovTalkData
                    .ShowDialog(frmMDI)
                End With
                frmNewMDIChild = Nothing
                Me.Close()

            Else
                Me.Close()
            End If
        End If

LeaveNicely:
        Exit Sub

TransmitTest_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBI.TransmitTest"
            DisplayErrorMessage(Err)
        End With


    End Sub

    ''' <summary>
    ''' Points the global test endpoint at the second fixed test service address, then runs the
    ''' shared test transmission.
    ''' </summary>
    Private Sub cmdVSIPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVSIPS.Click
        On Error GoTo cmdVSIPS_Click_Error

        gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
        TransmitTest()

LeaveNicely:
        Exit Sub

cmdVSIPS_Click_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBI.cmdVSIPS_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' F1 anywhere the form receives key events opens help for this form.
    ''' </summary>
    Private Sub frmFBIP35_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    ''' <summary>
    ''' Initialise re-raises its errors instead of showing them, so they reach this handler and are
    ''' displayed here.
    ''' </summary>
    Private Sub frmFBIP35_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo frmFBI_Load_Error

        Call Initialise()

LeaveNicely:
        Exit Sub

frmFBI_Load_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBI.Form_Load"
            DisplayErrorMessage(Err)
        End With

    End Sub

#End Region

#Region "Initialise"

    ''' <summary>
    ''' Populated stays False and gobjGlobalData.InitialiseFBI stays True for the whole setup; both
    ''' flip only at the end. If an error occurs, they stay in their setup state, because the
    ''' handler re-raises without resetting them.
    ''' </summary>
    Private Function Initialise() As Boolean

        Dim objFormCollection As FormCollection
        Dim frmNewMain As frmMain
        Dim strSectionDesription As String

        On Error GoTo Initialise_Error

        strSectionDesription = ""

        Populated = False
        DisplayFormIcon(Me)
        SetDefaultValues()

        gobjGlobalData.InitialiseFBI = True
        ' Sets the title and P35Details per type. Any other FBIType leaves both unchanged.
        Select Case gobjGlobalData.FBIType
            Case modEnums.qgFBIType.qgFBIP14Part
                Me.Text = "File By Internet P14 Part"
                P35Details = False
            Case modEnums.qgFBIType.qgFBIP35Part
                Me.Text = "File By Internet P35 Part Declarations and Checklist"
                P35Details = True
            Case modEnums.qgFBIType.qgFBIFullandComplete
                Me.Text = "File By Internet P35 Declarations and Checklist"
                P35Details = True
        End Select

        If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIFullandComplete Then
            ' Only bureau or specialist users get the section combo, pre-selected from the user's
            ' current section with its description shown.
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then

                Call PopulateSections()

                If cboSection.Items.Count > 0 Then
                    ' GetListIndexFromItemDataCbo maps the stored section key to the combo
                    ' position that carries it.
                    cboSection.SelectedIndex = GetListIndexFromItemDataCbo(cboSection, gobjGlobalData.CurrentUser.FKCurrentSection)
                    SetSectionDescription(gobjGlobalData.CurrentUser.FKCurrentSection, strSectionDesription)
                    txtDescription.Text = strSectionDesription
                End If

            End If

            mcolCompanys = New clsCompanys
            PopulateCompanyList()
            With gobjGlobalData.CurrentUser
                ' The company list is 6000 twips tall when there are no section controls, and 3960
                ' twips when bureau or specialist section controls take room above it.
                If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) = False Then
                    lstCompany.Height = TwipsToPixelsYNET(6000)
                Else
                    lstCompany.Height = TwipsToPixelsYNET(3960)
                End If
            End With


        End If

        ' Both part types work on the single global current company, so its key becomes the form's
        ' current company.
        If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP14Part Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP35Part Then
            mlngCurrentCompany = gobjGlobalData.CurrentCompany.PKCompany
        End If

        ' Covers all three types handled above, so PopulateForm runs for any of them.
        If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP35Part Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIFullandComplete Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP14Part Then

            Call PopulateForm(mlngCurrentCompany)
            ' Only when a company is selected in the list is the main form synchronised: its tree
            ' view and its company combo.
            If lstCompany.SelectedIndex >= 0 Then

                objFormCollection = Application.OpenForms()
                ' Looks up the main form by name among the open forms. If it is not open the
                ' lookup returns Nothing, the next line raises an error, and that error is
                ' re-raised to the Load handler.
                frmNewMain = objFormCollection("frmMain")

                frmNewMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                frmNewMain.cboCompany.Text = gobjGlobalData.CurrentCompany.CompanyName

                ' With CompRefInCompCbo on, the combo shows ClientNumber, a space, then
                ' CompanyName; otherwise it shows the name alone.
                If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo = True Then
                    frmNewMain.cboCompany.Text = gobjGlobalData.CurrentCompany.ClientNumber & " " & gobjGlobalData.CurrentCompany.CompanyName

                Else
                    frmNewMain.cboCompany.Text = gobjGlobalData.CurrentCompany.CompanyName

                End If

            End If

        End If

        tabP35.SelectedIndex = 0


        ' Runs after PopulateForm so it can re-enable the P38A options that PopulateForm may have
        ' disabled. HideControls runs afterwards and so has the last word on visibility.
        Call EnableControls()
        Call HideControls()
        gobjGlobalData.InitialiseFBI = False
        Populated = True

LeaveNicely:
        Exit Function

Initialise_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBI.Initialise"
            ' Re-raises with the relabelled source, so the caller's handler shows the message.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Sets colours, layout and enabled state for the current FBIType. Summary boxes are editable
    ''' only in the P35 part, and the four P38A options are allowed only while no P38A record holds
    ''' data. The P14 and P35 parts get their own layouts. Action buttons follow ValidationPassed,
    ''' Dirty and the multi-select box, and the test controls depend on a local developer directory.
    ''' </summary>
    Private Sub EnableControls()


        Dim colP38 As clsP38As
        Dim objP38A As clsP38A
        Dim objP38ACorrelationIDs As clsP38ACorrelationIDs
        Dim blnFormForEveryoneAvailable As Boolean

        On Error GoTo EnableControls_Error

        ' In the P35 part the user types NIC, tax and student loan totals, while the combined
        ' tax-and-NIC box stays display-only. Every other type shows all four as display-only.
        If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP35Part Then
            Call ShowControlColourTextBox(txtTotalNICs, modEnums.qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(txtTotalTax, modEnums.qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(txtTotalTaxandNic, modEnums.qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(txtSLoanDed, modEnums.qgControlTypeEnum.qgControlTypeEdit)
            cmdSave.Visible = False
            fraNoParts.Visible = True
            cmdSave.Visible = True

        Else
            cmdFilePreview.Visible = True
            Call ShowControlColourTextBox(txtTotalNICs, modEnums.qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(txtTotalTax, modEnums.qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(txtTotalTaxandNic, modEnums.qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(txtSLoanDed, modEnums.qgControlTypeEnum.qgControlTypedisplay)
            fraNoParts.Visible = False
            cmdSave.Visible = False

        End If


        Call ShowControlColourTextBox(txtTotalTaxBox8, modEnums.qgControlTypeEnum.qgControlTypedisplay)
        Call ShowControlColourTextBox(txtTotalbox11, modEnums.qgControlTypeEnum.qgControlTypedisplay)
        Call ShowControlColourTextBox(txtTotalBox21, modEnums.qgControlTypeEnum.qgControlTypedisplay)
        Call ShowControlColourTextBox(txtTotalBox22, modEnums.qgControlTypeEnum.qgControlTypedisplay)
        Call ShowControlColourTextBox(txtStatutoryPaymentsRec, modEnums.qgControlTypeEnum.qgControlTypedisplay)
        Call ShowControlColourTextBox(txtAmountPayableforYear, modEnums.qgControlTypeEnum.qgControlTypedisplay)
        Call ShowControlColourTextBox(txtNowPayable, modEnums.qgControlTypeEnum.qgControlTypedisplay)
        Call ShowControlColourTextBox(txtRevisedAmount, modEnums.qgControlTypeEnum.qgControlTypedisplay)
        ' Both P14-enclosed options are disabled for every type.
        _optP14Enclosed_0.Enabled = False
        _optP14Enclosed_1.Enabled = False
        ' If no P38A data, then both Form on Everyone and P38ADue options must be enabled - this check must be done here,
        ' as the Form for Everyone may initially have been disabled in PopulateForm
        colP38 = New clsP38As
        ' A False return means no P38A rows were found for the company, so all four options stay
        ' selectable.
        If gobjVELRERIX.TorteTecSelectEntityByFK("P38A", "Company", mlngCurrentCompany, colP38, "") = False Then

            _optFormForEveryone_1.Enabled = True
            _optP38ADue_0.Enabled = True
            _optFormForEveryone_0.Enabled = True
            _optP38ADue_1.Enabled = True

        Else

            ' Starts as available; the first P38A record with any populated field, or with a
            ' non-blank correlation record, makes it unavailable.
            blnFormForEveryoneAvailable = True

            For Each objP38A In colP38.CollectionObj
                If Len(objP38A.Address1) > 0 Then
                    ' If there's any data for any employee, then for A8.6 we should *not* be able to select the
                    ' "Form for Everyone" option - so exit from the setting of blnFormForEveryoneAvailable as soon
                    ' as a single couple of data has been found for a single employee
                    blnFormForEveryoneAvailable = False
                    Exit For
                End If
                If Len(objP38A.NINumber) > 0 Then
                    ' If there's any data for any employee, then for A8.6 we should *not* be able to select the
                    ' "Form for Everyone" option - so exit from the setting of blnFormForEveryoneAvailable as soon
                    ' as a single couple of data has been found for a single employee
                    blnFormForEveryoneAvailable = False
                    Exit For
                End If
                If objP38A.TotalPay > 0 Then
                    ' If there's any data for any employee, then for A8.6 we should *not* be able to select the
                    ' "Form for Everyone" option - so exit from the setting of blnFormForEveryoneAvailable as soon
                    ' as a single couple of data has been found for a single employee
                    blnFormForEveryoneAvailable = False
                    Exit For
                End If
                If Len(objP38A.Surname) > 0 Then
                    ' If there's any data for any employee, then for A8.6 we should *not* be able to select the
                    ' "Form for Everyone" option - so exit from the setting of blnFormForEveryoneAvailable as soon
                    ' as a single couple of data has been found for a single employee
                    blnFormForEveryoneAvailable = False
                    Exit For
                End If
                If Len(objP38A.Section) > 0 Then
                    ' If there's any data for any employee, then for A8.6 we should *not* be able to select the
                    ' "Form for Everyone" option - so exit from the setting of blnFormForEveryoneAvailable as soon
                    ' as a single couple of data has been found for a single employee
                    blnFormForEveryoneAvailable = False
                    Exit For
                End If
                objP38ACorrelationIDs = New clsP38ACorrelationIDs
                ' Only the first item of the correlation lookup is checked. If the lookup fails,
                ' that record is treated as holding no data.
                If gobjVELRERIX.TorteTecSelectEntity("P38ACorrelationID", objP38A.FKP38ACorrelationID, objP38ACorrelationIDs) = True Then
                    If objP38ACorrelationIDs(1).Blank = False Then
                        ' If there's any data for any employee, then for A8.6 we should *not* be able to select the
                        ' "Form for Everyone" option - so exit from the setting of blnFormForEveryoneAvailable as soon
                        ' as a single couple of data has been found for a single employee
                        blnFormForEveryoneAvailable = False
                        Exit For
                    End If
                End If
            Next objP38A

            ' The four options are always enabled or disabled together.
            If blnFormForEveryoneAvailable = True Then
                _optFormForEveryone_1.Enabled = True
                _optP38ADue_0.Enabled = True
                _optFormForEveryone_0.Enabled = True
                _optP38ADue_1.Enabled = True
            Else
                _optFormForEveryone_1.Enabled = False
                _optP38ADue_0.Enabled = False
                _optFormForEveryone_0.Enabled = False
                _optP38ADue_1.Enabled = False
            End If

        End If

        ' Multi-select is offered only for full and complete with a bureau or specialist user, and
        ' that case also sets ValidationPassed to True before the button enabling below.
        If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIFullandComplete Then
            cmdSave.Visible = True
            If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                chkMultiSelect.Visible = True
                Me.ValidationPassed = True
            Else
                chkMultiSelect.Visible = False
            End If
        Else
            chkMultiSelect.Visible = False
        End If
        ' The P14 part gets a compact layout: the tab and company frame are hidden, the unique ID
        ' and employee count are placed near the top, and the form shrinks to 4100 by 2700 twips.
        If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP14Part Then
            tabP35.Visible = False
            lblCompanyName.Left = TwipsToPixelsXNET(50)
            fraCompany.Visible = False
            lblUniqueID.Visible = True
            txtUniqueID.Visible = True
            lblUniqueID.Top = TwipsToPixelsYNET(650)
            txtUniqueID.Top = TwipsToPixelsYNET(650)
            txtUniqueID.Left = TwipsToPixelsXNET(1000)
            lblUniqueID.Left = TwipsToPixelsXNET(150)

            lblEmployeeCount.Top = TwipsToPixelsYNET(1000)
            txtEmployeeCount.Top = TwipsToPixelsYNET(1000)
            lblEmployeeCount.Left = TwipsToPixelsXNET(150)
            txtEmployeeCount.Left = TwipsToPixelsXNET(1850)

            chkTestInLive.Top = TwipsToPixelsYNET(100)
            chkTestInLive.Left = TwipsToPixelsXNET(2500)
            cmdFilePreview.Top = TwipsToPixelsYNET(1500)
            cmdFilePreview.Left = TwipsToPixelsXNET(1000)
            cmdVSIPS.Top = TwipsToPixelsYNET(100)
            cmdVSIPS.Left = TwipsToPixelsXNET(1500)
            cmdTPVS.Top = TwipsToPixelsYNET(100)
            cmdTPVS.Left = TwipsToPixelsXNET(500)
            cmdTransmit.Top = TwipsToPixelsYNET(1500)
            cmdTransmit.Left = TwipsToPixelsXNET(2000)
            cmdClose.Top = TwipsToPixelsYNET(1500)
            cmdClose.Left = TwipsToPixelsXNET(3000)

            Me.Height = TwipsToPixelsYNET(2700)
            Me.Width = TwipsToPixelsXNET(4100)
        Else
            ' The P35 part lays its buttons in one row from 1360 to 7240 twips, with the two test
            ' buttons sharing one position, and sets the form width to 8425 twips.
            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP35Part Then
                tabP35.Left = TwipsToPixelsXNET(200)
                fraCompany.Visible = False
                lblUniqueID.Visible = False
                txtUniqueID.Visible = False
                chkTestInLive.Left = TwipsToPixelsXNET(500)
                cmdVSIPS.Left = TwipsToPixelsXNET(1360)
                cmdTPVS.Left = TwipsToPixelsXNET(1360)
                cmdScheduleSubmission.Left = TwipsToPixelsXNET(2320)
                cmdPrint.Left = TwipsToPixelsXNET(3400)
                cmdSave.Left = TwipsToPixelsXNET(4360)
                cmdFilePreview.Left = TwipsToPixelsXNET(5320)
                cmdTransmit.Left = TwipsToPixelsXNET(6280)
                cmdClose.Left = TwipsToPixelsXNET(7240)
                lblEmployeeCount.Left = TwipsToPixelsXNET(280)
                txtEmployeeCount.Left = TwipsToPixelsXNET(280)
                Me.Width = TwipsToPixelsXNET(8425)

            Else
                lblUniqueID.Visible = False
                txtUniqueID.Visible = False
            End If

        End If

        ' Failed validation disables all action buttons. When validation passed, Transmit is still
        ' disabled while multi-select is checked, because it sends only mlngCurrentCompany; for
        ' example, multi-select checked with validation passed enables Schedule but not Transmit.
        If Me.ValidationPassed = False Then
            cmdSave.Enabled = False
            cmdPrint.Enabled = False
            cmdFilePreview.Enabled = False

            cmdScheduleSubmission.Enabled = False
            cmdTransmit.Enabled = False

        Else
            cmdSave.Enabled = True
            cmdPrint.Enabled = True
            cmdFilePreview.Enabled = True

            cmdScheduleSubmission.Enabled = True
            If chkMultiSelect.Checked = True Then

                cmdTransmit.Enabled = False
            Else

                cmdTransmit.Enabled = True
            End If

        End If
        ' Dirty overrides the cmdSave state set above, so Save is enabled only when there are
        ' unsaved changes.
        If Me.Dirty = True Then
            cmdSave.Enabled = True
        Else
            cmdSave.Enabled = False

        End If
        ' The two test-endpoint buttons and the test-in-live box appear only when a fixed
        ' developer directory exists on the local machine.
        If Directory.Exists("C:\TALMEVIK Developer") Then
            cmdTPVS.Visible = True
            cmdVSIPS.Visible = True
            chkTestInLive.Visible = True

        Else
            cmdTPVS.Visible = False
            cmdVSIPS.Visible = False
            chkTestInLive.Visible = False

        End If

LeaveNicely:
        Exit Sub

EnableControls_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBI.EnableControls"
            ' Re-raises to Initialise, which re-raises in turn to the Load handler that displays
            ' it.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

#End Region


End Class
