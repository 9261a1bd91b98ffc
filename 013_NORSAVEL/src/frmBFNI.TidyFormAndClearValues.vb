' Releases the form's three object references during cleanup and re-raises any error to the caller
' with a more specific source. The two clear handlers reset all twelve BFNI text boxes to a
' currency-formatted zero, set ControlsCleared and put the form into its modification state.
' Pressing F1 on the form opens help for it.
Option Strict Off
Option Explicit On
Partial Friend Class frmBFNI
	Inherits System.Windows.Forms.Form

	Private Sub TidyForm()
		' Any error is re-raised, not swallowed, so the caller still learns that cleanup failed.
		On Error GoTo TidyForm_Err
		'UPGRADE_NOTE: Object mObjPay may not be destroyed until it is garbage collected.
		mObjPay = Nothing
		'UPGRADE_NOTE: Object mobjPayNI may not be destroyed until it is garbage collected.
		mobjPayNI = Nothing
		'UPGRADE_NOTE: Object mcolEmployeeBFNIs may not be destroyed until it is garbage collected.
		mcolEmployeeBFNIs = Nothing
		Exit Sub

TidyForm_Err:
		With Err()
			' UCase makes the match case-insensitive, so a source of "norsavel" is also renamed to
			' "frmBFNI.TidyForm". Any other source is passed on unchanged.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmBFNI.TidyForm"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
	End Sub

	Private Sub cmdClearNew_Click(ByVal sender As System.Object, ByVal e As EventArgs)
		' Zero is converted to a string and then formatted with the form's currency format, so the
		' cleared boxes use the same display format as the other values.
		_txtBFNI_0.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_1.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_2.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_3.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_4.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_5.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_6.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_7.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_8.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_9.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_10.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_11.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)

		' The flag is set only after all twelve boxes have been reset. The form then switches to
		' modification state.
		ControlsCleared = True
		EnableControls(qgFormStateEnum.qgFormStateModification)
	End Sub

	Private Sub cmdClearValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearValues.Click
		_txtBFNI_0.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_1.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_2.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_3.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_4.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_5.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_6.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_7.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_8.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_9.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_10.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)
		_txtBFNI_11.Text = FormatString(CStr(0#), mstr_CURRENCY_FORMAT)

		ControlsCleared = True
		EnableControls(qgFormStateEnum.qgFormStateModification)
	End Sub

	Private Sub frmBFNI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		'---------------------------------------------------------------------------------------
		'   Description     :   F1 Help option used
		'---------------------------------------------------------------------------------------

		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			' Only F1 is acted on. Every other key passes through untouched.
			ShowHelp(Me)
		End If

	End Sub

	''' <summary>
	''' The clear handlers pass state 1 (modification) to EnableControls.
	''' </summary>
	Private Enum qgFormStateEnum As Integer
		qgFormStateDefault = 0
		qgFormStateModification = 1
	End Enum
End Class
