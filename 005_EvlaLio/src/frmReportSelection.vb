''' <summary>
''' Shows the user which company, employee, or department, division and location the next report
''' will use, and lets them turn this form off for later reports. At load, Initialise fills the
''' label from the tree-view key and node tag held in gobjGlobalData. Ticking or clearing the
''' suppress box at once changes ShowReportSelection on the current user and sets Dirty. Continue
''' saves the user record only when Dirty is set, then closes the form. Errors raised in the helpers
''' are relabelled and passed up, and the Load handler shows them.
''' </summary>
Friend Class frmReportSelection
	Inherits System.Windows.Forms.Form
	'---------------------------------------------------------------------------------------
	' Module    : frmReportSelection
	' DateTime  : 13/01/2005 20:10
	' Purpose   : Provides user with an abitrary suppressable form on which to display the -
	'             current report selcetion information
	'---------------------------------------------------------------------------------------

	'Private CONSTANTS
	'===============================================================================
	Private Const mstr_MODULE_NAME As String = "frmReportSelection"
	'===============================================================================

	'Private VARIABLES
	'===============================================================================
	Private mblnDirty As Boolean

	'Public PROPERTIES
	'===============================================================================
	Public Property Dirty() As Boolean

        Get
            ' Dirty starts False, and only the suppress check box sets it, so Continue writes the
            ' user record only after that box has changed.
            Dirty = mblnDirty
        End Get

        Set(ByVal Value As Boolean)
            On Error GoTo GotError

            mblnDirty = Value

            Exit Property
GotError:
            If UCase(Err.Source) = "EVLALIO" Then
                Err.Source = "frmReportSelection.Dirty (Property Let)"
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End Set

    End Property

	'Private FUNCTIONS/SUBS
	'===============================================================================
    Private Sub chkSuppressForm_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSuppressForm.CheckStateChanged

        'Dirty handled by property let statement
        Me.Dirty = True

        ' ShowReportSelection is always the opposite of the box. Checked means False, so the form
        ' stays hidden for later reports.
        If Me.chkSuppressForm.CheckState = CheckState.Checked Then
            'This ensures Report menu correctly handles change to flag
            gobjGlobalData.CurrentUser.ShowReportSelection = False
        Else
            'This ensures Report menu correctly handles change to flag
            gobjGlobalData.CurrentUser.ShowReportSelection = True
        End If

    End Sub

	Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
		Dim blnOK As Boolean

		On Error GoTo GotError

		' The user object has already been changed in memory by the check-box handler. This call
		' only saves it, under the entity name "User", and its result is not checked.
		If Dirty Then
            'Save the change
            blnOK = gobjVELRERIX.TorteTecUpdateEntity("User", gobjGlobalData.CurrentUser)
		End If

		' The form closes whether or not a save took place.
		Me.Close()

		On Error GoTo 0
		Exit Sub
GotError:
		If UCase(Err.Source) = "EVLALIO" Then
			Err.Source = "frmReportSelection.cmdContinue_Click"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Sub

    Private Sub frmReportSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' EXAMPLE/TEMPLATE INITIALISE SECTION
        On Error GoTo GotError
        Initialise()

		On Error GoTo 0
		Exit Sub
GotError:
		If UCase(Err.Source) = "EVLALIO" Then
			Err.Source = "frmReportSelection.Form_Load"
		End If
        ' Load is the one place where errors are shown to the user. The other procedures here
        ' relabel and re-raise them.
        DisplayErrorMessage(Err)
    End Sub

	Private Function Initialise() As Boolean

        ' EXAMPLE/TEMPLATE INITIALISE SECTION
        On Error GoTo GotError
        DisplayFormIcon(Me, Me.HelpProvider1)
        ' PopulateLabel's return value is ignored, so a False result here does not stop the form
        ' from loading.
        PopulateLabel()
        Initialise = True
		On Error GoTo 0
		Exit Function
