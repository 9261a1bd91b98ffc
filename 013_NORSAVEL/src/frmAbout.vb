Friend Class frmAbout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used as the prefix when relabelling Err.Source, so a reported error names this form and the
    ''' handler that caught it.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmAbout"

    Private Sub cmdClose_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub cmdSystemInfo_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdSystemInfo.Click

        On Error GoTo ErrLabel
        Dim objDialogs As BELDAVO.Dialogs

        objDialogs = New BELDAVO.Dialogs

        objDialogs.ShowAbout()

        objDialogs = Nothing

        Exit Sub

ErrLabel:
        ' UCase makes the source check case-insensitive; errors raised by other components keep
        ' their own source.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & ".cmdSystemInfo_Click"
        End If

        DisplayErrorMessage(Err)


    End Sub


    Private Sub frmAbout_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then ShowHelp(Me)

    End Sub

    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim lngY As Integer
        Dim strDBVersion As String

        ' Vertical offset from a product image's top to the auto-enrolment label. For example, an
        ' image at Y = 100 puts the label at Y = 135.
        lngY = 35

        On Error GoTo ErrLabel

        ' This is read before any control is touched. If the lookup fails, control jumps to
        ' ErrLabel and the rest of the form stays as designed.
        strDBVersion = "Database Version : " & DatabaseVersion()

        ' Hidden by default; only the DDPay case below shows the company name.
        lblCompanyName.Visible = False

        ' A variant matching none of these cases leaves the brand images at their designer
        ' visibility.
        Select Case gobjGlobalData.CurrentVariant.VariantType

            Case GalneRen.Payroll.Enums.VariantType.TALMEVIK

                imgTALMEVIK.Visible = True
                imgBeldenex.Visible = False
                imgDD.Visible = False
                picTALMEVIKSideBar.Visible = True
                imgGalralia.Visible = False
                imgPastel.Visible = False

            ' This case is a value from a different enum, so it matches when its numeric value
            ' equals the variant type.
            Case modEnums.qgAppVariantEnum.qgAppVariantDDPay

                imgTALMEVIK.Visible = False
                imgBeldenex.Visible = False
                imgDD.Visible = True
                picTALMEVIKSideBar.Visible = False
                lblCompanyName.Visible = True
                imgGalralia.Visible = False
                imgPastel.Visible = False

            Case GalneRen.Payroll.Enums.VariantType.Galralia

                imgTALMEVIK.Visible = False
                imgBeldenex.Visible = False
                imgDD.Visible = False
                picTALMEVIKSideBar.Visible = False
                imgGalralia.Visible = True
                imgPastel.Visible = False

            Case GalneRen.Payroll.Enums.VariantType.Pastel

                imgTALMEVIK.Visible = False
                imgBeldenex.Visible = False
                imgDD.Visible = False
                picTALMEVIKSideBar.Visible = False
                imgGalralia.Visible = False
                imgPastel.Visible = True


        End Select

        Me.Text = "About " & gobjGlobalData.CurrentVariant.ApplicationTitle


        ' Every product image and label is hidden here, so the second Select below shows at most
        ' one of them.
        lblTaxYear.Visible = False
        lblTaxYear.Text = gobjGlobalData.TaxYear
        imgPayrollManager.Visible = False
        imgPayrollManagerPro.Visible = False
        imgPayrollAssistant.Visible = False
        picSpecialist.Visible = False
        lblProductName.Visible = False
        lblProductName.Text = gobjGlobalData.CurrentVariant.ApplicationTitle

        lblProductNameGalralia.Visible = False
        lblProductNameGalralia.Text = gobjGlobalData.CurrentVariant.ApplicationTitle & " "
        If (gobjGlobalData.AutoEnrolmentPIN) Then

            lblAutoEnrolment.Visible = True
        Else

            lblAutoEnrolment.Visible = False

        End If
        ' The TALMEVIK branch matches on the global ApplicationTitle, not the variant's title. Any
        ' title not listed, such as a different tax year, falls to Case Else and shows the Payroll
        ' Manager image.
        Select Case gobjGlobalData.CurrentVariant.VariantType

            Case GalneRen.Payroll.Enums.VariantType.TALMEVIK

                lblTaxYear.Visible = True

                Select Case gobjGlobalData.ApplicationTitle

                    Case "TALMEVIK Payroll Bureau 2017-2018"
                        imgPayrollManagerPro.Visible = True
                        lblAutoEnrolment.Location = New Drawing.Point(imgPayrollManagerPro.Location.X, imgPayrollManagerPro.Location.Y + lngY)

                    Case "TALMEVIK Payroll Manager 2017-2018", "TALMEVIK Payroll Manager 2017-2018 Lite"
                        imgPayrollManager.Visible = True
                        ' The Manager image uses its own offsets, 12 right and 40 down, instead of
                        ' lngY. With the image at (20, 100), the label goes to (32, 140).
                        lblAutoEnrolment.Location = New Drawing.Point(imgPayrollManager.Location.X + 12, imgPayrollManager.Location.Y + 40)

                    Case "TALMEVIK Payroll Assistant 2017-2018"
                        imgPayrollAssistant.Visible = True
                        lblAutoEnrolment.Location = New Drawing.Point(imgPayrollAssistant.Location.X, imgPayrollAssistant.Location.Y + lngY)

                    Case "TALMEVIK Payroll Specialist 2017-2018"
                        picSpecialist.Visible = True
                        lblAutoEnrolment.Location = New Drawing.Point(picSpecialist.Location.X, picSpecialist.Location.Y + lngY)
                    Case Else
                        imgPayrollManager.Visible = True
                        lblAutoEnrolment.Location = New Drawing.Point(imgPayrollManager.Location.X, imgPayrollManager.Location.Y + lngY)
                End Select

            Case GalneRen.Payroll.Enums.VariantType.Galralia
                lblProductNameGalralia.Text = gobjGlobalData.CurrentVariant.ApplicationTitle & " "

                lblProductNameGalralia.Visible = True
                ' X follows the Galralia product label, but Y is taken from imgPayrollManager even
                ' though that image stays hidden for this variant.
                lblAutoEnrolment.Location = New Drawing.Point(lblProductNameGalralia.Location.X + 132, imgPayrollManager.Location.Y + 50)

            ' All other variants, DDPay and Pastel included, show the plain product name label.
            Case Else
                lblProductName.Visible = True
                lblProductName.Text = gobjGlobalData.CurrentVariant.ApplicationTitle

        End Select

        lblComments.Text = "XP SP3,Vista and Windows 7,Windows 8" & vbNewLine & "Server 2003, Server 2008, Server 2012"
        lblFiledescription.Text = "Payroll System and Tax Calculator"
        ' Builds three lines: the executable version, the database version read at the start, and
        ' the assembly description.
        lblVersion.Text = "Executable Version : " & EXEVersionFull() & vbNewLine & strDBVersion & vbNewLine & My.Application.Info.Description

        lblLegalCopyright.Text = My.Application.Info.Copyright & " - All Rights Reserved"


        ' Demo mode runs after the layout above. It hides the product images again but leaves
        ' lblAutoEnrolment where it was placed. For TALMEVIK it shows imgTALMEVIKPayroll rather
        ' than the brand logo.
        If gobjGlobalData.DemoMode Then

            imgPayrollManager.Visible = False
            imgPayrollManagerPro.Visible = False
            imgPayrollAssistant.Visible = False
            picSpecialist.Visible = False
            Select Case gobjGlobalData.CurrentVariant.VariantType
                Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                    imgTALMEVIKPayroll.Visible = True
                Case modEnums.qgAppVariantEnum.qgAppVariantDDPay
                    imgDD.Visible = True

                Case GalneRen.Payroll.Enums.VariantType.Galralia
                    imgGalralia.Visible = True

                Case GalneRen.Payroll.Enums.VariantType.Pastel
                    imgPastel.Visible = True
            End Select

        End If
        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            ' A fixed routine name is used here instead of mstr_MODULE_NAME plus the handler name.
            Err.Source = "frmAbout.Form_Load"
        End If

        DisplayErrorMessage(Err)


    End Sub
    Private Sub lblLegalCopyright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLegalCopyright.Click

    End Sub
    Private Sub lblComments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblComments.Click

    End Sub
    Private Sub lblTaxYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTaxYear.Click

    End Sub

End Class
