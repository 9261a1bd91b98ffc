Option Strict Off
Option Explicit On

''' <summary>
''' One entry in the list of companies offered for import. Migrate starts as False, so a new entry
''' is not selected until it is set.
''' </summary>
Friend Class clsMigrateCompany
	'
	'Purpose : Defines properties for a migration company, which is held in a collection
	'          of MigrateCompany objects.
	
	'records
	'1. Name of migrate company
	'2. Flag to indicate whether to migrate or not
	
	'Uses : clsMigrateCompanys
	'       frmSelectCompany
	
	Private Const mstr_MODULE_NAME As String = "clsMigrateCompany"
	
	Private mstrCompanyName As String
	Private mblnMigrate As Boolean
	
	Public Property CompanyName() As String
		Get
			CompanyName = mstrCompanyName
		End Get
		Set(ByVal Value As String)
			mstrCompanyName = Value
		End Set
	End Property
	
	Public Property Migrate() As Boolean
		Get
			Migrate = mblnMigrate
		End Get
		Set(ByVal Value As Boolean)
			mblnMigrate = Value
		End Set
	End Property
End Class
