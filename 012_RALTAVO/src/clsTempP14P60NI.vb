' Holds one employee's year-end figures in private fields, each exposed through a read/write
' property. Each Get returns its field and each Set overwrites it. A caller loads values through
' the setters, and any later reader gets back exactly what was last stored, or the type's default
' if nothing was. No property reads or changes another, so properties can be set in any order, and
' no total, band split or code is worked out here. Each instance keeps its own state, and the only
' shared member is a constant.
Option Strict Off
Option Explicit On

''' <summary>
''' Plain record of one employee's year-end figures. Fields ending in 1 to 4 form four parallel
''' slots, one per code. A code and the figures for that code must share the same digit, or the
''' figures print against the wrong code.
''' </summary>
Public Class clsTempP14P60NI
Private Const mstr_MODULE_NAME As String = "clsTempP14P60NI"
''' <summary>
''' Key fields are 64-bit Long and start at 0 until assigned.
''' </summary>
Private mlngPKTempP14P60NI As Long
''' <summary>
''' FKEmployee, FKCompany and FKUser hold whatever Long the caller supplies. The class never checks
''' that they agree with each other, so a key the caller forgets to set reaches readers as 0.
''' </summary>
Private mlngFKEmployee As Long
Private mlngFKCompany As Long
Private mlngFKUser As Long
''' <summary>
''' Starts False until set.
''' </summary>
Private mblnQPayMode As Boolean
''' <summary>
''' String fields start as Nothing, not as a zero-length string, until they are set. Code that calls
''' string methods on them must allow for that.
''' </summary>
Private mstrNICode1 As String
''' <summary>
''' Sums are held as Double, so pence amounts are binary approximations. For example, adding 0.1 ten
''' times gives 0.9999999999999999, not 1. Round before comparing or printing.
''' </summary>
Private mdblSumOfdblUP2LELEarn1 As Double
''' <summary>
''' A slot's earnings sums are independent fields and no total is kept. A reader that needs one must
''' add them itself: for example, 100.0 + 50.25 + 0 + 0 gives 150.25 for slot 1.
''' </summary>
Private mdblSumOfdblLEL2ETEarn1 As Double
Private mdblSumOfdblET2UAPEarn1 As Double
Private mdblSumOfdblUAP2UELEarn1 As Double
''' <summary>
''' The NIEE and NIER sums of a slot are stored apart from the earnings sums above. Nothing checks
''' one against the other, so a slot can hold contributions with zero earnings, or earnings with
''' zero contributions.
''' </summary>
Private mdblSumOfdblNIEE1 As Double
Private mdblSumOfdblNIER1 As Double
''' <summary>
''' Rebate and refund sums sit beside NIEE and NIER rather than being netted into them. Storing a
''' value here never alters those sums.
''' </summary>
Private mdblSumOfdblNIEeRebate1 As Double
Private mdblSumOfdblNIErRebate1 As Double
Private mdblSumOfdblNIEeRefund1 As Double
Private mdblSumOfdblNIErRefund1 As Double
''' <summary>
''' SCONCOMP and its suffix are two separate strings that the class never joins. A reader wanting
''' one value must concatenate them; VB's &amp; treats Nothing as a zero-length string, so Nothing
''' &amp; "A" gives "A".
''' </summary>
Private mstrSCONCOMP1 As String
Private mstrSCONCOMPSuffix1 As String
''' <summary>
''' Any Long is accepted, and no set of allowed values is enforced here. The default is 0.
''' </summary>
Private mlngECONSCONSelection1 As Long
''' <summary>
''' Slot 2 repeats slot 1's field layout exactly. No method moves a whole slot, so copying a slot
''' means reading and writing every field with the same digit.
''' </summary>
Private mstrNICode2 As String
Private mdblSumOfdblUP2LELEarn2 As Double
Private mdblSumOfdblLEL2ETEarn2 As Double
Private mdblSumOfdblET2UAPEarn2 As Double
Private mdblSumOfdblUAP2UELEarn2 As Double
Private mdblSumOfdblNIEE2 As Double
Private mdblSumOfdblNIER2 As Double
Private mdblSumOfdblNIEeRebate2 As Double
Private mdblSumOfdblNIErRebate2 As Double
Private mdblSumOfdblNIEeRefund2 As Double
Private mdblSumOfdblNIErRefund2 As Double
Private mstrSCONCOMP2 As String
Private mstrSCONCOMPSuffix2 As String
Private mlngECONSCONSelection2 As Long
''' <summary>
''' Slot 3 keeps the same field order and types as slots 1 and 2.
''' </summary>
Private mstrNICode3 As String
Private mdblSumOfdblUP2LELEarn3 As Double
Private mdblSumOfdblLEL2ETEarn3 As Double
Private mdblSumOfdblET2UAPEarn3 As Double
Private mdblSumOfdblUAP2UELEarn3 As Double
Private mdblSumOfdblNIEE3 As Double
Private mdblSumOfdblNIER3 As Double
Private mdblSumOfdblNIEeRebate3 As Double
Private mdblSumOfdblNIErRebate3 As Double
Private mdblSumOfdblNIEeRefund3 As Double
Private mdblSumOfdblNIErRefund3 As Double
Private mstrSCONCOMP3 As String
Private mstrSCONCOMPSuffix3 As String
Private mlngECONSCONSelection3 As Long
''' <summary>
''' Slot 4 is the last. The class has no collection or index, only these fixed names, so a fifth
''' code has nowhere to be stored.
''' </summary>
Private mstrNICode4 As String
Private mdblSumOfdblUP2LELEarn4 As Double
Private mdblSumOfdblLEL2ETEarn4 As Double
Private mdblSumOfdblET2UAPEarn4 As Double
Private mdblSumOfdblUAP2UELEarn4 As Double
Private mdblSumOfdblNIEE4 As Double
Private mdblSumOfdblNIER4 As Double
Private mdblSumOfdblNIEeRebate4 As Double
Private mdblSumOfdblNIErRebate4 As Double
Private mdblSumOfdblNIEeRefund4 As Double
Private mdblSumOfdblNIErRefund4 As Double
Private mstrSCONCOMP4 As String
Private mstrSCONCOMPSuffix4 As String
Private mlngECONSCONSelection4 As Long
''' <summary>
''' The trailing digit ties each of these band fields to the slot with the same number, even though
''' they are declared apart from that slot's block.
''' </summary>
Private mdblLELtoSecTearn1 As Double
Private mdblSecTtoPriTEarn1 As Double
Private mdblPriTtoUAPEarn1 As Double
Private mdblLELtoSecTearn2 As Double
Private mdblSecTtoPriTEarn2 As Double
Private mdblPriTtoUAPEarn2 As Double
Private mdblLELtoSecTearn3 As Double
Private mdblSecTtoPriTEarn3 As Double
Private mdblPriTtoUAPEarn3 As Double
Private mdblLELtoSecTearn4 As Double
Private mdblSecTtoPriTEarn4 As Double
Private mdblPriTtoUAPEarn4 As Double
''' <summary>
''' These band fields split the same range in the opposite order from the LELtoSecT group above.
''' Nothing in this class keeps the two groups, or the sums, consistent with each other, so the
''' caller decides which group is filled for a slot.
''' </summary>
Private mdblLELtoPriTearn1 As Double
Private mdblPriTtoSecTEarn1 As Double
Private mdblSecTtoUAPEarn1 As Double
Private mdblLELtoPriTearn2 As Double
Private mdblPriTtoSecTEarn2 As Double
Private mdblSecTtoUAPEarn2 As Double
Private mdblLELtoPriTearn3 As Double
Private mdblPriTtoSecTEarn3 As Double
Private mdblSecTtoUAPEarn3 As Double
Private mdblLELtoPriTearn4 As Double
Private mdblPriTtoSecTEarn4 As Double
Private mdblSecTtoUAPEarn4 As Double
''' <summary>
''' Each slot has one value here, and it has no counterpart in the other band groups.
''' </summary>
Private mdblSecT2UEL1 As Double
Private mdblSecT2UEL2 As Double
Private mdblSecT2UEL3 As Double
Private mdblSecT2UEL4 As Double

''' <summary>
''' No property here validates or rounds, so negative or out-of-range figures are stored exactly as
''' given. With Option Strict Off, a Double assigned to a Long setter is rounded to even without
''' warning: 2.5 becomes 2 and 3.5 becomes 4.
''' </summary>
Public Property PKTempP14P60NI() As Long
	Get
		' Assigning to the property's own name sets the Get's return value, and End Get returns
		' it. Without this line the getter would return 0 whatever the field holds; every getter
		' below uses the same pattern.
		PKTempP14P60NI = mlngPKTempP14P60NI
	End Get
	Set(ByVal vlngNewValue As Long)
		' The setter overwrites without comparing against the old value, so the last write wins.
		mlngPKTempP14P60NI = vlngNewValue
	End Set
