' Stores one partner-details record tied to an employee through plain properties covering names,
' home address, the employer and its address, and whether and when the partner died. Each setter
' keeps the value as given and each getter returns it, with no checks or formatting.
' clsPartnerDetailss creates and holds these records through its Add method.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
<ProgId("clsTempHolMaint_NET.clsPartnerDetails")> Public Class clsPartnerDetails

	Private Const mstr_MODULE_NAME As String = "clsPartnerDetails"
	
	''' <summary>
	''' PKPartnerDetails and FKEmployee are Long, unlike the Integer keys in the P46 classes, so
	''' passing them to Integer parameters narrows the value and raises an overflow error beyond the
	''' Integer range under Option Strict Off.
	''' </summary>
	Private mlngPKPartnerDetails As Long
	Private mlngFKEmployee As Long
	Private mstrSurname As String
	Private mstrForenames As String
	''' <summary>
	''' Address1 to Address4 are separate lines held as given; nothing joins them, moves blank lines
	''' up or requires any line.
	''' </summary>
	Private mstrAddress1 As String
	Private mstrAddress2 As String
	Private mstrAddress3 As String
	Private mstrAddress4 As String
	''' <summary>
	''' NINumber is kept as typed, with no format check and no change to spacing or case.
	''' </summary>
	Private mstrNINumber As String
	''' <summary>
	''' The employer name, address lines and EmployerPostCode form a second address block, separate
	''' from the home address fields.
	''' </summary>
	Private mstrEmployersCompanyName As String
	Private mstrEmployerAddress1 As String
	Private mstrEmployerAddress2 As String
	Private mstrEmployerAddress3 As String
	Private mstrEmployerAddress4 As String
	''' <summary>
	''' Deceased and DateOfDeath are not linked here: setting Deceased to True leaves DateOfDeath at
	''' Date.MinValue until it is assigned, and a date can be set while Deceased stays False.
	''' </summary>
	Private mblnDeceased As Boolean
	Private mdtmDateOfDeath As Date
	''' <summary>
	''' The post codes are declared after the other fields but pair with their address blocks; both
	''' are plain strings starting as Nothing.
	''' </summary>
	Private mstrPostCode As String
	Private mstrEmployerPostCode As String
	
	
	Public Property PKPartnerDetails() As Long
		Get
			PKPartnerDetails = mlngPKPartnerDetails
		End Get
		Set(ByVal vlngNewValue As Long)
			mlngPKPartnerDetails = vlngNewValue
		End Set
	End Property
	
	Public Property FKEmployee() As Long
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal vlngNewValue As Long)
			mlngFKEmployee = vlngNewValue
		End Set
	End Property
	
	Public Property Surname() As String
		Get
			Surname = mstrSurname
		End Get
		Set(ByVal vstrNewValue As String)
			mstrSurname = vstrNewValue
		End Set
	End Property
	
	Public Property Forenames() As String
		Get
			Forenames = mstrForenames
		End Get
		Set(ByVal vstrNewValue As String)
			mstrForenames = vstrNewValue
		End Set
	End Property
	
	Public Property Address1() As String
		Get
			Address1 = mstrAddress1
		End Get
		Set(ByVal vstrNewValue As String)
			mstrAddress1 = vstrNewValue
		End Set
	End Property
	
	Public Property Address2() As String
		Get
			Address2 = mstrAddress2
		End Get
		Set(ByVal vstrNewValue As String)
			mstrAddress2 = vstrNewValue
		End Set
	End Property
	
	Public Property Address3() As String
		Get
			Address3 = mstrAddress3
		End Get
		Set(ByVal vstrNewValue As String)
			mstrAddress3 = vstrNewValue
		End Set
	End Property
	
	Public Property Address4() As String
		Get
			Address4 = mstrAddress4
		End Get
		Set(ByVal vstrNewValue As String)
			mstrAddress4 = vstrNewValue
		End Set
	End Property
	
	Public Property NINumber() As String
		Get
			NINumber = mstrNINumber
		End Get
		Set(ByVal vstrNewValue As String)
			mstrNINumber = vstrNewValue
		End Set
	End Property
	
	Public Property EmployersCompanyName() As String
		Get
			EmployersCompanyName = mstrEmployersCompanyName
		End Get
		Set(ByVal vstrNewValue As String)
			mstrEmployersCompanyName = vstrNewValue
		End Set
	End Property
	
	Public Property EmployerAddress1() As String
		Get
			EmployerAddress1 = mstrEmployerAddress1
		End Get
		Set(ByVal vstrNewValue As String)
			mstrEmployerAddress1 = vstrNewValue
		End Set
	End Property
	
	Public Property EmployerAddress2() As String
		Get
			EmployerAddress2 = mstrEmployerAddress2
		End Get
		Set(ByVal vstrNewValue As String)
			mstrEmployerAddress2 = vstrNewValue
		End Set
	End Property
	
	Public Property EmployerAddress3() As String
		Get
			EmployerAddress3 = mstrEmployerAddress3
		End Get
		Set(ByVal vstrNewValue As String)
			mstrEmployerAddress3 = vstrNewValue
		End Set
	End Property
	
	Public Property EmployerAddress4() As String
		Get
			EmployerAddress4 = mstrEmployerAddress4
		End Get
		Set(ByVal vstrNewValue As String)
			mstrEmployerAddress4 = vstrNewValue
		End Set
	End Property
	
	Public Property Deceased() As Boolean
		Get
			Deceased = mblnDeceased
		End Get
		Set(ByVal vblnNewValue As Boolean)
			mblnDeceased = vblnNewValue
		End Set
	End Property
	
	Public Property DateOfDeath() As Date
		Get
			DateOfDeath = mdtmDateOfDeath
		End Get
		Set(ByVal vdtmNewValue As Date)
			mdtmDateOfDeath = vdtmNewValue
		End Set
	End Property
	
	Public Property PostCode() As String
		Get
			PostCode = mstrPostCode
		End Get
		Set(ByVal vstrNewValue As String)
			mstrPostCode = vstrNewValue
		End Set
	End Property
	
	Public Property EmployerPostCode() As String
		Get
			EmployerPostCode = mstrEmployerPostCode
		End Get
		Set(ByVal vstrNewValue As String)
			mstrEmployerPostCode = vstrNewValue
		End Set
	End Property
End Class
