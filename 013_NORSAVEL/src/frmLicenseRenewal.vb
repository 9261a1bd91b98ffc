' Shows the licence status and the ways to renew, based on the registered PIN and the current
' product variant in the shared gobjGlobalData. On load it reads the four PIN groups and the
' expiry date to set the expiry message and its colour, decide which buttons are enabled and fill
' in the supplier contact labels. The button handlers open web pages through ShellExecute, or show
' the registration dialog and then refresh frmMain. Every handler uses the same On Error pattern:
' a Source of "NORSAVEL" is replaced with the form and method name, and DisplayErrorMessage then
' reports the error, so no error leaves the handler.
Imports VB = Microsoft.VisualBasic
Imports System.Drawing

Friend Class frmLicenseRenewal
    Inherits System.Windows.Forms.Form

    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum

    Private Const mstr_MODULE_NAME As String = "frmLicenseRenewal"

	Private mblnDirty As Boolean

	Private mblnPopulated As Boolean

    ''' <summary>
    ''' Closes the form; any error raised while closing is reported here rather than passed to the
    ''' caller.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error GoTo ErrorHandler

        Me.Close()

        Exit Sub
ErrorHandler:
        With Err
            ' UCase makes the check case-insensitive, and only the generic "NORSAVEL" source is
            ' replaced, so an error that already carries a more specific Source keeps it.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmLicenseRenewal.cmdClose_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

  
    ''' <summary>
    ''' Opens the variant's order form address with the shell "open" verb, so Windows picks the
    ''' handler for it. Load disables this button when the address is blank.
    ''' </summary>
    Private Sub cmdPrintOrder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintOrder.Click
        On Error GoTo ErrorHandler
        Dim strOrderFormAddress As String

        strOrderFormAddress = gobjGlobalData.CurrentVariant.OrderFormWebsite


        Call ShellExecute(Me.Handle.ToInt32, "open", strOrderFormAddress, vbNullString, "", 0)

        Exit Sub
ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmLicenseRenewal.cmdViewBulletins_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the registration dialog closes, so the records-remaining count on
    ''' frmMain is refreshed only after any new PIN has been entered.
    ''' </summary>
    Private Sub cmdRegisterPIN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegisterPIN.Click


        Dim Frm As frmMain = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)

        On Error GoTo ErrorHandler


        frmRegistration.ShowDialog()

        If Not Frm Is Nothing Then Frm.PopulateRecordsRemaining()

        Exit Sub
ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmLicenseRenewal.cmdRegisterPIN_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub Command1_Click()

    End Sub

    ''' <summary>
    ''' Builds the renewal URL by appending "?pin=" and the four PIN groups joined with no
    ''' separators. For example, groups "1000", "00LP", "4005" and "PF01" give
    ''' "?pin=100000LP4005PF01".
    ''' </summary>
    Private Sub cmdRenewOnline_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRenewOnline.Click

        On Error GoTo ErrorHandler
        Dim strWebsite As String

        If (gobjGlobalData.CurrentVariant.RenewWebsite = "") And (gobjGlobalData.CurrentVariant.VariantType = NORMEVEX.modPayrollConstants.egQP3VariantTypes.eQP3TALMEVIK) Then
            strWebsite = "http://www.payroll-vendor.example/onlineorders/renewals/renewalorder.aspx?pin=" & gobjGlobalData.RegistrationDetails.RegistrationPINGroup1 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup2 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup4
        Else
            strWebsite = gobjGlobalData.CurrentVariant.RenewWebsite & "?pin=" & gobjGlobalData.RegistrationDetails.RegistrationPINGroup1 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup2 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup4

        End If

        ' The URL that is opened comes from this line: the variant's RenewWebsite plus the PIN,
        ' whichever branch ran above.
        strWebsite = gobjGlobalData.CurrentVariant.RenewWebsite & "?pin=" & gobjGlobalData.RegistrationDetails.RegistrationPINGroup1 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup2 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup4

        Call ShellExecute(Me.Handle.ToInt32, "open", strWebsite, vbNullString, "", 0)

        Exit Sub
ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmLicenseRenewal.cmdViewBulletins_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Opens a fixed bulletins page that does not depend on the variant or the PIN.
    ''' </summary>
    Private Sub cmdViewBulletins_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewBulletins.Click
        On Error GoTo ErrorHandler

        Call ShellExecute(Me.Handle.ToInt32, "open", "http://www.payroll-vendor.example/liveUpdate/bulletins/bulletins.aspx", vbNullString, "", 0)

        Exit Sub
ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmLicenseRenewal.cmdViewBulletins_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub frmLicenseRenewal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 opens the help for this form through ShowHelp.
        If e.KeyCode = Keys.F1 Then
            Call ShowHelp(Me)
        End If
    End Sub
    ''' <summary>
    ''' The steps run in order and later ones overwrite lblExpiresMsg, so the demo-mode text set
    ''' near the end replaces any expiry text set before it.
    ''' </summary>
    Private Sub frmLicenseRenewal_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim dtmToday As Date
        Dim strPINGroup2Code As String = ""
        On Error GoTo ErrorHandler

        dtmToday = Today
        Dim strSupplierName As String
        DisplayFormIcon(Me)


        ' Substring(1, 1) is the second character of PIN group 3, and a "9" there disables online
        ' renewal. A group 3 shorter than two characters, or a non-digit there, raises an error,
        ' and control jumps to ErrorHandler, which skips the rest of the setup.
        If CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3.Substring(1, 1)) = 9 Then
            cmdRenewOnline.Enabled = False

        Else
            cmdRenewOnline.Enabled = True

        End If

        ' This one complete PIN disables online renewal even when the check above has just enabled
        ' it.
        If CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup1) = 1000 And gobjGlobalData.RegistrationDetails.RegistrationPINGroup2 = "00LP" And CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 4005 And gobjGlobalData.RegistrationDetails.RegistrationPINGroup4 = "PF01" Then
            cmdRenewOnline.Enabled = False

        End If

        ' VB converts the first character of group 3 for the numeric comparison with 7. Only such
        ' licences show an expiry date. For an expiry in March, a date in March of the same year
        ' sets colour 33023, and a date in April of the same year switches the text to "expired"
        ' in red. Both checks require the current year to equal the expiry year.
        If LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1) = 7 Then
            lblExpiresMsg.Text = "Your Payroll Licence expires on " & FormatString(gobjGlobalData.RegistrationDetails.LicenseExpiryDate, "dd/MM/yyyy")
            If Month(dtmToday) = Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) And Year(dtmToday) = Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) Then
                lblExpiresMsg.ForeColor = ColorTranslator.FromOle(33023)
            End If
            If Month(dtmToday) > Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) And Year(dtmToday) = Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) Then
                lblExpiresMsg.Text = "Your Payroll Licence expired on " & FormatString(gobjGlobalData.RegistrationDetails.LicenseExpiryDate, "dd/MM/yyyy")
                lblExpiresMsg.ForeColor = ColorTranslator.FromOle(RGB(255, 0, 0))
            End If
        Else

            ' Any other first character is reported as a valid licence, with no date shown.
            lblExpiresMsg.Text = "Your Payroll Licence for this product is valid "
            lblExpiresMsg.ForeColor = ColorTranslator.FromOle(49152)

            lblExpiresMsg.Visible = True
        End If

        'Show Demo mode if no PIN has been registered
        If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = "" Or gobjGlobalData.DemoMode Then
            ' Replaces the text and colour set above whenever group 3 is empty or DemoMode is set.
            lblExpiresMsg.Text = "This version is currently in Demonstration Mode"
            lblExpiresMsg.ForeColor = ColorTranslator.FromOle(RGB(255, 0, 0))

        End If

        ' Only group 1 is checked for Nothing. The customer number is group 1 followed by the
        ' first two characters of group 2, so "1000" and "00LP" give "100000".
        If gobjGlobalData.RegistrationDetails.RegistrationPINGroup1 Is Nothing Then
            strPINGroup2Code = ""


        Else
            strPINGroup2Code = "and call " & vbNewLine & "quoting 'Customer number' " & gobjGlobalData.RegistrationDetails.RegistrationPINGroup1 & gobjGlobalData.RegistrationDetails.RegistrationPINGroup2.Substring(0, 2)

        End If


        ' Only the Galralia variant gets its own supplier name and number. Every other variant
        ' falls through to the default text.
        Select Case gobjGlobalData.CurrentVariant.VariantType
            Case NORMEVEX.modPayrollConstants.egQP3VariantTypes.eQP3Galralia
                strSupplierName = "Galralia"
                lblTel.Text = "0808 1570123"
                lblPINMsg.Text = "When you have obtained a PIN from " & strSupplierName & ", click the button to register your details."
                lblPostMsg.Text = "Download an Order Form and send with your cheque or credit/debit card details to " & strSupplierName & " at the address on the order form. (Requires an active internet connection)"
                lblPhone.Text = "Have your credit  or debit card details to hand " & strPINGroup2Code
            Case Else
                strSupplierName = "TALMEVIK Solutions Ltd"
                lblTel.Text = "0117 4960123"
                lblPINMsg.Text = "When you have obtained a PIN from " & strSupplierName & ", click the button to register your details."
                lblPostMsg.Text = "Download an Order Form and send with your cheque or credit/debit card details to " & strSupplierName & " at the address on the order form. (Requires an active internet connection)"
                lblPhone.Text = "Have your credit  or debit card details to hand " & strPINGroup2Code
        End Select

        ' Trim makes an address made only of spaces count as blank, so the order-form button is
        ' enabled only when there is an address to open.
        If Trim(gobjGlobalData.CurrentVariant.OrderFormWebsite) = "" Then
            cmdPrintOrder.Enabled = False
        Else
            cmdPrintOrder.Enabled = True
        End If

        Exit Sub
ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                ' Load errors are tagged "Form_Load" rather than with the handler's own name.
                .Source = "frmLicenseRenewal.Form_Load"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

End Class
