Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The file-by-internet registration screen as a user meets it: the agent ID box, and undoing a
''' new registration.
''' </summary>
Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub FBI_LeavingTheAgentIDBoxEmptyIsRefused()
        Using frmReg As New frmFBI
            frmReg.chkAgentRequired.CheckState = CheckState.Checked
            frmReg.txtAgentID.Text = ""

            ' As the box's own Validating handler asks (the refusal's message box is closed).
            Assert.False(CBool(Run(frmReg, "ValidateControl", "txtAgentID")))
        End Using
    End Sub

    <Fact>
    Public Sub FBI_UndoOfANewRegistrationClearsThePasswordSenderEmailAndFaxExtension()
        Using frmReg As New frmFBI
            ' The titles and the three senders the load keeps.
            frmReg.cboTitle.Items.AddRange({"Mr", "Mrs"})
            frmReg.cboSender.Items.AddRange({"Employer", "Agent", "Bureau"})
            frmReg.txtPassword.Text = "secret1"
            frmReg.txtSenderEmail.Text = "payroll@example.com"
            frmReg.txtFaxExtension.Text = "123"

            Run(frmReg, "ClearControls")

            Assert.Equal({"", "", ""}, {frmReg.txtPassword.Text, frmReg.txtSenderEmail.Text, frmReg.txtFaxExtension.Text})
        End Using
    End Sub

End Class
