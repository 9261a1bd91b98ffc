Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop.Outlook

Imports Microsoft.Office.Interop

Imports Microsoft.VisualBasic.Compatibility


Partial Friend Class frmAbsenceRecording
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region 

	''' <summary>
	''' Kept apart from Dirty: setting it never changes the form state, the mode or the buttons.
	''' </summary>
	Public Property DirtyLeaveDate() As Boolean
		Get

			DirtyLeaveDate = mblnDirtyLeaveDate

		End Get
		Set(ByVal value As Boolean)
		On Error GoTo ErrorHandler
		
		mblnDirtyLeaveDate = value
		
		Exit Property
ErrorHandler: 
		With Err 
			' Only a source still reading NORSAVEL is renamed, so a source set further down the
			' call chain is kept. The error is then raised again to the caller.
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.DirtyLeaveDate (Property Let)"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		End Set
	End Property

	Public Property StartPKEmployee() As Integer
		Get
            'DataType:=Long
            'Purpose: On entry to frmEmployeeInfo this property should be populated with the
            '         pkEmployee, of the employee to edit. If the form is opened in state
            '         qgModificationModeAddNew then this property is ignored
            StartPKEmployee = mlngStartPKEmployee
        End Get
        Set(ByVal value As Integer)
            mlngStartPKEmployee = value
        End Set
	End Property

	Public Property StartMode() As Integer
		Get
            'DataType:=Long
            'Purpose: On entry to frmEmployeeInfo this property should be populated with
            '         the modification mode
            StartMode = mlngStartMode
        End Get
        Set(ByVal value As Integer)
            mlngStartMode = value
        End Set
	End Property

	Public Property ModificationMode() As modEnums.qgModificationModeEnum
		Get
            'DataType:=qgModificationMode
            'Purpose: Show the modification mode that the form is in- read from here
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal value As modEnums.qgModificationModeEnum)
            'Store the new mode
            mlngModificationMode = Value
        End Set
	End Property

	Public Property Populated() As Boolean
		Get
            'DataType:=Boolean
            'Purpose: Show whether the screen has been populated (e.g. with an employee)
            Populated = mblnPopulated
        End Get
        Set(ByVal value As Boolean)
            mblnPopulated = Value
        End Set
	End Property

	Public Property Dirty() As Boolean
		Get
            'DataType:=Boolean
            'Purpose: Set or return whether the information on the page has been amended
            Dirty = mblnDirty
        End Get
        Set(ByVal value As Boolean)
            'Purpose: Show that data on the form has changed and is not yet saved
            On Error GoTo ErrorHandler

            Dim lenCurrentState As frmAbsenceRecording.qgFormStateEnum

            ' Before the screen is populated the new value is dropped: mblnDirty keeps its old
            ' value and the buttons are not refreshed.
            If Me.Populated Then

                ' True selects the modification state and False the default state for
                ' EnableControls.
                If Value Then lenCurrentState = frmAbsenceRecording.qgFormStateEnum.qgFormStateModification Else lenCurrentState = frmAbsenceRecording.qgFormStateEnum.qgFormStateDefault
                ' Clearing Dirty always puts the form into update mode, even if it was in add-new
                ' mode.
                If Not Value Then Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate

                'Set the current property, then update the available buttons etc
                mblnDirty = Value

                EnableControls(lenCurrentState)

            End If

            Exit Property
ErrorHandler: 
            With Err 
                ' As with DirtyLeaveDate, the error goes back to the caller instead of being shown
                ' here.
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.Dirty (Property Let)"
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set
	End Property

	Private Sub cboAbsenceType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAbsenceType.SelectedIndexChanged


		' Any change of absence type counts as an unsaved change. It has no effect until
		' Populated, because the Dirty setter ignores it before then.
		Dirty = True
		SetDefaults()

	End Sub

	Private Sub cboEmployee_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEmployee.SelectedIndexChanged


        'Added to deal with rewritten calendar code
        If Populated Then
            'If employee changes, change current employee recordset
            PopulateCurrentEmployee()

            ' Switching employee puts the buttons back to the default state. mblnDirty is not
            ' changed here.
            Me.EnableControls(qgFormStateEnum.qgFormStateDefault)
        End If

	End Sub

	Private Sub chkAdoption_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAdoption.CheckStateChanged

		' Like stillbirth, this flag marks the record changed only once the screen is populated.
		Dirty = True

	End Sub

	Private Sub chkCertificate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCertificate.CheckStateChanged

	End Sub

	Private Sub chkCertificate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkCertificate.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
        ' A False result sets Cancel, which keeps focus on the checkbox until it validates. The
        ' incoming Cancel value is always overwritten.
        Cancel = Not ValidateControl("chkCertificate")
		eventArgs.Cancel = Cancel

	End Sub

	Private Sub chkEntitlementStopped_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEntitlementStopped.CheckStateChanged

		' Unchecking clears the date and disables it, and that clearing marks the record dirty.
		' Checking only re-enables the date field and does not set Dirty.
		If chkEntitlementStopped.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			mecDateEntitlementStopped.Text = DateEmpty()
			lblDateEntitlementStopped.Enabled = False
			mecDateEntitlementStopped.Enabled = False
			Dirty = True
		Else
			lblDateEntitlementStopped.Enabled = True
			mecDateEntitlementStopped.Enabled = True
		End If
		
	End Sub

	Private Sub chkMATB1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMATB1.CheckStateChanged

		' While Populated is False, a state change neither marks the record dirty nor shows the
		' reminder.
		If Populated Then
            Dirty = True

            ' The reminder appears only on checking, not on unchecking.
            If chkMATB1.CheckState = System.Windows.Forms.CheckState.Checked Then
                'So simple, they forget...
                DisplayInformationMessage("Please keep form MAT B1 provided by the employee")
            End If

		End If
		
	End Sub

	Private Sub chkMATB1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkMATB1.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
        ' Cancel keeps focus on MAT B1 while ValidateControl reports it invalid.
        Cancel = Not ValidateControl("chkMATB1")
		eventArgs.Cancel = Cancel

	End Sub

	Private Sub chkStillBorn_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkStillBorn.CheckStateChanged
        Dirty = True
    End Sub

	Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click

		On Error GoTo ErrorHandler
		
        ModificationActions(qgModificationActionEnum.qgModificationActionAddNew)
		
		Exit Sub
ErrorHandler: 
		With Err 
			' An event handler has no caller to pass the error to, so it is shown to the user here
			' instead of being raised.
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdAddNew_Click"
			DisplayErrorMessage(Err)
		End With
	End Sub

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

		On Error GoTo ErrorHandler
		
        ModificationActions(qgModificationActionEnum.qgModificationActionClose)
		
		Exit Sub
ErrorHandler: 
		With Err 
			' Same rule as Add New: the error is shown, not raised, so a failed close leaves the
			' form open.
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdClose_Click"
			DisplayErrorMessage(Err)
		End With
	End Sub

End Class
