' Shows the user a choice when an item being transferred has the same name as one already in the
' company. The caller sets Mode, Message and the current and found addition, deduction or pension
' objects, then shows the form. On load, Initialise fills the label and relabels both buttons for
' the chosen mode. Each button records the choice in Duplicate and hides the form rather than
' closing it, so the caller can still read Duplicate afterwards: True means rename the current
' item, False means use the existing one.
Option Strict Off
Option Explicit On

Imports VELRERIX

Friend Class frmEmpTransferMsg

	''' <summary>
	''' Prefix that the error handlers below put in Err.Source, giving names of the form
	''' module.procedure.
	''' </summary>
	Const mstr_MODULE_NAME As String = "frmEmpTransferMsg"

	Private mobjAdditionCurrent As clsAdditionDeduction
	Private mobjAdditionFound As clsAdditionDeduction
	''' <summary>
	''' Stays False until Rename is clicked; Use Existing sets it back to False explicitly, so a
	''' reused instance reflects the latest button pressed.
	''' </summary>
	Private mblnDuplicate As Boolean
	Private mobjDeductionCurrent As clsAdditionDeduction
	Private mobjDeductionFound As clsAdditionDeduction
	''' <summary>
	''' Only Initialise reads this, so it must be set before the form loads. A value other than the
	''' three handled modes leaves the label and button captions as designed.
	''' </summary>
	Private mlngMode As qgTransferMode
	Private mobjPensionCurrent As clsPensionFund
	Private mobjPensionFound As clsPensionFund
	Private mstrMessage As String

	Public Property Mode() As qgTransferMode
		Get
			Mode = mlngMode
		End Get
		Set(ByVal Value As qgTransferMode)
			mlngMode = Value
		End Set
	End Property
	Public Property AdditionCurrent() As clsAdditionDeduction
		Get
			AdditionCurrent = mobjAdditionCurrent
		End Get
		Set(ByVal Value As clsAdditionDeduction)
			mobjAdditionCurrent = Value
		End Set
	End Property
	Public Property AdditionFound() As clsAdditionDeduction
		Get
			AdditionFound = mobjAdditionFound
		End Get
		Set(ByVal Value As clsAdditionDeduction)
			mobjAdditionFound = Value
		End Set
	End Property
	Public Property PensionCurrent() As clsPensionFund
		Get
			PensionCurrent = mobjPensionCurrent
		End Get
		Set(ByVal Value As clsPensionFund)
			mobjPensionCurrent = Value
		End Set
	End Property
	Public Property PensionFound() As clsPensionFund
		Get
			PensionFound = mobjPensionFound
		End Get
		Set(ByVal Value As clsPensionFund)
			mobjPensionFound = Value
		End Set
	End Property
	Public Property Message() As String
		Get
			Message = mstrMessage
		End Get
		Set(ByVal Value As String)
			mstrMessage = Value
		End Set
	End Property
	Public Property Duplicate() As Boolean
		Get
			Duplicate = mblnDuplicate
		End Get
		Set(ByVal Value As Boolean)
			mblnDuplicate = Value
		End Set
	End Property
	Public Property DeductionCurrent() As clsAdditionDeduction
		Get
			DeductionCurrent = mobjDeductionCurrent
		End Get
		Set(ByVal Value As clsAdditionDeduction)
			mobjDeductionCurrent = Value
		End Set
	End Property
	Public Property DeductionFound() As clsAdditionDeduction
		Get
			DeductionFound = mobjDeductionFound
		End Get
		Set(ByVal Value As clsAdditionDeduction)
			mobjDeductionFound = Value
		End Set
	End Property
	Private Sub cmdRename_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRename.Click

		Const PROCEDURE_NAME As String = "cmdRename_Click"

		On Error GoTo PROC_ERR

		Me.Duplicate = True
		Me.Hide()

PROC_EXIT:

		Exit Sub

PROC_ERR:

		' Errors raised inside this application carry its title as their source. Replacing it with
		' the module and procedure names shows where the failure happened, while errors from other
		' sources keep their own source.
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
		DisplayErrorMessage(Err)

	End Sub
	Private Sub cmdUseExisting_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUseExisting.Click

		Const PROCEDURE_NAME As String = "cmdUseExisting_Click"

		On Error GoTo PROC_ERR

		Me.Duplicate = False
		Me.Hide()

PROC_EXIT:

		Exit Sub

PROC_ERR:

		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
		DisplayErrorMessage(Err)

	End Sub


    ''' <summary>
    ''' Pressing F1 while the form receives the key opens help for this form.
    ''' </summary>
    Private Sub frmEmpTransferMsg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then ShowHelp(Me)
    End Sub

    Private Sub frmEmpTransferMsg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Const PROCEDURE_NAME As String = "Form_Load"

        On Error GoTo PROC_ERR

        Initialise()

PROC_EXIT:

        Exit Sub

PROC_ERR:

        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        DisplayErrorMessage(Err)

    End Sub
    Private Function Initialise() As Boolean

        Const PROCEDURE_NAME As String = "Initialise"

        On Error GoTo PROC_ERR

        DisplayFormIcon(Me)

        ' For additions and pensions only Message goes into the label, so the caller must write
        ' the full text before showing the form.
        If Me.Mode = qgTransferMode.qgTransferModeAddition Then
            lblInfo.Text = Message
            cmdRename.Text = "Rename Current Addition"
            cmdUseExisting.Text = "Use Existing Addition"
        ElseIf Me.Mode = qgTransferMode.qgTransferModeDeduction Then
            ' Deduction mode reads both DeductionCurrent and DeductionFound, so both must be set
            ' before the form loads. A Nothing value raises an error, which Initialise passes up
            ' to the Load handler.
            With Me.DeductionCurrent
                lblInfo.Text = "There is already an Deduction in the company with this name. " & vbNewLine & vbNewLine & _
                    "Existing Deduction Details : " & vbNewLine & _
                    "    Description : " & Me.DeductionFound.Description & vbNewLine & _
                    "    Short Description : " & Me.DeductionFound.ShortDesc & vbNewLine & _
                    "    Optional Rate : " & Me.DeductionFound.OptionalRate & vbNewLine & _
                    "    Multiplier : " & Me.DeductionFound.Multiplier & vbNewLine & vbNewLine & _
                    "Current Deduction Details : " & vbNewLine & _
                    "    Description : " & .Description & vbNewLine & _
                    "    Short Description : " & .ShortDesc & vbNewLine & _
                    "    Optional Rate : " & .OptionalRate & vbNewLine & _
                    "    Multiplier : " & .Multiplier
            End With
            lblInfo.Text = Message
            cmdRename.Text = "Rename Current Deduction"
            cmdUseExisting.Text = "Use Existing Deduction"
        ElseIf Me.Mode = qgTransferMode.qgTransferModePension Then
            lblInfo.Text = Message
            cmdRename.Text = "Rename Current Pension Fund"
            cmdUseExisting.Text = "Use Existing Pension Fund"
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        ' The error is re-raised rather than shown, so the Load handler reports it once, keeping
        ' the source set here.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
End Class
