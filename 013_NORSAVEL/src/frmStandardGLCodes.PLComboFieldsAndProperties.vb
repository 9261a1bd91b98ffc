' Declares, as one part of the frmStandardGLCodes partial form class, the combo boxes and labels
' whose names pair a PL_ or BS_ prefix with a pay item, plus three read/write properties. Because
' every control field is WithEvents, any handler declared with a Handles clause on one of them is
' attached when that field is assigned. The properties pass values straight to mlngStartPKCompany,
' mblnPopulated and mlngModificationMode without checks or side effects, so callers may set them
' in any order.
Partial Friend Class frmStandardGLCodes
	Inherits System.Windows.Forms.Form

	Public WithEvents cboPL_SPPPaid As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_SAPPaid As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_SMPPaid As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_SSPPaid As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_AEOAdminCharges As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_NetEmployerNI As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_EmployerPension As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_TotalGrossPay As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_BasicPay As System.Windows.Forms.ComboBox


	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents lbl As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents cboPL_SPPCompensation As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_SPPRecovery As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_SAPCompensation As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_SAPRecovery As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_SMPCompensation As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_SMPRecovery As System.Windows.Forms.ComboBox
	Public WithEvents cboPL_SSPRecovery As System.Windows.Forms.ComboBox
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents cboBS_NetPay As System.Windows.Forms.ComboBox
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	''' <summary>
	''' Unlike its neighbours, this name has no underscore after PL, so any lookup that builds
	''' control names as a prefix plus underscore plus item would not reach it.
	''' </summary>
	Public WithEvents cboPLSalaryExchange As System.Windows.Forms.ComboBox
	Public WithEvents cboBS_ShPPCompensation As System.Windows.Forms.ComboBox
    Public WithEvents cboBS_ShPPRecovery As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents cboPL_ShPPaid As System.Windows.Forms.ComboBox
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents cboPL_ShPPCompensation As System.Windows.Forms.ComboBox
    Public WithEvents cboPL_ShPPRecovery As System.Windows.Forms.ComboBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
#Region "properties"
	''' <summary>
	''' The setter stores the integer exactly as given, including zero or negative values, and does
	''' not check it against any company list.
	''' </summary>
	Public Property StartPKCompany() As Integer
		Get
			' Assigning to the property's own name sets the value the Get returns, the older
			' Visual Basic form of Return.
			StartPKCompany = mlngStartPKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngStartPKCompany = Value
		End Set
	End Property

	''' <summary>
	''' Only a flag: setting True does not fill the combo boxes and setting False does not clear
	''' them.
	''' </summary>
	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value
		End Set
	End Property

	''' <summary>
	''' Any value of qgModificationModeEnum is stored, even one outside its named members, because
	''' the setter does no validation.
	''' </summary>
	Public Property ModificationMode() As modEnums.qgModificationModeEnum
		Get
			ModificationMode = mlngModificationMode
		End Get
		Set(ByVal Value As modEnums.qgModificationModeEnum)
			mlngModificationMode = Value
		End Set
	End Property
#End Region

End Class
