' Lets the user pick a date range and one or more companies from a list, then builds submission
' XML for each selected company. Load runs Initialise, which sets captions and defaults from
' P45Type, disables the build button and fills the list. The selection buttons and list changes
' then turn that button on or off. The date boxes are checked through ValidateControl on
' Validating. The build click loops over the selected companies, calling PrepareXML and then
' BuildP45 with the shared fields mlngCurrentCompany and mstrCompany. When several companies are
' selected and any fail, it runs a validation report and then deletes those companies'
' EOYValidation rows.
Option Strict Off
Option Explicit On
Imports VELRERIX

Friend Class frmFBIP451
    Inherits System.Windows.Forms.Form
	
	Const mstr_MODULE_NAME As String = "frmFBIP451"
	
	''' <summary>
	''' False while Initialise runs, so SelectedIndexChanged raised by filling the list cannot
	''' enable the build button.
	''' </summary>
	Dim mblnPopulated As Boolean
	Private mlngModificationMode As Integer
	Private mcolCompanys As clsCompanys
	Private mobjCompany As clsCompany
	''' <summary>
	''' Set by list selection changes and again for each company inside the build loop; passed to
	''' BuildP45.
	''' </summary>
	Dim mlngCurrentCompany As Integer
	Private mblnValidationPassed As Boolean
	Private mstrCompany As String
	''' <summary>
	''' Must be set before the form loads, because SetDefaults reads it to choose captions and
	''' gobjGlobalData.FBIType; it is also passed to BuildP45.
	''' </summary>
	Private mlngP45Type As qgFBIType
	Public Property P45Type As qgFBIType
		Get
			P45Type = mlngP45Type
		End Get
		Set(ByVal value As qgFBIType)
			mlngP45Type = value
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
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns False when a non-empty date box does not hold a real date. The caller's Validating
    ''' handler then cancels, so focus stays in the box.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
        On Error GoTo PROC_ERR
		
		Dim mblnOK As Boolean
		Dim mstrControlName As String
		Dim mstrDateEntered As String
		Dim mobjControl As System.Windows.Forms.Control
		
		mblnOK = True
		
		mobjControl = Me.ActiveControl
		
        ' An empty name means the active control is checked. If there is no active control,
        ' reading its Name raises an error, which PROC_ERR re-raises.
        If vstrControlName <> "" Then
            mstrControlName = vstrControlName
		Else 
			mstrControlName = mobjControl.Name
		End If
		
		Select Case mstrControlName
			Case "mecFromDate"
                ' A box still equal to the empty mask passes, so a blank date is accepted here.
                If mecFromDate.Text <> DateEmpty() Then
                    mstrDateEntered = mecFromDate.Text
                    ' Rebuilds the dd/mm/yyyy mask text year first: characters 7-10, then 4-5,
                    ' then 1-2, joined by DateSeparator. IsDate then judges year, month and day in
                    ' that order.
                    mstrDateEntered = RightString(mstrDateEntered, 4) & DateSeparator() & Mid(mstrDateEntered, 4, 2) & DateSeparator() & LeftString(mstrDateEntered, 2)
                    If Not IsDate(mstrDateEntered) Then
                        DisplayValidationMessage("Invalid Date")
                        ' Selects the text so the user can retype the rejected date at once.
                        SelectMaskedEditText(mecFromDate, 0)
                        mblnOK = False
                    End If
                End If
			Case "mecToDate"
                If mecToDate.Text <> DateEmpty() Then
                    mstrDateEntered = mecToDate.Text
                    mstrDateEntered = RightString(mstrDateEntered, 4) & DateSeparator() & Mid(mstrDateEntered, 4, 2) & DateSeparator() & LeftString(mstrDateEntered, 2)
                    If Not IsDate(mstrDateEntered) Then
                        DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecToDate, 0)
                        mblnOK = False
                    End If
                End If
		End Select
		
		ValidateControl = mblnOK
		
PROC_EXIT: 
		Exit Function

PROC_ERR: 
		' The source is renamed only for errors raised in NORSAVEL itself, so a deeper source is
		' kept when the error is re-raised to the caller.
		If UCase(Err.Source) = "NORSAVEL" Then
                Err.Source = "frmFBIP451.ValidateControl"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Resume PROC_EXIT
		
	End Function
	
	''' <summary>
	''' Processes each selected company in list order. A failure in one company does not stop the
	''' others when more than one is selected; failures are counted and reported after the loop.
	''' </summary>
	Private Sub cmdBuildXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBuildXML.Click
		
		Dim mblnSuccessful As Boolean
		Dim lngErrorCount As Integer
		Dim mobjItem As DataItem
		Dim mobjXmlDoc As MSXML2.DOMDocument30
		Dim mobjGovtTalkData As clsGovTalkData
		Dim mstrError As String
		
		Dim mlngBuildResult As Integer
		Dim mstrCompanyList As String
		Dim mlngCompanyCountForEOYValidationDeletion As Integer
		Dim mintPreviousYearSelected As Integer
		Dim mblnXmlBuilt As Boolean
		
		Dim i As Integer
        Dim mblnHasErrorPreparingFBIXml As Boolean

        mobjXmlDoc = Nothing
        mobjGovtTalkData = Nothing
		
		mstrError = ""
		mstrCompanyList = ""
		
		For i = 0 To lstCompany.Items.Count - 1
			If lstCompany.GetSelected(i) Then
				
				mobjItem = lstCompany.Items.Item(i)
				mlngCurrentCompany = mobjItem.ID
				
				' The display text, which is the client number or the company name depending on
				' how PopulateCompanyList added the item.
				mstrCompany = GetItemStringNET(lstCompany, i)
				' Builds a comma-terminated list of IDs; for IDs 4 and 9 it becomes "4,9,".
				mstrCompanyList = mstrCompanyList & mlngCurrentCompany & ","
				
				mobjItem = lstCompany.Items.Item(i)
                ' PrepareXML returns True on success, so a False result marks this company as
                ' failed. The selection count is passed so it can tell single runs from batch
                ' runs.
                mblnHasErrorPreparingFBIXml = Not PrepareXML(mobjItem.ID, lstCompany.SelectedItems.Count)

                If mblnHasErrorPreparingFBIXml Then
                    ' With a single selection a preparation failure closes the form. With several
                    ' selections the error is counted and the loop goes on.
                    If lstCompany.SelectedItems.Count = 1 Then
                        'single company, go back to main screen
                        Me.Close()
                    Else
                        'do not let preparing fbi xml file break the loop, keep going.
                        'XML file building will error and we will report these errors at the end.
                        lngErrorCount = lngErrorCount + 1
                    End If
                Else
                    mobjItem = lstCompany.Items.Item(i)
                    mlngCurrentCompany = mobjItem.ID

                    ' A fresh report values object for each company, carrying the two boxes' dates
                    ' reformatted as mm/dd/yyyy.
                    gObjReportValues = New clsReportValues

                    With gObjReportValues
                        .DateFrom = FormatString(mecFromDate.Text, "mm/dd/yyyy")
                        .DateTo = FormatString(mecToDate.Text, "mm/dd/yyyy")
                    End With

                ' The test flag is read from the checkbox for each company; the checkbox is only
                ' visible on developer machines.
                If chkTestWebsite.CheckState = CheckState.Checked Then
                    gobjGlobalData.FBITest = True
                Else
                    gobjGlobalData.FBITest = False
                End If

                mintPreviousYearSelected = 0

                ' Several arguments carry state into BuildP45, including the shared document, the
                ' error text and the error count. mblnXmlBuilt records whether any company
                ' succeeded.
                mblnSuccessful = BuildP45(mobjXmlDoc, mobjGovtTalkData, mlngBuildResult, mstrError, mlngCurrentCompany, mstrCompany, mintPreviousYearSelected, P45Type, lngErrorCount, lstCompany.SelectedItems.Count)
                    If mblnSuccessful Then
                        mblnXmlBuilt = True
                    End If
                End If
            End If
        Next i
        'mstrCompanyList has the ids of the selected companies
        If lstCompany.SelectedItems.Count > 1 Then
            If lngErrorCount > 0 Then
                '1 or more companies failed to have xml built
                mstrCompanyList = LeftString(mstrCompanyList, Len(mstrCompanyList) - 1)
                'run the report for the selected companies
                Call RunEOYValidationReportForAllCompanies(mstrCompanyList)
                'now remove the validation entries of each company in the string
                Do While Not Len(mstrCompanyList) = 0
                    ' The loop ends only when GetNextStr has consumed the list, so it must shorten
                    ' its first argument on each call.
                    mlngCompanyCountForEOYValidationDeletion = GetNextStr(mstrCompanyList, ",")
                    ' Deletion follows the report run, so the report can still read each company's
                    ' EOYValidation rows first.
                    gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", mlngCompanyCountForEOYValidationDeletion)
                Loop
            End If
            If mblnXmlBuilt Then
                DisplayValidationMessage("XML built - preview from within the FBI scheduler")
            End If
        End If
    End Sub
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub
	
	Private Sub frmFBIP451_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub
	
	''' <summary>
	''' Errors are shown to the user instead of re-raised, because a Load handler has no caller to
	''' pass them to.
	''' </summary>
	Private Sub frmFBIP451_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo PROC_ERR
		
		Call Initialise()

PROC_EXIT:
		Exit Sub

PROC_ERR: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmFBIP451.Form_Load"
		End If
		Call DisplayErrorMessage((Err))
		Resume PROC_EXIT
		
	End Sub
	
	''' <summary>
	''' Enter and GotFocus both select from position 0, so the whole date is replaced by typing
	''' however the box is reached.
	''' </summary>
	Private Sub mecFromDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecFromDate.Enter
		SelectMaskedEditText(mecFromDate, 0)
	End Sub
	
	''' <summary>
	''' Copies the incoming Cancel value so an earlier cancel is kept. It is only ever set to True
	''' here, never cleared.
	''' </summary>
	Private Sub mecFromDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecFromDate.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not ValidateControl("mecFromDate") Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Order matters: EnableControls disables the build button before PopulateCompanyList selects
	''' the first item. That selection leaves the button off because Populated is still False.
	''' </summary>
	Private Function Initialise() As Boolean
		
		On Error GoTo PROC_ERR
		
		Populated = False
		
        DisplayFormIcon(Me)
		
		Call SetDefaults()
		Call EnableControls()
		Call PopulateCompanyList()
		
		Populated = True
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmFBIP451.Initialise"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Resume PROC_EXIT
		
	End Function
	
	''' <summary>
	''' Both dates default to today. The function returns Ok, which nothing in the body changes from
	''' False.
	''' </summary>
	Public Function SetDefaults() As Object
		
		Dim Mydate As Date
		Dim Ok As Boolean
		
		Mydate = Today
		Ok = False
		
        ' Any P45Type other than qgFBIP451 takes the P453 captions and sets the global type to
        ' qgFBIP453.
        If P45Type = qgFBIType.qgFBIP451 Then
            Me.Text = "Select P45(1) 's for Submission"
			fraLeavers.Text = "Leavers betweeen (Inclusive)"
			gobjGlobalData.FBIType = qgFBIType.qgFBIP451
		Else
			Me.Text = "Select P45(3) 's for Submission"
			fraLeavers.Text = "Starters betweeen (Inclusive)"
			gobjGlobalData.FBIType = qgFBIType.qgFBIP453
		End If
		
		mecFromDate.Text = FormatString(CStr(Mydate), "dd/mm/yyyy")
		mecToDate.Text = FormatString(CStr(Mydate), "dd/mm/yyyy")
		
		' The test checkbox is shown and pre-checked only when the fixed developer folder exists
		' on this machine.
		If System.IO.Directory.Exists("C:\TALMEVIK Developer") = True Then
			Me.chkTestWebsite.Visible = True
			chkTestWebsite.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			chkTestWebsite.Visible = False
		End If
		
		SetDefaults = Ok
		
	End Function
	
	''' <summary>
	''' The build button starts off until the user changes the selection or uses a selection button.
	''' </summary>
	Private Sub EnableControls()
		
		On Error GoTo PROC_ERR
		
		cmdBuildXML.Enabled = False
		
