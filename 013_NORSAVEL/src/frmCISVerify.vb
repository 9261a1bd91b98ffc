' Lets the user pick eligible companies from a multi-select list and then build, schedule or send
' CIS verification XML for each company selected. Loading the form fills in the sender
' credentials, sets the global FBI type and fills lstCompany with companies that pass the filter.
' The buttons then walk the selection, and optAction(0) picks match over verify. Transmit builds
' one document per company through BuildCISXMLFile. When there are more than 100 subcontractors it
' splits them into batches, and each batch gets its own envelope, header and IRmark before it goes
' to a modal frmFBIMain. Sender ID, password, test flag, target website, FBI type and UniqueID are
' all set on gobjGlobalData before the helpers that name, build and send files are called.
Option Strict Off
Option Explicit On
Imports VELRERIX

Friend Class frmCISVerify
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Every error handler in this class writes this form-style prefix into Err.Source by hand, so
    ''' this constant is not what they use.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmFBIP451"
	
	Private mblnPopulated As Boolean
	''' <summary>
	''' Stored as an Integer but exposed as qgModificationModeEnum; Option Strict Off lets the
	''' property convert between the two.
	''' </summary>
	Private mlngModificationMode As Integer
    'Used to iterate companies
    Private mcolCompanys As clsCompanys
    ''' <summary>
    ''' Also the loop variable in PopulateCompanyList. After that method runs it is reset to the
    ''' first company in mcolCompanys when the collection is not empty.
    ''' </summary>
    Private mobjCompany As clsCompany
    'Currently selected company
    Private mlngCurrentCompany As Integer
    Private mblnValidationPassed As Boolean
    ''' <summary>
    ''' Display text of the list item being processed. It is passed to BuildCISXMLFile as the
    ''' company name in cmdBuildXML_Click.
    ''' </summary>
    Private mstrCompany As String
    ''' <summary>
    ''' Only read and written through P45Type. No method in this class uses it.
    ''' </summary>
    Private mlngP45Type As qgFBIType
	
	Public Property P45Type() As qgFBIType
		Get
			P45Type = mlngP45Type
		End Get
		Set(ByVal Value As qgFBIType)
			mlngP45Type = Value
		End Set
	End Property
	
	Public Property ValidationPassed() As Boolean
		Get
			ValidationPassed = mblnValidationPassed
		End Get
		Set(ByVal Value As Boolean)
			mblnValidationPassed = Value
		End Set
	End Property
	
	Public Property ModificationMode() As qgModificationModeEnum
		Get
			ModificationMode = mlngModificationMode
		End Get
		Set(ByVal Value As qgModificationModeEnum)
			mlngModificationMode = Value
		End Set
	End Property
	
    ''' <summary>
    ''' False while Initialise fills the list, so the SelectedIndexChanged fired by setting
    ''' SelectedIndex does not enable cmdBuildXML during setup.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property
	
    ''' <summary>
    ''' Returns True unless a date control holds non-empty text that fails IsDate after reordering.
    ''' On failure it shows a message and reselects the masked text. Unexpected errors are re-raised
    ''' to the caller after the source is tagged.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
        On Error GoTo ErrLabel
        ' Validate a particular control on this form by calling this sub and passing the name of the control.
        ' If no parameters passed then it validates the active control
        Dim strControlName As String
        Dim ctlCurrentControl As System.Windows.Forms.Control
        Dim strDateString As String

        ValidateControl = True
        ' The text checked always comes from the active control, even when a name is passed in;
        ' the name only picks which Select Case branch runs.
        ctlCurrentControl = ActiveControl
        strControlName = If(vstrControlName <> "", CStr(vstrControlName), ctlCurrentControl.Name)

        'validate for empty values
        Select Case strControlName
            Case "mecFromDate", "mecToDate"
                ' A control still showing the empty date mask counts as valid, so a blank date
                ' passes.
                If ctlCurrentControl.Text <> DateEmpty() Then
                    strDateString = ctlCurrentControl.Text
                    ' Assumes the masked text is day, month, year: the last four characters become
                    ' the year, characters 4 and 5 the month and the first two the day. They are
                    ' joined year first with the system separator before IsDate is called.
                    strDateString = RightString(strDateString, 4) & DateSeparator() & Mid$(strDateString, 4, 2) & DateSeparator() & LeftString(strDateString, 2)
                    If IsDate(strDateString) = False Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(ctlCurrentControl)
                        ValidateControl = False
                        Exit Function
                    Else
                    End If
                End If

            Case Else

        End Select

        Exit Function
ErrLabel:
        With Err
            ' Only errors whose source is still the project name get the method name; errors
            ' already tagged deeper down keep their original source.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.ValidateControl"
            .Raise(.Number, .Source, .Description)
        End With
	End Function
	
	''' <summary>
	''' Runs PrepareXML and then BuildCISXMLFile for each selected company. A failed preparation
	''' closes the form when exactly one item is selected and otherwise counts as aborted. blnPrint
	''' is set but not used after the loop.
	''' </summary>
	Private Sub cmdBuildXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBuildXML.Click
        ' This sub will loop through all the companies in the list, and if selected, will
        ' build the XML file
        Dim intCounter As Integer

        Dim i As Integer
        Dim blnAbort As Boolean

        Dim objXMLDoc As MSXML2.DOMDocument30
        Dim objHMRCXMLDoc As MSXML2.DOMDocument30 = Nothing
        Dim lngCount As Integer

        Dim objGovTalkData As clsGovTalkData = Nothing
        Dim strXMLFileName As String = ""
        Dim blnPrint As Boolean = False

        Dim objDataItem As DataItem
        Dim lngListBoxIndex As Integer
        Dim lngAction As qgAction
        Dim blnAborted As Boolean = False
        Dim lngSelectedCount As Integer

        Dim lngAbortedCount As Integer = 0

        ' Holds the last index, not a selection count: with 5 items the loop runs from 0 to 4 and
        ' tests each one with GetSelected.
        lngSelectedCount = lstCompany.Items.Count - 1
        For lngListBoxIndex = 0 To lngSelectedCount
            If lstCompany.GetSelected(lngListBoxIndex) = True Then
                objDataItem = lstCompany.Items.Item(lngListBoxIndex)
                mlngCurrentCompany = objDataItem.ID
                mstrCompany = GetItemStringNET(lstCompany, lngListBoxIndex)

                ' The selected count is passed so PrepareXML can tell a single company from a
                ' batch.
                If PrepareXML(objDataItem.ID, lstCompany.SelectedItems.Count) = False Then
                    'If this is the last item remaining
                    If lstCompany.SelectedItems.Count = 1 Then
                        Me.Close()
                    Else
                        lngAbortedCount = lngAbortedCount + 1
                    End If
                Else
                    objDataItem = lstCompany.Items.Item(lngListBoxIndex)
                    mlngCurrentCompany = objDataItem.ID
                    ' get the employee stuff
                    lngCount = 0

                    If optAction(0).Checked = True Then
                        lngAction = qgAction.qgActionMatch
                    Else
                        lngAction = qgAction.qgActionVerify
                    End If
                    ' lngCount is reset to 0 for each company and passed in. The XML document and
                    ' GovTalk data objects are shared across iterations, and Nothing means no CIS
                    ' collection is gathered.
                    If BuildCISXMLFile(objHMRCXMLDoc, objGovTalkData, mlngCurrentCompany, lngCount, mstrCompany, strXMLFileName, lngAction, Nothing) Then
                        blnPrint = True
                    End If

                End If

            End If

        Next lngListBoxIndex
        ' mlngCurrentCompany now holds the last selected company processed, so the report runs and
        ' the EOYValidation rows are deleted for that company only, even when several were
        ' aborted.
        If lngAbortedCount > 0 Then
            'run the declaration report
            RunEOYValidationReport(mlngCurrentCompany)
            gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", mlngCurrentCompany)
        End If

    End Sub
	
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
	
	''' <summary>
	''' Runs report 128 for mlngCurrentCompany, which is the company last picked in the list or the
	''' last one a loop processed.
	''' </summary>
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        On Error GoTo ErrLabel

        Dim objReportValues As New clsReportValues
		
        With objReportValues
            .CompanyId = mlngCurrentCompany
            'CST Checklist
            .ReportId = 128
        End With

        InitReport(objReportValues)
        objReportValues = Nothing
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.cmdPrint_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub
	
    ''' <summary>
    ''' Event wrapper that shows any error from ScheduleSubmission, since ScheduleSubmission itself
    ''' re-raises.
    ''' </summary>
    Private Sub cmdScheduleSubmission_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdScheduleSubmission.Click
        On Error GoTo ErrLabel

        ScheduleSubmission()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.cmdScheduleSubmission_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub
	
	''' <summary>
	''' Sends through the first test endpoint. This button is visible only when EnableControls finds
	''' the developer directory.
	''' </summary>
	Private Sub cmdTPVS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTPVS.Click
        On Error GoTo ErrLabel

        gobjGlobalData.TestWebsite = "https://www.tpvs.hmrc.gov.uk/EOY/post.slt"

        Dim blnTest As Boolean = True

        Transmit(blnTest)

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.cmdTPVS_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub
	
	''' <summary>
	''' Points TestWebsite at the live URL held in global data and sends with the test flag off.
	''' </summary>
	Private Sub cmdTransmit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTransmit.Click
        On Error GoTo ErrLabel

        gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
        Dim blnTest As Boolean = False

        Transmit(blnTest)

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.cmdTransmit_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Builds and hands off one or more CIS submissions for each selected company. vblnTest sets
    ''' the global FBITest flag, and TestWebsite has already been set by the calling button. Errors
    ''' are shown to the user, not re-raised.
    ''' </summary>
    Private Sub Transmit(ByVal vblnTest As Boolean)

        On Error GoTo ErrLabel

        Dim i As Integer
        Dim strFileName As String
        Dim objDoc As MSXML2.DOMDocument30 = Nothing
        Dim objGovTalkData As clsGovTalkData = Nothing
        Dim strXML As String
        Dim objReg As VELRERIX.clsFBIRegistrations
        Dim strMsg As String = ""

        strFileName = ""
        If vblnTest = True Then
            gobjGlobalData.FBITest = True
        Else
            gobjGlobalData.FBITest = False
        End If
        Dim lngCounter As Integer = 0
		Dim objCIS As clsCISXMLs
		Dim lngCounter1 As Integer
        Dim lngSubCount As Integer
        Dim lngStart As Integer
		Dim blnAborted As Boolean
        Dim blnTimberOverFlow As Boolean
        Dim blnError As Boolean
		Dim objContact As VELRERIX.clsContacts
		Dim objContact1 As VELRERIX.clsContacts
		Dim objSender As GovGateway.clsGovTalkMessage
        Dim objIRHeader As clsIRheader
        Dim strIRMark As String
        Dim strCompanyName As String
        Dim sw As System.IO.StreamWriter
		' Primary node
        Dim objXMLNodeGovTalk As MSXML2.IXMLDOMElement
        Dim objXMLNodeBody As MSXML2.IXMLDOMElement
        Dim objXMLNodeEmployee As MSXML2.IXMLDOMElement
        ' Secondary node
        Dim objXMLNodeIRHeader As MSXML2.IXMLDOMElement
        Dim strXMLData As String
		Dim lngTotalSub As Integer
		Dim lngTotalUTR As Integer
		Dim lngTotalGross As Integer

        ' Each selected company is handled on its own. A failed AbortCheckCIS closes the form but
        ' does not leave the loop.
        For lngCounter = 0 To lstCompany.Items.Count - 1
            If lstCompany.GetSelected(lngCounter) = True Then
                Dim objDataItem As DataItem = lstCompany.Items.Item(lngCounter)
                mlngCurrentCompany = objDataItem.ID
                mstrCompany = GetItemStringNET(lstCompany, lngCounter)
                If AbortCheckCIS(mlngCurrentCompany) = False Then
                    Me.Close()
                Else
                    'Build an XML file for this company
                    gobjGlobalData.SenderID = txtSenderID.Text
                    gobjGlobalData.Password = txtPassword.Text
                    Dim lngAction As qgAction
                    If optAction(0).Checked Then
                        lngAction = qgAction.qgActionMatch
                    Else
                        lngAction = qgAction.qgActionVerify
                    End If

                    ' objCIS collects the subcontractor records that BuildCISXMLFile gathers. Both
                    ' batching and the later BuildCISRequest call depend on it being filled.
                    objCIS = New clsCISXMLs
                    Dim objSelCompanys As New VELRERIX.clsCompanys
                    gobjVELRERIX.TorteTecSelectEntity("Company", mlngCurrentCompany, objSelCompanys)
                    ' Passing -1 as the count here, instead of a variable, means any count the
                    ' builder writes back is discarded.
                    If BuildCISXMLFile(objDoc, objGovTalkData, mlngCurrentCompany, -1, objSelCompanys.Item(1).CompanyName, strFileName, lngAction, objCIS) Then

                        ' Ceiling of Count / 100: 250 subcontractors gives Int(349 / 100) = 3
                        ' batches, and exactly 100 gives 1.
                        lngTotalSub = Int((objCIS.Count + 99) / 100)

                        'If more than 100 subs send it in multiple hmrc submissions
                        '100 is the maximum number of subcontractors we should be including in the xml

                        If objCIS.Count > 100 Then
                            strMsg = "The company contains " & objCIS.Count.ToString & " subcontractors." & vbNewLine & vbNewLine
                            strMsg = strMsg + "HMRC can only accept a maximum of 100 subcontractors per CIS verification submission. "
                            strMsg = strMsg + "As a result, the CIS verification will be sent as " & lngTotalSub.ToString()
                            strMsg = strMsg + " separate submissions."
                            DisplayInformationMessage(strMsg)

                            For i = 1 To lngTotalSub


                                ' Gives the 1-based start of each batch of 100: i = 1 gives 1, i =
                                ' 2 gives 101, i = 3 gives 201.
                                If i = 1 Then
                                    lngStart = 1
                                Else
                                    lngStart = (i * 100) - 99
                                End If

                                ' Every batch starts with the node references, header and mark
                                ' cleared, so nothing from the previous batch carries into the
                                ' rebuilt document.
                                strIRMark = ""
                                strXML = ""
                                objXMLNodeGovTalk = Nothing
                                objXMLNodeIRHeader = Nothing

                                strXMLData = ""

                                strCompanyName = ""
                                objIRHeader = Nothing

                                objXMLNodeIRHeader = Nothing
                                objXMLNodeBody = Nothing
                                objXMLNodeEmployee = Nothing

                                strXMLData = ""
                                strCompanyName = ""
                                blnAborted = False

                                objIRHeader = New clsIRheader
                                objSender = New GovGateway.clsGovTalkMessage
                                ' The sender header needs the first FBI registration, its contact
                                ' and the company's contact. If no registration is found, the
                                ' header is built without PrepIRHeader filling it.
                                If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objReg) Then
                                    objContact = New VELRERIX.clsContacts
                                    blnError = gobjVELRERIX.TorteTecSelectEntity("Contact", objReg.Item(1).FKContact, objContact)
                                    objContact1 = New VELRERIX.clsContacts
                                    blnError = gobjVELRERIX.TorteTecSelectEntity("Contact", objSelCompanys.Item(1).FKContact, objContact1)
                                    ' Prepare sender
                                    Call PrepIRHeader(objIRHeader, objReg.Item(1), objContact.Item(1), objContact1.Item(1), mlngCurrentCompany, strCompanyName)
                                End If
                                ' Order matters: the envelope creates the GovTalk node, the IR
                                ' header hangs off it and returns the body node, and the CIS
                                ' request returns the node that BuildSubContractors fills from
                                ' lngStart.
                                objSender.Initialise(objGovTalkData, objXMLNodeGovTalk, objDoc)
                                objIRHeader.BuildIRHeader(objXMLNodeGovTalk, objDoc, objXMLNodeIRHeader, objXMLNodeBody)
                                ' The request part always takes its details from the first item of
                                ' objCIS, whatever the batch.
                                BuildCISRequest(objDoc, objXMLNodeBody, objXMLNodeEmployee, objCIS.Item(1))

                                BuildSubContractors(objDoc, objXMLNodeEmployee, objCIS, lngStart)

                                strXML = objDoc.xml
                                ' The last two characters of the serialised document are dropped
                                ' before the IRmark is worked out, so the mark is computed over
                                ' exactly this string.
                                strXML = strXML.Substring(0, Len(strXML) - 2)

                                ' The mark is worked out over the text under the CISrequest
                                ' namespace and then put back into the same string. Apostrophes
                                ' are escaped only after that, so the mark covers the unescaped
                                ' text.
                                ReturnIRMark(strXML, "http://www.govtalk.gov.uk/taxation/CISrequest", strIRMark)
                                AddIRMark(strXML, strIRMark)
                                strXML = Replace(strXML, "'", "&apos;")
                                ' Reloading the marked text into objDoc means the dialog below
                                ' receives the document that includes the IRmark.
                                objDoc.loadXML(strXML)
                                ' Create the temporary XML file
                                strCompanyName = objSelCompanys.Item(1).CompanyName
                                RemoveIllegalFileNameCharacters(strCompanyName)
                                gobjGlobalData.UniqueID = ""
                                strFileName = ReturnFBIFileName(gobjGlobalData.FBIType, strCompanyName, mlngCurrentCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)
                                ' UniqueID is global and is set only after the base file name is
                                ' taken, so the name below has no batch suffix yet. The value "_n"
                                ' stays behind after this loop; ScheduleSubmission clears it
                                ' before use.
                                gobjGlobalData.UniqueID = "_" & i.ToString
                                ' Adds the batch number before the extension, so a base name like
                                ' Name.xml becomes Name_2.xml for batch 2.
                                strFileName = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(strFileName), System.IO.Path.GetFileNameWithoutExtension(strFileName) & "_" & i.ToString & System.IO.Path.GetExtension(strFileName))

                                ' Each batch overwrites any existing file with the same name.
                                sw = New System.IO.StreamWriter(strFileName)
                                sw.WriteLine(strXML)
                                sw.Close()
                                Me.Close()
                                'Transmit XMl here
                                Dim objSubmission As frmFBIMain
                                objSubmission = New frmFBIMain
                                With objSubmission
                                    .CompanyName_Renamed = objSelCompanys.Item(1).CompanyName
                                    .PKCompany = mlngCurrentCompany
                                    .xdocGovTalk = objDoc
                                    .GovTalkData = objGovTalkData
                                    .ShowDialog()
                                End With
                                ' Cancelling any batch sets blnAborted, which skips the remaining
                                ' batches for this company. Later selected companies are still
                                ' processed.
                                If objSubmission.SubmissionCancelled Then
                                    DisplayInformationMessage("The CIS verification submission has been cancelled.")
                                    blnAborted = True
                                Else
                                    DisplayInformationMessage("CIS verification submission " & i.ToString & " of " & lngTotalSub.ToString & " has been sent.")
                                End If

                                objSubmission = Nothing

                                Me.Close()
                                If blnAborted = True Then Exit For

                            Next
                        Else

                            ' For 100 or fewer subcontractors, the document from BuildCISXMLFile
                            ' is sent as it stands, with no rebuild or file written here.
                            Me.Close()
                            Dim objSubmission As frmFBIMain
                            objSubmission = New frmFBIMain
                            With objSubmission
                                .CompanyName_Renamed = objSelCompanys.Item(1).CompanyName
                                .PKCompany = mlngCurrentCompany
                                .xdocGovTalk = objDoc
                                .GovTalkData = objGovTalkData
                                .ShowDialog()
                            End With
                            objSubmission = Nothing

                            Me.Close()

                        End If
                    Else
                        ' When BuildCISXMLFile reports failure, the form is closed and nothing is
                        ' sent for that company.
                        Me.Close()
                    End If
                End If
            End If
        Next

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.TransmitTest"
            DisplayErrorMessage(Err)
        End With

    End Sub
	
	''' <summary>
	''' Sends through the second test endpoint, which is also visible only on a developer machine.
	''' </summary>
	Private Sub cmdVSIPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVSIPS.Click
        On Error GoTo ErrLabel

        gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"

        Dim blnTest As Boolean = True

        Transmit(blnTest)

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.cmdVSIPS_Click"
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub frmCISVerify_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'If the user presses Help than show this screens help topic
        If e.KeyCode = Windows.Forms.Keys.F1 Then ShowHelp(Me)
    End Sub

    ''' <summary>
    ''' Form setup runs once on load, and any error is shown instead of being raised.
    ''' </summary>
    Private Sub frmCISVerify_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel
        Initialise()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.Form_Load"
            DisplayErrorMessage(Err)
        End With
    End Sub
	
    ''' <summary>
    ''' Fills credentials, defaults and the company list in that order. Populated stays False until
    ''' the list is filled and EnableCompanyList has set the build button.
    ''' </summary>
    Private Function Initialise() As Boolean
        On Error GoTo ErrLabel

        'FIll in the sender id form the reg or from the company levvel

        If Len(gobjGlobalData.CurrentCompany.SenderId) > 0 Then
            With gobjGlobalData.CurrentCompany
                txtSenderID.Text = .SenderId
                txtPassword.Text = .AuthenicationValue
                ' Both password boxes get the same stored value, so they start out matching.
                txtRetypePassword.Text = .AuthenicationValue
            End With
        Else
            Dim objReg As New clsFBIRegistrations
            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, objReg) Then
                txtSenderID.Text = objReg.Item(1).SenderId
                txtPassword.Text = objReg.Item(1).AuthenicationValue
                txtRetypePassword.Text = objReg.Item(1).AuthenicationValue
            End If
        End If

        Populated = False
        Call DisplayFormIcon(Me)
        SetDefaults()
        EnableControls()
        PopulateCompanyList()

        EnableCompanyList()

        Populated = True


        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.Initialise"
            .Raise(.Number, .Source, .Description)
        End With
    End Function
	
	''' <summary>
	''' Sets the caption and the global FBI type that ReturnFBIFileName is later given in Transmit
	''' and ScheduleSubmission. Always returns False.
	''' </summary>
	Public Function SetDefaults() As Object
        SetDefaults = False

        Me.Text = "Select CIS Verification companies for Submission"

        gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification

    End Function
	
    ''' <summary>
    ''' Turns the build button off until a selection turns it on. The two test-endpoint buttons are
    ''' shown only when a fixed developer directory exists on drive C.
    ''' </summary>
    Private Sub EnableControls()
        On Error GoTo ErrLabel

        'By Default there are no comapnies eligible to have P9Ds prepared - this
        'must be determined explicit here
        cmdBuildXML.Enabled = False


        'If a directory called c:\TALMEVIK Developer exists, make the TPVS/VSIPS button visible. This allows me to test XML quickly
        If System.IO.Directory.Exists("C:\TALMEVIK Developer") = True Then
            cmdTPVS.Visible = True
            cmdVSIPS.Visible = True

        Else
            cmdTPVS.Visible = False
            cmdVSIPS.Visible = False
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.EnableControls"
            .Raise(.Number, .Source, .Description)
        End With
    End Sub
	
	''' <summary>
	''' Has no Handles clause, so it runs only if something calls it directly; it cancels when the
	''' To date text fails ValidateControl.
	''' </summary>
	Private Sub mecToDate_Validate(ByRef Cancel As Boolean)
        If Not ValidateControl("mecToDate") Then Cancel = True
    End Sub
	
    ''' <summary>
    ''' Fills lstCompany with the companies the user may view that have a company extension with
    ''' ContractorUTR above 0 and a non-empty AccountOfficeRef. The form closes when none qualify.
    ''' </summary>
    Private Sub PopulateCompanyList()
        Dim counter As Integer
        On Error GoTo ErrLabel

        Dim accessible As Boolean
        'Wait while we populate the combo
        Dim cpy_Legacy As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        mcolCompanys = New clsCompanys
        accessible = ReturnCompaniesUserCanView(mcolCompanys)

        With lstCompany
            .Items.Clear()
            For Each mobjCompany In mcolCompanys.CollectionObj
                'only add companies that conform to CIS submission criteria
                Dim objCompanyExtensions As New clsCompanyExtensions
                If gobjVELRERIX.TorteTecSelectEntityByFK("Companyextension", "Company", mobjCompany.PKCompany, objCompanyExtensions) Then

                    If objCompanyExtensions.Item(1).ContractorUTR > 0 And Len(mobjCompany.AccountOfficeRef) > 0 Then

                        ' Shows the client number instead of the name only when the global
                        ' client-code flag is on and the company has one; the item ID is always
                        ' PKCompany.
                        If gobjGlobalData.CompanyClientCode = True And Len(mobjCompany.ClientNumber) > 0 Then
                            .Items.Add(New DataItem(mobjCompany.PKCompany, mobjCompany.ClientNumber))
                        Else
                            .Items.Add(New DataItem(mobjCompany.PKCompany, mobjCompany.CompanyName))
                        End If
                        counter = counter + 1
                        'Select number of companies will be 0 only in case of new user
                        If counter = gobjGlobalData.CurrentUser.SelectNumberOfCompanies Then
                            Exit For
                        End If
                    End If
                End If
            Next
            Dim intIndex As Integer
            ' Index 0 and not-found both fall through to selecting the first item. Setting
            ' SelectedIndex raises SelectedIndexChanged while Populated is still False.
            intIndex = GetListIndexFromItemDataListBox(lstCompany, gobjGlobalData.CurrentCompany.PKCompany)
            If intIndex > 0 Then
                .SelectedIndex = intIndex
            ElseIf .Items.Count > 0 Then
                .SelectedIndex = 0
            End If
        End With

        If mcolCompanys.Count > 0 Then mobjCompany = mcolCompanys.Item(1)

        ' counter counts only the companies that passed the filter, so a user who can view
        ' companies but has none eligible still gets the message.
        If counter = 0 Then
            DisplayInformationMessage("There are no companies that satisfy the CIS submission criteria.")
            Me.Close()
        End If

        'Put back the correct cursor
        System.Windows.Forms.Cursor.Current = cpy_Legacy

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.PopulateCompanyList"
            .Raise(.Number, .Source, .Description)
        End With
    End Sub

    ''' <summary>
    ''' Enables the build button when any item is selected. The loop repeats the same test once per
    ''' item, and an empty list leaves the button disabled.
    ''' </summary>
    Private Sub EnableCompanyList()
        On Error GoTo ErrLabel
        'By default there are no comapnies eligible to have P32s prepared - this
        'must be determined explicit here
        Dim i As Integer

        cmdBuildXML.Enabled = False
        For i = 1 To lstCompany.Items.Count
            If lstCompany.SelectedItems.Count > 0 Then
                cmdBuildXML.Enabled = True
            End If
        Next

        Exit Sub

