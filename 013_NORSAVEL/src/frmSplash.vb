Friend Class frmSplash
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmSplash"

    Private Sub frmSplash_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        If gobjGlobalData.CurrentVariant.ApplicationTitle.EndsWith("Lite") Then
            ' For "TALMEVIK Payroll Manager 2017-2018 Lite", the last 14 characters are "2017-2018
            ' Lite", and the first 9 of those give "2017-2018".
            lblTaxYear.Text = gobjGlobalData.CurrentVariant.ApplicationTitle.Substring(gobjGlobalData.CurrentVariant.ApplicationTitle.Length() - 14, 9)
        Else
            ' Without the Lite suffix, the tax year is the last 9 characters of the title.
            lblTaxYear.Text = NORSAVEL.RightString(gobjGlobalData.CurrentVariant.ApplicationTitle, 9)
        End If

        'Set the auto enrolment PIN indicator
        SetAutoEnrolmentPINIndicator(gobjGlobalData.RegistrationDetails)

        If gobjGlobalData.AutoEnrolmentPIN Then
            lblAutoEnrolment.Visible = True
        Else
            lblAutoEnrolment.Visible = False
        End If

        ' Every product image is hidden first, so each branch below leaves exactly one image
        ' showing.
        imgPayrollManager.Visible = False
        picPayrollBureau.Visible = False
        imgPayrollAssistant.Visible = False
        imgTALMEVIKPayroll.Visible = False
        picSpecialist.Visible = False

        lblTaxYear.Visible = True
        ''If possible set the splash image according to version of software installed
        If gobjGlobalData.RegistrationDetails Is Nothing Then

            imgTALMEVIKPayroll.Visible = True

        Else

            ' Titles must match exactly; any other title falls through to the generic image. Both
            ' Manager titles, with and without Lite, share one image.
            Select Case gobjGlobalData.ApplicationTitle

                Case "TALMEVIK Payroll Specialist 2017-2018"
                    picSpecialist.Visible = True

                Case "TALMEVIK Payroll Bureau 2017-2018"
                    picPayrollBureau.Visible = True

                Case "TALMEVIK Payroll Manager 2017-2018", "TALMEVIK Payroll Manager 2017-2018 Lite"
                    imgPayrollManager.Visible = True

                Case "TALMEVIK Payroll Assistant 2017-2018"
                    imgPayrollAssistant.Visible = True

                Case Else
                    imgTALMEVIKPayroll.Visible = True

            End Select

        End If

        lblComments.Text = "XP SP3, Vista and Windows 7, Windows 8," & vbCrLf & _
                                    "Windows 10, Server 2003, Server 2008," & vbCrLf & _
                                    "Server 2012"

        lblFiledescription.Text = "Payroll System and Tax Calculator"

        lblVersion.Text = "Version " & NORSAVEL.EXEVersionFull() & vbCrLf & My.Application.Info.Description

        lblLegalCopyright.Text = My.Application.Info.Copyright & " - All Rights Reserved"

        Exit Sub

ErrLabel:

        ' Errors raised with source NORSAVEL are relabelled with this form and handler before
        ' display; errors from other sources are shown unchanged.
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".Form_Load"
            End If
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub lblLegalCopyright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLegalCopyright.Click

    End Sub
End Class
