' Holds one P38A record for a company as plain values: a person's name and address lines,
' NINumber, work type, start and end dates, total pay, a section and a link number to a
' correlation record. Each property is a direct get/set with no formatting, trimming or
' validation. The link is only an Integer and holds no clsP38ACorrelationID object.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsP38A_NET.clsP38A")> Public Class clsP38A

	Private Const mstr_MODULE_NAME As String = "clsP38A"

	''' <summary>
	''' The keys default to 0 until set.
	''' </summary>
	Private mlngPKP38A As Integer
	Private mlngFKCompany As Integer
	''' <summary>
	''' Name and address parts are separate strings that default to Nothing; none is joined or
	''' trimmed here.
	''' </summary>
	Private mstrSurname As String
	Private mstrForenames As String
	Private mstrAddress1 As String
	Private mstrAddress2 As String
	Private mstrAddress3 As String
	Private mstrAddress4 As String
	''' <summary>
	''' Postcode and Country are kept exactly as given.
	''' </summary>
	Private mstrPostcode As String
	Private mstrCountry As String
	''' <summary>
	''' NINumber is stored as given, with no format check.
	''' </summary>
	Private mstrNINumber As String
	Private mstrWorkType As String
	''' <summary>
	''' Dates are value types that start at Date.MinValue, and nothing checks that EndDate falls on
	''' or after StartDate.
	''' </summary>
	Private mdtmStartDate As Date
	Private mdtmEndDate As Date
	''' <summary>
	''' TotalPay is a Double that is never derived from other fields.
	''' </summary>
	Private mdblTotalPay As Double
	''' <summary>
	''' Section is free text, stored as given.
	''' </summary>
	Private mstrSection As String
	''' <summary>
	''' Holds only a number that is compared by name with clsP38ACorrelationID.PKP38ACorrelationID;
	''' any lookup of that record is left to the caller.
	''' </summary>
	Private mlngFKP38ACorrelationID As Integer

	Public Property PKP38A() As Integer
		Get
			PKP38A = mlngPKP38A
		End Get
		Set(ByVal Value As Integer)
			mlngPKP38A = Value
		End Set
	End Property

	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property

	Public Property Surname() As String
		Get
			Surname = mstrSurname
		End Get
		Set(ByVal Value As String)
			mstrSurname = Value
		End Set
	End Property

	Public Property Forenames() As String
		Get
			Forenames = mstrForenames
		End Get
		Set(ByVal Value As String)
			mstrForenames = Value
		End Set
	End Property

	Public Property Address1() As String
		Get
			Address1 = mstrAddress1
		End Get
		Set(ByVal Value As String)
			mstrAddress1 = Value
		End Set
	End Property

	Public Property Address2() As String
		Get
			Address2 = mstrAddress2
		End Get
		Set(ByVal Value As String)
			mstrAddress2 = Value
		End Set
	End Property

	Public Property Address3() As String
		Get
			Address3 = mstrAddress3
		End Get
		Set(ByVal Value As String)
			mstrAddress3 = Value
		End Set
	End Property

	Public Property Address4() As String
		Get
			Address4 = mstrAddress4
		End Get
		Set(ByVal Value As String)
			mstrAddress4 = Value
		End Set
	End Property

	Public Property Postcode() As String
		Get
			Postcode = mstrPostcode
		End Get
		Set(ByVal Value As String)
			mstrPostcode = Value
		End Set
	End Property

	Public Property Country() As String
		Get
			Country = mstrCountry
		End Get
		Set(ByVal Value As String)
			mstrCountry = Value
		End Set
	End Property

	Public Property NINumber() As String
		Get
			NINumber = mstrNINumber
		End Get
		Set(ByVal Value As String)
			mstrNINumber = Value
		End Set
	End Property

	Public Property WorkType() As String
		Get
			WorkType = mstrWorkType
		End Get
		Set(ByVal Value As String)
			mstrWorkType = Value
		End Set
	End Property

	Public Property StartDate() As Date
		Get
			StartDate = mdtmStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmStartDate = Value
		End Set
	End Property

	Public Property EndDate() As Date
		Get
			EndDate = mdtmEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmEndDate = Value
		End Set
	End Property

	Public Property TotalPay() As Double
		Get
			TotalPay = mdblTotalPay
		End Get
		Set(ByVal Value As Double)
			mdblTotalPay = Value
		End Set
	End Property

	Public Property Section() As String
		Get
			Section = mstrSection
		End Get
		Set(ByVal Value As String)
			mstrSection = Value
		End Set
	End Property

	''' <summary>
	''' Setting this does not check that a matching correlation record exists.
	''' </summary>
	Public Property FKP38ACorrelationID() As Integer
		Get
			FKP38ACorrelationID = mlngFKP38ACorrelationID
		End Get
		Set(ByVal Value As Integer)
			mlngFKP38ACorrelationID = Value
		End Set
	End Property

End Class