End Property

''' <summary>
''' This setter only ever sees a Long. A caller converting a Double beyond the Long range, such as
''' 1E19, gets an OverflowException before the setter runs.
''' </summary>
Public Property FKEmployee() As Long
	Get
		FKEmployee = mlngFKEmployee
	End Get
	Set(ByVal vlngNewValue As Long)
		mlngFKEmployee = vlngNewValue
	End Set
End Property

Public Property FKCompany() As Long
	Get
		FKCompany = mlngFKCompany
	End Get
	Set(ByVal vlngNewValue As Long)
		mlngFKCompany = vlngNewValue
	End Set
End Property

Public Property FKUser() As Long
	Get
		FKUser = mlngFKUser
	End Get
	Set(ByVal vlngNewValue As Long)
		mlngFKUser = vlngNewValue
	End Set
End Property

''' <summary>
''' Nothing in this class reads QPayMode, so setting it changes no other property.
''' </summary>
Public Property QPayMode() As Boolean
	Get
		QPayMode = mblnQPayMode
	End Get
	Set(ByVal vblnNewValue As Boolean)
		mblnQPayMode = vblnNewValue
	End Set
End Property

''' <summary>
''' The setter stores the string as given, and the getter hands it back unchanged. .NET strings are
''' immutable, so reassigning the caller's variable afterwards does not alter the stored code.
''' </summary>
Public Property NICode1() As String
	Get
		NICode1 = mstrNICode1
	End Get
	Set(ByVal vstrNewValue As String)
		mstrNICode1 = vstrNewValue
	End Set
End Property

''' <summary>
''' The sum is stored without rounding, so 2.675 comes back as the nearest Double, which lies
''' slightly below 2.675. Math.Round on it to two places gives 2.67, not 2.68.
''' </summary>
Public Property SumOfdblUP2LELEarn1() As Double
	Get
		SumOfdblUP2LELEarn1 = mdblSumOfdblUP2LELEarn1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblUP2LELEarn1 = vdblNewValue
	End Set
End Property

Public Property SumOfdblLEL2ETEarn1() As Double
	Get
		SumOfdblLEL2ETEarn1 = mdblSumOfdblLEL2ETEarn1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblLEL2ETEarn1 = vdblNewValue
	End Set
End Property

Public Property SumOfdblET2UAPEarn1() As Double
	Get
		SumOfdblET2UAPEarn1 = mdblSumOfdblET2UAPEarn1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblET2UAPEarn1 = vdblNewValue
	End Set
End Property

Public Property SumOfdblUAP2UELEarn1() As Double
	Get
		SumOfdblUAP2UELEarn1 = mdblSumOfdblUAP2UELEarn1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblUAP2UELEarn1 = vdblNewValue
	End Set
End Property

''' <summary>
''' NaN and infinities are valid Double values and pass through unchanged. If 0.0 / 0.0 is stored
''' here, adding this sum to any other gives NaN.
''' </summary>
Public Property SumOfdblNIEE1() As Double
	Get
		SumOfdblNIEE1 = mdblSumOfdblNIEE1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIEE1 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIER1() As Double
	Get
		SumOfdblNIER1 = mdblSumOfdblNIER1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIER1 = vdblNewValue
	End Set
End Property

''' <summary>
''' Setting the rebate leaves SumOfdblNIEE1 untouched. With NIEE1 = 40 and a rebate of 5, a reader
''' still gets 40 and must compute 40 - 5 = 35 itself if it wants a net figure.
''' </summary>
Public Property SumOfdblNIEeRebate1() As Double
	Get
		SumOfdblNIEeRebate1 = mdblSumOfdblNIEeRebate1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIEeRebate1 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIErRebate1() As Double
	Get
		SumOfdblNIErRebate1 = mdblSumOfdblNIErRebate1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIErRebate1 = vdblNewValue
	End Set
End Property

''' <summary>
''' Refund sums are stored beside the rebate sums, not in place of them, so all four can be non-zero
''' together in one slot.
''' </summary>
Public Property SumOfdblNIEeRefund1() As Double
	Get
		SumOfdblNIEeRefund1 = mdblSumOfdblNIEeRefund1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIEeRefund1 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIErRefund1() As Double
	Get
		SumOfdblNIErRefund1 = mdblSumOfdblNIErRefund1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIErRefund1 = vdblNewValue
	End Set
End Property

''' <summary>
''' The getter returns Nothing until the property is set. At that point SCONCOMP1.Trim() throws a
''' NullReferenceException, while Len(SCONCOMP1) returns 0.
''' </summary>
Public Property SCONCOMP1() As String
	Get
		SCONCOMP1 = mstrSCONCOMP1
	End Get
	Set(ByVal vstrNewValue As String)
		mstrSCONCOMP1 = vstrNewValue
	End Set
End Property

Public Property SCONCOMPSuffix1() As String
	Get
		SCONCOMPSuffix1 = mstrSCONCOMPSuffix1
	End Get
	Set(ByVal vstrNewValue As String)
		mstrSCONCOMPSuffix1 = vstrNewValue
	End Set
End Property

''' <summary>
''' The class gives no meaning to any number here, including the default 0. A reader that branches
''' on this value must decide what to do with numbers it does not expect.
''' </summary>
Public Property ECONSCONSelection1() As Long
	Get
		ECONSCONSelection1 = mlngECONSCONSelection1
	End Get
	Set(ByVal vlngNewValue As Long)
		mlngECONSCONSelection1 = vlngNewValue
	End Set
End Property

''' <summary>
''' Writing NICode2 leaves the slot 2 figures alone. A caller that changes a slot's code must also
''' reload every figure with digit 2, or the old sums stay under the new code.
''' </summary>
Public Property NICode2() As String
	Get
		NICode2 = mstrNICode2
	End Get
	Set(ByVal vstrNewValue As String)
		mstrNICode2 = vstrNewValue
	End Set
End Property

''' <summary>
''' Slot 2 properties mirror slot 1 one for one. A value set on SumOfdblUP2LELEarn2 is read back
''' only through that property, never through its slot 1 counterpart.
''' </summary>
Public Property SumOfdblUP2LELEarn2() As Double
	Get
		SumOfdblUP2LELEarn2 = mdblSumOfdblUP2LELEarn2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblUP2LELEarn2 = vdblNewValue
	End Set
End Property

Public Property SumOfdblLEL2ETEarn2() As Double
	Get
		SumOfdblLEL2ETEarn2 = mdblSumOfdblLEL2ETEarn2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblLEL2ETEarn2 = vdblNewValue
	End Set
End Property

Public Property SumOfdblET2UAPEarn2() As Double
	Get
		SumOfdblET2UAPEarn2 = mdblSumOfdblET2UAPEarn2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblET2UAPEarn2 = vdblNewValue
	End Set
End Property

Public Property SumOfdblUAP2UELEarn2() As Double
	Get
		SumOfdblUAP2UELEarn2 = mdblSumOfdblUAP2UELEarn2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblUAP2UELEarn2 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIEE2() As Double
	Get
		SumOfdblNIEE2 = mdblSumOfdblNIEE2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIEE2 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIER2() As Double
	Get
		SumOfdblNIER2 = mdblSumOfdblNIER2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIER2 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIEeRebate2() As Double
	Get
		SumOfdblNIEeRebate2 = mdblSumOfdblNIEeRebate2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIEeRebate2 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIErRebate2() As Double
	Get
		SumOfdblNIErRebate2 = mdblSumOfdblNIErRebate2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIErRebate2 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIEeRefund2() As Double
	Get
		SumOfdblNIEeRefund2 = mdblSumOfdblNIEeRefund2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIEeRefund2 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIErRefund2() As Double
	Get
		SumOfdblNIErRefund2 = mdblSumOfdblNIErRefund2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIErRefund2 = vdblNewValue
	End Set
End Property

''' <summary>
''' SCONCOMP2 and SCONCOMPSuffix2 follow slot 1's rules: both start as Nothing and are never joined
''' here.
''' </summary>
Public Property SCONCOMP2() As String
	Get
		SCONCOMP2 = mstrSCONCOMP2
	End Get
	Set(ByVal vstrNewValue As String)
		mstrSCONCOMP2 = vstrNewValue
	End Set
End Property

Public Property SCONCOMPSuffix2() As String
	Get
		SCONCOMPSuffix2 = mstrSCONCOMPSuffix2
	End Get
	Set(ByVal vstrNewValue As String)
		mstrSCONCOMPSuffix2 = vstrNewValue
	End Set
End Property

Public Property ECONSCONSelection2() As Long
	Get
		ECONSCONSelection2 = mlngECONSCONSelection2
	End Get
	Set(ByVal vlngNewValue As Long)
		mlngECONSCONSelection2 = vlngNewValue
	End Set
End Property

''' <summary>
''' Reassigning NICode3 clears none of the slot 3 sums, the same as for the other slots.
''' </summary>
Public Property NICode3() As String
	Get
		NICode3 = mstrNICode3
	End Get
	Set(ByVal vstrNewValue As String)
		mstrNICode3 = vstrNewValue
	End Set
