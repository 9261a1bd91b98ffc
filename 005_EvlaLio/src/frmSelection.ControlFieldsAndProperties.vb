' Holds the event-bound controls of the selection form and four pass-through properties through
' which other code reads and sets the form's state. Every control field is declared WithEvents, so
' handlers in the class can attach with Handles clauses. Each property getter returns its
' m-prefixed backing field by assigning to the property name. Each setter writes the value
' straight back, with no checks or side effects.
Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form
#Region "Windows Code"
    ''' <summary>
    ''' These are Public fields, so code outside the form can reach each control directly. With
    ''' WithEvents, assigning a new control to a field moves its Handles-bound handlers to that
    ''' control.
    ''' </summary>
    Public WithEvents fraPayslipOptions As System.Windows.Forms.GroupBox
    Public WithEvents txtStaffNumber As System.Windows.Forms.TextBox
    Public WithEvents txtPayslipMsg As System.Windows.Forms.TextBox
    Public WithEvents optPayslip As System.Windows.Forms.RadioButton
    Public WithEvents optAudit As System.Windows.Forms.RadioButton
    Public WithEvents txtCoName As System.Windows.Forms.TextBox
    Public WithEvents txtEmpName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The five _txtNINo_ boxes are separate fields told apart only by the suffix 0 to 4. Nothing
    ''' here groups them, so code that reads, fills or clears them must name each field in turn.
    ''' </summary>
    Public WithEvents _txtNINo_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtNINo_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtNINo_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtNINo_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtNINo_4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The label suffixes also run 0 to 4 even though 4 is declared first. The order of these
    ''' declarations has no bearing on tab order or layout.
    ''' </summary>
    Public WithEvents _lblAuditPayslip_4 As System.Windows.Forms.Label
    Public WithEvents _lblAuditPayslip_0 As System.Windows.Forms.Label
    Public WithEvents _lblAuditPayslip_1 As System.Windows.Forms.Label
    Public WithEvents _lblAuditPayslip_2 As System.Windows.Forms.Label
    Public WithEvents _lblAuditPayslip_3 As System.Windows.Forms.Label
    Public WithEvents cmdPageSetup As System.Windows.Forms.Button
    Public WithEvents cmdPagesetupGlobal As System.Windows.Forms.Button
    Public WithEvents grpP45Part1 As System.Windows.Forms.GroupBox
    Public WithEvents opt3Page As System.Windows.Forms.RadioButton
    Public WithEvents opt1Page As System.Windows.Forms.RadioButton
    Public WithEvents grpP45Part1Global As System.Windows.Forms.GroupBox
    Public WithEvents opt3PageGlobal As System.Windows.Forms.RadioButton
    Public WithEvents opt1PageGlobal As System.Windows.Forms.RadioButton
    Public WithEvents grpPDF As System.Windows.Forms.GroupBox
    Public WithEvents radIndividual As System.Windows.Forms.RadioButton
    Public WithEvents radSingle As System.Windows.Forms.RadioButton
    Public WithEvents chkSeparatePagePerCompany As System.Windows.Forms.CheckBox
    Public WithEvents lblDueDate As System.Windows.Forms.Label
    Public WithEvents mecDueDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents chkOverrideDate As System.Windows.Forms.CheckBox
    Public WithEvents grpRTI As System.Windows.Forms.GroupBox
    Public WithEvents optRTISubmitXML As System.Windows.Forms.RadioButton
    Public WithEvents optRTICreateXML As System.Windows.Forms.RadioButton
    Public WithEvents optRTINoAction As System.Windows.Forms.RadioButton
    Public WithEvents grpEnrolment As System.Windows.Forms.GroupBox
    Public WithEvents radPostponeApplied As System.Windows.Forms.RadioButton
    Public WithEvents radPostPoneEnddate As System.Windows.Forms.RadioButton
    Public WithEvents radEligibleJobHolder As System.Windows.Forms.RadioButton
    Public WithEvents radEnrolAfterOptIn As System.Windows.Forms.RadioButton
    Public WithEvents radOptInDate As System.Windows.Forms.RadioButton
    Public WithEvents radAutoEnrol As System.Windows.Forms.RadioButton
    Public WithEvents radOptOut As System.Windows.Forms.RadioButton
    Public WithEvents radPensionEnded As System.Windows.Forms.RadioButton
    Public WithEvents grpNVRStatus As System.Windows.Forms.GroupBox
    Public WithEvents radNVRActioned As System.Windows.Forms.RadioButton
    Public WithEvents radNVRSubmitted As System.Windows.Forms.RadioButton
    Public WithEvents radNVRPending As System.Windows.Forms.RadioButton
    Public WithEvents radNVRFailed As System.Windows.Forms.RadioButton
    Public WithEvents radNVRAll As System.Windows.Forms.RadioButton
    Public WithEvents grpCompanyOptions As System.Windows.Forms.GroupBox
    Public WithEvents radAllCompanys As System.Windows.Forms.RadioButton
    Public WithEvents radNewPageCompany As System.Windows.Forms.RadioButton
    Public WithEvents radCompOnly As System.Windows.Forms.RadioButton
#End Region

    ''' <summary>
    ''' ControlIndex accepts any Integer, including zero and negatives, because nothing here checks
    ''' the range. The number means only what the code setting it intends.
    ''' </summary>
    Public Property ControlIndex() As Integer
        Get
            ' In VB, assigning to the property name inside Get sets the value the getter returns.
            ' The same pattern is used by every getter below.
            ControlIndex = mlngControlIndex
        End Get
        Set(ByVal Value As Integer)
            mlngControlIndex = Value
        End Set
    End Property
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            ' Setting Populated only records the flag. It does not fill or clear any control.
            mblnPopulated = Value
        End Set
    End Property
    Public Property Cancelled() As Boolean
        Get
            Cancelled = mblnCancelled
        End Get
        Set(ByVal Value As Boolean)
            ' Setting Cancelled only stores the flag and does not close or hide the form. It is
            ' kept solely for later reads.
            mblnCancelled = Value
        End Set
    End Property

    ''' <summary>
    ''' PayFrequency takes a modEnums.qgPayFrequency value and keeps it in mstrPayFrequency as is.
    ''' The getter hands that field back typed as the enum.
    ''' </summary>
    Public Property PayFrequency() As modEnums.qgPayFrequency
        Get
            PayFrequency = mstrPayFrequency
        End Get
        Set(ByVal Value As modEnums.qgPayFrequency)
            mstrPayFrequency = Value
        End Set
    End Property


End Class
