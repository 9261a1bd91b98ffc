Partial Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents chkEmployeePercentage As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents chkEmployerPercentage As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents chkQualifyingDays As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents lblFormLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblNIMessage As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblPayandBill As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optGender As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optMaritalStatus As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optNewTaxBasis As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optPaymentType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optTaxBasis As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents txtEmployeeAddress As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents txtEmployeeValue As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents txtEmployerValue As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents txtPKEmployeePensionFund As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents txtSchemeReference As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region
End Class