End Property

Public Property SumOfdblUP2LELEarn3() As Double
	Get
		SumOfdblUP2LELEarn3 = mdblSumOfdblUP2LELEarn3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblUP2LELEarn3 = vdblNewValue
	End Set
End Property

Public Property SumOfdblLEL2ETEarn3() As Double
	Get
		SumOfdblLEL2ETEarn3 = mdblSumOfdblLEL2ETEarn3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblLEL2ETEarn3 = vdblNewValue
	End Set
End Property

Public Property SumOfdblET2UAPEarn3() As Double
	Get
		SumOfdblET2UAPEarn3 = mdblSumOfdblET2UAPEarn3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblET2UAPEarn3 = vdblNewValue
	End Set
End Property

Public Property SumOfdblUAP2UELEarn3() As Double
	Get
		SumOfdblUAP2UELEarn3 = mdblSumOfdblUAP2UELEarn3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblUAP2UELEarn3 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIEE3() As Double
	Get
		SumOfdblNIEE3 = mdblSumOfdblNIEE3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIEE3 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIER3() As Double
	Get
		SumOfdblNIER3 = mdblSumOfdblNIER3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIER3 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIEeRebate3() As Double
	Get
		SumOfdblNIEeRebate3 = mdblSumOfdblNIEeRebate3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIEeRebate3 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIErRebate3() As Double
	Get
		SumOfdblNIErRebate3 = mdblSumOfdblNIErRebate3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIErRebate3 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIEeRefund3() As Double
	Get
		SumOfdblNIEeRefund3 = mdblSumOfdblNIEeRefund3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIEeRefund3 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIErRefund3() As Double
	Get
		SumOfdblNIErRefund3 = mdblSumOfdblNIErRefund3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIErRefund3 = vdblNewValue
	End Set
