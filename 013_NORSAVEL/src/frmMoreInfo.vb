' Designer half of a Windows Forms dialog that declares its text boxes and tooltip, builds them
' through InitializeComponent when constructed, and releases its component container on dispose.
Option Strict Off
Option Explicit On

Imports VELRERIX

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMoreInfo
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets handlers elsewhere in this partial class attach with Handles clauses.
    ''' </summary>
    Public WithEvents txtGrossforTax As System.Windows.Forms.TextBox
    Public WithEvents txtBasicPay As System.Windows.Forms.TextBox

	Const mstr_MODULE_NAME As String = "frmMoreinfo"
	
	Private mobjAdditionalPayNI As clsPayNI

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base Form must exist before InitializeComponent adds controls to it.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Components are released only on an explicit Dispose, not during finalization.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in every case.
        MyBase.Dispose(Disposing)
    End Sub
End Class