PROC_EXIT: 
		Exit Sub
		
PROC_ERR: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmFBIP451.EnableControls"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Resume PROC_EXIT
		
	End Sub
	
	Private Sub mecToDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecToDate.GotFocus
		SelectMaskedEditText(mecToDate, 0)
	End Sub
	
	Private Sub mecToDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecToDate.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not ValidateControl("mecToDate") Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Shows a wait cursor while loading and restores the saved cursor at PROC_EXIT.
	''' </summary>
	Private Sub PopulateCompanyList()
		
		'---------------------------------------------------------------
		'Populate the company list box and set current company
		'---------------------------------------------------------------
		
		On Error GoTo PROC_ERR
		
		Dim mblnOK As Boolean
		Dim lngCount As Integer
		Dim objCursor As System.Windows.Forms.Cursor
		
		objCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		mcolCompanys = New clsCompanys
		
		mblnOK = ReturnCompaniesUserCanView(mcolCompanys)
		
		'Load the company list
		With lstCompany
			.Items.Clear()
			
			For	Each mobjCompany in mcolCompanys.CollectionObj
				' RTIEnabled companies are left out of the list.
				If Not mobjCompany.RTIEnabled Then
                    ' Shows the client number only when the global flag is set and the number is
                    ' non-empty; otherwise the company name is shown.
                    If gobjGlobalData.CompanyClientCode And Len(mobjCompany.ClientNumber) > 0 Then
                        .Items.Add(New DataItem(mobjCompany.PKCompany, mobjCompany.ClientNumber))
                    Else
                        .Items.Add(New DataItem(mobjCompany.PKCompany, mobjCompany.CompanyName))
                    End If
				End If
					
					
				' Every company examined counts, skipped ones included. With a limit of 3 where
				' the first company is RTIEnabled, only two are listed. A limit of 0 is never
				' matched, so all companies are examined.
				lngCount = lngCount + 1
				If lngCount = gobjGlobalData.CurrentUser.SelectNumberOfCompanies Then
					Exit For
				End If
			Next mobjCompany
			
			If .Items.Count > 0 Then
				' Raises SelectedIndexChanged, which records mlngCurrentCompany but leaves the
				' build button disabled while Populated is False.
				.SelectedIndex = 0
			End If
			
		End With
		
		If mcolCompanys.Count > 0 Then
			' The loop leaves mobjCompany at the last company examined, so it is reset to the
			' collection's first item, using 1-based indexing.
			mobjCompany = mcolCompanys.Item(1)
		End If
		
PROC_EXIT: 
		System.Windows.Forms.Cursor.Current = objCursor
		Exit Sub
		
PROC_ERR: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmFBIP451.PopulateCompanyList"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Resume PROC_EXIT
		
	End Sub
	
	''' <summary>
	''' Clears every selection and disables the build button directly.
	''' </summary>
	Private Sub cmdDeselectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeselectAll.Click
		
		On Error GoTo PROC_ERR
		
		Dim i As Integer
		
		For i = 0 To lstCompany.Items.Count - 1
			lstCompany.SetSelected(i, False)
		Next i
		cmdBuildXML.Enabled = False
		