End Property

Public Property SCONCOMP3() As String
	Get
		SCONCOMP3 = mstrSCONCOMP3
	End Get
	Set(ByVal vstrNewValue As String)
		mstrSCONCOMP3 = vstrNewValue
	End Set
End Property

Public Property SCONCOMPSuffix3() As String
	Get
		SCONCOMPSuffix3 = mstrSCONCOMPSuffix3
	End Get
	Set(ByVal vstrNewValue As String)
		mstrSCONCOMPSuffix3 = vstrNewValue
	End Set
End Property

Public Property ECONSCONSelection3() As Long
	Get
		ECONSCONSelection3 = mlngECONSCONSelection3
	End Get
	Set(ByVal vlngNewValue As Long)
		mlngECONSCONSelection3 = vlngNewValue
	End Set
End Property

''' <summary>
''' The class cannot report how many slots are filled, so a reader must test each NICode property
''' itself.
''' </summary>
Public Property NICode4() As String
	Get
		NICode4 = mstrNICode4
	End Get
	Set(ByVal vstrNewValue As String)
		mstrNICode4 = vstrNewValue
	End Set
End Property

Public Property SumOfdblUP2LELEarn4() As Double
	Get
		SumOfdblUP2LELEarn4 = mdblSumOfdblUP2LELEarn4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblUP2LELEarn4 = vdblNewValue
	End Set
