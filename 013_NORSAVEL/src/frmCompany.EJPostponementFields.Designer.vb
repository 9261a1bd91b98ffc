Partial Class frmCompany
    Inherits System.Windows.Forms.Form

    Public WithEvents cboMonthly As System.Windows.Forms.ComboBox
    Public WithEvents cboFourWeeks As System.Windows.Forms.ComboBox
    Public WithEvents cboTwoWeeks As System.Windows.Forms.ComboBox
    Public WithEvents cboWeeks As System.Windows.Forms.ComboBox
    Public WithEvents mecDelayAssessmentDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents grpNewEmpPostpone As System.Windows.Forms.GroupBox
    Public WithEvents fraProRata As System.Windows.Forms.GroupBox
    Public WithEvents fraEJPostponement As System.Windows.Forms.Panel
    Public WithEvents cmdEJMoveNext As System.Windows.Forms.Button
    Public WithEvents Label58 As System.Windows.Forms.Label
    Public WithEvents grpEJPostpone As System.Windows.Forms.GroupBox
End Class
