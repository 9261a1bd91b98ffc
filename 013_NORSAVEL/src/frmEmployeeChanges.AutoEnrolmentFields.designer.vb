Partial Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    Public WithEvents txtAEEmployerValue As System.Windows.Forms.TextBox
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents lblPensionNote As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents mecOCPensionEndDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents fraAEBF As System.Windows.Forms.GroupBox
    Public WithEvents chkActiveAEPension As System.Windows.Forms.CheckBox
    Public WithEvents mecDateEmpCeasedContribs As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecDateEmpLastOptedOut As System.Windows.Forms.MaskedTextBox
    Public WithEvents chkAlreadyInQualifyingScheme As System.Windows.Forms.CheckBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents txtEmployeeAVCValue As System.Windows.Forms.TextBox
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents chkEeAVCPercentage As System.Windows.Forms.CheckBox
    Public WithEvents mecPostponementDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents opt24to29 As System.Windows.Forms.RadioButton
    Public WithEvents chkImpracticalToReportWork As System.Windows.Forms.CheckBox
    Public WithEvents txtOptOutRef As System.Windows.Forms.TextBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents cboAddDepartment As System.Windows.Forms.ComboBox
    Public WithEvents lblDeptCosting As System.Windows.Forms.Label
    Public WithEvents lblAddGLCode As System.Windows.Forms.Label
    Public WithEvents cboGLCodeAddition As System.Windows.Forms.ComboBox
    Public WithEvents chkDBTransitionalPeriod As System.Windows.Forms.CheckBox
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents mecContractualEnrolment As System.Windows.Forms.MaskedTextBox
    Public WithEvents chkExludedFromAE As System.Windows.Forms.CheckBox
    Public WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cboPaymentSource As System.Windows.Forms.ComboBox
    Public WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cboAEGroup As System.Windows.Forms.ComboBox
    Public WithEvents lblAEInfo As System.Windows.Forms.Label
End Class
