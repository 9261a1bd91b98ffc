''' <summary>
''' Holds one set of payslip deduction figures: key and link values, a remaining-deductions figure,
''' seven numbered slots that each pair a description and an admin-charge flag with an amount, and a
''' company margin. clsTempPayslipDeductionss.Add creates instances with the parameterless
''' constructor, so every value starts at its default until set. Each property simply stores and
''' returns its backing field; no total, margin or flag effect is computed here, so any such
''' arithmetic lives with the caller.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempPayslipDeductions")> _
Public Class clsTempPayslipDeductions
	
	'local constant(s)
	Private Const mstr_MODULE_NAME As String = "clsTempPayslipDeductions"
	
	'local variable(s) to hold property value(s)
	Private mlngPKTempPayslipDeductions As Long
	Private mlngFKUser As Long
	Private mlngFKPay As Long
	Private mlngPayWM As Long
	Private mlngFKEmployee As Long
	''' <summary>
	''' Not tied to the seven slot amounts: setting any AmountN leaves it unchanged, and nothing
	''' here recalculates it.
	''' </summary>
	Private mdblRemainingDeductions As Double
	Private mstrDescription1 As String
	''' <summary>
	''' Boolean flags default to False, so a slot reads as unmarked until a caller sets it True.
	''' </summary>
	Private mblnAdminCharge1 As Boolean
	''' <summary>
	''' The flag and amount are independent: setting AdminCharge1 True does not change Amount1 or
	''' CompanyMargin.
	''' </summary>
	Private mdblAmount1 As Double
	''' <summary>
	''' Slots 2 to 7 repeat slot 1's three-field pattern as separate fields, so there is no indexed
	''' access across them.
	''' </summary>
	Private mstrDescription2 As String
	Private mblnAdminCharge2 As Boolean
	Private mdblAmount2 As Double
	Private mstrDescription3 As String
	Private mblnAdminCharge3 As Boolean
	Private mdblAmount3 As Double
	Private mstrDescription4 As String
	Private mblnAdminCharge4 As Boolean
	Private mdblAmount4 As Double
	Private mstrDescription5 As String
	Private mblnAdminCharge5 As Boolean
	Private mdblAmount5 As Double
	Private mstrDescription6 As String
	Private mblnAdminCharge6 As Boolean
	Private mdblAmount6 As Double
	Private mstrDescription7 As String
	Private mblnAdminCharge7 As Boolean
	Private mdblAmount7 As Double
	''' <summary>
	''' Stored as given and defaulting to 0; nothing here derives it from the slot amounts or the
	''' admin-charge flags.
	''' </summary>
	Private mdblCompanyMargin As Double

	''' <summary>
	''' Getters return the backing field by assigning to the property name, VB's older return form,
	''' and setters store the argument with no checks.
	''' </summary>
	Public Property PKTempPayslipDeductions() As Long
		Get
			PKTempPayslipDeductions = mlngPKTempPayslipDeductions
		End Get
		Set(ByVal lngData As Long)
			mlngPKTempPayslipDeductions = lngData
		End Set
	End Property

	Public Property FKUser() As Long
		Get
			FKUser = mlngFKUser
		End Get
		Set(ByVal lngData As Long)
			mlngFKUser = lngData
		End Set
	End Property

	Public Property FKPay() As Long
		Get
			FKPay = mlngFKPay
		End Get
		Set(ByVal lngData As Long)
			mlngFKPay = lngData
		End Set
	End Property

	Public Property PayWM() As Long
		Get
			PayWM = mlngPayWM
		End Get
		Set(ByVal lngData As Long)
			mlngPayWM = lngData
		End Set
	End Property

	Public Property FKEmployee() As Long
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal lngData As Long)
			mlngFKEmployee = lngData
		End Set
	End Property

	Public Property RemainingDeductions() As Double
		Get
			RemainingDeductions = mdblRemainingDeductions
		End Get
		Set(ByVal lngData As Double)
			mdblRemainingDeductions = lngData
		End Set
	End Property

	Public Property Description1() As String
		Get
			Description1 = mstrDescription1
		End Get
		Set(ByVal strData As String)
			mstrDescription1 = strData
		End Set
	End Property

	''' <summary>
	''' The setter's parameter is named lngData but typed Boolean, and reading the property before
	''' any assignment gives False.
	''' </summary>
	Public Property AdminCharge1() As Boolean
		Get
			AdminCharge1 = mblnAdminCharge1
		End Get
		Set(ByVal lngData As Boolean)
			mblnAdminCharge1 = lngData
		End Set
	End Property

	''' <summary>
	''' Double, so an amount such as 12.34 is stored unrounded, and negative values are accepted as
	''' well.
	''' </summary>
	Public Property Amount1() As Double
		Get
			Amount1 = mdblAmount1
		End Get
		Set(ByVal lngData As Double)
			mdblAmount1 = lngData
		End Set
	End Property

	Public Property Description2() As String
		Get
			Description2 = mstrDescription2
		End Get
		Set(ByVal strData As String)
			mstrDescription2 = strData
		End Set
	End Property

	Public Property AdminCharge2() As Boolean
		Get
			AdminCharge2 = mblnAdminCharge2
		End Get
		Set(ByVal lngData As Boolean)
			mblnAdminCharge2 = lngData
		End Set
	End Property

	Public Property Amount2() As Double
		Get
			Amount2 = mdblAmount2
		End Get
		Set(ByVal lngData As Double)
			mdblAmount2 = lngData
		End Set
	End Property

	Public Property Description3() As String
		Get
			Description3 = mstrDescription3
		End Get
		Set(ByVal strData As String)
			mstrDescription3 = strData
		End Set
	End Property

	Public Property AdminCharge3() As Boolean
		Get
			AdminCharge3 = mblnAdminCharge3
		End Get
		Set(ByVal lngData As Boolean)
			mblnAdminCharge3 = lngData
		End Set
	End Property

	Public Property Amount3() As Double
		Get
			Amount3 = mdblAmount3
		End Get
		Set(ByVal lngData As Double)
			mdblAmount3 = lngData
		End Set
	End Property

	Public Property Description4() As String
		Get
			Description4 = mstrDescription4
		End Get
		Set(ByVal strData As String)
			mstrDescription4 = strData
		End Set
	End Property

	Public Property AdminCharge4() As Boolean
		Get
			AdminCharge4 = mblnAdminCharge4
		End Get
		Set(ByVal lngData As Boolean)
			mblnAdminCharge4 = lngData
		End Set
	End Property

	Public Property Amount4() As Double
		Get
			Amount4 = mdblAmount4
		End Get
		Set(ByVal lngData As Double)
			mdblAmount4 = lngData
		End Set
	End Property

	Public Property Description5() As String
		Get
			Description5 = mstrDescription5
		End Get
		Set(ByVal strData As String)
			mstrDescription5 = strData
		End Set
	End Property

	Public Property AdminCharge5() As Boolean
		Get
			AdminCharge5 = mblnAdminCharge5
		End Get
		Set(ByVal lngData As Boolean)
			mblnAdminCharge5 = lngData
		End Set
	End Property

	Public Property Amount5() As Double
		Get
			Amount5 = mdblAmount5
		End Get
		Set(ByVal lngData As Double)
			mdblAmount5 = lngData
		End Set
	End Property

	Public Property Description6() As String
		Get
			Description6 = mstrDescription6
		End Get
		Set(ByVal strData As String)
			mstrDescription6 = strData
		End Set
	End Property

	Public Property AdminCharge6() As Boolean
		Get
			AdminCharge6 = mblnAdminCharge6
		End Get
		Set(ByVal lngData As Boolean)
			mblnAdminCharge6 = lngData
		End Set
	End Property

	Public Property Amount6() As Double
		Get
			Amount6 = mdblAmount6
		End Get
		Set(ByVal lngData As Double)
			mdblAmount6 = lngData
		End Set
	End Property

	''' <summary>
	''' Slot 7 is the last one; a further slot would need its own three fields and properties in the
	''' same pattern.
	''' </summary>
	Public Property Description7() As String
		Get
			Description7 = mstrDescription7
		End Get
		Set(ByVal strData As String)
			mstrDescription7 = strData
		End Set
	End Property

	Public Property AdminCharge7() As Boolean
		Get
			AdminCharge7 = mblnAdminCharge7
		End Get
		Set(ByVal lngData As Boolean)
			mblnAdminCharge7 = lngData
		End Set
	End Property

	Public Property Amount7() As Double
		Get
			Amount7 = mdblAmount7
		End Get
		Set(ByVal lngData As Double)
			mdblAmount7 = lngData
		End Set
	End Property

	''' <summary>
	''' Accepts any Double, unrounded; this class applies it to nothing.
	''' </summary>
	Public Property CompanyMargin() As Double
		Get
			CompanyMargin = mdblCompanyMargin
		End Get
		Set(ByVal lngData As Double)
			mdblCompanyMargin = lngData
		End Set
	End Property

End Class