GotError:
		If UCase(Err.Source) = "EVLALIO" Then
			Err.Source = "frmReportSelection.Initialise"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

    ''' <summary>
    ''' Picks the label text from the first characters of gobjGlobalData.TreeViewKey: "Com" shows
    ''' the company only, "Emp" shows the company and the employee, and "Level" shows the company
    ''' plus whichever of department, division and location are found. Any other key leaves lblInfo
    ''' unchanged.
    ''' </summary>
    Private Function PopulateLabel() As Boolean

        Dim lngTopNodeLevel As qgDisplayLevelsEnum
        Dim lngTopIndex As Integer
        Dim lngMiddleNodeLevel As qgDisplayLevelsEnum
        Dim lngMiddleIndex As Integer
        Dim lngBottomNodeLevel As qgDisplayLevelsEnum
        Dim lngBottomIndex As Integer
        Dim strDiv As String = ""
        Dim strDep As String = ""
        Dim strLoc As String = ""
        Dim strTemp As String

        On Error GoTo GotError

        ' Only the "Level" branch sets a return value, the result of ExtractLevelsFromTag. The
        ' company and employee branches return False even when they succeed.
        PopulateLabel = False

        If LeftString(gobjGlobalData.TreeViewKey, 3) = "Com" Then
            'Company selected
            Me.lblInfo.Text = "Company : " & gobjGlobalData.CurrentCompany.CompanyName

        ElseIf LeftString(gobjGlobalData.TreeViewKey, 3) = "Emp" Then
            'As tree no longer holds point in time info base information --
            'on currently hi-lighted node - on employee details dialogue
            With gobjGlobalData.CurrentEmployee
                ' Initials from the forenames come before the surname. If there are none, for
                ' example when the forenames are blank, only the surname is shown.
                strTemp = GetInitialsFromName(Trim(.Forenames))
                If strTemp <> "" Then
                    strTemp = strTemp & " " & Trim(.Surname)
                Else
                    strTemp = Trim(.Surname)
                End If
            End With

            Me.lblInfo.Text = "Company : " & gobjGlobalData.CurrentCompany.CompanyName & vbNewLine & vbNewLine & _
                              "Employee : " & strTemp

        ElseIf LeftString(gobjGlobalData.TreeViewKey, 5) = "Level" Then
            'Confirm if current node is a top level - i.e. a terminal element
            PopulateLabel = modselection.ExtractLevelsFromTag(gobjGlobalData.NodeTag, lngTopNodeLevel, lngTopIndex, _
                                                              lngMiddleNodeLevel, lngMiddleIndex, lngBottomNodeLevel, lngBottomIndex)

            'Division, department and location may not be selected - but if they are -
            'their location in the tree should be represented on node.tag
            Call modselection.ReturnDeptDivLoc(CInt(lngTopNodeLevel), lngTopIndex, CInt(lngMiddleNodeLevel), lngMiddleIndex, _
                                               CInt(lngBottomNodeLevel), lngBottomIndex, strDep, strDiv, strLoc)

            ' The level tag is first split into top, middle and bottom level and index pairs,
            ' which ReturnDeptDivLoc turns into names. The three names start empty, so any it does
            ' not fill are left out below.
            strTemp = "Company : " & gobjGlobalData.CurrentCompany.CompanyName

            ' Parts are always added in the order department, division, location, each after a
            ' blank line and a leading space. For example, with only a department named Sales, the
            ' text is the company line, a blank line, then " Department : Sales".
            If Len(strDep) > 0 Then
                strTemp = strTemp & vbNewLine & vbNewLine & " Department : " & strDep
            End If

            If Len(strDiv) > 0 Then
                strTemp = strTemp & vbNewLine & vbNewLine & " Division : " & strDiv
            End If

            If Len(strLoc) > 0 Then
                strTemp = strTemp & vbNewLine & vbNewLine & " Location : " & strLoc
            End If

            Me.lblInfo.Text = strTemp

        End If

        ' Leaving here skips the error block. Errors from the helper calls go to GotError, are
        ' relabelled and are raised to Initialise.
        Exit Function
GotError:
        If UCase(Err.Source) = "EVLALIO" Then
            Err.Source = "frmReportSelection.PopulateLabel"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
End Class