End Property

Public Property SumOfdblLEL2ETEarn4() As Double
	Get
		SumOfdblLEL2ETEarn4 = mdblSumOfdblLEL2ETEarn4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblLEL2ETEarn4 = vdblNewValue
	End Set
End Property

Public Property SumOfdblET2UAPEarn4() As Double
	Get
		SumOfdblET2UAPEarn4 = mdblSumOfdblET2UAPEarn4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblET2UAPEarn4 = vdblNewValue
	End Set
End Property

Public Property SumOfdblUAP2UELEarn4() As Double
	Get
		SumOfdblUAP2UELEarn4 = mdblSumOfdblUAP2UELEarn4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblUAP2UELEarn4 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIEE4() As Double
	Get
		SumOfdblNIEE4 = mdblSumOfdblNIEE4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIEE4 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIER4() As Double
	Get
		SumOfdblNIER4 = mdblSumOfdblNIER4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIER4 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIEeRebate4() As Double
	Get
		SumOfdblNIEeRebate4 = mdblSumOfdblNIEeRebate4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIEeRebate4 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIErRebate4() As Double
	Get
		SumOfdblNIErRebate4 = mdblSumOfdblNIErRebate4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIErRebate4 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIEeRefund4() As Double
	Get
		SumOfdblNIEeRefund4 = mdblSumOfdblNIEeRefund4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIEeRefund4 = vdblNewValue
	End Set
