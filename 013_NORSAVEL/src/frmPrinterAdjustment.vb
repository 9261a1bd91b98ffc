' Lets the user set left and top margin offsets for the current report on a chosen printer, and
' stores them as a PrinterReport record. On load, Initialise adds any newly installed printers to
' the printer table and fills both combo boxes with offsets in steps of 0.001.
' PopulatePrinterAdjustment then picks the printer (the default one, or the current user's printer
' for this report), loads any existing offsets, and chooses insert or update mode. Editing either
' combo sets Dirty, which enables Save. cmdSave runs ModificationActions and ModificationSave,
' which insert, update or delete the record, and the form closes only once a successful save has
' cleared Dirty. Errors are tagged with this module's name and re-raised up to the event handlers,
' which display them.
Option Strict Off
Option Explicit On

Imports VELRERIX.clsQTACBL
Imports System.ComponentModel
Imports System.Drawing.Printing

Friend Class frmPrinterAdjustment
	Inherits System.Windows.Forms.Form
	' Class objects
	Private mblnDirty As Boolean
	Private mblnPopulated As Boolean
	''' <summary>
	''' The stored PrinterReport matched in PopulatePrinterAdjustment. It is set only when a record
	''' exists for the chosen printer and report, which is also when ModificationMode becomes
	''' update, so ModificationSave only uses it in update mode.
	''' </summary>
	Private mobjPrinterReport As VELRERIX.clsPrinterReport
	Private mlngModificationMode As qgModificationModeEnum
	''' <summary>
	''' Key of the printer whose adjustment is edited. It starts as the default printer's key and
	''' may be replaced by the current user's printer for this report; it is used both for matching
	''' records and for new ones.
	''' </summary>
	Private mlngFKPrinter As Integer
	''' <summary>
	''' Key of the report identified from gObjReportValues.ReportId, filled in
	''' PopulatePrinterAdjustment and written into new records.
	''' </summary>
	Private mlngFKReport As Integer
	''' <summary>
	''' Only decides whether the Save button is enabled; see EnableControls.
	''' </summary>
	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification = 1
	End Enum


	Const mstr_MODULE_NAME As String = "frmPrinterAdjustment"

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


	Public Property Dirty() As Boolean
		Get
			Dirty = mblnDirty
		End Get
		Set(ByVal Value As Boolean)

			' The setter keeps the Save button in step with the flag, so True enables it and False
			' disables it. Every change handler on the combos sets this, so any edit, including
			' one made in code, enables Save.
			Dim lngControlState As qgFormStateEnum

			On Error GoTo ErrHandler

			If Value Then
				lngControlState = qgFormStateEnum.qgFormStateModification
			Else
				lngControlState = qgFormStateEnum.qgFormStateDefault
			End If

			mblnDirty = Value

			EnableControls((lngControlState))

			Exit Property

' The source is overwritten only while it still reads NORSAVEL, compared case-insensitively. The
' first handler to catch an error therefore records its location, and outer handlers leave it
' alone before re-raising.
ErrHandler:
			With Err
				If UCase(.Source) = "NORSAVEL" Then
					.Source = mstr_MODULE_NAME & ".Dirty (Property Let)"
				End If
				.Raise(.Number, .Source, .Description)
			End With

		End Set
	End Property


	Private Sub cboLeft_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLeft.SelectedIndexChanged
		Dirty = True
	End Sub

	Private Sub cboLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLeft.TextChanged
		Dirty = True
	End Sub

	Private Sub cboLeft_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboLeft.Validating
		' Cancelling keeps focus in the combo until ValidateControl accepts the text; the incoming
		' Cancel value is kept when validation passes.
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not ValidateControl((cboLeft.Name)) Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub


	Private Sub cboTop_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTop.TextChanged
		Dirty = True
	End Sub

	Private Sub cboTop_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTop.SelectedIndexChanged
		Dirty = True
	End Sub

	Private Sub cboTop_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboTop.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not ValidateControl((cboTop.Name)) Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub


	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		Dim SaveCursor As System.Windows.Forms.Cursor
		On Error GoTo ErrHandler

		SaveCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		ModificationActions(qgModificationActionEnum.qgModificationActionSave)
		System.Windows.Forms.Cursor.Current = SaveCursor
		' Dirty is cleared only when ModificationSave reports success, so a value still True here
		' means the save failed; the form then stays open with the user's values.
		If Dirty Then
			DisplayWarningMessage("The printer adjustment could not be saved. ")
			Exit Sub
		End If
		Me.Close()

		Exit Sub
ErrHandler:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".cmdSave_Click"
			End If
			DisplayErrorMessage(Err)
		End With

	End Sub

	Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
		' Index 2000 and index 1000 are the 0.000 entries of the two lists built by PopulateForm.
		' Changing SelectedIndex fires SelectedIndexChanged, so a reset marks the form dirty and
		' enables Save, letting a zero offset be saved, which deletes an existing record.
		If gObjReportValues.ReportId = 33 Then
			cboLeft.SelectedIndex = 2000
			cboTop.SelectedIndex = 2000
		Else
			cboLeft.SelectedIndex = 1000
			cboTop.SelectedIndex = 1000
		End If
	End Sub


	Private Sub frmPrinterAdjustment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			ShowHelp(Me)
		End If
	End Sub


	Private Sub frmPrinterAdjustment_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrHandler

		' Load errors are shown here rather than re-raised, because this event handler is the top
		' of the call chain.
		Initialise()

		Exit Sub
ErrHandler:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".Form_Load"
			End If
			DisplayErrorMessage(Err)
		End With
	End Sub


	Private Function Initialise() As Boolean

		On Error GoTo ErrHandler

		DisplayFormIcon(Me)

		Me.Text = "Printer Adjustment "
		SaveDefaultPrinter()

		lblDefaultPrinter.Text = gobjGlobalData.Defaultprinter

		'Call the subroutine to store all possible printers
		UpdatePrinterTable()

		' UpdatePrinterTable runs first so that the default printer, if installed, already has a
		' Printer record when PopulatePrinterAdjustment looks it up.
		PopulateForm()

		' This runs after PopulateForm because filling the combos and setting their index and text
		' fires the change handlers, which enable Save; this call disables it again so Save stays
		' off until the user edits.
		EnableControls(qgFormStateEnum.qgFormStateDefault)

		Exit Function
ErrHandler:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".Initialise"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function


	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

		On Error GoTo ErrHandler

		Select Case vlngState

			Case qgFormStateEnum.qgFormStateDefault

				cmdSave.Enabled = False

			Case qgFormStateEnum.qgFormStateModification

				cmdSave.Enabled = True

		End Select

		Exit Sub
ErrHandler:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".EnableControls"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub


	Private Sub PopulateForm()

		' Declared Double because the loop steps by 0.001.
		Dim lngCounter As Double

		On Error GoTo ErrHandler

		' When ReportId is 33 the range is -2 to 2, otherwise -1 to 1, matching the bounds
		' ValidateControl enforces. Counting from -2, index 2000 is 2000 steps of 0.001 on, which
		' is 0.000; counting from -1, index 1000 is 0.000.
		If gObjReportValues.ReportId = 33 Then

			For lngCounter = -2 To 2 Step 0.001
				cboLeft.Items.Add(FormatString((lngCounter), "0.000"))
				cboTop.Items.Add(FormatString((lngCounter), "0.000"))

			Next

			cboLeft.SelectedIndex = 2000
			cboTop.SelectedIndex = 2000
		Else

			For lngCounter = -1 To 1 Step 0.001
				cboLeft.Items.Add(FormatString((lngCounter), "0.000"))
				cboTop.Items.Add(FormatString((lngCounter), "0.000"))
			Next

			cboLeft.SelectedIndex = 1000
			cboTop.SelectedIndex = 1000

		End If

		' A False result means the printer or the report had no record and a warning has already
		' been shown, so the form is closed.
		If Not PopulatePrinterAdjustment() Then
			Me.Close()
		End If


		Exit Sub
ErrHandler:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".PopulateForm"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub


	Private Function PopulatePrinterAdjustment() As Boolean

		Dim strErrMessage As String
		Dim objPrinters As New VELRERIX.clsPrinters
		Dim objPrinterReports As VELRERIX.clsPrinterReports
		Dim objDocument As New PrintDocument
		Dim objReports As New VELRERIX.clsReports
		Dim objPrinterReport As VELRERIX.clsPrinterReport
		Dim objUserReportPrinters As New VELRERIX.clsUserReportPrinters
		Dim objUserReportPrinter As New VELRERIX.clsUserReportPrinter
		Dim objPrinter As VELRERIX.clsPrinter

		On Error GoTo ErrHandler

		'Assume success
		PopulatePrinterAdjustment = True

		' Insert is the default; it becomes update only if an existing PrinterReport row for this
		' printer and report is found below.
		ModificationMode = qgModificationModeEnum.qgModificationModeInsert

		SelectPrinterRecords(objPrinters)

		' The global default printer must have a Printer record; otherwise a warning is shown and
		' False is returned.
		If IdentifyPrinterRecord(gobjGlobalData.Defaultprinter, objPrinters, mlngFKPrinter) Then

			SelectReportRecords(objReports)

			'get in the ID for the correct report
			If IdentifyReportRecord((gObjReportValues.ReportId), objReports, mlngFKReport) Then

				'Try to get a User specific Printer
				'Assume that its fine to call a GOLD function for selecting all records from a table
				If gobjVELRERIX.TorteTecSelectEntityByFK("UserReportPrinter", "Report", mlngFKReport, objUserReportPrinters, "") Then

					'Test to see if their is a specific Printer set up for this user
					For Each objUserReportPrinter In objUserReportPrinters.CollectionObj

						'Test to see if their is a specific Printer set up for this user
						If objUserReportPrinter.FKUser = gobjGlobalData.CurrentUser.PKUser Then
							' When several rows belong to the current user, the last one in the
							' collection wins, overriding the default printer key.
							mlngFKPrinter = objUserReportPrinter.FKPrinter
						End If
					Next

				End If

				objPrinterReports = New VELRERIX.clsPrinterReports

				If gobjVELRERIX.TorteTecSelectEntityByFK("PrinterReport", "Report", mlngFKReport, objPrinterReports, "") Then
					For Each objPrinterReport In objPrinterReports.CollectionObj

						With objPrinterReport

							' Only the row whose printer matches the chosen printer is loaded.
							' Assigning the combos' Text fires TextChanged and so sets Dirty;
							' Initialise's later EnableControls call turns the button back off.
							If .FKPrinter = mlngFKPrinter Then
								mobjPrinterReport = objPrinterReport
								ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
								cboLeft.Text = mobjPrinterReport.MarginOffsetLeft
								cboTop.Text = mobjPrinterReport.MarginOffsetTop
							End If

						End With

					Next
				End If

			Else

				strErrMessage = "Report could not be found in table. "
				DisplayWarningMessage(strErrMessage)
				PopulatePrinterAdjustment = False
				Exit Function

			End If

		Else

			strErrMessage = "Printer could not be found in table. "
			DisplayWarningMessage(strErrMessage)
			PopulatePrinterAdjustment = False
			objPrinter = New VELRERIX.clsPrinter
			Exit Function

		End If

		' The printer collection is rebuilt to fetch the chosen printer by key, so the label shows
		' the user-specific printer's device name when one replaced the default.
		objPrinters = New VELRERIX.clsPrinters

		If gobjVELRERIX.TorteTecSelectEntity("Printer", mlngFKPrinter, objPrinters) Then
			lblDefaultPrinter.Text = objPrinters.Item(1).DeviceName
		End If

		Exit Function
ErrHandler:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".PopulatePrinterAdjustment"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function


	''' <summary>
	''' Returns the success flag as an Object, which ModificationActions compares to True. A record
	''' with both offsets zero is never stored: in insert mode nothing is written and the result
	''' stays True, and in update mode the existing record is deleted. For example, changing an
	''' existing 0.250/0.000 to 0.000/0.000 deletes it, while 0.000/0.100 updates it.
	''' </summary>
	Private Function ModificationSave() As Object

		Dim blnSuccess As Boolean
		Dim objPrinterReport As VELRERIX.clsPrinterReport

		On Error GoTo ErrHandler

		blnSuccess = True

		If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then

			objPrinterReport = New VELRERIX.clsPrinterReport
			With objPrinterReport
				.FKReport = mlngFKReport
				' With Option Strict Off, the combo text is converted implicitly on assignment.
				.MarginOffsetLeft = cboLeft.Text
				.MarginOffsetTop = cboTop.Text
				.FKPrinter = mlngFKPrinter

				If .MarginOffsetLeft = 0 And .MarginOffsetTop = 0 Then
				Else
					blnSuccess = gobjVELRERIX.TorteTecInsertEntity("PrinterReport", (objPrinterReport), -1)
				End If

			End With

		Else

			With mobjPrinterReport
				.MarginOffsetLeft = cboLeft.Text
				.MarginOffsetTop = cboTop.Text

				If .MarginOffsetLeft = 0 And .MarginOffsetTop = 0 Then
					blnSuccess = gobjVELRERIX.TorteTecDeleteEntity("PrinterReport", mobjPrinterReport)
				Else
					blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("PrinterReport", mobjPrinterReport)
				End If
			End With
		End If

		ModificationSave = blnSuccess

		Exit Function
ErrHandler:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".ModificationSave"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function


	''' <summary>
	''' The Cancel action closes without saving. The Save action clears Dirty only when
	''' ModificationSave succeeds, and cmdSave_Click relies on that to decide whether to close.
	''' </summary>
	Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

		On Error GoTo ErrHandler

		Select Case vlngAction

			Case qgModificationActionEnum.qgModificationActionSave

				If ModificationSave() = True Then
					Dirty = False
				End If

			Case qgModificationActionEnum.qgModificationActionCancel

				Me.Close()

		End Select

		Exit Sub
ErrHandler:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".ModificationActions"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Sub

	''' <summary>
	''' Adds a Printer record, with an empty port, for each installed printer whose name
	''' IdentifyPrinterRecord cannot find. The result is that of the last insert, or False when
	''' nothing needed inserting; Initialise ignores it.
	''' </summary>
	Public Function UpdatePrinterTable() As Boolean

		Dim objPrinters As New VELRERIX.clsPrinters
		Dim objDocument As New PrintDocument
		Dim lngFKPrinter As Integer
		Dim strCurrentPrinter As String
		Dim objPrinter As VELRERIX.clsPrinter

		On Error GoTo ErrHandler

		SelectPrinterRecords(objPrinters)

		For Each strCurrentPrinter In PrinterSettings.InstalledPrinters

			objPrinter = New VELRERIX.clsPrinter

			'if the printer doesn't exist, add it
			If Not IdentifyPrinterRecord(strCurrentPrinter, objPrinters, lngFKPrinter) Then
				With objPrinter
					.DeviceName = strCurrentPrinter
					' -1 is passed as the key of a new record, as with the other inserts in this
					' form.
					.PKPrinter = -1
					.Port = ""

					' A new PrintDocument's settings name the system default printer, so only that
					' printer is flagged DefaultPrinter.
					If objDocument.PrinterSettings.PrinterName = strCurrentPrinter Then
						.DefaultPrinter = True
					Else
						.DefaultPrinter = False
					End If

				End With

				UpdatePrinterTable = gobjVELRERIX.TorteTecInsertEntity("Printer", (objPrinter), -1)
			End If

		Next strCurrentPrinter

		objPrinter = Nothing
		objPrinters = Nothing

		Exit Function
