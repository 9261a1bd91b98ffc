Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports VELRERIX.clsTaxRates
Imports DORVAVO.clsDB
Imports GovGateway.QTACDB1718

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmTaxRates
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' The Windows Forms designer rewrites these declarations whenever the form is edited in it, so
	''' hand edits in this region can be lost. ToolTip1 is Public, unlike the other controls, but
	''' because the class is Friend it still cannot be reached from outside this assembly.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
#End Region

#Region "Form Code "

	'--------------------------------------------------------------------------------
	' Form:  frmTaxRates
	' Description: Form for displaying the tax and pay rates for the selected year
	'              Only accessible if the user is a Cynetec or Ixrevia employee
	'--------------------------------------------------------------------------------

	Private Const mstr_MODULE_NAME As String = "frmTaxRates"

	''' <summary>
	''' These values run 0 to 8, one name per tab, in the order listed. The form declares more tab
	''' pages than that, _tabRates_TabPage0 to _tabRates_TabPage9 plus tabWorkplacePensions, so the
	''' last pages get no name here. If a value is compared with a page's position in tabRates,
	''' inserting or moving a page shifts every value after it.
	''' </summary>
	Private Const mlng_TABNAME_TAX_RATES_PRE_JUNE As Integer = 0
	''' <summary>
	''' The tax rates have two names, 0 for the pre-June set and 1 for the other, so code picking a
	''' tax rates tab must choose between them.
	''' </summary>
	Private Const mlng_TABNAME_TAX_RATES As Integer = 1
	Private Const mlng_TABNAME_NIC_BANDS As Integer = 2
	Private Const mlng_TABNAME_STD_NI As Integer = 3
	Private Const mlng_TABNAME_COSRS As Integer = 4
	Private Const mlng_TABNAME_COMPS As Integer = 5
	Private Const mlng_TABNAME_SSP As Integer = 6
	Private Const mlng_TABNAME_SMP_SAP_SPP As Integer = 7
	Private Const mlng_TABNAME_SLoan As Integer = 8

	''' <summary>
	''' This holds 0 until something assigns it, and code reading it earlier sees 0.
	''' </summary>
	Private mlngTaxYear As Integer
	''' <summary>
	''' This flag is False until assigned.
	''' </summary>
	Private mblnCyneTecPro As Boolean

#End Region
End Class
