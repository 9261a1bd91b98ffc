' Switches this MDI parent between its start, payroll and activity views, each view being a child
' form docked to fill the parent. SetStartView, SetPayrollView and SetActivityView follow one
' sequence: they find the child among Application.OpenForms by name and record the view in
' gobjGlobalData.PLView. They then toggle the parent's menus, toolbar items, panel and combo
' boxes, mark the chosen nav button, and dock and show the child. SetView is a shorter path that
' only toggles MainMenu1 and tbrMain before docking a default form instance. TestView echoes its
' arguments in a message box.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Runtime.InteropServices
Imports GalneRen.PL.UserInterface

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

#Region " Enumerations "


#End Region ' Enumerations


#Region " Constants "


#End Region ' Constants


#Region " Private Member Variables "


#End Region ' Private Member Variables


#Region " Public Method Definitions "

    ''' <summary>
    ''' Returns True (typed Object, since no return type is declared) once the start view is shown;
    ''' any exception is rethrown to the caller instead.
    ''' </summary>
    Public Function SetStartView()
        Dim col As FormCollection
        Dim child As frmMainModern

        Try
            DisplayOpenForms()

            col = Application.OpenForms

            ' Set frmMainModern
            frmMainModern = col("frmMainModern")

            ' col(name) matches on the form's Name, so when no frmMainModern is open the default
            ' instance has just been set to Nothing; the later references to frmMainModern then go
            ' through My.Forms, which creates a fresh instance on demand.
            If frmMainModern Is Nothing Then
                child = New frmMainModern
            End If

            ' PLView is recorded before the menus change, so it already reads Start even if a
            ' later step throws.
            gobjGlobalData.PLView = Enums.PLView.Start

            With frmMainModern
                .WindowState = FormWindowState.Normal
            End With

            ' Only File, Admin and Help stay visible in the start view. mnuAutoEnrolmentMain is
            ' hidden here and no method in this class shows it again. MainMenu1 is not re-enabled,
            ' so a prior SetView(Start) leaves it disabled.
            With Me
                .mnuFileMenu.Visible = True
                .mnuBureau.Visible = False
                .mnuCompanyMenu.Visible = False
                .mnuEmployee.Visible = False
                .mnuAutoEnrolmentMain.Visible = False
                .mnuAutoEnrolmentReports.Visible = False
                .mnuReports.Visible = False
                .mnuAdminFBI.Visible = False
                .mnuCalculator.Visible = False
                .mnuAdminMenu.Visible = True
                .mnuSettings.Visible = False
                .mnuHelpmnu.Visible = True
                .mnuInvoicing.Visible = False
                ' The toolbar is disabled and every item in it hidden, so no toolbar command is
                ' reachable from the start view.
                .tbrMain.Enabled = False

                For Each btnToolstripItem As ToolStripItem In tbrMain.Items
                    btnToolstripItem.Visible = False
                Next

                .pnlPayrollorCalculator.Visible = False

                .cboTaxYear.Visible = False
                .cboTaxYear.BackColor = Color.White

                .cboPayFrequency.Visible = False
                .cboPayFrequency.BackColor = Color.White

                .cboNICalc.Visible = False
                .cboNICalc.BackColor = Color.White

                .cboCalcType.Visible = False
                .cboCalcType.BackColor = Color.White

                ' #842D91 marks the active view's button and #448EEF the other two; each view
                ' method repaints all three, so only one stays marked.
                .btnStart.BackColor = ColorTranslator.FromHtml("#842D91")
                .btnPayroll.BackColor = ColorTranslator.FromHtml("#448EEF")
                .btnActivities.BackColor = ColorTranslator.FromHtml("#448EEF")

            End With

            ' Without caption buttons or border, the child docked with Fill shows as part of the
            ' main window rather than as a separate window.
            With frmMainModern
                .ControlBox = False
                .FormBorderStyle = FormBorderStyle.None
                .MaximizeBox = False
                .MinimizeBox = False
                .StartPosition = FormStartPosition.WindowsDefaultBounds

                ' Setting MdiParent makes it a child of this form, and Fill keeps it sized to the
                ' client area as the parent resizes.
                .MdiParent = Me
                .Dock = DockStyle.Fill

                .Visible = True
                .Show()
                .Select()
            End With

        Catch ex As Exception
            ' Rethrown so the caller handles the failure; the True below is reached only on
            ' success.
            Throw ex

        End Try

        Return True

    End Function

    ''' <summary>
    ''' Shows the view and company key passed, e.g. Payroll with 42 shows "Payroll, lngPKCompany =
    ''' 42". A view value outside the three cases shows nothing. True is returned either way.
    ''' </summary>
    Public Function TestView(ByVal venmPLView As Enums.PLView, ByVal vlngPKCompany As Integer)

        Try
            Select Case venmPLView
                Case Enums.PLView.Activity
                    MessageBox.Show("Activity, lngPKCompany = " + vlngPKCompany.ToString)
                Case Enums.PLView.Payroll
                    MessageBox.Show("Payroll, lngPKCompany = " + vlngPKCompany.ToString)
                Case Enums.PLView.Start
                    MessageBox.Show("Start, lngPKCompany = " + vlngPKCompany.ToString)
            End Select
        Catch ex As Exception
            Throw ex
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Same lookup-then-show sequence as SetStartView, but for frmMain, with the full menu set and
    ''' the toolbar enabled. Unlike the other two views, frmMain's border and control box are left
    ''' as they are.
    ''' </summary>
    Public Function SetPayrollView()
        Dim col As FormCollection
        Dim child As frmMain

        Try
            DisplayOpenForms()

            col = Application.OpenForms

            ' Set frmMain
            frmMain = col("frmMain")

            If frmMain Is Nothing Then
                child = New frmMain
            End If

            gobjGlobalData.PLView = Enums.PLView.Payroll

            With frmMain
                .WindowState = FormWindowState.Normal
            End With

            With Me
                ' MainMenu1 is re-enabled here because SetView disables it for the start and
                ' activity views.
                .MainMenu1.Enabled = True
                .tbrMain.Enabled = True

                ' mnuAutoEnrolmentMain is not set here, so it keeps its previous visibility and
                ' stays hidden after SetStartView.
                .mnuFileMenu.Visible = True
                .mnuBureau.Visible = True
                .mnuCompanyMenu.Visible = True
                .mnuEmployee.Visible = True
                ' mnuAutoEnrolmentReports is shown here, and SetStartView hides it again.
                .mnuAutoEnrolmentReports.Visible = True
                .mnuReports.Visible = True
                .mnuAdminFBI.Visible = True
                .mnuCalculator.Visible = True
                .mnuAdminMenu.Visible = True
                .mnuSettings.Visible = True
                .mnuHelpmnu.Visible = True
                .mnuInvoicing.Visible = True

                For Each btnToolstripItem As ToolStripItem In tbrMain.Items
                    btnToolstripItem.Visible = True
                Next

                .pnlPayrollorCalculator.Visible = True
                .cboTaxYear.Visible = True
                .cboPayFrequency.Visible = True
                .cboNICalc.Visible = True
                .cboCalcType.Visible = True

                .cboTaxYear.BackColor = Color.White
                .cboPayFrequency.BackColor = Color.White
                .cboNICalc.BackColor = Color.White
                .cboCalcType.BackColor = Color.White

                .btnStart.BackColor = ColorTranslator.FromHtml("#448EEF")
                .btnPayroll.BackColor = ColorTranslator.FromHtml("#842D91")
                .btnActivities.BackColor = ColorTranslator.FromHtml("#448EEF")
            End With

            With frmMain
                .MdiParent = Me
                .Dock = DockStyle.Fill

                .Visible = True
                .Show()
                .Select()
            End With

        Catch ex As Exception
            Throw ex

        End Try

        Return True

    End Function

    ''' <summary>
    ''' Same sequence for frmUserActivity, with the payroll view's menus and toolbar except
    ''' invoicing.
    ''' </summary>
    Public Function SetActivityView()
        Dim col As FormCollection
        Dim child As frmUserActivity

        Try
            DisplayOpenForms()

            col = Application.OpenForms

            ' Set User Activity form
            frmUserActivity = col("frmUserActivity")

            If frmUserActivity Is Nothing Then
                child = New frmUserActivity
            End If

            With frmUserActivity
                .WindowState = FormWindowState.Normal
            End With

            gobjGlobalData.PLView = Enums.PLView.Activity

            With Me
                .MainMenu1.Enabled = True
                .tbrMain.Enabled = True

                .mnuFileMenu.Visible = True
                .mnuBureau.Visible = True
                .mnuCompanyMenu.Visible = True
                .mnuEmployee.Visible = True
                .mnuAutoEnrolmentReports.Visible = True
                .mnuReports.Visible = True
                .mnuAdminFBI.Visible = True
                .mnuCalculator.Visible = True
                .mnuAdminMenu.Visible = True
                .mnuSettings.Visible = True ' available to all menu users
                .mnuHelpmnu.Visible = True
                ' Invoicing is the one menu whose visibility differs between the payroll and
                ' activity views.
                .mnuInvoicing.Visible = False

                For Each btnToolstripItem As ToolStripItem In tbrMain.Items
                    btnToolstripItem.Visible = True
                Next

                .pnlPayrollorCalculator.Visible = True
                .cboTaxYear.Visible = True
                .cboPayFrequency.Visible = True
                .cboNICalc.Visible = True
                .cboCalcType.Visible = True

                .cboTaxYear.BackColor = Color.White
                .cboPayFrequency.BackColor = Color.White
                .cboNICalc.BackColor = Color.White
                .cboCalcType.BackColor = Color.White

                .btnStart.BackColor = ColorTranslator.FromHtml("#448EEF")
                .btnPayroll.BackColor = ColorTranslator.FromHtml("#448EEF")
                .btnActivities.BackColor = ColorTranslator.FromHtml("#842D91")

            End With

            ' Made borderless like the start view's child, so it shows as part of the main window
            ' when docked.
            With frmUserActivity
                .ControlBox = False
                .FormBorderStyle = FormBorderStyle.None
                .MaximizeBox = False
                .MinimizeBox = False
                .StartPosition = FormStartPosition.WindowsDefaultBounds

                .MdiParent = Me
                .Dock = DockStyle.Fill
                .Visible = True
                .Show()
                .Select()
            End With

        Catch ex As Exception
            Throw ex

        End Try

        Return True

    End Function



    ''' <summary>
    ''' Enables the menu and toolbar only for the payroll view. The form docked below is the
    ''' default instance of the form for the view passed.
    ''' </summary>
    Public Function SetView(ByVal venmPLView As Enums.PLView)

        ' blnSet starts False and is not reassigned, so SetView returns False whether or not the
        ' form is shown.
        Dim blnSet As Boolean = False
        ' The locals receive new instances in the Select below, but the form docked and shown is
        ' chosen separately at the With.
        Dim frmUserInterface As frmMainModern
        Dim fmrPayroll As frmMain
        Dim frmUserActivity As frmUserActivity


        Try

            ' Only MainMenu1 and tbrMain change here. Menu items, toolbar items, button colours
            ' and gobjGlobalData.PLView keep whatever the last view method set. A value outside
            ' the three cases leaves both enabled states unchanged.
            Select Case venmPLView

                Case Enums.PLView.Start
                    frmUserInterface = New frmMainModern
                    MainMenu1.Enabled = False
                    tbrMain.Enabled = False
                Case Enums.PLView.Payroll
                    fmrPayroll = New frmMain
                    MainMenu1.Enabled = True
                    tbrMain.Enabled = True
                Case Enums.PLView.Activity
                    frmUserActivity = New frmUserActivity
                    MainMenu1.Enabled = False
                    tbrMain.Enabled = False
            End Select

            ' The nested If picks the form: Start gives frmMainModern, Activity gives
            ' frmUserActivity, and any other value, Payroll included, gives frmMain.
            With If(venmPLView = Enums.PLView.Start, CType(My.Forms.frmMainModern, Form), If(venmPLView = Enums.PLView.Activity, CType(My.Forms.frmUserActivity, Form), CType(My.Forms.frmMain, Form)))
                .MdiParent = Me
                .Dock = DockStyle.Fill
                .Show()
            End With
        Catch ex As Exception
            ' Unlike the other view methods, a failure is shown to the user through gobjMessage
            ' rather than rethrown, so the caller still receives the False result.
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSet

    End Function

#End Region ' Public Method Definitions

End Class
