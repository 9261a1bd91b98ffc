Imports GalneRen.Pensions.Enums

Partial Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    Dim menmAutoEnrolmentPostponementType As AutoEnrolmentPostponementType = 0

    Dim mblnNoPostponementClicked As Boolean = False
    Dim mblnPopulatingAddition As Boolean = False

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents cmdEmployeeBF As System.Windows.Forms.Button
    Public WithEvents cboStaffNumber As System.Windows.Forms.ComboBox
    Public WithEvents txtStaffNo As System.Windows.Forms.TextBox
    Public WithEvents cmdUndo As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdAddNew As System.Windows.Forms.Button
    Public WithEvents chkSuppressErrors As System.Windows.Forms.CheckBox
    Public WithEvents chkSubcontractor As System.Windows.Forms.CheckBox
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents chkUserDefinedFlag1 As System.Windows.Forms.CheckBox
    Public WithEvents chkUserDefinedFlag2 As System.Windows.Forms.CheckBox
    Public WithEvents chkUserDefinedFlag3 As System.Windows.Forms.CheckBox
    Public WithEvents chkUserDefinedFlag4 As System.Windows.Forms.CheckBox
    Public WithEvents chkUserDefinedFlag5 As System.Windows.Forms.CheckBox
    Public WithEvents fraUserDefinedFlags As System.Windows.Forms.GroupBox
    Public WithEvents cboLocation As System.Windows.Forms.ComboBox
    Public WithEvents cboDepartment As System.Windows.Forms.ComboBox
    Public WithEvents cboDivision As System.Windows.Forms.ComboBox
    Public WithEvents _lblFormLabel_7 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_6 As System.Windows.Forms.Label
    Public WithEvents _lblFormLabel_5 As System.Windows.Forms.Label
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents txtDeptCosting5 As System.Windows.Forms.TextBox
    Public WithEvents txtDeptCosting4 As System.Windows.Forms.TextBox
    Public WithEvents txtDeptCosting3 As System.Windows.Forms.TextBox
    Public WithEvents txtDeptCosting2 As System.Windows.Forms.TextBox
    Public WithEvents txtDeptCosting1 As System.Windows.Forms.TextBox
    Public WithEvents cboDepartmentCosting5 As System.Windows.Forms.ComboBox
    Public WithEvents cboDepartmentCosting4 As System.Windows.Forms.ComboBox
    Public WithEvents cboDepartmentCosting3 As System.Windows.Forms.ComboBox
    Public WithEvents cboDepartmentCosting2 As System.Windows.Forms.ComboBox
    Public WithEvents cboDepartmentCosting1 As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents fraDeptCosting As System.Windows.Forms.GroupBox
    Public WithEvents cmdGeneralMoveNext As System.Windows.Forms.Button
#End Region
End Class
