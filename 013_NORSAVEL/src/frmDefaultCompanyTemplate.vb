' Declares shared state for a designer-generated partial form: several controls, private
' constants, collections of company, period, bank, tax district, section and GL code data,
' change-tracking flags, a modification mode, an integer key and email subject and body text. The
' class only declares these members and runs no code of its own.
Option Strict Off
Option Explicit On
Imports VELRERIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Declaring controls WithEvents lets methods of this class bind to their events with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents optAnnual As System.Windows.Forms.RadioButton
    Friend WithEvents btnEmailConfigureMessage As System.Windows.Forms.Button
    Friend WithEvents btnConfigureCompanyMessage As System.Windows.Forms.Button
    Friend WithEvents radLastDayOfMonth As System.Windows.Forms.RadioButton

    Private Const mstr_MODULE_NAME As String = "frmDefaultCompany"

    Private Const mbln_DEBUG_MODE As Boolean = False

    ''' <summary>
    ''' In a mask each # stands for one digit, giving two, two and four digit positions separated by
    ''' slashes.
    ''' </summary>
    Private Const mstr_DATE_MASK As String = "##/##/####"
    Private Const mlng_GLCODE_MAXLEN As Integer = 16

    Private mcolSearchedCompanys As clsCompanys
    Private mlngSearchIndex As Integer
    Private mobjBankAccount As clsBankAccount


    Private mobjCompany As clsCompany
    Private mcolCompanys As clsCompanys
    Private mcolCompanyMonths As clsCompanyMonths
    Private mcolCompanyWeeks As clsCompanyWeeks
    Private mcolCompanyTwoWeeks As clsCompanyTwoWeeks
    Private mcolCompanyFourWeeks As clsCompanyFourWeeks
    Private mcolLUBanks As clsLUBanks
    Private mcolGLCodeCategories As Collection
    Private mcolGLCodeFormat As Collection

    ''' <summary>
    ''' These flags start as False when the form is constructed.
    ''' </summary>
    Private mblnDirty As Boolean
    Private mblnDirtySection As Boolean
    Private mblnPopulated As Boolean
    Private mblnCompanyNameChanged As Boolean
    Private mblnCompanyNameChangedandSaved As Boolean
    Private mblnHolGPPerChanged As Boolean

    ''' <summary>
    ''' Holds the enum's zero value until assigned.
    ''' </summary>
    Private mlngModificationMode As qgModificationModeEnum

    Private mcolTaxDistricts As clsTaxDistricts

    Private mcolSections As clsSections
    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Private mlngPKDefaultCompany As Integer

    ''' <summary>
    ''' These strings are Nothing until assigned.
    ''' </summary>
    Private mstrEmailBody As String
    Private mstrEmailSubject As String
    Private mstrEmailCompanyBody As String
    Private mstrEmailCompanySubject As String

End Class
