' Windows Forms designer half of a form class. It declares the form's labels, panels, combo boxes,
' text box, picture box, button and a LoadingPanel as WithEvents fields. It also holds private
' fields for a change-in-progress flag, a staging date, a BackgroundWorker, a current-process
' string, a list of BRASAVEL.clsBLLMessage objects and a telephone key-press flag. The constructor
' runs InitializeComponent to create and lay out the controls, and Dispose releases the designer's
' components container before disposing the base form. The DesignerGenerated attribute marks the
' class as maintained by the Windows Forms Designer.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNESTNewEmployer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from anywhere in the assembly. WithEvents lets methods
    ''' bind to their events with Handles clauses, and assigning a different control to one of these
    ''' fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents cboNumberOfWorkers As System.Windows.Forms.ComboBox
    Friend WithEvents pnlCompanyDetails As System.Windows.Forms.Panel
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents btnUpdateCompany As System.Windows.Forms.Button
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents lblPayeReference As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents pnlStep6 As System.Windows.Forms.Panel
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents lblSumContributionLevel As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents lblSumDueDateBasis As System.Windows.Forms.Label
    Friend WithEvents lblSumEarningsBasis As System.Windows.Forms.Label
    Friend WithEvents lblSumGroupName As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents lblSumTelephone As System.Windows.Forms.Label
    Friend WithEvents lblSumEmailAddress As System.Windows.Forms.Label
    Friend WithEvents lblSumCountry As System.Windows.Forms.Label
    Friend WithEvents lblSumPostCode As System.Windows.Forms.Label
    Friend WithEvents lblSumTownOrCity As System.Windows.Forms.Label
    Friend WithEvents lblSumAddress2 As System.Windows.Forms.Label
    Friend WithEvents lblSumAddress1 As System.Windows.Forms.Label
    Friend WithEvents lblSumSurname As System.Windows.Forms.Label
    Friend WithEvents lblSumForename As System.Windows.Forms.Label
    Friend WithEvents lblSumTitle As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents lblSumNumberOfWorkers As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents lblSumStagingDate As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents lblSumPAYERef As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents lblSumCompanyName As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents cboPaymentPayFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' The field has the same name as its type. Inside this class the bare name LoadingPanel means
    ''' the field, so the type needs the Global.NORSAVEL qualifier to be found.
    ''' </summary>
    Friend WithEvents LoadingPanel As Global.NORSAVEL.LoadingPanel
    Friend WithEvents txtTelephone As System.Windows.Forms.TextBox

    Private mblnValueMidChange As Boolean = False
    ''' <summary>
    ''' Assigning Nothing to a Date gives Date.MinValue, not a null value. So this field is never
    ''' Nothing, and a check for an unset staging date has to compare against Date.MinValue.
    ''' </summary>
    Private mdtmStagingDate As Date = Nothing
    ''' <summary>
    ''' Field initializers run inside New before the constructor body, so this worker exists before
    ''' InitializeComponent has created any control.
    ''' </summary>
    Private bw As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Starts as an empty String rather than Nothing, so member calls such as Length or comparisons
    ''' with = work before any process name is assigned.
    ''' </summary>
    Private mstrCurrentProcess As String = ""
    ''' <summary>
    ''' The list object exists from construction and starts empty, so code can add to or enumerate
    ''' it without first checking for Nothing.
    ''' </summary>
    Private mlsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)
    Private mblnTelephoneKeyPressNotNumber As Boolean = False

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent runs here. Nothing
    ''' may touch the controls before this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is True only on an explicit Dispose call, not from the finalizer, so the
            ' managed container is released only then. AndAlso skips the call when components is
            ' Nothing, which avoids a NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base Form is disposed even if disposing the components
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
