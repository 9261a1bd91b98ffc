' Declares state for a Windows form (pension provider, beneficiary key, pay frequency, a populated
' flag and pension export objects), builds its designer controls on construction and releases them
' on disposal.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Const mstr_MODULE_NAME As String = "frmSelectPensionExport"
    Private mstrPensionProvider As String = ""
    Private mintFKBeneficiary As String = ""
    Private mblnPopulated As Boolean = False
    Private mstrPayFrequency As String = ""

    Private mcolPensionExports As clsPensionExports

    Private mobjPensionExport As clsPensionExport

    ''' <summary>
    ''' Read from the shared global data once, when the form instance is created, so later changes
    ''' to that global value do not reach this form.
    ''' </summary>
    Private mstrConnection As String = modDeclarations.gobjGlobalData.ConnectionString

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