End Property

Public Property SumOfdblNIErRefund4() As Double
	Get
		SumOfdblNIErRefund4 = mdblSumOfdblNIErRefund4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSumOfdblNIErRefund4 = vdblNewValue
	End Set
End Property

Public Property SCONCOMP4() As String
	Get
		SCONCOMP4 = mstrSCONCOMP4
	End Get
	Set(ByVal vstrNewValue As String)
		mstrSCONCOMP4 = vstrNewValue
	End Set
End Property

Public Property SCONCOMPSuffix4() As String
	Get
		SCONCOMPSuffix4 = mstrSCONCOMPSuffix4
	End Get
	Set(ByVal vstrNewValue As String)
		mstrSCONCOMPSuffix4 = vstrNewValue
	End Set
End Property

''' <summary>
''' Like the other selection properties, this one accepts any Long, and the default is 0.
''' </summary>
Public Property ECONSCONSelection4() As Long
	Get
		ECONSCONSelection4 = mlngECONSCONSelection4
	End Get
	Set(ByVal vlngNewValue As Long)
		mlngECONSCONSelection4 = vlngNewValue
	End Set
End Property

''' <summary>
''' Setting a band in this group leaves the SumOf fields and the LELtoPriT group unchanged. For
''' example, with LELtoSecTearn1 = 1000 and SumOfdblLEL2ETEarn1 never set, the two getters return
''' 1000 and 0.
''' </summary>
Public Property LELtoSecTearn1() As Double
	Get
		LELtoSecTearn1 = mdblLELtoSecTearn1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblLELtoSecTearn1 = vdblNewValue
	End Set
