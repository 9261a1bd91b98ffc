''' <summary>
''' Holds one set of payslip addition figures as plain read/write properties: key and link values, a
''' remaining-additions figure, fifteen numbered slots that each carry a description, hours, rate
''' and amount, plus expenses and one named non-taxable addition. clsTempPayslipAdditionss.Add
''' builds these with the parameterless constructor and returns them, so every field starts at its
''' type default until a caller assigns it. No property validates, rounds or derives anything, and
''' Amount is never computed from NoHours and Rate, so callers must keep those consistent. The
''' ProgId attribute gives the class the ProgID shown when it is registered for COM, and COM clients
''' create it by that name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempPayslipAdditions")> _
Public Class clsTempPayslipAdditions

	'local constant(s)
	Private Const mstr_MODULE_NAME As String = "clsTempPayslipAdditions"

	'local variable(s) to hold property value(s)
	Private mlngPKTempPayslipAdditions As Long
	''' <summary>
	''' Long in VB.NET is 64-bit, so these key and link fields accept values beyond the 32-bit
	''' range, and an Integer passed in widens without loss.
	''' </summary>
	Private mlngFKUser As Long
	Private mlngFKPay As Long
	''' <summary>
	''' Stored as a whole number with no range check, so any Long, including 0 or a negative, is
	''' kept exactly as given.
	''' </summary>
	Private mlngPayWM As Long
	Private mlngFKEmployee As Long
	''' <summary>
	''' This figure is independent of the fifteen slot amounts: setting any AmountN leaves it
	''' unchanged, and nothing in this class recalculates it.
	''' </summary>
	Private mdblRemainingAdditions As Double
	''' <summary>
	''' String fields start as Nothing rather than an empty string; VB's = operator treats Nothing
	''' and an empty string as equal, but calling a String method such as Length on an unset
	''' description throws.
	''' </summary>
	Private mstrDescription1 As String
	''' <summary>
	''' Hours are Double, so fractional values such as 7.5 are kept as passed rather than cut to a
	''' whole number.
	''' </summary>
	Private mdblNoHours1 As Double
	''' <summary>
	''' The rate is just the Double passed in, with no unit or rounding applied, and it reads as 0
	''' until set.
	''' </summary>
	Private mdblRate1 As Double
	''' <summary>
	''' Stored apart from NoHours1 and Rate1: with NoHours1 = 7.5 and Rate1 = 10, Amount1 still
	''' reads 0 until a caller sets it to 75 itself.
	''' </summary>
	Private mdblAmount1 As Double
	''' <summary>
	''' Slots 2 to 15 repeat slot 1's four-field pattern as separate fields rather than array
	''' elements, so there is no indexed access and each slot is reached only through its own
	''' numbered property.
	''' </summary>
	Private mstrDescription2 As String
	Private mdblNoHours2 As Double
	Private mdblRate2 As Double
	Private mdblAmount2 As Double
	Private mstrDescription3 As String
	Private mdblNoHours3 As Double
	Private mdblRate3 As Double
	Private mdblAmount3 As Double
	Private mstrDescription4 As String
	Private mdblNoHours4 As Double
	Private mdblRate4 As Double
	Private mdblAmount4 As Double
	Private mstrDescription5 As String
	Private mdblNoHours5 As Double
	Private mdblRate5 As Double
	Private mdblAmount5 As Double
	Private mstrDescription6 As String
	Private mdblNoHours6 As Double
	Private mdblRate6 As Double
	Private mdblAmount6 As Double
	Private mstrDescription7 As String
	Private mdblNoHours7 As Double
	Private mdblRate7 As Double
	Private mdblAmount7 As Double
	Private mstrDescription8 As String
	Private mdblNoHours8 As Double
	Private mdblRate8 As Double
	Private mdblAmount8 As Double
	Private mstrDescription9 As String
	Private mdblNoHours9 As Double
	Private mdblRate9 As Double
	Private mdblAmount9 As Double
	Private mstrDescription10 As String
	Private mdblNoHours10 As Double
	Private mdblRate10 As Double
	Private mdblAmount10 As Double
	Private mstrDescription11 As String
	Private mdblNoHours11 As Double
	Private mdblRate11 As Double
	Private mdblAmount11 As Double
	Private mstrDescription12 As String
	Private mdblNoHours12 As Double
	Private mdblRate12 As Double
	Private mdblAmount12 As Double
	Private mstrDescription13 As String
	Private mdblNoHours13 As Double
	Private mdblRate13 As Double
	Private mdblAmount13 As Double
	Private mstrDescription14 As String
	Private mdblNoHours14 As Double
	Private mdblRate14 As Double
	Private mdblAmount14 As Double
	Private mstrDescription15 As String
	Private mdblNoHours15 As Double
	Private mdblRate15 As Double
	Private mdblAmount15 As Double
	''' <summary>
	''' Held apart from the fifteen slots and from RemainingAdditions; nothing here adds it into any
	''' total.
	''' </summary>
	Private mdblExpenses As Double
	''' <summary>
	''' A single total paired with the one name in mstrNonTaxableAdditionName, unlike the numbered
	''' slots, each of which carries its own description.
	''' </summary>
	Private mdblNonTaxableAdditions As Double
	Private mstrNonTaxableAdditionName As String

	''' <summary>
	''' Assigning to the property name inside Get is VB's older way of setting a getter's return
	''' value; every property in this class uses it and returns its backing field unchanged.
	''' </summary>
	Public Property PKTempPayslipAdditions() As Long
		Get
			PKTempPayslipAdditions = mlngPKTempPayslipAdditions
		End Get
		Set(ByVal lngData As Long)
			' Setters store the argument with no checks, so 0, negatives and values already used
			' elsewhere are all accepted; nothing here enforces uniqueness of this key.
			mlngPKTempPayslipAdditions = lngData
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

	''' <summary>
	''' The setter's parameter is named lngData but typed Double, so a value such as 12.34 is stored
	''' unrounded; the same naming recurs on every Double setter below.
	''' </summary>
	Public Property RemainingAdditions() As Double
		Get
			RemainingAdditions = mdblRemainingAdditions
		End Get
		Set(ByVal lngData As Double)
			mdblRemainingAdditions = lngData
		End Set
	End Property

	''' <summary>
	''' Accepts Nothing as well as any text; no trimming or length limit is applied.
	''' </summary>
	Public Property Description1() As String
		Get
			Description1 = mstrDescription1
		End Get
		Set(ByVal strData As String)
			mstrDescription1 = strData
		End Set
	End Property

	''' <summary>
	''' Negative or zero hours are accepted and stored as given; any sign check is left to callers.
	''' </summary>
	Public Property NoHours1() As Double
		Get
			NoHours1 = mdblNoHours1
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours1 = lngData
		End Set
	End Property

	Public Property Rate1() As Double
		Get
			Rate1 = mdblRate1
		End Get
		Set(ByVal lngData As Double)
			mdblRate1 = lngData
		End Set
	End Property

	''' <summary>
	''' Setting this does not touch NoHours1, Rate1 or RemainingAdditions, so changing one of them
	''' later leaves Amount1 as it was.
	''' </summary>
	Public Property Amount1() As Double
		Get
			Amount1 = mdblAmount1
		End Get
		Set(ByVal lngData As Double)
			mdblAmount1 = lngData
		End Set
	End Property

	''' <summary>
	''' Properties 2 to 15 mirror slot 1 exactly, so a change to how one slot behaves has to be
	''' repeated in each of the others to keep the slots alike.
	''' </summary>
	Public Property Description2() As String
		Get
			Description2 = mstrDescription2
		End Get
		Set(ByVal strData As String)
			mstrDescription2 = strData
		End Set
	End Property

	Public Property NoHours2() As Double
		Get
			NoHours2 = mdblNoHours2
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours2 = lngData
		End Set
	End Property

	Public Property Rate2() As Double
		Get
			Rate2 = mdblRate2
		End Get
		Set(ByVal lngData As Double)
			mdblRate2 = lngData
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

	Public Property NoHours3() As Double
		Get
			NoHours3 = mdblNoHours3
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours3 = lngData
		End Set
	End Property

	Public Property Rate3() As Double
		Get
			Rate3 = mdblRate3
		End Get
		Set(ByVal lngData As Double)
			mdblRate3 = lngData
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

	Public Property NoHours4() As Double
		Get
			NoHours4 = mdblNoHours4
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours4 = lngData
		End Set
	End Property

	Public Property Rate4() As Double
		Get
			Rate4 = mdblRate4
		End Get
		Set(ByVal lngData As Double)
			mdblRate4 = lngData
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

	Public Property NoHours5() As Double
		Get
			NoHours5 = mdblNoHours5
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours5 = lngData
		End Set
	End Property

	Public Property Rate5() As Double
		Get
			Rate5 = mdblRate5
		End Get
		Set(ByVal lngData As Double)
			mdblRate5 = lngData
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

	Public Property NoHours6() As Double
		Get
			NoHours6 = mdblNoHours6
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours6 = lngData
		End Set
	End Property

	Public Property Rate6() As Double
		Get
			Rate6 = mdblRate6
		End Get
		Set(ByVal lngData As Double)
			mdblRate6 = lngData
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

	Public Property Description7() As String
		Get
			Description7 = mstrDescription7
		End Get
		Set(ByVal strData As String)
			mstrDescription7 = strData
		End Set
	End Property

	Public Property NoHours7() As Double
		Get
			NoHours7 = mdblNoHours7
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours7 = lngData
		End Set
	End Property

	Public Property Rate7() As Double
		Get
			Rate7 = mdblRate7
		End Get
		Set(ByVal lngData As Double)
			mdblRate7 = lngData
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

	Public Property Description8() As String
		Get
			Description8 = mstrDescription8
		End Get
		Set(ByVal strData As String)
			mstrDescription8 = strData
		End Set
	End Property

	Public Property NoHours8() As Double
		Get
			NoHours8 = mdblNoHours8
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours8 = lngData
		End Set
	End Property

	Public Property Rate8() As Double
		Get
			Rate8 = mdblRate8
		End Get
		Set(ByVal lngData As Double)
			mdblRate8 = lngData
		End Set
	End Property

	Public Property Amount8() As Double
		Get
			Amount8 = mdblAmount8
		End Get
		Set(ByVal lngData As Double)
			mdblAmount8 = lngData
		End Set
	End Property

	Public Property Description9() As String
		Get
			Description9 = mstrDescription9
		End Get
		Set(ByVal strData As String)
			mstrDescription9 = strData
		End Set
	End Property

	Public Property NoHours9() As Double
		Get
			NoHours9 = mdblNoHours9
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours9 = lngData
		End Set
	End Property

	Public Property Rate9() As Double
		Get
			Rate9 = mdblRate9
		End Get
		Set(ByVal lngData As Double)
			mdblRate9 = lngData
		End Set
	End Property

	Public Property Amount9() As Double
		Get
			Amount9 = mdblAmount9
		End Get
		Set(ByVal lngData As Double)
			mdblAmount9 = lngData
		End Set
	End Property

	Public Property Description10() As String
		Get
			Description10 = mstrDescription10
		End Get
		Set(ByVal strData As String)
			mstrDescription10 = strData
		End Set
	End Property

	Public Property NoHours10() As Double
		Get
			NoHours10 = mdblNoHours10
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours10 = lngData
		End Set
	End Property

	Public Property Rate10() As Double
		Get
			Rate10 = mdblRate10
		End Get
		Set(ByVal lngData As Double)
			mdblRate10 = lngData
		End Set
	End Property

	Public Property Amount10() As Double
		Get
			Amount10 = mdblAmount10
		End Get
		Set(ByVal lngData As Double)
			mdblAmount10 = lngData
		End Set
	End Property

	Public Property Description11() As String
		Get
			Description11 = mstrDescription11
		End Get
		Set(ByVal strData As String)
			mstrDescription11 = strData
		End Set
	End Property

	Public Property NoHours11() As Double
		Get
			NoHours11 = mdblNoHours11
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours11 = lngData
		End Set
	End Property

	Public Property Rate11() As Double
		Get
			Rate11 = mdblRate11
		End Get
		Set(ByVal lngData As Double)
			mdblRate11 = lngData
		End Set
	End Property

	Public Property Amount11() As Double
		Get
			Amount11 = mdblAmount11
		End Get
		Set(ByVal lngData As Double)
			mdblAmount11 = lngData
		End Set
	End Property

	Public Property Description12() As String
		Get
			Description12 = mstrDescription12
		End Get
		Set(ByVal strData As String)
			mstrDescription12 = strData
		End Set
	End Property

	Public Property NoHours12() As Double
		Get
			NoHours12 = mdblNoHours12
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours12 = lngData
		End Set
	End Property

	Public Property Rate12() As Double
		Get
			Rate12 = mdblRate12
		End Get
		Set(ByVal lngData As Double)
			mdblRate12 = lngData
		End Set
	End Property

	Public Property Amount12() As Double
		Get
			Amount12 = mdblAmount12
		End Get
		Set(ByVal lngData As Double)
			mdblAmount12 = lngData
		End Set
	End Property

	Public Property Description13() As String
		Get
			Description13 = mstrDescription13
		End Get
		Set(ByVal strData As String)
			mstrDescription13 = strData
		End Set
	End Property

	Public Property NoHours13() As Double
		Get
			NoHours13 = mdblNoHours13
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours13 = lngData
		End Set
	End Property

	Public Property Rate13() As Double
		Get
			Rate13 = mdblRate13
		End Get
		Set(ByVal lngData As Double)
			mdblRate13 = lngData
		End Set
	End Property

	Public Property Amount13() As Double
		Get
			Amount13 = mdblAmount13
		End Get
		Set(ByVal lngData As Double)
			mdblAmount13 = lngData
		End Set
	End Property

	Public Property Description14() As String
		Get
			Description14 = mstrDescription14
		End Get
		Set(ByVal strData As String)
			mstrDescription14 = strData
		End Set
	End Property

	Public Property NoHours14() As Double
		Get
			NoHours14 = mdblNoHours14
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours14 = lngData
		End Set
	End Property

	Public Property Rate14() As Double
		Get
			Rate14 = mdblRate14
		End Get
		Set(ByVal lngData As Double)
			mdblRate14 = lngData
		End Set
	End Property

	Public Property Amount14() As Double
		Get
			Amount14 = mdblAmount14
		End Get
		Set(ByVal lngData As Double)
			mdblAmount14 = lngData
		End Set
	End Property

	Public Property Description15() As String
		Get
			Description15 = mstrDescription15
		End Get
		Set(ByVal strData As String)
			mstrDescription15 = strData
		End Set
	End Property

	Public Property NoHours15() As Double
		Get
			NoHours15 = mdblNoHours15
		End Get
		Set(ByVal lngData As Double)
			mdblNoHours15 = lngData
		End Set
	End Property

	Public Property Rate15() As Double
		Get
			Rate15 = mdblRate15
		End Get
		Set(ByVal lngData As Double)
			mdblRate15 = lngData
		End Set
	End Property

	''' <summary>
	''' Slot 15 is the last one; a sixteenth slot would need its own four fields and four properties
	''' following the same pattern.
	''' </summary>
	Public Property Amount15() As Double
		Get
			Amount15 = mdblAmount15
		End Get
		Set(ByVal lngData As Double)
			mdblAmount15 = lngData
		End Set
	End Property

	''' <summary>
	''' Plain pass-through like the rest; reading it before any assignment yields 0.
	''' </summary>
	Public Property Expenses() As Double
		Get
			Expenses = mdblExpenses
		End Get
		Set(ByVal lngData As Double)
			mdblExpenses = lngData
		End Set
	End Property

	Public Property NonTaxableAdditions() As Double
		Get
			NonTaxableAdditions = mdblNonTaxableAdditions
		End Get
		Set(ByVal lngData As Double)
			mdblNonTaxableAdditions = lngData
		End Set
	End Property

	''' <summary>
	''' Reading this before assignment returns Nothing, not an empty string, so callers that format
	''' it should allow for that.
	''' </summary>
	Public Property NonTaxableAdditionName() As String
		Get
			NonTaxableAdditionName = mstrNonTaxableAdditionName
		End Get
		Set(ByVal strData As String)
			mstrNonTaxableAdditionName = strData
		End Set
	End Property

End Class
