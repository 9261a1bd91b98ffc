' Collects up to eight pay dates, pay frequencies and gross amounts by hand when an employee's
' average weekly earnings could not be worked out, and turns them into a weekly figure. The caller
' sets SearchDate before the form loads and reads AverageWeeklyEarnings after it closes, getting
' -1 if the user cancelled. Loading runs Initialise, which fills the labels and the frequency
' combos, disables the date boxes and then switches on the Populated flag. After that, every edit
' sets Dirty, which reruns EnableControls to open the next row, copy the frequency forward, choose
' the prompt text and enable Calculate or Continue. Rows are tied to cboPayFrequency and txtAmount
' indexes by the order in which date boxes appear in Me.Controls. ValidateControl keeps a shared
' mdtmLatestDate, so each accepted date must fall before the date accepted before it.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Friend Class frmAverageWeeklyEarnings
	Inherits System.Windows.Forms.Form

	
	Private Enum qgFormStateEnum
		qgFormStateDefault = 0				 'Initial
		qgFormStateModification = 1		  'Dirty - unsaved data
	End Enum

	'------------------------------------------------------------------------------------------------------------
	'CONSTANTS
	Private Const mstr_MODULE_NAME As String = "frmAverageWeeklyEarnings"

	'Mask to be applied to the dates on the form
	Private Const mstr_DATE_MASK As String = "##/##/####"

	'------------------------------------------------------------------------------------------------------------
	'FORM LEVEL VARIABLES
	'   -----------------------------------------------------------------------------------------------------------
	Private mblnPopulated As Boolean 		  'True if form has been populated
	''' <summary>
	''' Only the Dirty setter writes this, and only once Populated is True, so edits made while the
	''' form is being filled are not recorded.
	''' </summary>
	Private mblnDirty As Boolean 		  'True if any changes have been made to the screen data
	''' <summary>
	''' Cut-off date supplied by the caller. The first prompt asks for pay before this date, and
	''' Initialise copies it into mdtmLatestDate as the first upper bound.
	''' </summary>
	Private mdtmSearchDate As Date
	''' <summary>
	''' Value handed back to the caller: 0 until Calculate succeeds, the five-decimal result
	''' afterwards, or -1 after Cancel.
	''' </summary>
	Private mdblAverageWeeklyEarnings As Double
	''' <summary>
	''' Upper bound for the next date that ValidateControl accepts. It starts at SearchDate and,
	''' after each accepted date, moves to the day before that date, so it only ever moves
	''' backwards.
	''' </summary>
	Private mdtmLatestDate As Date

	'------------------------------------------------------------------------------------------------------------
	'PROPERTIES
	'------------------------------------------------------------------------------------------------------------

	Public Property AverageWeeklyEarnings() As Double
		Get
			AverageWeeklyEarnings = mdblAverageWeeklyEarnings
		End Get
		Set(ByVal Value As Double)
			mdblAverageWeeklyEarnings = Value
		End Set
	End Property

	Public Property SearchDate() As Date
		Get
			SearchDate = mdtmSearchDate
		End Get
		Set(ByVal Value As Date)
			mdtmSearchDate = Value
		End Set
	End Property

	''' <summary>
	''' Acts as a gate: while False, setting Dirty does nothing, so EnableControls does not run
	''' during Initialise.
	''' </summary>
	Public Property Populated() As Boolean
		Get

			''---------------------------------------------------------------------------------------------------
			'Description : Returns the populated status

			''---------------------------------------------------------------------------------------------------

			Populated = mblnPopulated

		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value

		End Set
	End Property
	'
	Public Property Dirty() As Boolean
		Get

			''---------------------------------------------------------------------------------------------------
			'Description : Handles whether or not the screen is currently
			''---------------------------------------------------------------------------------------------------

			Dirty = mblnDirty

		End Get
		Set(ByVal Value As Boolean)


			On Error GoTo ErrLabel

			' Before population finishes the assignment is dropped entirely, which means the flag
			' never records changes made by the form's own setup code.
			If Me.Populated Then
				mblnDirty = Value
				' Every accepted edit reruns the full enable and prompt logic, so the screen state
				' always follows from the current control contents.
				Call EnableControls(qgFormStateEnum.qgFormStateDefault)
			End If

			Exit Property
			'------------------------------------------------------------------------------------------------------------
ErrLabel:
			' Only errors whose Source is NORSAVEL (compared in upper case) are relabelled with
			' this member's name; errors from elsewhere keep their source. In both cases the error
			' is raised again to the caller.
			With Err
				If UCase(.Source) = "NORSAVEL" Then
					.Source = "frmAverageWeeklyEarnings.Dirty (Property Let)"
				End If

				.Raise(.Number, .Source, .Description)

			End With


		End Set
	End Property

	''' <summary>
	''' Order matters here. Populated is cleared first, the bound is seeded, the controls are
	''' filled, focus goes to the first date, and only then is Populated set and EnableControls run
	''' once. Errors are re-raised to the Load handler.
	''' </summary>
	Private Function Initialise() As Boolean

		''---------------------------------------------------------------------------------------------------
		'Description : Initialises the screen data - sets combos, flags, etc

		''---------------------------------------------------------------------------------------------------

		On Error GoTo ErrLabel

		DisplayFormIcon(Me)

		' Text and selection changes fired while PopulateForm runs hit the Dirty setter, and this
		' keeps them from running EnableControls against half-filled controls.
		Me.Populated = False

		' Resets the date bound, so the first date entered may be any day up to and including
		' SearchDate.
		mdtmLatestDate = SearchDate

		Call PopulateForm()

		mecPayDate1.Select()

		Me.Populated = True

		Call EnableControls(qgFormStateEnum.qgFormStateDefault)

		Exit Function
		'------------------------------------------------------------------------------------------------------------
ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAverageWeeklyEarnings.Initialise"
			End If

			.Raise(.Number, .Source, .Description)

		End With

	End Function

	''' <summary>
	''' Puts every row into display (read-only) colouring, disables the date boxes, and preselects
	''' row 0's frequency from the employee's stored pay frequency.
	''' </summary>
	Private Sub PopulateCurrentEmployee()
		''---------------------------------------------------------------------------------------------------
		'Description : Populate a single record from the curent employee structure.

		''---------------------------------------------------------------------------------------------------
		On Error GoTo ErrLabel

		Dim i As Integer
		Dim ctl As System.Windows.Forms.Control
		Dim lclt As Type

		Call ShowControlColourTextBox(Me.txtAverageWeeklyEarnings, qgControlTypeEnum.qgControlTypedisplay)

		' Only direct children of the form are visited. The counter i pairs the n-th MaskedTextBox
		' found with cboPayFrequency(n) and txtAmount(n), so the layout order of the date boxes
		' decides which row each belongs to.
		For Each ctl In Me.Controls
			lclt = ctl.GetType()
			' The type is matched by its full name string, so subclasses of MaskedTextBox would
			' not count as date rows.
			If ctl.GetType.ToString = "System.Windows.Forms.MaskedTextBox" Then
				Call ShowControlColourcbo(Me.cboPayFrequency(i), qgControlTypeEnum.qgControlTypedisplay)
				ctl.Enabled = False
				Call ShowControlColourTextBox(Me.txtAmount(i), qgControlTypeEnum.qgControlTypedisplay)
				Call ShowControlColourControl(ctl, qgControlTypeEnum.qgControlTypedisplay)
				i = i + 1
			End If
		Next ctl

		' Maps the stored frequency code to the combo item order set by
		' PopulatePayFrequencyCombos: 2 to Weekly (index 0), 3 to 2-weekly (1), 4 to 4-weekly (2),
		' and any other code to Monthly (3).
		Select Case ReturnPayFrequency(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), "")
			Case 2
				Me.cboPayFrequency(0).SelectedIndex = 0
			Case 3
				Me.cboPayFrequency(0).SelectedIndex = 1
			Case 4
				Me.cboPayFrequency(0).SelectedIndex = 2
			Case Else
				Me.cboPayFrequency(0).SelectedIndex = 3
		End Select

		' The first prompt names the cut-off date from SearchDate, formatted with the shared
		' DateFormat.
		Me.lblEarningDate.Text = "1. Enter the gross pay (not including tax credits)that the employee earned in their last pay day before " & FormatString(Me.SearchDate, DateFormat) & "."

		Exit Sub
		'------------------------------------------------------------------------------------------------------------
ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAverageWeeklyEarnings.PopulateCurrentEmployee"
			End If

			.Raise(.Number, .Source, .Description)

		End With

	End Sub

	Private Sub PopulateForm()
		Dim strName As String
		' With empty Forenames only the surname is shown; otherwise the name reads as surname,
		' comma, forenames.
		strName = If(gobjGlobalData.CurrentEmployee.Forenames = "", gobjGlobalData.CurrentEmployee.Surname, gobjGlobalData.CurrentEmployee.Surname & ", " & gobjGlobalData.CurrentEmployee.Forenames)

		Me.lblEmployeeLabel.Text = "The Average Weekly Earnings could not be calculated for " & strName & ". Please enter the following details below."

		' The combos must hold their four items before PopulateCurrentEmployee sets SelectedIndex
		' on row 0, or that index would be out of range.
		Call PopulatePayFrequencyCombos()

		Call PopulateCurrentEmployee()

	End Sub
	''' <summary>
	''' Recomputes the whole screen state from the control contents. It unlocks rows one at a time,
	''' decides whether Calculate is allowed, writes the next prompt, and enables Continue once a
	''' result is shown.
	''' </summary>
	Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

		'   ''------------------------------------------------------------------------------------------------------------
		'   'Description : Sets the enable state of all controls based on the values of the other controls.
		'   '             Also handles the display of controls based on the current state
		'   ''------------------------------------------------------------------------------------------------------------

		Dim i As Integer
		Dim Enabled As Boolean
		Dim ctl As System.Windows.Forms.Control
		Dim lclt As Type

		' Walks the date boxes in Me.Controls order. The row counter i only advances when a row is
		' complete, so a later box is tested against the same row index as the first incomplete
		' one.
		For Each ctl In Me.Controls
			lclt = ctl.GetType()
			If ctl.GetType.ToString = "System.Windows.Forms.MaskedTextBox" Then
				' A row counts as complete when its combo has a selection, its amount is not empty
				' and its date is not DateEmpty. The i < 7 test keeps i + 1 within the eighth row
				' (index 7).
				Enabled = (Not cboPayFrequency(i).SelectedIndex = -1 And txtAmount(i).Text <> "" And ctl.Text <> DateEmpty) And i < 7
				If Enabled Then
					' Copies this row's frequency into the next row, so the frequency chosen on
					' row 0 carries down through each completed row.
					cboPayFrequency(i + 1).SelectedIndex = Me.cboPayFrequency(i).SelectedIndex
					ctl.Enabled = True
					Call ShowControlColourcbo(cboPayFrequency(i + 1), qgControlTypeEnum.qgControlTypeEdit)
					Call ShowControlColourTextBox(txtAmount(i + 1), qgControlTypeEnum.qgControlTypeEdit)
					' Opens the next date box by name, so mecPayDate1 being complete unlocks
					' mecPayDate2, and so on up to mecPayDate8.
					Select Case ctl.Name
						Case "mecPayDate1"
							mecPayDate2.Enabled = True
							Call ShowControlColourControl(mecPayDate2, qgControlTypeEnum.qgControlTypeEdit)
						Case "mecPayDate2"
							mecPayDate3.Enabled = True
							Call ShowControlColourControl(mecPayDate3, qgControlTypeEnum.qgControlTypeEdit)
						Case "mecPayDate3"
							mecPayDate4.Enabled = True
							Call ShowControlColourControl(mecPayDate4, qgControlTypeEnum.qgControlTypeEdit)
						Case "mecPayDate4"
							mecPayDate5.Enabled = True
							Call ShowControlColourControl(mecPayDate5, qgControlTypeEnum.qgControlTypeEdit)
						Case "mecPayDate5"
							mecPayDate6.Enabled = True
							Call ShowControlColourControl(mecPayDate6, qgControlTypeEnum.qgControlTypeEdit)
						Case "mecPayDate6"
							mecPayDate7.Enabled = True
							Call ShowControlColourControl(mecPayDate7, qgControlTypeEnum.qgControlTypeEdit)
						Case "mecPayDate7"
							mecPayDate8.Enabled = True
							Call ShowControlColourControl(mecPayDate8, qgControlTypeEnum.qgControlTypeEdit)
					End Select
					i = i + 1
				End If
			End If
		Next ctl

		' Row 0 is always editable, whatever the loop above found.
		mecPayDate1.Enabled = True
		Call ShowControlColourcbo(cboPayFrequency(0), qgControlTypeEnum.qgControlTypeEdit)
		Call ShowControlColourTextBox(txtAmount(0), qgControlTypeEnum.qgControlTypeEdit)
		Call ShowControlColourControl(mecPayDate1, qgControlTypeEnum.qgControlTypeEdit)


      ' Calculate needs three amounts when row 2 shows Monthly or 4-weekly, four amounts when row
      ' 3 shows 2-weekly, or all eight when row 7 shows Weekly. These rows hold the frequency
      ' copied forward from row 0.
      Enabled = (Not Me.txtAmount(2).Text = "" And Not Me.txtAmount(1).Text = "" And Not Me.txtAmount(0).Text = "" And (Me.cboPayFrequency(2).Text = "Monthly" Or Me.cboPayFrequency(2).Text = "4-weekly"))
      If Enabled Then
         Me.cmdCalculate.Enabled = True
      Else
         Enabled = (Not Me.txtAmount(3).Text = "" And Not Me.txtAmount(2).Text = "" And Not Me.txtAmount(1).Text = "" And Not Me.txtAmount(0).Text = "" And Me.cboPayFrequency(3).Text = "2-weekly")
         If Enabled Then
            Me.cmdCalculate.Enabled = True
         Else
            ' The weekly case also requires every amount to be non-zero. The text is compared with
            ' 0 through implicit conversion, which Option Strict Off allows.
            Enabled = (Not Me.txtAmount(0).Text = "" And Not Me.txtAmount(1).Text = "" And Not Me.txtAmount(2).Text = "" And Not Me.txtAmount(3).Text = "" And Not Me.txtAmount(3).Text = "" And Not Me.txtAmount(4).Text = "" And Not Me.txtAmount(5).Text = "" And Not Me.txtAmount(6).Text = "" And Not Me.txtAmount(7).Text = "" And Me.cboPayFrequency(7).Text = "Weekly")
            If Enabled Then
               Enabled = (Not Me.txtAmount(0).Text = 0 And Not Me.txtAmount(1).Text = 0 And Not Me.txtAmount(2).Text = 0 And Not Me.txtAmount(3).Text = 0 And Not Me.txtAmount(3).Text = 0 And Not Me.txtAmount(4).Text = 0 And Not Me.txtAmount(5).Text = 0 And Not Me.txtAmount(6).Text = 0 And Not Me.txtAmount(7).Text = 0)
               If Enabled Then
						Me.cmdCalculate.Enabled = True
					Else
						Me.cmdCalculate.Enabled = False
					End If
				Else
               Me.cmdCalculate.Enabled = False
				End If
			End If
		End If

		' Picks the prompt for the deepest open date box whose previous box holds a valid date.
		' For example, if mecPayDate4 is open and mecPayDate3 is a valid date, the prompt is step
		' 4 and quotes date 3.
		If Me.mecPayDate8.Enabled And IsDate(Me.mecPayDate7.Text) Then
			Me.lblEarningDate.Text = "8. Enter any gross pay (not including tax credits) the employee was paid on their last pay day prior to  " & FormatString(CDate(Me.mecPayDate7.Text), DateFormat)
		Else
			If Me.mecPayDate7.Enabled And IsDate(Me.mecPayDate6.Text) Then
				Me.lblEarningDate.Text = "7. Enter any gross pay (not including tax credits) the employee was paid on their last pay day prior to  " & FormatString(CDate(Me.mecPayDate6.Text), DateFormat)
			Else
				If Me.mecPayDate6.Enabled And IsDate(Me.mecPayDate5.Text) Then
					Me.lblEarningDate.Text = "6. Enter any gross pay (not including tax credits) the employee was paid on their last pay day prior to  " & FormatString(CDate(Me.mecPayDate5.Text), DateFormat)
				Else
					If Me.mecPayDate5.Enabled And IsDate(Me.mecPayDate4.Text) Then
						Me.lblEarningDate.Text = "5. Enter any gross pay (not including tax credits) the employee was paid on their last pay day prior to  " & FormatString(CDate(Me.mecPayDate4.Text), DateFormat)
					Else
						If Me.mecPayDate4.Enabled And IsDate(Me.mecPayDate3.Text) Then
							Me.lblEarningDate.Text = "4. Enter any gross pay (not including tax credits) the employee was paid on their last pay day prior to  " & FormatString(CDate(Me.mecPayDate3.Text), DateFormat)
						Else
							If Me.mecPayDate3.Enabled And IsDate(Me.mecPayDate2.Text) Then
								Me.lblEarningDate.Text = "3. Enter any gross pay (not including tax credits) the employee was paid on their last pay day prior to  " & FormatString(CDate(Me.mecPayDate2.Text), DateFormat)
							Else
								If Me.mecPayDate2.Enabled And IsDate(Me.mecPayDate1.Text) Then
									' Step 2 shows a 56-day window ending on the first pay date.
									' For example, a first date of 1 June gives a window starting
									' on 6 April.
									Me.lblEarningDate.Text = "2. Enter any gross pay (not including tax credits) the employee has earned between " & FormatString(DateAdd(Microsoft.VisualBasic.DateInterval.Day, -56, CDate(Me.mecPayDate1.Text)), DateFormat) & " and " & FormatString(CDate(Me.mecPayDate1.Text), DateFormat)
								End If
							End If
						End If
					End If
				End If
			End If
		End If

		' Row 1's frequency is the one copied from row 0, so this warning appears once the first
		' row is complete and set to Weekly.
		If cboPayFrequency(1).Text = "Weekly" Then
			Me.lblEarningDate.Text = "You must enter 8 periods of pay data." & vbCrLf & vbCrLf & Me.lblEarningDate.Text
		End If

		' Continue stays disabled until a calculated result is shown, so closing with Continue
		' returns a calculated value.
		If Me.txtAverageWeeklyEarnings.Text = "" Then
			Me.cmdContinue.Enabled = False
		Else
			Me.cmdContinue.Enabled = True
		End If

	End Sub

	''' <summary>
	''' Adds the same four items, in the same order, to every combo. Both the frequency code mapping
	''' and the text comparisons in EnableControls and CalcAverageWeeklyEarnings rely on that order
	''' and on these exact strings. Each call appends, so running it twice would duplicate the
	''' items.
	''' </summary>
	Private Function PopulatePayFrequencyCombos() As Boolean

		''------------------------------------------------------------------------------------------------------------
		'Description : Populates one of the Pay Frequency type combo with hardcoded values.
		''------------------------------------------------------------------------------------------------------------

		On Error GoTo ErrLabel

		Dim i As Integer

		For i = 0 To (cboPayFrequency.Count() - 1)
			Me.cboPayFrequency(i).Items.Add("Weekly")
			Me.cboPayFrequency(i).Items.Add("2-weekly")
			Me.cboPayFrequency(i).Items.Add("4-weekly")
			Me.cboPayFrequency(i).Items.Add("Monthly")
		Next i

		Exit Function

' Unlike the other handlers, this one shows the error to the user instead of re-raising it, so
' Initialise carries on.
ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAverageWeeklyEarnings.PopulatePayFrequencyCombos"
			End If

			Call DisplayErrorMessage(Err)

		End With

	End Function

	''' <summary>
	''' Only a successful calculation touches the result box and the property. A failure, such as
	''' the monthly "Invalid Dates" case, leaves both unchanged.
	''' </summary>
	Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click

		Dim dblAverageWeeklyEarnings As Double

		If CalcAverageWeeklyEarnings(dblAverageWeeklyEarnings) Then
			Me.txtAverageWeeklyEarnings.Text = Format(dblAverageWeeklyEarnings, "0.00000")
			' Format produces a string, and it converts implicitly back to Double because Option
			' Strict is Off.
			Me.AverageWeeklyEarnings = Format(dblAverageWeeklyEarnings, "0.00000")
		End If

	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

		'Return -1 as Average Weekly Earnings passed in due to Cancel.
		Me.AverageWeeklyEarnings = -1
		Me.Close()

	End Sub

	Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click

		' Closes with whatever the last successful Calculate stored in AverageWeeklyEarnings.
		Me.Close()

	End Sub

	Private Sub frmAverageWeeklyEarnings_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

		If (e.KeyCode = System.Windows.Forms.Keys.F1) Then

			ShowHelp(Me)

		End If

	End Sub

	Private Sub frmAverageWeeklyEarnings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		' All setup runs here, so SearchDate must already be set by the time the form loads.
		Call Initialise()

	End Sub

	Private Sub txtAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAmount.TextChanged

		Dim Index As Short = txtAmount.GetIndex(eventSender)
		' Marking the form dirty reruns EnableControls, which is how typing an amount can unlock
		' the next row or Calculate.
		Me.Dirty = True

	End Sub

	Private Sub txtAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAmount.Enter

		Dim index As Short = txtAmount.GetIndex(eventSender)
		' Selects the amount text when the box gets focus, so typing replaces it.
		SelectText(Me.txtAmount.Item(index), 0)

	End Sub

	''' <summary>
	''' Sums the entered amounts and divides them by a period count that depends on the frequency.
	''' It returns True and fills the ByRef value on success. Every result has 0.000005 subtracted
	''' before being formatted to five decimals, which makes the rounding act as truncation:
	''' 123.456789 becomes 123.45678.
	''' </summary>
	Private Function CalcAverageWeeklyEarnings(ByRef rdblAverageWeeklyEarnings As Double) As Boolean

		On Error GoTo ErrLabel

		Dim ctl As System.Windows.Forms.Control
		Dim lclt As Type
		Dim lstrFrequency As String
		Dim intLoop As Integer
		Dim intTotalPeriods As Integer
		Dim datSearchDate As Date
		Dim datLastDate As Date
		Dim dblEarnings As Double
		Dim lstrPayFrequency As String
		Dim blnAllTheSame As Boolean

		' The first pay date is both the end of the span and the base that the weekly cases
		' extend. Its text converts implicitly; text that cannot be converted goes to ErrLabel and
		' is re-raised.
		datSearchDate = Me.mecPayDate1.Text
		datLastDate = datSearchDate
		blnAllTheSame = False
		intLoop = 0
		' The first pass finds the earliest entered date and checks whether the selected
		' frequencies differ from the reference.
		For Each ctl In Me.Controls
			lclt = ctl.GetType()
			If ctl.GetType.ToString = "System.Windows.Forms.MaskedTextBox" Then
				' The reference frequency is taken from combo 0 only if the counter is still 0
				' when a date box is reached.
				If intLoop = 0 Then
					lstrPayFrequency = Me.cboPayFrequency(intLoop).Text
				End If
				' blnAllTheSame becomes True as soon as any selected frequency differs from the
				' reference. Combos with no selection are ignored.
				If Me.cboPayFrequency(intLoop).Text <> lstrPayFrequency And Not Me.cboPayFrequency(intLoop).SelectedIndex = -1 Then
					blnAllTheSame = True
				End If
				If ctl.Text <> DateEmpty Then
					If CDate(ctl.Text) < datLastDate Then
						datLastDate = CDate(ctl.Text)
					End If
				End If
			End If
			' This counter advances for every child control, not just date boxes, so the combo
			' read above follows each control's position in Me.Controls.
			intLoop = intLoop + 1
		Next ctl

		intLoop = 0
		For Each ctl In Me.Controls
			lclt = ctl.GetType()
			' The second pass counts only date boxes with a date entered, and adds that row's
			' amount when it is not empty.
			If ctl.GetType.ToString = "System.Windows.Forms.MaskedTextBox" And ctl.Text <> DateEmpty Then
				If Me.txtAmount(intLoop).Text <> "" Then
					dblEarnings = dblEarnings + CDbl(Me.txtAmount(intLoop).Text)
				End If
            intLoop = intLoop + 1
            ' When every frequency is Monthly, only the first two dated rows are summed, and date
            ' 2 becomes the start of the span.
            If lstrPayFrequency = "Monthly" And blnAllTheSame = False Then
               If intLoop = 2 Then
                  datLastDate = Me.mecPayDate2.Text
                  Exit For
               End If
            End If
            End If
      Next ctl

      ' This is the number of days from the earliest date to the first date; the mixed-frequency
      ' branch uses it unchanged.
      intTotalPeriods = DateDiff(Microsoft.VisualBasic.DateInterval.Day, datLastDate, datSearchDate)
      If blnAllTheSame = False Then
         Select Case lstrPayFrequency
            ' For uniform weekly-type pay, the first date is pushed forward by one pay period so
            ' the span covers the first period too.
            Case "Weekly", "2-weekly", "4-weekly"
               If lstrPayFrequency = "Weekly" Then
                  datSearchDate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 1, datSearchDate)
               ElseIf lstrPayFrequency = "2-weekly" Then
                  datSearchDate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 2, datSearchDate)
               ElseIf lstrPayFrequency = "4-weekly" Then
                  datSearchDate = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 4, datSearchDate)
               End If

               intTotalPeriods = DateDiff(Microsoft.VisualBasic.DateInterval.Day, datLastDate, datSearchDate)
               ' Integer weeks. For example, eight weekly dates 7 days apart span 49 days, plus 7
               ' gives 56, which is 8 weeks. Four 2-weekly dates give 42 + 14 = 56, which is also
               ' 8 weeks. Three 4-weekly dates give 56 + 28 = 84, which is 12 weeks.
               intTotalPeriods = Int(intTotalPeriods / 7)
               rdblAverageWeeklyEarnings = FormatString(CStr((dblEarnings / intTotalPeriods) - 0.000005), "0.00000")
               CalcAverageWeeklyEarnings = True
				Case "Monthly"
					' Here datLastDate is date 2, set during the second pass.
					intTotalPeriods = CalculateMonthlyDivisor(datLastDate, datSearchDate)
					' A divisor of 0 shows a message and leaves the function False, so Calculate
					' changes nothing.
					If intTotalPeriods = 0 Then
						DisplayInformationMessage("Invalid Dates")
					Else
						' Converts a monthly average to a weekly one. For example, a divisor of 1
						' and amounts totalling 2600 give 2600 × 12 / 52 = 600.
						rdblAverageWeeklyEarnings = FormatString(CStr((dblEarnings / intTotalPeriods * 12 / 52) - 0.000005), "0.00000")
						CalcAverageWeeklyEarnings = True
					End If
			End Select
		Else
			' With mixed frequencies, the total is spread over the day span and scaled to seven
			' days. For example, 1000 over 70 days gives 100 per week.
			rdblAverageWeeklyEarnings = FormatString(CStr((dblEarnings / intTotalPeriods * 7) - 0.000005), "0.00000")
			CalcAverageWeeklyEarnings = True
		End If

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAverageWeeklyEarnings.CalcAverageWeeklyEarnings"
			End If

			.Raise(.Number, .Source, .Description)

		End With

	End Function

	Private Sub txtAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAmount.Validating

		Dim Cancel As Boolean = eventArgs.Cancel
		Dim index As Short = txtAmount.GetIndex(eventSender)

		' Reformats the amount to two decimals when it loses focus. The event's Cancel value is
		' passed back unchanged, so this never holds focus.
		FormatNumber_Renamed(Me.txtAmount.Item(index), 2)

		eventArgs.Cancel = Cancel

	End Sub

	Private Sub txtAverageWeeklyEarnings_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAverageWeeklyEarnings.TextChanged

		Me.Dirty = True

	End Sub

	''' <summary>
	''' Checks one date box by name. The text must form a valid date and must not be later than
	''' mdtmLatestDate; on success the bound moves to the day before this date. A False result
	''' cancels Validating and keeps focus in the box.
	''' </summary>
	Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean

		''------------------------------------------------------------------------------------------------------------
		'Description : Ensures that their are no invalid/DB errors in the fields on the current Record. Also
		'              Populates all validation error controls
		''------------------------------------------------------------------------------------------------------------

		On Error GoTo ErrLabel

		' General Variables
		Dim lstrDate As String
		Dim blnOK As Boolean

		blnOK = True

		Select Case vstrControlName
			Case "mecPayDate1"
				If Me.mecPayDate1.Text <> DateEmpty Then
					lstrDate = Me.mecPayDate1.Text
					' Rearranges the masked text from day, month, year into year, month, day using
					' DateSeparator before calling IsDate. This assumes the two-digit, two-digit,
					' four-digit layout of the date mask.
					lstrDate = RightString(lstrDate, 4) & DateSeparator() & Mid(lstrDate, 4, 2) & DateSeparator() & LeftString(lstrDate, 2)
					If Not IsDate(lstrDate) Then
						Call DisplayValidationMessage("Invalid Date")
						Call SelectMaskedEditText(Me.mecPayDate1, 0)
						blnOK = False
					End If
				End If
				If blnOK And Me.mecPayDate1.Text <> DateEmpty Then
					' For example, with the bound at 31 May, a date of 1 June is rejected, while
					' 20 May is accepted and moves the bound to 19 May.
					If CDate(Me.mecPayDate1.Text) > mdtmLatestDate Then
						'Must be prior to last date
						Call DisplayValidationMessage("Date cannot be after " & mdtmLatestDate & ".")
						blnOK = False
					Else
						' Because the bound only moves backwards, validating the same box again
						' after it has been accepted tests the date against its own previous day.
						mdtmLatestDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, CDate(Me.mecPayDate1.Text))
					End If
				End If
			Case "mecPayDate2"
				If Me.mecPayDate2.Text <> DateEmpty Then
					lstrDate = Me.mecPayDate2.Text
					lstrDate = RightString(lstrDate, 4) & DateSeparator() & Mid(lstrDate, 4, 2) & DateSeparator() & LeftString(lstrDate, 2)
					If Not IsDate(lstrDate) Then
						Call DisplayValidationMessage("Invalid Date")
						Call SelectMaskedEditText(Me.mecPayDate2, 0)
						blnOK = False
					End If
				End If
				If blnOK And Me.mecPayDate2.Text <> DateEmpty Then
					If CDate(Me.mecPayDate2.Text) > mdtmLatestDate Then
						'Must be prior to last date
						Call DisplayValidationMessage("Date cannot be after " & mdtmLatestDate & ".")
						blnOK = False
					Else
						mdtmLatestDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, CDate(Me.mecPayDate2.Text))
					End If
				End If
			Case "mecPayDate3"
				If Me.mecPayDate3.Text <> DateEmpty Then
					lstrDate = Me.mecPayDate3.Text
					lstrDate = RightString(lstrDate, 4) & DateSeparator() & Mid(lstrDate, 4, 2) & DateSeparator() & LeftString(lstrDate, 2)
					If Not IsDate(lstrDate) Then
						Call DisplayValidationMessage("Invalid Date")
						Call SelectMaskedEditText(Me.mecPayDate3, 0)
						blnOK = False
					End If
				End If
				If blnOK And Me.mecPayDate3.Text <> DateEmpty Then
					If CDate(Me.mecPayDate3.Text) > mdtmLatestDate Then
						'Must be prior to last date
						Call DisplayValidationMessage("Date cannot be after " & mdtmLatestDate & ".")
						blnOK = False
					Else
						mdtmLatestDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, CDate(Me.mecPayDate3.Text))
					End If
				End If
			Case "mecPayDate4"
				If Me.mecPayDate4.Text <> DateEmpty Then
					lstrDate = Me.mecPayDate4.Text
					lstrDate = RightString(lstrDate, 4) & DateSeparator() & Mid(lstrDate, 4, 2) & DateSeparator() & LeftString(lstrDate, 2)
					If Not IsDate(lstrDate) Then
						Call DisplayValidationMessage("Invalid Date")
						Call SelectMaskedEditText(Me.mecPayDate4, 0)
						blnOK = False
					End If
				End If
				If blnOK And Me.mecPayDate4.Text <> DateEmpty Then
					If CDate(Me.mecPayDate4.Text) > mdtmLatestDate Then
						'Must be prior to last date
						Call DisplayValidationMessage("Date cannot be after " & mdtmLatestDate & ".")
						blnOK = False
					Else
						mdtmLatestDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, CDate(Me.mecPayDate4.Text))
					End If
				End If
			Case "mecPayDate5"
				If Me.mecPayDate5.Text <> DateEmpty Then
					lstrDate = Me.mecPayDate5.Text
					lstrDate = RightString(lstrDate, 4) & DateSeparator() & Mid(lstrDate, 4, 2) & DateSeparator() & LeftString(lstrDate, 2)
					If Not IsDate(lstrDate) Then
						Call DisplayValidationMessage("Invalid Date")
						Call SelectMaskedEditText(Me.mecPayDate5, 0)
						blnOK = False
					End If
				End If
				If blnOK And Me.mecPayDate5.Text <> DateEmpty Then
					If CDate(Me.mecPayDate5.Text) > mdtmLatestDate Then
						'Must be prior to last date
						Call DisplayValidationMessage("Date cannot be after " & mdtmLatestDate & ".")
						blnOK = False
					Else
						mdtmLatestDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, CDate(Me.mecPayDate5.Text))
					End If
				End If
			Case "mecPayDate6"
				If Me.mecPayDate6.Text <> DateEmpty Then
					lstrDate = Me.mecPayDate6.Text
					lstrDate = RightString(lstrDate, 4) & DateSeparator() & Mid(lstrDate, 4, 2) & DateSeparator() & LeftString(lstrDate, 2)
					If Not IsDate(lstrDate) Then
						Call DisplayValidationMessage("Invalid Date")
						Call SelectMaskedEditText(Me.mecPayDate6, 0)
						blnOK = False
					End If
				End If
				If blnOK And Me.mecPayDate6.Text <> DateEmpty Then
					If CDate(Me.mecPayDate6.Text) > mdtmLatestDate Then
						'Must be prior to last date
						Call DisplayValidationMessage("Date cannot be after " & mdtmLatestDate & ".")
						blnOK = False
					Else
						mdtmLatestDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, CDate(Me.mecPayDate6.Text))
					End If
				End If
			Case "mecPayDate7"
				If Me.mecPayDate7.Text <> DateEmpty Then
					lstrDate = Me.mecPayDate7.Text
					lstrDate = RightString(lstrDate, 4) & DateSeparator() & Mid(lstrDate, 4, 2) & DateSeparator() & LeftString(lstrDate, 2)
					If Not IsDate(lstrDate) Then
						Call DisplayValidationMessage("Invalid Date")
						Call SelectMaskedEditText(Me.mecPayDate7, 0)
						blnOK = False
					End If
				End If
				If blnOK And Me.mecPayDate7.Text <> DateEmpty Then
					If CDate(Me.mecPayDate7.Text) > mdtmLatestDate Then
						'Must be prior to last date
						Call DisplayValidationMessage("Date cannot be after " & mdtmLatestDate & ".")
						blnOK = False
					Else
						mdtmLatestDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, CDate(Me.mecPayDate7.Text))
					End If
				End If
			Case "mecPayDate8"
				If Me.mecPayDate8.Text <> DateEmpty Then
					lstrDate = Me.mecPayDate8.Text
					lstrDate = RightString(lstrDate, 4) & DateSeparator() & Mid(lstrDate, 4, 2) & DateSeparator() & LeftString(lstrDate, 2)
					If Not IsDate(lstrDate) Then
						Call DisplayValidationMessage("Invalid Date")
						Call SelectMaskedEditText(Me.mecPayDate8, 0)
						blnOK = False
					End If
				End If
				If blnOK And Me.mecPayDate8.Text <> DateEmpty Then
					If CDate(Me.mecPayDate8.Text) > mdtmLatestDate Then
						'Must be prior to last date
						Call DisplayValidationMessage("Date cannot be after " & mdtmLatestDate & ".")
						blnOK = False
					Else
						mdtmLatestDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, CDate(Me.mecPayDate8.Text))
					End If
				End If
		End Select

		ValidateControl = blnOK

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmAverageWeeklyEarnings.ValidateControl"
			End If

			.Raise(.Number, .Source, .Description)
		End With
	End Function

	Private Sub mecPayDate1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate1.Enter
		Call SelectMaskedEditText(Me.mecPayDate1, 0)
	End Sub

	Private Sub mecPayDate1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate1.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub mecPayDate1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecPayDate1.Validating
		' Cancelling keeps focus in the box until its date passes ValidateControl.
		e.Cancel = Not ValidateControl("mecPayDate1")
	End Sub

	Private Sub mecPayDate2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate2.Enter
		Call SelectMaskedEditText(Me.mecPayDate2, 0)
	End Sub

	Private Sub mecPayDate2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate2.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub mecPayDate2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecPayDate1.Validating
		e.Cancel = Not ValidateControl("mecPayDate2")
	End Sub

	Private Sub mecPayDate3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate3.Enter
		Call SelectMaskedEditText(Me.mecPayDate3, 0)
	End Sub

	Private Sub mecPayDate3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate3.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub mecPayDate3_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecPayDate3.Validating
		e.Cancel = Not ValidateControl("mecPayDate3")
	End Sub

	Private Sub mecPayDate4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate4.Enter
		Call SelectMaskedEditText(Me.mecPayDate4, 0)
	End Sub

	Private Sub mecPayDate4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate4.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub mecPayDate4_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecPayDate4.Validating
		e.Cancel = Not ValidateControl("mecPayDate4")
	End Sub

	Private Sub mecPayDate5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate5.Enter
		Call SelectMaskedEditText(Me.mecPayDate5, 0)
	End Sub

	Private Sub mecPayDate5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate5.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub mecPayDate5_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecPayDate5.Validating
		e.Cancel = Not ValidateControl("mecPayDate5")
	End Sub

	Private Sub mecPayDate6_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate6.Enter
		Call SelectMaskedEditText(Me.mecPayDate6, 0)
	End Sub

	Private Sub mecPayDate6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate6.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub mecPayDate6_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecPayDate6.Validating
		e.Cancel = Not ValidateControl("mecPayDate6")
	End Sub

	Private Sub mecPayDate7_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate7.Enter
		Call SelectMaskedEditText(Me.mecPayDate7, 0)
	End Sub

	Private Sub mecPayDate7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate7.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub mecPayDate7_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate7.Validated

	End Sub

	Private Sub mecPayDate7_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecPayDate7.Validating
		e.Cancel = Not ValidateControl("mecPayDate7")
	End Sub

	Private Sub mecPayDate8_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate8.Enter
		Call SelectMaskedEditText(Me.mecPayDate8, 0)
	End Sub

	Private Sub mecPayDate8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mecPayDate8.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub mecPayDate8_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecPayDate8.Validating
		e.Cancel = Not ValidateControl("mecPayDate8")
	End Sub

	Private Sub _cboPayFrequency_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboPayFrequency_0.SelectedIndexChanged

	End Sub

	Private Sub mecPayDate1_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecPayDate1.MaskInputRejected

	End Sub

	Private Sub mecPayDate2_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecPayDate2.MaskInputRejected

	End Sub

	Private Sub mecPayDate2_Validating1(ByVal sender As Object, ByVal e As CancelEventArgs) Handles mecPayDate2.Validating
		e.Cancel = Not ValidateControl("mecPayDate2")
	End Sub
End Class