ErrHandler:

		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".UpdatePrinterTable"
			End If
			.Raise(.Number, .Source, .Description)
		End With

	End Function

	''' <summary>
	''' Returns True unless the named combo holds non-numeric text or a value outside the range for
	''' the report; on failure it shows a message and returns focus to that combo. Names other than
	''' the two combos pass. Bounds are inclusive: for a ReportId other than 33, "1.000" passes and
	''' "1.5" fails, while for ReportId 33, "1.5" passes and "-2.001" fails.
	''' </summary>
	Private Function ValidateControl(ByVal vstrControl As String) As Boolean

		On Error GoTo ErrHandler

		'Assume success
		ValidateControl = True

		Select Case vstrControl

			Case "cboTop"

				' IsNumeric is checked first so the CDbl calls below cannot fail on text such as
				' an empty box.
				If Not IsNumeric(cboTop.Text) Then
					DisplayValidationMessage("A numeric value must be entered. ")
					cboTop.Focus()
					ValidateControl = False
					Exit Function
				End If

				If gObjReportValues.ReportId = 33 Then
					If CDbl(cboTop.Text) > 2 Or CDbl(cboTop.Text) < -2 Then
						DisplayValidationMessage("A value must be entered between 2 and -2. ")
						cboTop.Focus()
						ValidateControl = False
						Exit Function
					End If
				Else
					If CDbl(cboTop.Text) > 1 Or CDbl(cboTop.Text) < -1 Then
						DisplayValidationMessage("A value must be entered between 1 and -1. ")
						cboTop.Focus()
						ValidateControl = False
						Exit Function
					End If
				End If

			Case "cboLeft"

				If Not IsNumeric(cboLeft.Text) Then
					DisplayValidationMessage("A numeric value must be entered. ")
					cboLeft.Focus()
					ValidateControl = False
					Exit Function
				End If

				If gObjReportValues.ReportId = 33 Then
					If CDbl(cboLeft.Text) > 2 Or CDbl(cboLeft.Text) < -2 Then
						DisplayValidationMessage("A value must be entered between 2 and -2. ")
						cboLeft.Focus()
						ValidateControl = False
						Exit Function
					End If
				Else
					If CDbl(cboLeft.Text) > 1 Or CDbl(cboLeft.Text) < -1 Then
						DisplayValidationMessage("A value must be entered between 1 and -1. ")
						cboLeft.Focus()
						ValidateControl = False
						Exit Function
					End If
				End If
		End Select

		Exit Function
ErrHandler:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = mstr_MODULE_NAME & ".ValidateControl"
			End If
			.Raise(.Number, .Source, .Description)
		End With
	End Function

End Class
