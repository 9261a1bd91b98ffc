' Declares, as one part of the partial form class, the controls for a calendar tab and a payslip
' and report options tab: masked date boxes, check boxes, a combo box, group boxes, labels and a
' list box. Each field is WithEvents, so any method with a matching Handles clause is attached to
' a control's events when the field is assigned and detached when it is replaced. Every field is
' Nothing until some code assigns a control to it.
Option Strict Off
Option Explicit On
Imports System.Web
Imports System.Data.SqlClient
Imports NORSAVEL.modGeneralFunctions
Imports NORSAVEL.modErrorHandler
Imports Microsoft.Win32
Imports NORSAVEL.modCommonFunctions
Partial Friend Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form
	
	
    ''' <summary>
    ''' Payslip date and pay-period end boxes come in pairs, one pair for each of the week, two-week
    ''' and four-week names, so a change to one frequency usually needs the same change in its
    ''' partner box.
    ''' </summary>
    Public WithEvents mecWeekPayslipDate As System.Windows.Forms.MaskedTextBox
	
	
	Public WithEvents mecWeekPayPeriodEnd As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecTwoWeekPayslipDate As System.Windows.Forms.MaskedTextBox
	
    Public WithEvents mecTwoWeekPayPeriodEnd As System.Windows.Forms.MaskedTextBox
	
    Public WithEvents mecFourWeekPayslipDate As System.Windows.Forms.MaskedTextBox
	
    Public WithEvents mecFourWeekPayPeriodEnd As System.Windows.Forms.MaskedTextBox
    Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_18 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_19 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_20 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_8 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_22 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_9 As System.Windows.Forms.Label
    ''' <summary>
    ''' Enabling, disabling or hiding a group box or tab page applies to every control placed inside
    ''' it.
    ''' </summary>
    Public WithEvents _fraCalendar_1 As System.Windows.Forms.GroupBox
    Public WithEvents _tabCompany_TabPage1 As System.Windows.Forms.TabPage
	
    ''' <summary>
    ''' Each check box exposes its option through Checked and raises CheckedChanged whenever that
    ''' value changes, whether a user or code changes it.
    ''' </summary>
    Public WithEvents chkShowERNI As System.Windows.Forms.CheckBox
	
    Public WithEvents chkWindowedOHPZ1 As System.Windows.Forms.CheckBox
	
    Public WithEvents chkPayslipBoxes As System.Windows.Forms.CheckBox
	
    Public WithEvents chkPrintZeroNetPay As System.Windows.Forms.CheckBox
	
    Public WithEvents chkShowPayMethod As System.Windows.Forms.CheckBox
	
    Public WithEvents chkSinglePayslip As System.Windows.Forms.CheckBox
	
    Public WithEvents chkPrintSalutation As System.Windows.Forms.CheckBox
	
    Public WithEvents chkShowHolidayPay As System.Windows.Forms.CheckBox
	
    Public WithEvents chkShowEmployersPension As System.Windows.Forms.CheckBox
	
    Public WithEvents chkForenamesOnPayslip As System.Windows.Forms.CheckBox
	
    Public WithEvents chkSuppressTitles As System.Windows.Forms.CheckBox
	
    Public WithEvents chkShowHolidayCredits As System.Windows.Forms.CheckBox
	
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	
    Public WithEvents chkYTDIRRem As System.Windows.Forms.CheckBox
	
    Public WithEvents chkPageThrowBetweenSections As System.Windows.Forms.CheckBox
	
    Public WithEvents chkSuppressSupercededP11 As System.Windows.Forms.CheckBox
    Public WithEvents chkShowAddressOnPayrollLabels As System.Windows.Forms.CheckBox
	
	
	Public WithEvents chkCalcAudit As System.Windows.Forms.CheckBox
	
    Public WithEvents chkSuppressTitleShading As System.Windows.Forms.CheckBox
	
    ''' <summary>
    ''' The chosen payslip type can be read through SelectedIndex, which is -1 while nothing is
    ''' selected.
    ''' </summary>
    Public WithEvents cboPayslipType As System.Windows.Forms.ComboBox
	
    Public WithEvents chkERCostIRRem As System.Windows.Forms.CheckBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	
    Public WithEvents fraPayslip As System.Windows.Forms.GroupBox
	
    Public WithEvents _tabCompany_TabPage2 As System.Windows.Forms.TabPage
	
    ''' <summary>
    ''' SelectedIndex on this list box is also -1 while nothing is selected.
    ''' </summary>
    Public WithEvents lstGLCategory As System.Windows.Forms.ListBox
End Class