End Property

Public Property SecTtoPriTEarn1() As Double
	Get
		SecTtoPriTEarn1 = mdblSecTtoPriTEarn1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSecTtoPriTEarn1 = vdblNewValue
	End Set
End Property

Public Property PriTtoUAPEarn1() As Double
	Get
		PriTtoUAPEarn1 = mdblPriTtoUAPEarn1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblPriTtoUAPEarn1 = vdblNewValue
	End Set
End Property

''' <summary>
''' Slot 2 of this group holds the same three ranges as slot 1 and is set and read independently of
''' it.
''' </summary>
Public Property LELtoSecTearn2() As Double
	Get
		LELtoSecTearn2 = mdblLELtoSecTearn2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblLELtoSecTearn2 = vdblNewValue
	End Set
End Property

Public Property SecTtoPriTEarn2() As Double
	Get
		SecTtoPriTEarn2 = mdblSecTtoPriTEarn2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSecTtoPriTEarn2 = vdblNewValue
	End Set
End Property

Public Property PriTtoUAPEarn2() As Double
	Get
		PriTtoUAPEarn2 = mdblPriTtoUAPEarn2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblPriTtoUAPEarn2 = vdblNewValue
	End Set
End Property

Public Property LELtoSecTearn3() As Double
	Get
		LELtoSecTearn3 = mdblLELtoSecTearn3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblLELtoSecTearn3 = vdblNewValue
	End Set
End Property

Public Property SecTtoPriTEarn3() As Double
	Get
		SecTtoPriTEarn3 = mdblSecTtoPriTEarn3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSecTtoPriTEarn3 = vdblNewValue
	End Set
End Property

Public Property PriTtoUAPEarn3() As Double
	Get
		PriTtoUAPEarn3 = mdblPriTtoUAPEarn3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblPriTtoUAPEarn3 = vdblNewValue
	End Set
End Property

''' <summary>
''' Slot 4 closes this group. The same rule holds as for the earlier slots: digit 4 here must match
''' NICode4.
''' </summary>
Public Property LELtoSecTearn4() As Double
	Get
		LELtoSecTearn4 = mdblLELtoSecTearn4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblLELtoSecTearn4 = vdblNewValue
	End Set
End Property

Public Property SecTtoPriTEarn4() As Double
	Get
		SecTtoPriTEarn4 = mdblSecTtoPriTEarn4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSecTtoPriTEarn4 = vdblNewValue
	End Set
End Property

Public Property PriTtoUAPEarn4() As Double
	Get
		PriTtoUAPEarn4 = mdblPriTtoUAPEarn4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblPriTtoUAPEarn4 = vdblNewValue
	End Set
End Property

