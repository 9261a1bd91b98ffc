' Edits the proxy details held in gobjGlobalData.CurrentConfiguration: user name, password,
' domain, IP address, port and server. On load the values are copied into the text boxes and
' Populated is set. After that, any text change marks the form Dirty and enables Save and Undo.
' Save checks the IP address, then UpdateData writes the edited configuration as the
' "Configuration" entity inside a gobjVELRERIX transaction, and restores the values held before
' the save if any step fails. Undo reloads the boxes from the configuration object.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class frmProxySettings
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Selects which buttons EnableControls turns on: Default disables Save and Undo, Modification
	''' enables them, and Close stays enabled in both.
	''' </summary>
	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification = 1
	End Enum
	
    Private Const mstr_MODULE_NAME As String = "frmBureauDetails"
	
	Private mblnDirty As Boolean
	''' <summary>
	''' Set by Initialise only after PopulateForm has filled the boxes, so the TextChanged events
	''' raised by that first fill do not mark the form dirty.
	''' </summary>
	Private mblnPopulated As Boolean
	
	
	Public Property Populated() As Boolean
		Get
			
			Populated = mblnPopulated
			
		End Get
		Set(ByVal Value As Boolean)
			
			mblnPopulated = Value
			
		End Set
	End Property
	
	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
			
		End Get
		Set(ByVal Value As Boolean)
			' The error handlers here replace a bare "NORSAVEL" source with the routine name so
			' the report shows where the error arose, then raise it to the caller. Event handlers
			' show it instead, as nothing above them catches it.
			On Error GoTo ErrLabel
			
			' Before the form is populated the value is ignored, so mblnDirty stays False and the
			' buttons stay as PopulateForm left them.
			If Populated Then
				mblnDirty = Value
				' True maps to the Modification state, which enables Save and Undo; False maps to
				' the Default state.
				EnableControls(If(Value, qgFormStateEnum.qgFormStateModification, qgFormStateEnum.qgFormStateDefault))
			End If
			
			Exit Property
			
