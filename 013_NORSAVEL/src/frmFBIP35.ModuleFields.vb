Option Strict Off
Option Explicit On
Imports VELRERIX
Imports GalneRen1718
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmFBIP35
	Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    ''' <summary>
    ''' The DesignerGenerated attribute marks this declaration list as designer-owned, and the
    ''' designer rewrites it when the form is edited. Hand changes here can be lost. ToolTip1 is
    ''' Public while the controls are Friend, so code outside the assembly can reach it.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip

	'------------------------------------------------------------------
    '         March 2007,2008 and 2009 changed the WFR and WFT to E Submission Returm
    ' This change is effective from 2006-2007.
    'Year End Form for 2007 to 2013
    '------------------------------------------------------------------
    Private Const mstr_MODULE_NAME As String = "frmFBI"
    Private mblnDirty As Boolean 'Form has been changed by the user
    Private mblnPopulated As Boolean
    '-------------------------------------------------------------------
    'Modification Mode indicates whether we are adding, modifying or
    'viewing a record
    '-------------------------------------------------------------------
    Private mlngModificationMode As qgModificationModeEnum
    Private mobjFBIRegistration As clsFBIRegistration
    Private mcolCompanys As clsCompanys
    Private mcolSections As clsSections
    Private mblnValidationPassed As Boolean

    Private mblnP35Details As Boolean

    Private mblnNoPayments As Boolean
End Class
