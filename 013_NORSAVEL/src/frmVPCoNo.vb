' Shows a dialog where the user picks a company from a combo box and can tick an apply-to-all box,
' then stores both choices in shared global data. Load runs Initialise, which fills the combo and
' then sets Populated. After that, setting Dirty switches the buttons through EnableControls. On
' OK, ValidateControl runs, then ModificationActions calls ModificationSave, which writes to
' gobjGlobalData and clears Dirty. Callers read Cancelled once the dialog hides to tell whether it
' was closed or cancelled.
Option Strict Off
Option Explicit On
Friend Class frmVPCoNo
	Inherits System.Windows.Forms.Form

	Private mlngModificationMode As qgModificationModeEnum
	''' <summary>
	''' Changes only through the Dirty setter, and only once Populated is True.
	''' </summary>
	Private mblnDirty As Boolean
	''' <summary>
	''' Stays False while Initialise fills the controls, so setting Dirty during loading has no
	''' effect.
	''' </summary>
	Private mblnPopulated As Boolean
	''' <summary>
	''' Set True by the Cancel button and by FormClosed. OK only hides the form, so FormClosed does
	''' not fire on that path and Cancelled is left as it was.
	''' </summary>
	Private mblnCancelled As Boolean

	'** Module level constants used to identify the current
	'** module for error handling purposes.

	Private Const mstr_MODULE_NAME As String = "frmVPCoNo"

	'* Form enumeration to hold qgFormStateEnum

	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification = 1
	End Enum

	Public Property ModificationMode() As qgModificationModeEnum
		Get
			'*READ      ModificationMode property
			ModificationMode = mlngModificationMode
		End Get
		Set(ByVal Value As qgModificationModeEnum)
			'*WRITE     ModificationMode property
			mlngModificationMode = Value
		End Set
	End Property

	Public Property Populated() As Boolean
		Get
			'*READ      Populated property
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			'*WRITE     Populated property
			mblnPopulated = Value
		End Set
	End Property

	Public Property Cancelled() As Boolean
		Get
			'*READ      Cancelled property
			Cancelled = mblnCancelled
		End Get
		Set(ByVal Value As Boolean)
			'*WRITE     Cancelled property
			mblnCancelled = Value
		End Set
	End Property

	Public Property Dirty() As Boolean
		Get
			'*READ      Dirty Flag
			Dirty = mblnDirty
		End Get
		Set(ByVal Value As Boolean)
			Dim vntFormState As qgFormStateEnum
			'*WRITE     Dirty Flag
			On Error GoTo ErrHandler
			' Before population this setter changes nothing, not even mblnDirty.
			If Populated Then
				If Value Then
					vntFormState = qgFormStateEnum.qgFormStateModification
				Else
					vntFormState = qgFormStateEnum.qgFormStateDefault
					' Clearing Dirty after population also puts the form in update mode and leaves
					' OK disabled, as the default state in EnableControls sets.
					Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
				End If
				mblnDirty = Value
				Call EnableControls(vntFormState)
			End If

			Exit Property
ErrHandler:
			Dim objError As ErrObject
			objError = Err
			' Only errors whose source is still the bare project name, in any case, get this
			' member's name. An error already stamped by an inner routine passes through
			' unchanged, so the deepest location is kept.
			If UCase(objError.Source) = "NORSAVEL" Then
				objError.Source = mstr_MODULE_NAME & ".Dirty (Property Let)"
			End If

			objError.Raise(Err.Number, objError.Source, Err.Description)

			objError = Nothing
		End Set
	End Property

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error GoTo ErrHandler
		Call ModificationActions(qgModificationActionEnum.qgModificationActionClose)
		Exit Sub
ErrHandler:
		Dim objError As ErrObject
		objError = Err
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = mstr_MODULE_NAME & ".cmdCancel_Click"
		End If
		' Event handlers end the chain by showing the error, while the private routines re-raise
		' it to their caller.
		DisplayErrorMessage(Err)
		objError = Nothing
	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		On Error GoTo ErrHandler
		' The Me.Hide below runs whether or not validation passes; a failed check only skips the
		' save.
		If ValidateControl Then
			Call ModificationActions(qgModificationActionEnum.qgModificationActionSave)
		End If
		'**DOES NOT RAISE LOSTFOCUS EVENT
		Me.Hide()
		Exit Sub
ErrHandler:
		Dim objError As ErrObject
		objError = Err
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = mstr_MODULE_NAME & ".cmdOK_Click"
		End If
		DisplayErrorMessage(Err)
		objError = Nothing
	End Sub

	Private Sub frmVPCoNo_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Me.Cancelled = True
	End Sub

	Private Sub frmVPCoNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' F1 opens help. This depends on the form seeing key events before its child controls do.
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			ShowHelp(Me)
		End If
	End Sub

	Private Sub frmVPCoNo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrHandler
		Call Initialise()

		Exit Sub
ErrHandler:
		Dim objError As ErrObject
		objError = Err
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = mstr_MODULE_NAME & ".Form_Load"
		End If
		DisplayErrorMessage(Err)
		objError = Nothing
	End Sub

	Private Function Initialise() As Boolean

		On Error GoTo ErrHandler

		' Cleared first so that any Dirty changes made while the combo fills are ignored.
		Populated = False

		'Display the company icon
		DisplayFormIcon(Me)

		'Populate Form Controls
		Call PopulateForm()

		' Reached only if PopulateForm raised no error; on error, Populated stays False.
		Populated = True

		Exit Function
ErrHandler:
		Dim objError As ErrObject
		objError = Err
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = mstr_MODULE_NAME & ".Initialise"
		End If
		objError.Raise(Err.Number, objError.Source, Err.Description)
		objError = Nothing
	End Function

	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
		'* Enable Function Buttons according to current state
		On Error GoTo ErrHandler
		' Cancel stays enabled in both states. OK is enabled only in modification state, for
		' example after Dirty is set True.
		Select Case vlngState
			Case qgFormStateEnum.qgFormStateDefault
				cmdOK.Enabled = False
				cmdCancel.Enabled = True
			Case qgFormStateEnum.qgFormStateModification
				cmdOK.Enabled = True
				cmdCancel.Enabled = True
		End Select
		Exit Sub
ErrHandler:
		Dim objError As ErrObject
		objError = Err
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = mstr_MODULE_NAME & ".EnableControls"
		End If
		objError.Raise(Err.Number, objError.Source, Err.Description)
		objError = Nothing
	End Sub

	Private Sub PopulateForm()
		'Populate Company Combobox
		On Error GoTo ErrHandler

		Call PopulateCompanyCombo(Me.cboCompany)
		Exit Sub
ErrHandler:
		Dim objError As ErrObject
		objError = Err
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = mstr_MODULE_NAME & ".PopulateForm"
		End If
		objError.Raise(Err.Number, objError.Source, Err.Description)
		objError = Nothing
	End Sub

	Private Function ValidateControl() As Boolean
		On Error GoTo ErrHandler
		Dim blnOK As Boolean
		Dim strStartConfirm As String

		' The company combo is the only check, and a blank Text counts as no selection.
		blnOK = True 'Initialise variable
		'Company Combo
		If cboCompany.Text = "" Then
			strStartConfirm = "You must select a company"
			DisplayWarningMessage(strStartConfirm)
			blnOK = False
		End If
		ValidateControl = blnOK
		Exit Function
ErrHandler:
		Dim objError As ErrObject
		objError = Err
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = mstr_MODULE_NAME & ".ValidateControl"
		End If
		objError.Raise(Err.Number, objError.Source, Err.Description)
		objError = Nothing
	End Function

	Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
		'* Deal with modification mode changes
		On Error GoTo ErrHandler
		Select Case vlngAction
			Case qgModificationActionEnum.qgModificationActionClose 'CANCEL
				Me.Hide()
				Me.Cancelled = True
			Case qgModificationActionEnum.qgModificationActionSave 'SAVE
				' ModificationSave currently always returns True, so after a save Dirty is always
				' cleared.
				If Me.ModificationSave = True Then
					Me.Dirty = False
				End If
		End Select
		Exit Sub
ErrHandler:
		Dim objError As ErrObject
		objError = Err
		If UCase(objError.Source) = "NORSAVEL" Then
			objError.Source = mstr_MODULE_NAME & ".ModificationActions"
		End If
		objError.Raise(Err.Number, objError.Source, Err.Description)
		objError = Nothing
	End Sub

	Public Function ModificationSave()
		Dim blnSuccess As Boolean
		Dim objItem As DataItem

		blnSuccess = True
		' Reads the item at the selected index and casts it to DataItem, so every combo entry must
		' be a DataItem.
		objItem = CType(Me.cboCompany.Items(Me.cboCompany.SelectedIndex), DataItem)

		'Save the selected company code
		gobjGlobalData.VPCompanyId = CInt(objItem.ID)

		' Only a full Checked state sets apply-all; Unchecked and Indeterminate both store False.
		If Me.chkCoALL.CheckState = System.Windows.Forms.CheckState.Checked Then
			gobjGlobalData.VPCompanyApplyAll = True
		Else
			gobjGlobalData.VPCompanyApplyAll = False
		End If
		ModificationSave = blnSuccess
	End Function

End Class
