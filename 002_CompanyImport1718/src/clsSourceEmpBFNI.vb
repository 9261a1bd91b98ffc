''' <summary>
''' Carries one record of NI values: an Integer primary key, StaffNo, NICode and a series of text
''' fields for amounts and several earnings figures. Every property is a direct get and set of its
''' own private field, with no parsing, validation or derived values. As a result, the earnings
''' figures are not summed or checked against NIGross here. clsSourceEmpBFNIs.Add creates instances
''' and returns them for the caller to fill in after storing them.
''' </summary>
Friend Class clsSourceEmpBFNI
	Const mstr_MODULE_NAME As String = "clsSourceEmpBFNI"
	''' <summary>
	''' It is 0 until assigned, and no uniqueness or range check is made.
	''' </summary>
	Private mlngPKSourceEmployeeBFNI As Integer
	Public Property PKSourceEmployeeBFNI() As Integer
		Get
			PKSourceEmployeeBFNI = mlngPKSourceEmployeeBFNI
		End Get
		Set(ByVal value As Integer)
			mlngPKSourceEmployeeBFNI = value
		End Set
	End Property

	Private mstrStaffNo As String
	Public Property StaffNo() As String
		Get
			StaffNo = mstrStaffNo
		End Get
		Set(ByVal value As String)
			mstrStaffNo = value
		End Set
	End Property

	''' <summary>
	''' Held as text, so a code keeps its leading zeros or letters exactly as supplied. No check is
	''' made against a list of allowed codes.
	''' </summary>
	Private mstrNICode As String
	Public Property NICode() As String
		Get
			NICode = mstrNICode
		End Get
		Set(ByVal value As String)
			mstrNICode = value
		End Set
	End Property

	Private mstrNIGross As String
	Public Property NIGross() As String
		Get
			NIGross = mstrNIGross
		End Get
		Set(ByVal value As String)
			mstrNIGross = value
		End Set
	End Property

	Private mstrNIEe As String
	Public Property NIEe() As String
		Get
			NIEe = mstrNIEe
		End Get
		Set(ByVal value As String)
			mstrNIEe = value
		End Set
	End Property

	Private mstrNIEr As String
	Public Property NIEr() As String
		Get
			NIEr = mstrNIEr
		End Get
		Set(ByVal value As String)
			mstrNIEr = value
		End Set
	End Property

	''' <summary>
	''' Stored separately from NIEe and NIEr. The class does not compute it as their sum, so the
	''' three can disagree if the caller sets them that way.
	''' </summary>
	Private mstrNITotal As String
	Public Property NITotal() As String
		Get
			NITotal = mstrNITotal
		End Get
		Set(ByVal value As String)
			mstrNITotal = value
		End Set
	End Property

	Private mstrNIEeRebate As String
	Public Property NIEeRebate() As String
		Get
			NIEeRebate = mstrNIEeRebate
		End Get
		Set(ByVal value As String)
			mstrNIEeRebate = value
		End Set
	End Property

	Private mstrNIErRebate As String
	Public Property NIErRebate() As String
		Get
			NIErRebate = mstrNIErRebate
		End Get
		Set(ByVal value As String)
			mstrNIErRebate = value
		End Set
	End Property

	''' <summary>
	''' The earnings figures are separate strings: setting one never changes another, and a value
	''' that was never set reads back as Nothing.
	''' </summary>
	Private mstrNIEarnings As String
	Public Property NIEarnings() As String
		Get
			NIEarnings = mstrNIEarnings
		End Get
		Set(ByVal value As String)
			mstrNIEarnings = value
		End Set
	End Property

	Private mstrETtoUAPEarnings As String
	Public Property ETtoUAPEarnings() As String
		Get
			ETtoUAPEarnings = mstrETtoUAPEarnings
		End Get
		Set(ByVal value As String)
			mstrETtoUAPEarnings = value
		End Set
	End Property

	Private mstrUpToLELEarnings As String
	Public Property UpToLELEarnings() As String
		Get
			UpToLELEarnings = mstrUpToLELEarnings
		End Get
		Set(ByVal value As String)
			mstrUpToLELEarnings = value
		End Set
	End Property

	Private mstrLELToETEarnings As String
	Public Property LELToETEarnings() As String
		Get
			LELToETEarnings = mstrLELToETEarnings
		End Get
		Set(ByVal value As String)
			mstrLELToETEarnings = value
		End Set
	End Property

	Private mstrUAPToUELEarnings As String
	Public Property UAPToUELEarnings() As String
		Get
			UAPToUELEarnings = mstrUAPToUELEarnings
		End Get
		Set(ByVal value As String)
			mstrUAPToUELEarnings = value
		End Set
	End Property

	Private mstrAboveUEL As String
	Public Property AboveUEL() As String
		Get
			AboveUEL = mstrAboveUEL
		End Get
		Set(ByVal value As String)
			mstrAboveUEL = value
		End Set
	End Property

	''' <summary>
	''' Kept as text. If it is compared as a string, "10" comes before "9", because character
	''' comparison is not numeric.
	''' </summary>
	Private mstrNICodeOrder As String
	Public Property NICodeOrder() As String
		Get
			NICodeOrder = mstrNICodeOrder
		End Get
		Set(ByVal value As String)
			mstrNICodeOrder = value
		End Set
	End Property

	''' <summary>
	''' The ST, PT and UAP fields from here on are stored exactly like the earlier earnings fields,
	''' one private string each, with no relation enforced between them.
	''' </summary>
	Private mstrLEL2ST As String
	Public Property LEL2ST() As String
		Get
			LEL2ST = mstrLEL2ST
		End Get
		Set(ByVal value As String)
			mstrLEL2ST = value
		End Set
	End Property

	Private mstrST2PT As String
	Public Property ST2PT() As String
		Get
			ST2PT = mstrST2PT
		End Get
		Set(ByVal value As String)
			mstrST2PT = value
		End Set
	End Property

	Private mstrPT2UAP As String
	Public Property PT2UAP() As String
		Get
			PT2UAP = mstrPT2UAP
		End Get
		Set(ByVal value As String)
			mstrPT2UAP = value
		End Set
	End Property

	Private mstrLEL2PT As String
	Public Property LEL2PT() As String
		Get
			LEL2PT = mstrLEL2PT
		End Get
		Set(ByVal value As String)
			mstrLEL2PT = value
		End Set
	End Property

	Private mstrPT2ST As String
	Public Property PT2ST() As String
		Get
			PT2ST = mstrPT2ST
		End Get
		Set(ByVal value As String)
			mstrPT2ST = value
		End Set
	End Property

	Private mstrST2UAP As String
	Public Property ST2UAP() As String
		Get
			ST2UAP = mstrST2UAP
		End Get
		Set(ByVal value As String)
			mstrST2UAP = value
		End Set
	End Property

	''' <summary>
	''' This is the last field of the record. Adding a new one means adding both a private field and
	''' a matching property, as every pair above does.
	''' </summary>
	Private mstrST2UEL As String
	Public Property ST2UEL() As String
		Get
			ST2UEL = mstrST2UEL
		End Get
		Set(ByVal value As String)
			mstrST2UEL = value
		End Set
	End Property

	'------------------------------------------------------------------------
End Class
