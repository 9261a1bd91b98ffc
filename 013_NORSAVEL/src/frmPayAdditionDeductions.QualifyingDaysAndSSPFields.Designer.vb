Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents _chkQualifyingDays_2 As System.Windows.Forms.CheckBox
    Public WithEvents _chkQualifyingDays_1 As System.Windows.Forms.CheckBox
    Public WithEvents _chkQualifyingDays_0 As System.Windows.Forms.CheckBox
    Public WithEvents _lblQualifyingDays_6 As System.Windows.Forms.Label
    Public WithEvents _lblQualifyingDays_5 As System.Windows.Forms.Label
    Public WithEvents _lblQualifyingDays_4 As System.Windows.Forms.Label
    Public WithEvents _lblQualifyingDays_3 As System.Windows.Forms.Label
    Public WithEvents _lblQualifyingDays_2 As System.Windows.Forms.Label
    Public WithEvents _lblQualifyingDays_0 As System.Windows.Forms.Label
    Public WithEvents _lblQualifyingDays_1 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_45 As System.Windows.Forms.Label
    Public WithEvents fraQualifyingDays As System.Windows.Forms.Panel
    Public WithEvents txtSSPTotal As System.Windows.Forms.TextBox
    Public WithEvents cmdCalculateSSPFromDays As System.Windows.Forms.Button
    Public WithEvents txtSSPDays As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_43 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_44 As System.Windows.Forms.Label
    Public WithEvents fraSSPDays As System.Windows.Forms.GroupBox
    Public WithEvents txtSMPTotal As System.Windows.Forms.TextBox
    Public WithEvents txtSAPTotal As System.Windows.Forms.TextBox
    Public WithEvents txtSPPTotal As System.Windows.Forms.TextBox
    Public WithEvents chkEnterTotalsManually As System.Windows.Forms.CheckBox
    Public WithEvents _lblFormLabel_41 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_40 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_42 As System.Windows.Forms.Label
    Public WithEvents fraTotalsForPayPeriod As System.Windows.Forms.GroupBox
    Public WithEvents _optBasicAdjustment_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optBasicAdjustment_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optBasicAdjustment_2 As System.Windows.Forms.RadioButton
    Public WithEvents fraBasicAdjustment As System.Windows.Forms.GroupBox
    Public WithEvents cmdSaveAbsence As System.Windows.Forms.Button
    Public WithEvents cmdUndoAbsence As System.Windows.Forms.Button
    Public WithEvents cmdDeleteAbsence As System.Windows.Forms.Button
    Public WithEvents cmdAddNewAbsence As System.Windows.Forms.Button
    Public WithEvents txtHolCreditsAdjustment As System.Windows.Forms.TextBox
    Public WithEvents txtHolPayCreditsBalance As System.Windows.Forms.TextBox
    Public WithEvents txtHolidayGPPer As System.Windows.Forms.TextBox
    Public WithEvents txtHolidayTaken As System.Windows.Forms.TextBox
    Public WithEvents txtHolPayCreditTaken As System.Windows.Forms.TextBox
    Public WithEvents lblHolCreditsAdj As System.Windows.Forms.Label
    Public WithEvents lblHolPayCreditsRemaining As System.Windows.Forms.Label
    Public WithEvents lblHolidayGPPer As System.Windows.Forms.Label
    Public WithEvents lblHolidayHoursDays As System.Windows.Forms.Label
    Public WithEvents lblHolidayTaken As System.Windows.Forms.Label
    Public WithEvents lblHolPayCreditTaken As System.Windows.Forms.Label
    Public WithEvents fraHolidays As System.Windows.Forms.Panel
#End Region
End Class