PROC_EXIT: 
		Exit Sub
		
PROC_ERR: 
		' These handlers compare the source with the application title, not the fixed "NORSAVEL"
		' string used elsewhere.
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = "frmFBIP451.cmdDeselectAll_Click"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Resume PROC_EXIT
		
	End Sub
	
	''' <summary>
	''' Flips each item's selection, then lets EnableCompanyList decide the button from what is now
	''' selected.
	''' </summary>
	Private Sub cmdInverseSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInverseSelection.Click
		
		On Error GoTo PROC_ERR
		
		Dim i As Integer
		
		For i = 0 To lstCompany.Items.Count - 1
			If Not lstCompany.GetSelected(i) Then
				lstCompany.SetSelected(i, True)
			Else
                lstCompany.SetSelected(i, False)
			End If
			
		Next i
		
		EnableCompanyList()
		
PROC_EXIT: 
		Exit Sub
		
PROC_ERR: 
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = "frmFBIP451.cmdInverseSelection_Click"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Resume PROC_EXIT
		
	End Sub
	
	Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click
		
		On Error GoTo PROC_ERR
		
		Dim i As Integer
		
		For i = 0 To lstCompany.Items.Count - 1
			lstCompany.SetSelected(i, True)
		Next i
		cmdBuildXML.Enabled = True
		
