' Declares a Windows form made of a company combo box, a set of cboBS_ combo boxes, the cmdSet and
' cmdSetSage buttons and a balancing-journals group box with a text box. It also holds the state
' the form keeps between events: two VELRERIX collections, flags, a modification mode and a
' starting company key.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmStandardGLCodes

	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' The components container is disposed only on an explicit Dispose call, not during
		' finalization, when other managed objects may already be gone.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form is always disposed, even when components was never created.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets handlers declared with Handles clauses attach to these combo boxes.
    ''' </summary>
    Public WithEvents cboBS_AEODeductions As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_LoanDeductions As System.Windows.Forms.ComboBox
    Public WithEvents cboCompany As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_SPPCompensation As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_SPPRecovery As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_SAPCompensation As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_SAPRecovery As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_SMPCompensation As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_SMPRecovery As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_SSPRecovery As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_StudentLoan As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_EmployerPension As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_EmployeePension As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_NetEmployerNI As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_NetEmployeeNI As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSet As System.Windows.Forms.Button
    Friend WithEvents fraBalancingJournals As System.Windows.Forms.GroupBox
    Friend WithEvents txtBalancingJournals As System.Windows.Forms.TextBox
    Friend WithEvents cmdSetSage As System.Windows.Forms.Button
#End Region

	Private Const mstr_MODULE_NAME As String = "frmStandardGLCodes"

    '----------------------------------------------------
    ' DEBUG Code
    '----------------------------------------------------
    Private Const mbln_DEBUG_MODE As Boolean = False
    '----------------------------------------------------

    Private mcolGeneralLedgers As VELRERIX.clsGeneralLedgers

    Private mcolCompanyStandardGLs As VELRERIX.clsCompanyStandardGLs

	''' <summary>
	''' Class-level Dim fields are Private; both flags start False until code sets them.
	''' </summary>
	Dim mblnDirty As Boolean
	Dim mblnPopulated As Boolean
	Private mlngModificationMode As qgModificationModeEnum
	''' <summary>
	''' Starts at 0 until assigned.
	''' </summary>
	Dim mlngStartPKCompany As Integer

End Class