''' <summary>
''' A value written here is never copied into the LELtoSecT group. With LELtoPriTearn1 = 500 and
''' nothing else set, LELtoSecTearn1 still returns 0, so a reader must pick one group per slot.
''' </summary>
Public Property LELtoPriTearn1() As Double
	Get
		LELtoPriTearn1 = mdblLELtoPriTearn1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblLELtoPriTearn1 = vdblNewValue
	End Set
End Property

Public Property PriTtoSecTEarn1() As Double
	Get
		PriTtoSecTEarn1 = mdblPriTtoSecTEarn1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblPriTtoSecTEarn1 = vdblNewValue
	End Set
End Property

Public Property SecTtoUAPEarn1() As Double
	Get
		SecTtoUAPEarn1 = mdblSecTtoUAPEarn1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSecTtoUAPEarn1 = vdblNewValue
	End Set
End Property

Public Property LELtoPriTearn2() As Double
	Get
		LELtoPriTearn2 = mdblLELtoPriTearn2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblLELtoPriTearn2 = vdblNewValue
	End Set
End Property

Public Property PriTtoSecTEarn2() As Double
	Get
		PriTtoSecTEarn2 = mdblPriTtoSecTEarn2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblPriTtoSecTEarn2 = vdblNewValue
	End Set
End Property

Public Property SecTtoUAPEarn2() As Double
	Get
		SecTtoUAPEarn2 = mdblSecTtoUAPEarn2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSecTtoUAPEarn2 = vdblNewValue
	End Set
End Property

Public Property LELtoPriTearn3() As Double
	Get
		LELtoPriTearn3 = mdblLELtoPriTearn3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblLELtoPriTearn3 = vdblNewValue
	End Set
End Property

Public Property PriTtoSecTEarn3() As Double
	Get
		PriTtoSecTEarn3 = mdblPriTtoSecTEarn3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblPriTtoSecTEarn3 = vdblNewValue
	End Set
End Property

Public Property SecTtoUAPEarn3() As Double
	Get
		SecTtoUAPEarn3 = mdblSecTtoUAPEarn3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSecTtoUAPEarn3 = vdblNewValue
	End Set
End Property

''' <summary>
''' Slot 4 of the opposite-order group. Its figures pair with NICode4 and with no other code.
''' </summary>
Public Property LELtoPriTearn4() As Double
	Get
		LELtoPriTearn4 = mdblLELtoPriTearn4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblLELtoPriTearn4 = vdblNewValue
	End Set
End Property

Public Property PriTtoSecTEarn4() As Double
	Get
		PriTtoSecTEarn4 = mdblPriTtoSecTEarn4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblPriTtoSecTEarn4 = vdblNewValue
	End Set
End Property

Public Property SecTtoUAPEarn4() As Double
	Get
		SecTtoUAPEarn4 = mdblSecTtoUAPEarn4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSecTtoUAPEarn4 = vdblNewValue
	End Set
End Property

''' <summary>
''' No other property feeds or reads this value. If a caller adds bands to fill it, for example 300
''' + 200 = 500, it must set it again whenever those bands change.
''' </summary>
Public Property SecT2UEL1() As Double
	Get
		SecT2UEL1 = mdblSecT2UEL1
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSecT2UEL1 = vdblNewValue
	End Set
End Property

Public Property SecT2UEL2() As Double
	Get
		SecT2UEL2 = mdblSecT2UEL2
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSecT2UEL2 = vdblNewValue
	End Set
End Property

Public Property SecT2UEL3() As Double
	Get
		SecT2UEL3 = mdblSecT2UEL3
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSecT2UEL3 = vdblNewValue
	End Set
End Property

''' <summary>
''' The class has no reset or copy method. Clearing a record means setting every property back, or
''' creating a new instance whose fields start at 0, False and Nothing.
''' </summary>
Public Property SecT2UEL4() As Double
	Get
		SecT2UEL4 = mdblSecT2UEL4
	End Get
	Set(ByVal vdblNewValue As Double)
		mdblSecT2UEL4 = vdblNewValue
	End Set
End Property

End Class