PROC_EXIT: 
		Exit Sub
		
PROC_ERR: 
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = "frmFBIP451.cmdSelectAll_Click"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Resume PROC_EXIT
		
	End Sub
	
	''' <summary>
	''' Enables the build button when at least one item is selected. The loop repeats the same check
	''' once per item, so an empty list leaves it disabled.
	''' </summary>
	Private Sub EnableCompanyList()
		
		On Error GoTo PROC_ERR
		
		Dim i As Integer
		
		cmdBuildXML.Enabled = False
		
		For i = 1 To lstCompany.Items.Count
			If lstCompany.SelectedItems.Count > 0 Then
                cmdBuildXML.Enabled = True
            End If
		Next i
		
PROC_EXIT: 
		Exit Sub
		
PROC_ERR: 
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = "frmFBIP451.EnableCompanyList"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		Resume PROC_EXIT
		
	End Sub
	
    ''' <summary>
    ''' With several items selected, SelectedIndex is the lowest selected index, so
    ''' mlngCurrentCompany tracks that item. The build loop later resets it for each company.
    ''' </summary>
    Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged
		
		On Error GoTo PROC_ERR
		
		Dim mobjItem As DataItem
		
        Dim mobjCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
	
		
		If lstCompany.SelectedIndex >= 0 Then
			mobjItem = lstCompany.Items.Item(lstCompany.SelectedIndex)
			mlngCurrentCompany = mobjItem.ID
		End If

        ' Clicks before Initialise finishes do not enable the button; after that, any change
        ' enables it, even if the change clears the selection.
        If Populated Then
            cmdBuildXML.Enabled = True
        End If

PROC_EXIT:
        System.Windows.Forms.Cursor.Current = mobjCursor
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmFBIP451.lstCompany_Click"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Resume PROC_EXIT

	End Sub
	
	Private Sub mecFromDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecFromDate.MaskInputRejected
		
	End Sub
	
	Private Sub mecFromDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecFromDate.GotFocus
		
		SelectMaskedEditText(mecFromDate, 0)
		
	End Sub
	
	Private Sub mecToDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecToDate.MaskInputRejected
		
	End Sub
End Class
