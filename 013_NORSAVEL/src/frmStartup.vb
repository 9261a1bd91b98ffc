' Startup choice dialog whose OK button acts on the checked radio button. The choices are: run
' year-end data conversion and end the process, open registration, enter demo mode, enter
' payroll-lite demo mode and save that flag to the configuration, or launch the backup-and-restore
' executable and exit. The demo branches only set flags on gobjGlobalData and close the form, so
' the code that runs after this form is what reads them. Loading hides the payroll-lite demo
' option when the running variant is already Lite. A separate button opens an update guide page
' chosen by variant.
Imports System.IO
Public Class frmStartup

#Region "frmStartup"
#Region "Constants"

    Private Const mstr_MODULE_NAME As String = "frmStartup"

#End Region

#Region "Event Handlers"

    Private Sub frmStartup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        '   Display Help for key F1

        If (e.KeyCode = Keys.F1) Then

            ShowHelp(Me)

        End If

    End Sub
    ''' <summary>
    ''' Hides the payroll-lite demo choice for the Lite variant, where it does not apply.
    ''' </summary>
    Private Sub frmStartup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        DisplayFormIcon(Me)

        'Hide payroll lite demo radio button if on payroll lite
        If gobjGlobalData.CurrentVariant.VariantType = modEnums.qgAppVariantEnum.qgAppVariantLite Then
            radPayrollLiteDemo.Visible = False
        End If

        Exit Sub

ErrHandler:

        With Err

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmStartup.frmStartup_Load"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub
#End Region
#Region "Menu Handlers"

    ''' <summary>
    ''' The branches are tested in order and at most one acts; if no radio button is checked,
    ''' nothing happens and the form stays open.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Dim lfrmRegistration As frmRegistration
        Dim lstrFileLocation As String
        Dim lpsExeProcess As Process
        Dim lstrProcName As String = ""

        lpsExeProcess = New Process()
        On Error GoTo ErrHandler

        If Me.radMigrate.Checked Then

            ' End after the conversion stops the whole application at once, so no later startup
            ' code runs and the form is never closed normally.
            DataConversionYearEnd()
            End

        ElseIf Me.radRegister.Checked Then

            ' Registration opens modally with DemoMode already on, and the startup form closes
            ' only after that dialog returns.
            gobjGlobalData.DemoMode = True
            lfrmRegistration = New frmRegistration
            lfrmRegistration.ShowDialog()
            lfrmRegistration = Nothing
            Me.Close()

        ElseIf Me.radDemo.Checked Then

            gobjGlobalData.DemoMode = True
            gobjGlobalData.ShowCompany = True
            Me.Close()

        ElseIf Me.radPayrollLiteDemo.Checked Then

            gobjGlobalData.DemoMode = True
            gobjGlobalData.ShowCompany = True
            ' The flag is set in memory first and then saved to the configuration record, so both
            ' hold the same value.
            gobjGlobalData.CurrentConfiguration.PayrollLiteDemo = True

            'Update the datebase.
            Dim lblnOk As Boolean
            lblnOk = gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)

            Me.Close()

        ElseIf Me.radRestoreBackup.Checked Then
            'Run the restore process.
            'Find the restore process.  If can't be found display a warning.

            If File.Exists(My.Application.Info.DirectoryPath & "\BackupAndRestore1718EXE.exe") Then
                ' Process.Start returns as soon as the tool is launched and Responding is read
                ' right away. The application then exits either way, leaving the restore work to
                ' that separate process.
                lpsExeProcess = Process.Start(My.Application.Info.DirectoryPath & "\BackupAndRestore1718EXE.exe")
                If Not lpsExeProcess.Responding Then
                    lstrProcName = "BackupAndRestore" & gobjGlobalData.TaxYear & "EXE.exe could not be run"
                    DisplayWarningMessage(lstrProcName)
                End If
            Else
                ' When the executable is missing, the warning text is only the file name built
                ' from TaxYear.
                lstrProcName = "BackupAndRestore" & gobjGlobalData.TaxYear & "EXE.exe"
                DisplayWarningMessage(lstrProcName)
            End If

            ' Exit runs on both restore paths, whether the tool started or the warning was shown.
            Application.Exit()

        End If

        Exit Sub

ErrHandler:

        With Err

            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmStartup.cmdOk_Click"

            End If

            DisplayErrorMessage(Err)

        End With

    End Sub
#End Region
#End Region

    ''' <summary>
    ''' Opens the update guide for the TALMEVIK or Galralia variant, and does nothing for any other
    ''' variant. Errors are caught by Try and shown through gobjMessage instead of the On Error
    ''' pattern used by the other handlers.
    ''' </summary>
    Private Sub btnCheckForLatestVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckForLatestVersion.Click

        Try
            Select Case gobjGlobalData.CurrentVariant.VariantType
                Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                    GalneRen.clsWeb.DisplayWebPage("https://www.payroll-vendor.example/knowledgebase/standard-update-guide/")
                Case GalneRen.Payroll.Enums.VariantType.Galralia
                    GalneRen.clsWeb.DisplayWebPage("https://www.payroll-vendor.example/knowledgebase/galralia-update-guide/")
            End Select

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
End Class
