' Holds one monthly return record as a key, a company key and five Boolean flags, each behind a
' read-write property. Nothing here links the flags to one another: for example, setting
' NilReturnIndicator does not change or check the others. clsCISMonthlyReturns creates these
' objects and collects them.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

<ProgId("clsCISMonthlyReturn_NET.clsCISMonthlyReturn")> _
Public Class clsCISMonthlyReturn


	'=======================================================================
	'clsCISMonthlyReturn
	'
	'Handling for retrieval and maintenance of CISMonthlyReturn and its properties.
	'=======================================================================

    Private Const mstr_MODULE_NAME As String = "clsCISMonthlyReturn"
    ''' <summary>
    ''' The keys are Integer values and start at 0 until set.
    ''' </summary>
    Private mlngPKCISMonthlyReturn As Integer
    Private mlngFKCompany As Integer
    ''' <summary>
    ''' All five flags start as False, so a new instance reports every indicator as unset until the
    ''' caller sets it.
    ''' </summary>
    Private mblnNilReturnIndicator As Boolean
    Private mblnEmploymentStatus As Boolean
    Private mblnSubcontractorVerification As Boolean
    Private mblnInformationCorrect As Boolean
    Private mblnInactivityIndicator As Boolean


	''' <summary>
	''' Each getter returns its field as stored, and each setter overwrites it without checking the
	''' value.
	''' </summary>
	Public Property PKCISMonthlyReturn() As Integer
		Get
			PKCISMonthlyReturn = mlngPKCISMonthlyReturn
		End Get
		Set(lngNewValue As Integer)
			mlngPKCISMonthlyReturn = lngNewValue
		End Set
	End Property
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(lngNewValue As Integer)
			mlngFKCompany = lngNewValue
		End Set
	End Property
	Public Property NilReturnIndicator() As Boolean
		Get
			NilReturnIndicator = mblnNilReturnIndicator
		End Get
		Set(blnNewValue As Boolean)
			mblnNilReturnIndicator = blnNewValue
		End Set
	End Property
	Public Property EmploymentStatus() As Boolean
		Get
			EmploymentStatus = mblnEmploymentStatus
		End Get
		Set(blnNewValue As Boolean)
			mblnEmploymentStatus = blnNewValue
		End Set
	End Property
	Public Property SubcontractorVerification() As Boolean
		Get
			SubcontractorVerification = mblnSubcontractorVerification
		End Get
		Set(blnNewValue As Boolean)
			mblnSubcontractorVerification = blnNewValue
		End Set
	End Property
	Public Property InformationCorrect() As Boolean
		Get
			InformationCorrect = mblnInformationCorrect
		End Get
		Set(blnNewValue As Boolean)
			mblnInformationCorrect = blnNewValue
		End Set
	End Property
	Public Property InactivityIndicator() As Boolean
		Get
			InactivityIndicator = mblnInactivityIndicator
		End Get
		Set(blnNewValue As Boolean)
			mblnInactivityIndicator = blnNewValue
		End Set
	End Property


End Class
