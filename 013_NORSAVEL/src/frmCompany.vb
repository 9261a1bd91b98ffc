' Holds the state of a company-editing Windows Form and declares no logic of its own. It keeps the
' company object, an ADODB recordset, search results with a position, calendar and lookup
' collections, mode values and Boolean change flags. Option Strict Off permits late binding and
' implicit narrowing conversions in this file.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    '******************************************************************************
    'Form      :   frmCompany
    'Purpose   :   Allow the user to examine and edit Company Information
    '******************************************************************************

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip

    '**************************
    '* Module level variables *
    '**************************

    Const mstr_MODULE_NAME As String = "frmCompany"
    ''' <summary>
    ''' Being a Const, this False value is fixed when compiled, so switching it needs a rebuild.
    ''' </summary>
    Const mbln_DEBUG_MODE As Boolean = False
    ''' <summary>
    ''' The mask is ten characters, with slashes in the third and sixth positions.
    ''' </summary>
    Const mstr_DATE_MASK As String = "##/##/####"
    ''' <summary>
    ''' A Const field with no modifier is Private, so this limit is visible only inside the form.
    ''' </summary>
    Private Const mlng_GLCODE_MAXLEN As Integer = 16

    'Search results collection
    Private mcolSearchedCompanys As VELRERIX.clsCompanys
    ''' <summary>
    ''' Although its prefix suggests Long, this is a 32-bit Integer, and it starts at 0 until
    ''' assigned.
    ''' </summary>
    Private mlngSearchIndex As Integer

    'Bank object not like the rest
    Private mobjBankAccount As VELRERIX.clsBankAccount
    ''' <summary>
    ''' Two separate bank account objects are kept, so each can be held and changed on its own.
    ''' </summary>
    Private mobjBankAccountHMRC As VELRERIX.clsBankAccount

    'The company object
    Private mobjCompany As VELRERIX.clsCompany

    'The recordset
    Private mrstCompanys As ADODB.Recordset

    'Calendar collections
    Private mcolCompanyMonths As VELRERIX.clsCompanyMonths
    ''' <summary>
    ''' One collection is declared for each pay frequency: monthly, weekly, two-weekly and
    ''' four-weekly.
    ''' </summary>
    Private mcolCompanyWeeks As VELRERIX.clsCompanyWeeks
    Private mcolCompanyTwoWeeks As VELRERIX.clsCompanyTwoWeeks
    Private mcolCompanyFourWeeks As VELRERIX.clsCompanyFourWeeks

    'Lookup collection for BACS format
    Private mcolLUBanks As VELRERIX.clsLUBanks

    'Meaning collection for GL Code categories
    Private mcolGLCodeCategories As Collection

    'Meaning collection for GL Code format
    Private mcolGLCodeFormat As Collection

    'Dirty flags
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Each Boolean flag starts False, so nothing counts as changed until it is set.
    ''' </summary>
    Private mblnDirtyMonthlyPostponement As Boolean
    Private mblnDirtyWeeklyPostponement As Boolean
    Private mblnDirty2WeeklyPostponement As Boolean
    Private mblnDirty4WeeklyPostponement As Boolean
    Private mblnDirtyMonthlyNewEmpPostponement As Boolean
    Private mblnDirty2WeeklyNewEmpPostponement As Boolean
    Private mblnDirty4WeeklyNewEmpPostponement As Boolean
    Private mblnDirtyWeeklyNewEmpPostponement As Boolean
    Private mblnDirtyDelayNewEmpAssessment As Boolean
    Private mblnDirtyDelayAssessment As Boolean
    Private mblnDirtyAELetter As Boolean
    Private mblnDirtySection As Boolean
    Private mblnPopulated As Boolean
    Private mblnCompanyNameChanged As Boolean
    Private mblnCompanyNameChangedandSaved As Boolean
    Private mblnHolGPPerChanged As Boolean

    'Mode constants
    Private mlngModificationMode As modEnums.qgModificationModeEnum
    ''' <summary>
    ''' Letter editing has its own mode, separate from the main company mode.
    ''' </summary>
    Private mlngModificationModeAELetter As modEnums.qgModificationModeEnum

    ''' <summary>
    ''' These collections start as Nothing until objects are assigned to them.
    ''' </summary>
    Private mcolTaxDistricts As VELRERIX.clsTaxDistricts
    Private mcolAEGroups As VELRERIX.clsAEGroups
    Private mcolPaymentSources As VELRERIX.clsPaymentSources
    Private mcolSections As VELRERIX.clsSections
    Private mcolContacts As VELRERIX.clsContacts

    ''' <summary>
    ''' This field is an Integer, not an object, so it defaults to 0.
    ''' </summary>
    Private mintDefaultAEPension As Integer
    Private mlngStartTab As Integer

    Private mcolCompanyAELetterss As VELRERIX.clsCompanyAELetterss
    ''' <summary>
    ''' The plural collection type and its single item type are held side by side.
    ''' </summary>
    Private mobjCompanyAELetters As VELRERIX.clsCompanyAELetters

    'Store the most recent Saved AEDetails
    Private mcolSavedCompanyAELetterss As VELRERIX.clsCompanyAELetterss

    'Store the index of the last item selected in CmbSignatoryAELetters list
    Dim intPreviousIndexCompanyLetter As Integer
    ''' <summary>
    ''' Dim at class level declares a Private field, so these strings start as Nothing.
    ''' </summary>
    Dim mstrEmailSubject As String
    Dim mstrEmailBody As String
    Dim mstrCompanyEmailSubject As String
    Dim mstrCompanyEmailBody As String


    ''' <summary>
    ''' Additional change flags, again defaulting to False.
    ''' </summary>
    Private mblnDirtyPRPAlignRelevantPayPeriod As Boolean
    Private mblnDirtyStagingDate As Boolean
    Private mblnDirtyMonthlyEJPostponement As Boolean
    Private mblnDirty2WeeklyEJPostponement As Boolean
    Private mblnDirty4WeeklyEJPostponement As Boolean
    Private mblnDirtyWeeklyEJPostponement As Boolean

    ''' <summary>
    ''' These Integer differences default to 0.
    ''' </summary>
    Private mintMonthlyEJDifference As Integer
    Private mintWeeklyEJDifference As Integer
    Private mintTwoWeeklyEJDifference As Integer
    Private mintFourWeeklyEJDifference As Integer
    Private mblnPRPAlignTaxPeriodNew As Boolean
    ''' <summary>
    ''' Both the new and the original alignment values are kept, so the two can be compared.
    ''' </summary>
    Private mblnPRPAlignTaxPeriodOriginal As Boolean

End Class
