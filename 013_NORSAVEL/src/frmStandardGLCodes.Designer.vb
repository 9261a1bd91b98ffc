Partial Friend Class frmStandardGLCodes
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents cboBS_TaxPaid As System.Windows.Forms.ComboBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents _lblFormLabel_24 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_23 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_20 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_19 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_18 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_14 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_17 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_16 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_15 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_13 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_3 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
#End Region 
End Class