ErrLabel: 
			
			With Err
				If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.Dirty (Property Let)"
				
				.Raise(Err.Number, .Source, Err.Description)
			End With
			
		End Set
	End Property
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		On Error GoTo ErrLabel
		
		' With no name passed, ValidateControl checks whichever control is active at the moment of
		' the click.
		If ValidateControl Then
			ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)
		End If
		
		Exit Sub
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.cmdSave_Click"
			
			DisplayErrorMessage(Err)
		End With
		
	End Sub
	
	Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click
		On Error GoTo ErrLabel
		
		ModificationActions((modEnums.qgModificationActionEnum.qgModificationActionUndo))
		
		Exit Sub
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.cmdUndo_Click"
			
			DisplayErrorMessage(Err)
		End With
		
	End Sub
	
	Private Sub frmProxySettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.F1 Then ShowHelp(Me)
	End Sub
	
	Private Sub frmProxySettings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrLabel
		
        Call Initialise()
		
		Exit Sub
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.Form_Load"
			
			DisplayErrorMessage(Err)
		End With
		
	End Sub
	
	''' <summary>
	''' Returns True unless the named control, or the active control when no name is given, fails
	''' its check. Only txtIPAddress has a rule, and an empty box passes.
	''' </summary>
	Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
		
		On Error GoTo ErrLabel
		
		Dim lngErrorNumber As Object
		Dim strErrorSource As String
		
		Dim strMessage As String
        Dim vntControlName As String
		Dim vntSplit() As String
		Dim vobjField As Control
		
		Dim lngIndex As Integer
		
		Dim blnValid As Boolean
		
		strMessage = ""
		
		blnValid = True
		
		vobjField = ActiveControl
		
		If vstrControlName <> "" Then
			vntControlName = vstrControlName
		Else
			vntControlName = vobjField.Name
		End If
		
		
		Select Case vntControlName
			
			Case "txtIPAddress"
				If txtIPAddress.Text.Length > 0 Then
					
					If Not txtIPAddress.Text.Contains(".") Then
						DisplayValidationMessage("Invalid IP Address")
						blnValid = False
						' Exit Function leaves the return value at its default of False, so the
						' caller sees the address as invalid.
						Exit Function
					End If
					
					vntSplit = txtIPAddress.Text.Split(".")
					If UBound(vntSplit) <> 3 Then
						DisplayValidationMessage("Invalid IP Address")
						blnValid = False
						Exit Function
					End If
					For lngIndex = 0 To UBound(vntSplit)
						If Not IsNumeric(vntSplit(lngIndex)) Then
							DisplayValidationMessage("Invalid IP Address")
							blnValid = False
						ElseIf CDbl(vntSplit(lngIndex)) > 255 Then
							DisplayValidationMessage("Invalid IP Address")
							blnValid = False
						End If
					Next lngIndex
				End If
		End Select
		
		ValidateControl = blnValid
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.ValidateControl"
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Order matters: the boxes are filled before Populated becomes True, so their TextChanged
	''' events leave the form clean.
	''' </summary>
	Private Function Initialise() As Boolean

		On Error GoTo ErrLabel
		
		Call DisplayFormIcon((Me))

		Call PopulateForm()
		
		Me.Populated = True
				
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.Initialise"
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	Private Sub PopulateForm()

		On Error GoTo ErrLabel
		

        ' Each assignment raises that box's TextChanged handler, which sets Dirty; once Populated
        ' is True, this enables Save and Undo.
        With gobjGlobalData.CurrentConfiguration
            txtUserName.Text = .UserName
            txtPassword.Text = .Password
            txtDomain.Text = .Domain
            txtIPAddress.Text = .IPAddress
            txtPortNumber.Text = CStr(.PortNumber)
            txtServer.Text = .Server
        End With

		' Runs after the assignments so the buttons return to the default state even if those
		' assignments enabled them. This is what lets Undo leave Save and Undo disabled.
		Call EnableControls(qgFormStateEnum.qgFormStateDefault)

		Exit Sub
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.PopulateForm"
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub
	
	Private Function ClearControls() As Boolean
		
		On Error GoTo ErrLabel
		
		ClearControls = True
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.ClearControls"
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Only the two enum values are handled; any other value changes no button.
	''' </summary>
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

		On Error GoTo ErrLabel
		
		Select Case vlngState
			
			Case qgFormStateEnum.qgFormStateDefault
				cmdSave.Enabled = False
				cmdUndo.Enabled = False
                cmdClose.Enabled = True

			Case qgFormStateEnum.qgFormStateModification
				cmdSave.Enabled = True
				cmdUndo.Enabled = True
                cmdClose.Enabled = True


		End Select
		
		Exit Sub
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.EnableControls"
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub
	
	Private Sub ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum)

		On Error GoTo ErrLabel
		
		Select Case vlngAction
            Case modEnums.qgModificationActionEnum.qgModificationActionClose
				Call Me.Close()
            Case modEnums.qgModificationActionEnum.qgModificationActionSave
                ' ModificationSave returns a boxed Boolean. Clearing Dirty on success puts the
                ' buttons back to the default state, while a failed save leaves them enabled so
                ' the user can retry or undo.
                If ModificationSave() = True Then
                    Dirty = False
                End If
			Case modEnums.qgModificationActionEnum.qgModificationActionUndo
				Call ModificationUndo()
			
		End Select
		
		Exit Sub
		
ErrLabel: 


		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.ModificationActions"
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub
	
	''' <summary>
	''' Reloads the boxes from CurrentConfiguration, which UpdateData has restored after any failed
	''' save, so the form shows the last stored values.
	''' </summary>
	Public Function ModificationUndo() As Object

		On Error GoTo ErrLabel
		
		
        Call PopulateForm()
		
		
		ModificationUndo = True
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.ModificationUndo"
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Wraps UpdateData and returns its result as an Object holding a Boolean.
	''' </summary>
	Public Function ModificationSave() As Object
		
		Dim blnOK As Boolean
		
        blnOK = True

        If UpdateData() Then
            blnOK = True
        Else
            blnOK = False
        End If

		ModificationSave = blnOK
				
	End Function
	
	
	''' <summary>
	''' Returns True only when the transaction opens, the configuration is copied and updated, and
	''' the commit succeeds. On a False result it shows the message, if one was set, and restores
	''' the snapshot.
	''' </summary>
	Private Function UpdateData() As Boolean

		On Error GoTo ErrLabel
		
        Dim blnOK As Boolean
		
        Dim strError As String
        Dim vntSaved() As Object
        Dim lngErrNumber As Integer
        Dim strErrSource As String
        Dim strErrDescription As String

        blnOK = False
		strError = ""

        With gobjGlobalData.CurrentConfiguration
            ' The snapshot order is UserName, Password, Domain, IPAddress, Server, PortNumber.
            ' RestoreConfiguration reads the indices in this same order, so both must change
            ' together.
            vntSaved = New Object() {.UserName, .Password, .Domain, .IPAddress, .Server, .PortNumber}
        End With

        ' A True result here also means a transaction is open, which the error handler relies on
        ' when deciding whether to roll back.
        blnOK = gobjVELRERIX.TorteTecBeginTransaction()
		
		If blnOK = True Then
			
			' CurrentConfiguration is edited in place before the write, so after a failed update
			' or a rollback the values held before the save are put back.
			If CopyControlsToConfigObject() Then
				
                If gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration) Then
                    blnOK = True
                Else
                    blnOK = False
					strError = "tblConfiguration could not be updated"
                End If
			End If
            If blnOK = True Then
                If gobjVELRERIX.TorteTecCommitTransaction() = False Then
                    strError = "Failed to commit transaction"
                    blnOK = False
                End If
            Else
                ' The rollback result only sets a message; blnOK is already False on this branch,
                ' so a successful rollback still returns False.
                If gobjVELRERIX.TorteTecRollbackTransaction() = False Then
                    strError = "Failed to rollback the transaction"
                    blnOK = False
                End If
            End If


        Else
            strError = "Failed to open transaction"
		End If
		
		
		' The snapshot is put back whenever the result is False, whether or not a message was set.
		If blnOK = False Then
			If strError <> "" Then DisplayInformationMessage((strError))
			RestoreConfiguration(vntSaved)
		End If
		
		UpdateData = blnOK
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.UpdateData"
			' Number, Source and Description are saved first because the rollback and restore
			' calls below may reset Err. They are written back before the raise.
			lngErrNumber = .Number
			strErrSource = .Source
			strErrDescription = .Description
			If blnOK Then gobjVELRERIX.TorteTecRollbackTransaction()
			' The snapshot is empty when the failure came before it was taken, and then nothing is
			' restored.
			If Not vntSaved Is Nothing Then RestoreConfiguration(vntSaved)
			.Number = lngErrNumber
			.Source = strErrSource
			.Description = strErrDescription
			
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
    ''' <summary>
    ''' Index 4 is Server and index 5 is PortNumber, matching the array built in UpdateData rather
    ''' than the order of the text boxes.
    ''' </summary>
    Private Sub RestoreConfiguration(ByVal vntSaved() As Object)
        With gobjGlobalData.CurrentConfiguration
            .UserName = vntSaved(0)
            .Password = vntSaved(1)
            .Domain = vntSaved(2)
            .IPAddress = vntSaved(3)
            .Server = vntSaved(4)
            .PortNumber = vntSaved(5)
        End With
    End Sub

    ''' <summary>
    ''' Writes the boxes into CurrentConfiguration in place and returns True; any failure is raised
    ''' instead of returning False.
    ''' </summary>
    Function CopyControlsToConfigObject() As Boolean
        On Error GoTo ErrLabel

        Dim blnSucess As Boolean

        With gobjGlobalData.CurrentConfiguration

            .UserName = txtUserName.Text
            .Password = txtPassword.Text
            .Domain = txtDomain.Text
            .IPAddress = txtIPAddress.Text
            .Server = txtServer.Text
            ' CLng raises a conversion error for an empty or non-numeric port box. The handler
            ' re-raises it to UpdateData, where the snapshot is restored.
            .PortNumber = CLng(txtPortNumber.Text)
        End With

        CopyControlsToConfigObject = True

Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.CopyControlsToConfigObject"

            .Raise(Err.Number, .Source, Err.Description)
        End With

        CopyControlsToConfigObject = blnSucess
    End Function

    ''' <summary>
    ''' Fills the same boxes as PopulateForm from CurrentConfiguration but leaves the button state
    ''' unchanged, then returns True.
    ''' </summary>
    Function PopulateControlsforPROXY() As Boolean
        On Error GoTo ErrLabel

        Dim blnSucess As Boolean

        With gobjGlobalData.CurrentConfiguration

            txtUserName.Text = .UserName
            txtPassword.Text = .Password
            txtDomain.Text = .Domain
            txtIPAddress.Text = .IPAddress
            txtServer.Text = .Server
            txtPortNumber.Text = CStr(.PortNumber)
        End With

        PopulateControlsforPROXY = True

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBureauDetails.PopulateControlsforPROXY"

            .Raise(Err.Number, .Source, Err.Description)
        End With

        PopulateControlsforPROXY = blnSucess
    End Function
	
	Private Sub txtIPAddress_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIPAddress.Enter
		
		SelectText(txtIPAddress, 0)
		
	End Sub
	
	
	Private Sub txtIPAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIPAddress.TextChanged
		Dirty = True
	End Sub
	
	Private Sub txtIPAddress_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtIPAddress.Validating
		' Cancelling keeps focus in the box until the address passes ValidateControl or the box is
		' emptied.
		If Not ValidateControl("txtIPAddress") Then e.Cancel = True
	End Sub
	
	Private Sub txtDomain_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDomain.TextChanged
		Dirty = True
	End Sub
	
	Private Sub txtPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
		Dirty = True
	End Sub
	
	
	Private Sub txtUserName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged
		Dirty = True
	End Sub
	
	
	Private Sub txtServer_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.Enter
		SelectText(txtServer, 0)
	End Sub

	Private Sub txtServer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.TextChanged
		Dirty = True
	End Sub
	
	Private Sub txtPortNumber_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPortNumber.Enter
		SelectText(txtPortNumber, 0)
	End Sub
	
	
	''' <summary>
	''' The key goes to ValidDigit as its character code, and the returned code replaces the typed
	''' key. A returned 0 marks the key as handled, so nothing is typed into the box.
	''' </summary>
	Private Sub txtPortNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPortNumber.KeyPress
		Dim KeyAscii As Short = Asc(e.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, False)
		e.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			e.Handled = True
		End If
	End Sub
	
	
	Private Sub txtPortNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPortNumber.TextChanged
		Dirty = True
	End Sub
	
	Private Sub txtPortNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPortNumber.Validating
		' The Cancel flag is read before FormatNumber_Renamed and written back afterwards, so the
		' formatting call leaves the focus change as it was.
		Dim Cancel As Boolean = e.Cancel
        FormatNumber_Renamed(txtPortNumber, 0)
		e.Cancel = Cancel
	End Sub
	
End Class