ErrLabel:
        With Err
            ' Unlike the other handlers, this one compares the source with the application title
            ' instead of the fixed project name.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmFBIP451.EnableCompanyList"
            .Raise(.Number, .Source, .Description)
        End With
	End Sub
	
    ''' <summary>
    ''' Tracks the clicked item as the current company. It enables building only after setup,
    ''' because Populated is False during Initialise.
    ''' </summary>
    Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged
        On Error GoTo ErrLabel

        Dim cpy_Legacy As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim objDataItem As DataItem
        'Set current company
        With lstCompany
            ' Uses SelectedIndex, which reports a single index even in a multi-select list; an
            ' index of -1 here would land in the error handler.
            objDataItem = .Items.Item(.SelectedIndex)
        End With

        mlngCurrentCompany = objDataItem.ID
        If Populated = True Then
            cmdBuildXML.Enabled = True
        End If

        'Return the cursor
        System.Windows.Forms.Cursor.Current = cpy_Legacy

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.lstCompany_Click"
            .Raise(.Number, .Source, .Description)
        End With
    End Sub
	
    ''' <summary>
    ''' Prepares and writes the XML file for the company at SelectedIndex only. It then always opens
    ''' frmSubmission, even when preparation failed or no file was built. The returned Object holds
    ''' the last blnOK, which is the company lookup result when no build ran.
    ''' </summary>
    Private Function ScheduleSubmission() As Object

        Dim blnOK As Boolean
        Dim objCompanys As VELRERIX.clsCompanys
        Dim objDataItem As DataItem
        Dim lngAction As qgAction
        Dim objSubmission As frmSubmission
        Dim objGovTalkData As clsGovTalkData = Nothing
        Dim objXMLDoc As MSXML2.DOMDocument30 = Nothing
        Dim strCompanyName As String = ""
        Dim strXMLFileName As String

        On Error GoTo ErrLabel

        objDataItem = CType(lstCompany.Items(lstCompany.SelectedIndex), DataItem)
        mlngCurrentCompany = objDataItem.ID
        objCompanys = New VELRERIX.clsCompanys
        blnOK = gobjVELRERIX.TorteTecSelectEntity("Company", mlngCurrentCompany, objCompanys)
        If blnOK = True Then
            strCompanyName = objCompanys.Item(1).CompanyName
        End If
        ' Passes the full selected count even though only one company is handled here.
        If PrepareXML(mlngCurrentCompany, lstCompany.SelectedItems.Count) = False Then
            Me.Close()
        Else
            ' When the abort check fails, no file is built, but the submission dialog below still
            ' opens.
            If AbortCheckCIS(mlngCurrentCompany) = True Then

                If optAction(0).Checked = True Then
                    lngAction = modEnums.qgAction.qgActionMatch
                Else
                    lngAction = modEnums.qgAction.qgActionVerify
                End If
                Me.Close()
                ' The name uses the global UniqueID. A batched Transmit may leave "_n" in it, so it
                ' is cleared before the name is taken.
                gobjGlobalData.UniqueID = ""
                strXMLFileName = ReturnFBIFileName(gobjGlobalData.FBIType, strCompanyName, mlngCurrentCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)
                ' Check whether the XML file already exists for this company
                If System.IO.File.Exists(strXMLFileName) Then
                    If MsgBox("XML file already exists. Do you wish to overwrite?", vbInformation + vbYesNo) = vbYes Then
                        blnOK = BuildCISXMLFile(objXMLDoc, objGovTalkData, mlngCurrentCompany, -1, strCompanyName, strXMLFileName, lngAction, Nothing)
                    End If
                Else
                    blnOK = BuildCISXMLFile(objXMLDoc, objGovTalkData, mlngCurrentCompany, -1, strCompanyName, strXMLFileName, lngAction, Nothing)
                End If
            End If
        End If

        objSubmission = New frmSubmission
        objSubmission.ShowDialog()
        objSubmission = Nothing

        Return blnOK

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmFBIP451.ScheduleSubmission"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
