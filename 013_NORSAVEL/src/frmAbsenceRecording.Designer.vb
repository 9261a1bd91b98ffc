Partial Friend Class frmAbsenceRecording
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents lvwAbsence As System.Windows.Forms.ListView
	Public WithEvents mecExpectedDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblQualifyingWeek As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_7 As System.Windows.Forms.Label
	Public WithEvents lin As System.Windows.Forms.Label
	Public WithEvents lblDateEntitlementStopped As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_4 As System.Windows.Forms.Label
	Public WithEvents lblActualDate As System.Windows.Forms.Label
	Public WithEvents lblExpectedDate As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_0 As System.Windows.Forms.Label
	Public WithEvents lblBasicAdjustment As System.Windows.Forms.Label
	Public WithEvents _lblFormLabel_2 As System.Windows.Forms.Label
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optBasicPayAdjustment As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
#End Region 
End Class
