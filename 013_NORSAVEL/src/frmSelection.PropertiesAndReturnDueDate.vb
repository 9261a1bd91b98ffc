' Part of the selection form: it declares controls for payslip, P45 and RTI options, exposes a few
' flag and index properties, and keeps the period range and due date in step. When the end period
' changes, the range is clamped so the end is not before the start. For the quarterly tax report,
' ReturnDueDate then builds a day/month/year due date from the period pair and the current
' company's PayDirect flag, and the result is shown in mecDueDate. ReturnDueDate re-raises its
' errors so that the event handler reports them.
Option Strict Off
Option Explicit On
Imports NORSAVEL.modReports
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modEnums
Imports NORSAVEL.clsGaps
Partial Friend Class frmSelection
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Declared WithEvents so that handler methods in the form can bind to these controls through
	''' Handles clauses.
	''' </summary>
	Public WithEvents fraPayslipOptions As System.Windows.Forms.GroupBox
	Public WithEvents txtStaffNumber As System.Windows.Forms.TextBox
	Public WithEvents txtPayslipMsg As System.Windows.Forms.TextBox
	Public WithEvents optPayslip As System.Windows.Forms.RadioButton
	Public WithEvents optAudit As System.Windows.Forms.RadioButton
	Public WithEvents txtCoName As System.Windows.Forms.TextBox
	Public WithEvents txtEmpName As System.Windows.Forms.TextBox
	Public WithEvents _txtNINo_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtNINo_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtNINo_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtNINo_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtNINo_4 As System.Windows.Forms.TextBox
	Public WithEvents _lblAuditPayslip_4 As System.Windows.Forms.Label
	Public WithEvents _lblAuditPayslip_0 As System.Windows.Forms.Label
	Public WithEvents _lblAuditPayslip_1 As System.Windows.Forms.Label
	Public WithEvents _lblAuditPayslip_2 As System.Windows.Forms.Label
	Public WithEvents _lblAuditPayslip_3 As System.Windows.Forms.Label
	Public WithEvents cmdPageSetup As System.Windows.Forms.Button
    Public WithEvents cmdPagesetupGlobal As System.Windows.Forms.Button
	Public WithEvents grpP45Part1 As System.Windows.Forms.GroupBox
	Public WithEvents opt4Page As System.Windows.Forms.RadioButton
	Public WithEvents opt3Page As System.Windows.Forms.RadioButton
	Public WithEvents opt1Page As System.Windows.Forms.RadioButton
    Public WithEvents grpP45Part1Global As System.Windows.Forms.GroupBox
    Public WithEvents opt4PageGlobal As System.Windows.Forms.RadioButton
    Public WithEvents opt3PageGlobal As System.Windows.Forms.RadioButton
    Public WithEvents opt1PageGlobal As System.Windows.Forms.RadioButton
	Public WithEvents chkSeparatePagePerCompany As System.Windows.Forms.CheckBox
	Public WithEvents grpRTI As System.Windows.Forms.GroupBox
    Public WithEvents optRTISubmitXML As System.Windows.Forms.RadioButton
    Public WithEvents optRTICreateXML As System.Windows.Forms.RadioButton
    Public WithEvents optRTINoAction As System.Windows.Forms.RadioButton
    Public WithEvents chkOverrideDate As System.Windows.Forms.CheckBox
    Public WithEvents mecDueDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents grpFileLocation As System.Windows.Forms.GroupBox
	Public WithEvents cmdSearch As System.Windows.Forms.Button
	Public WithEvents lblDestination As System.Windows.Forms.Label


    ''' <summary>
    ''' Plain wrappers over form-level fields, with no validation or side effects when set.
    ''' </summary>
    Public Property ControlIndex() As Integer
        Get
            ControlIndex = mlngControlIndex
        End Get
        Set(ByVal Value As Integer)
            mlngControlIndex = Value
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

    Public Property Cancelled() As Boolean
        Get
            Cancelled = mblnCancelled
        End Get
        Set(ByVal Value As Boolean)
            mblnCancelled = Value
        End Set
    End Property
    Public Property PayFrequency() As modEnums.qgPayFrequency
        Get
            PayFrequency = mstrPayFrequency
        End Get
        Set(ByVal value As modEnums.qgPayFrequency)
            mstrPayFrequency = value

        End Set
    End Property

    ''' <summary>
    ''' Errors, such as non-numeric combo text, jump to PROC_ERR and are shown to the user instead
    ''' of propagating.
    ''' </summary>
    Private Sub cboEnd_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEnd.SelectedIndexChanged
        Dim strDueDate As String = ""

        On Error GoTo PROC_ERR

        ' Both boxes must hold text before comparing, because CInt on an empty string would raise.
        ' Example: start 5 and end 3 makes the end 5.
        If cboStart.Text <> "" And cboEnd.Text <> "" Then
            If CInt(cboEnd.Text) < CInt(cboStart.Text) Then
                cboEnd.Text = cboStart.Text
            End If
        End If

        If gObjReportValues.ReportId = 114 Then
        End If
        SetAverageHours()

        ' cboStart.Text and cboEnd.Text are passed ByRef, so VB writes the zero-padded values back
        ' to the combo boxes after the call.
        If gObjReportValues.QuarterlyTaxReportFirst = True Then
            ReturnDueDate(strDueDate, cboStart.Text, cboEnd.Text, gobjGlobalData.CurrentCompany.PayDirect)
            mecDueDate.Text = strDueDate
        End If

        Exit Sub

PROC_ERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmSelection.cboEnd_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub


    ''' <summary>
    ''' Returns True on success; on failure it re-raises the error rather than returning False. The
    ''' start and end period strings are padded in place, so the caller sees the changed text.
    ''' </summary>
    Function ReturnDueDate(ByRef rstrDueDate As String, _
                                 ByRef rstrStartPeriod As String, _
                                 ByRef rstrEndPeriod As String, _
                                 ByVal vblnPayDirect As Boolean) As Boolean

        Dim strMonth As String = "0"

        On Error GoTo PROC_ERR

        ' Pads single-digit periods with a leading zero, so "3" becomes "03". Non-numeric text
        ' makes CDbl raise, which goes to PROC_ERR.
        If CDbl(rstrStartPeriod) < 10 Then
            rstrStartPeriod = "0" & rstrStartPeriod
        Else
            rstrStartPeriod = (rstrStartPeriod)
        End If

        If CDbl(rstrEndPeriod) < 10 Then
            rstrEndPeriod = "0" & rstrEndPeriod
        Else
            rstrEndPeriod = (rstrEndPeriod)
        End If

        ' Asks for the month of the period after the end period. strMonth is read afterwards and
        ' padded to two digits, so "4" becomes "04".
        ReturnMonthFromPayPeriodForQuartTaxReport(CLng(CDbl(rstrEndPeriod) + 1), strMonth)

        If strMonth.Length = 1 Then
            strMonth = "0" & strMonth
        End If
        ' The day is 10 without PayDirect and 22 with it. The year is the fixed base year plus one
        ' when the end period is below 9, and plus two otherwise. For example, end period 12 for a
        ' PayDirect company gives day 22 with the base year plus two.
        If vblnPayDirect <> True Then

            If CDbl(rstrEndPeriod) < 9 Then
                rstrDueDate = "10/" & strMonth & "/" & CStr(CDbl("2016") + 1)
            Else
                rstrDueDate = "10/" & strMonth & "/" & CStr(CDbl("2016") + 2)
            End If
        Else

            If CDbl(rstrEndPeriod) < 9 Then
                rstrDueDate = "22/" & strMonth & "/" & CStr(CDbl("2016") + 1)
            Else
                rstrDueDate = "22/" & strMonth & "/" & CStr(CDbl("2016") + 2)
            End If

        End If
        If rstrStartPeriod.Length < 2 Then
            rstrStartPeriod = "0" & rstrStartPeriod
        Else
            rstrStartPeriod = (rstrStartPeriod)
        End If

        If rstrEndPeriod.Length < 2 Then
            rstrEndPeriod = "0" & rstrEndPeriod
        Else
            rstrEndPeriod = (rstrEndPeriod)
        End If

        Return True

PROC_ERR:
        With Err()
            ' Only a source still equal to the assembly name is renamed. A more specific source
            ' set by a nested call is kept when the error is re-raised.
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.ReturnDueDate"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
