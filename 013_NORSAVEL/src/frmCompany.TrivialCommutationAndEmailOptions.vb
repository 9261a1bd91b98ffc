' Holds frmCompany handlers and helpers for several areas of the company form: a set of
' company-level addition records found by short description, the email-delivery settings, calendar
' options loaded from mobjCompany, and numeric-only apprentice-levy entry. Most handlers only set
' Me.Dirty, and some check Populated first so that filling the form does not count as an edit. The
' addition helpers read and write AdditionDeduction rows through gobjVELRERIX: one checks for the
' TRIVIAL1 row, one inserts the full set, and a Display/Hide pair toggles visibility through a
' shared flag setter. Email settings go from the stored company record into
' cboEmailOptionsDistributionType, and each index change passes through SetEmailSMTPDetails to
' preset and lock fields. Methods using On Error re-raise with the source renamed to the form
' method when the source is NORSAVEL.
Imports System.ComponentModel
Imports BRASAVEL
Imports VELRERIX

Imports NORMEVEX

Imports System.Drawing.Printing

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

#Region "Custom Code"

    ''' <summary>
    ''' Uses the TRIVIAL1 row as the marker for the whole set. Returns True on the first row whose
    ''' short description matches without regard to case, so the stored "Trivial1" counts. It
    ''' returns the default False when the select call returns False or no row matches.
    ''' </summary>
    Private Function TrivialCommutationAdditionsExist(ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo Err_Handler

        Dim objAdditionDeductions As clsAdditionDeductions
        Dim objAdditionDeduction As VELRERIX.clsAdditionDeduction

        objAdditionDeductions = New clsAdditionDeductions
        ' Loads every AdditionDeduction row whose Company foreign key equals vlngPKCompany into
        ' objAdditionDeductions. The loop only runs when this call reports success.
        If gobjVELRERIX.TorteTecSelectEntityByFK("AdditionDeduction", "Company", vlngPKCompany, objAdditionDeductions, "") Then


            For Each objAdditionDeduction In objAdditionDeductions.CollectionObj

                If objAdditionDeduction.ShortDesc.ToUpper = "TRIVIAL1" Then

                    TrivialCommutationAdditionsExist = True
                    ' Leaves as soon as a match is found, so any duplicate TRIVIAL1 rows after the
                    ' first are never examined.
                    Exit Function

                End If

            Next objAdditionDeduction

        End If

Exit_Function:
        Exit Function

' Shared error pattern: a source of NORSAVEL, compared case-insensitively through UCase, is
' replaced with "frmCompany.<method>" so the caller can see where the error came from. Errors from
' any other source keep their original Source. The error is then raised again with its original
' number and description.
Err_Handler:

        With Err

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.TrivialCommutationAdditionsExist"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Inserts four AdditionDeduction rows for the company with short descriptions Trivial1,
    ''' Trivial2, Trivial3 and "Tax Free Trivial3". All four share one department and one general
    ''' ledger. The return value is reassigned by each insert, so the value returned is the result
    ''' of the fourth insert.
    ''' </summary>
    Private Function CreateTrivialCommutationAdditions(ByVal vlngPKCompany As Integer) As Boolean

        Dim lngFKDepartment As Integer
        Dim lngFKGL As Integer

        ' Set to True before the error handler is armed, so a function that raises never returns
        ' this value; the inserts below overwrite it.
        CreateTrivialCommutationAdditions = True

        On Error GoTo Err_Handler


        Dim objDepartments As clsDepartments
        objDepartments = New clsDepartments

        ' Department and general ledger keys are resolved once and reused for all four rows. Both
        ' start at 0 and keep that value if the Identify helpers do not set them.
        SelectDepartmentRecordsByCompany(objDepartments, vlngPKCompany)
        ' The department collection must be filled by SelectDepartmentRecordsByCompany before it
        ' is searched here, so these two calls must stay in this order.
        IdentifyDepartmentRecord("", objDepartments, lngFKDepartment, vlngPKCompany)
        Dim objGeneralLedgers As clsGeneralLedgers
        objGeneralLedgers = New clsGeneralLedgers

        ' Unlike the department lookup, this select is not filtered by company; the company key is
        ' only supplied to IdentifyGeneralLedgerRecord on the next line.
        SelectGLRecords(objGeneralLedgers)

        IdentifyGeneralLedgerRecord(vlngPKCompany, "", objGeneralLedgers, lngFKGL)

        Dim objAdditionDeduction As VELRERIX.clsAdditionDeduction

        objAdditionDeduction = New VELRERIX.clsAdditionDeduction
        With objAdditionDeduction

            .FKCompany = vlngPKCompany
            .FKGeneralLedger = lngFKGL
            .FKDepartment = lngFKDepartment
            .Description = "Trivial Sum Comm"
            .ShortDesc = "Trivial1"
            .Addition = True
            ' Taxable, with NIC off, shown on screen and editable; the next two rows use the same
            ' flags.
            .Tax = True
            .NIC = False
            .Display = True
            .Modifiable = True

        End With

        CreateTrivialCommutationAdditions = gobjVELRERIX.TorteTecInsertEntity("AdditionDeduction", objAdditionDeduction, -1)

        ' A new object is created for each row instead of reusing the one just inserted, so the
        ' next insert cannot carry over state from the previous row.
        objAdditionDeduction = New VELRERIX.clsAdditionDeduction
        With objAdditionDeduction

            .FKCompany = vlngPKCompany
            .FKGeneralLedger = lngFKGL
            .FKDepartment = lngFKDepartment
            .Description = "Personal Small Sum Comm"
            .ShortDesc = "Trivial2"
            .Addition = True
            .Tax = True
            .NIC = False
            .Display = True
            .Modifiable = True

        End With

        CreateTrivialCommutationAdditions = gobjVELRERIX.TorteTecInsertEntity("AdditionDeduction", objAdditionDeduction, -1)

        objAdditionDeduction = New VELRERIX.clsAdditionDeduction
        With objAdditionDeduction

            .FKCompany = vlngPKCompany
            .FKGeneralLedger = lngFKGL
            .FKDepartment = lngFKDepartment
            .Description = "SSC Payment"
            .ShortDesc = "Trivial3"
            .Addition = True
            .Tax = True
            .NIC = False
            .Display = True
            .Modifiable = True

        End With

        CreateTrivialCommutationAdditions = gobjVELRERIX.TorteTecInsertEntity("AdditionDeduction", objAdditionDeduction, -1)

        objAdditionDeduction = New VELRERIX.clsAdditionDeduction
        With objAdditionDeduction

            .FKCompany = vlngPKCompany
            .FKGeneralLedger = lngFKGL
            .FKDepartment = lngFKDepartment
            ' The only row with Tax = False. Its short description "Tax Free Trivial3" uppercases
            ' to "TAX FREE TRIVIAL3", so SetTrivialCommutationAdditionsDisplayFlag never matches
            ' it and its Display flag stays True.
            .Description = "Tax Free SSC"
            .ShortDesc = "Tax Free Trivial3"
            .Addition = True
            .Tax = False
            .NIC = False
            .Display = True
            .Modifiable = True

        End With

        CreateTrivialCommutationAdditions = gobjVELRERIX.TorteTecInsertEntity("AdditionDeduction", objAdditionDeduction, -1)

Exit_Function:

        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.CreateTrivialCommutationAdditions"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Thin wrapper that shows the rows by passing True to
    ''' SetTrivialCommutationAdditionsDisplayFlag. It always returns True, because the flag setter's
    ''' result is discarded and any failure is raised as an error rather than returned.
    ''' </summary>
    Private Function DisplayTrivialCommutationAdditions(ByVal vlngPKCompany As Integer) As Boolean

        DisplayTrivialCommutationAdditions = True

        On Error GoTo Err_Handler

        SetTrivialCommutationAdditionsDisplayFlag(vlngPKCompany, True)

Exit_Function:

        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.DisplayTrivialCommutationAdditions"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    ''' <summary>
    ''' Mirror of DisplayTrivialCommutationAdditions: it passes False to hide the rows and also
    ''' always returns True.
    ''' </summary>
    Private Function HideTrivialCommutationAdditions(ByVal vlngPKCompany As Integer) As Boolean


        HideTrivialCommutationAdditions = True

        On Error GoTo Err_Handler

        SetTrivialCommutationAdditionsDisplayFlag(vlngPKCompany, False)

Exit_Function:

        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.HideTrivialCommutationAdditions"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Reloads the company's AdditionDeduction rows and writes vblnDisplay to those whose
    ''' uppercased short description is exactly TRIVIAL1, TRIVIAL2 or TRIVIAL3, updating each row
    ''' separately. The result is that of the last update, or True when no row matches or the select
    ''' call fails.
    ''' </summary>
    Private Function SetTrivialCommutationAdditionsDisplayFlag(ByVal vlngPKCompany As Integer, ByVal vblnDisplay As Boolean) As Boolean

        Dim objAdditionDeductions As clsAdditionDeductions
        Dim objAdditionDeduction As VELRERIX.clsAdditionDeduction

        SetTrivialCommutationAdditionsDisplayFlag = True

        On Error GoTo Err_Handler

        objAdditionDeductions = New clsAdditionDeductions
        If gobjVELRERIX.TorteTecSelectEntityByFK("AdditionDeduction", "Company", vlngPKCompany, objAdditionDeductions, "") Then

            For Each objAdditionDeduction In objAdditionDeductions.CollectionObj

                ' The three checks are independent Ifs rather than ElseIf. Because a short
                ' description can equal only one of the three values, each row is updated at most
                ' once.
                If objAdditionDeduction.ShortDesc.ToUpper = "TRIVIAL1" Then

                    objAdditionDeduction.Display = vblnDisplay
                    SetTrivialCommutationAdditionsDisplayFlag = gobjVELRERIX.TorteTecUpdateEntity("AdditionDeduction", objAdditionDeduction)

                End If

                If objAdditionDeduction.ShortDesc.ToUpper = "TRIVIAL2" Then

                    objAdditionDeduction.Display = vblnDisplay
                    SetTrivialCommutationAdditionsDisplayFlag = gobjVELRERIX.TorteTecUpdateEntity("AdditionDeduction", objAdditionDeduction)

                End If

                If objAdditionDeduction.ShortDesc.ToUpper = "TRIVIAL3" Then

                    objAdditionDeduction.Display = vblnDisplay
                    SetTrivialCommutationAdditionsDisplayFlag = gobjVELRERIX.TorteTecUpdateEntity("AdditionDeduction", objAdditionDeduction)

                End If

            Next objAdditionDeduction

        End If

Exit_Function:

        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.SetTrivialCommutationAdditionsDisplayFlag"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

#End Region
    Private Sub txtEmailOptionsSenderName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailOptionsSenderName.TextChanged

        ' This handler and the other email-option handlers below set Dirty without checking
        ' Populated. Text set by code, such as the presets in SetEmailSMTPDetails, therefore also
        ' marks the form dirty.
        Me.Dirty = True

    End Sub
    Private Sub txtEmailOptionsSMTPServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailOptionsSMTPServer.TextChanged

        Me.Dirty = True

    End Sub
    Private Sub txtEmailOptionsLoginName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailOptionsLoginName.TextChanged

        Me.Dirty = True

    End Sub
    Private Sub txtEmailOptionsSenderAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailOptionsSenderAddress.TextChanged

        Me.Dirty = True

    End Sub
    Private Sub txtEmailOptionsSMTPPortNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailOptionsSMTPPortNo.TextChanged

        Me.Dirty = True

    End Sub
    Private Sub txtEmailOptionsLoginPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailOptionsLoginPassword.TextChanged

        Me.Dirty = True

    End Sub
    Private Sub chkEmailOptionsUseSSL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEmailOptionsUseSSL.CheckedChanged

        Me.Dirty = True

    End Sub
    Private Sub chkEmailPayslip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEmailPayslip.CheckedChanged

        Me.Dirty = True

    End Sub
    ''' <summary>
    ''' Fills the distribution-type combo with five items whose list positions 0 to 4 match their
    ''' DataItem values. It then selects the stored delivery method of the current company. The enum
    ''' value is used directly as a list index, so it must lie between 0 and 4 or setting
    ''' SelectedIndex raises an error.
    ''' </summary>
    Private Function PopulateEmailDistributionType() As Boolean

        Dim cboEmail As ComboBox
        Dim objCompanies As clsCompanys

        PopulateEmailDistributionType = True
        objCompanies = New clsCompanys
        cboEmail = Me.cboEmailOptionsDistributionType

        With cboEmail

            ' After Clear the index is -1. Setting SelectedIndex below therefore changes it and
            ' raises SelectedIndexChanged, which marks the form dirty and runs SetEmailSMTPDetails
            ' before the explicit call at the end.
            .Items.Clear()

            .Items.Add(New DataItem(0, "(None)"))
            .Items.Add(New DataItem(1, "Outlook"))
            .Items.Add(New DataItem(2, "GMail"))
            .Items.Add(New DataItem(3, "Hotmail"))
            .Items.Add(New DataItem(4, "SMTP Server"))


            gobjVELRERIX.TorteTecSelectEntity("Company", gobjGlobalData.CurrentCompany.PKCompany, objCompanies)

            If objCompanies.Count > 0 Then
                ' The first company is read through Item(1). When no company record is found,
                ' index 0 "(None)" is chosen instead.
                .SelectedIndex = objCompanies.Item(1).EmailDeliveryMethodEnum
            Else
                .SelectedIndex = 0
            End If

            SetEmailSMTPDetails()

        End With

    End Function
    ''' <summary>
    ''' Sets which SMTP fields can be edited based on the distribution index. Indexes 0 and 1
    ''' disable all seven fields. Indexes 2 and 3 fill in a fixed server, port and SSL, lock those
    ''' three fields and leave the credential and sender fields editable. Any other index, including
    ''' 4 and -1, enables every field. It always returns True.
    ''' </summary>
    Private Function SetEmailSMTPDetails() As Boolean

        SetEmailSMTPDetails = True

        If cboEmailOptionsDistributionType.SelectedIndex = 1 Or cboEmailOptionsDistributionType.SelectedIndex = 0 Then
            txtEmailOptionsSMTPServer.Enabled = False
            txtEmailOptionsSMTPPortNo.Enabled = False
            chkEmailOptionsUseSSL.Enabled = False
            txtEmailOptionsLoginName.Enabled = False
            txtEmailOptionsLoginPassword.Enabled = False
            txtEmailOptionsSenderAddress.Enabled = False
            txtEmailOptionsSenderName.Enabled = False
        ElseIf cboEmailOptionsDistributionType.SelectedIndex = 2 Then
            ' Writing these presets raises TextChanged and CheckedChanged, which set Dirty. Any
            ' custom server or port typed earlier is overwritten.
            txtEmailOptionsSMTPServer.Text = "smtp.gmail.com"
            txtEmailOptionsSMTPPortNo.Text = "587"
            chkEmailOptionsUseSSL.Checked = True

            txtEmailOptionsSMTPServer.Enabled = False
            txtEmailOptionsSMTPPortNo.Enabled = False
            chkEmailOptionsUseSSL.Enabled = False
            txtEmailOptionsLoginName.Enabled = True
            txtEmailOptionsLoginPassword.Enabled = True
            txtEmailOptionsSenderAddress.Enabled = True
            txtEmailOptionsSenderName.Enabled = True

        ElseIf cboEmailOptionsDistributionType.SelectedIndex = 3 Then
            txtEmailOptionsSMTPServer.Text = "smtp.live.com"
            ' Same pattern as the index 2 preset, but this index uses port 25 instead of 587.
            txtEmailOptionsSMTPPortNo.Text = "25"
            chkEmailOptionsUseSSL.Checked = True

            txtEmailOptionsSMTPServer.Enabled = False
            txtEmailOptionsSMTPPortNo.Enabled = False
            chkEmailOptionsUseSSL.Enabled = False
            txtEmailOptionsLoginName.Enabled = True
            txtEmailOptionsLoginPassword.Enabled = True
            txtEmailOptionsSenderAddress.Enabled = True
            txtEmailOptionsSenderName.Enabled = True

        Else
            txtEmailOptionsSMTPServer.Enabled = True
            txtEmailOptionsSMTPPortNo.Enabled = True
            chkEmailOptionsUseSSL.Enabled = True
            txtEmailOptionsLoginName.Enabled = True
            txtEmailOptionsLoginPassword.Enabled = True
            txtEmailOptionsSenderAddress.Enabled = True
            txtEmailOptionsSenderName.Enabled = True
        End If

    End Function
    Private Sub cboEmailOptionsDistributionType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmailOptionsDistributionType.SelectedIndexChanged
        ' The form is marked dirty before SetEmailSMTPDetails runs, so switching the distribution
        ' type counts as an edit even when the presets leave every field unchanged.
        Me.Dirty = True
        SetEmailSMTPDetails()
    End Sub
    Private Sub btnEmailConfigureMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmailConfigureMessage.Click

        ' Opens a help page in the default handler through Process.Start. Unlike
        ' btnEmailConfigureCompanyMessage_Click, there is no Try here, so a failure to launch is
        ' not caught in this handler.
        Process.Start("https://support.payroll.example/knowledgebase/email-message-maintenance/")

    End Sub
    Private Sub cboBFAEPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dirty = True

    End Sub

    Private Sub btnEmailConfigureCompanyMessage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEmailConfigureCompanyMessage.Click
        Try
            Process.Start("https://support.payroll.example/knowledgebase/email-message-maintenance/")
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Passes the current employment-allowance and apprentice-levy check states to the
    ''' brought-forward form, shows it modally and then disposes it. The dialog used is the My.Forms
    ''' default instance, not the local frmCompanyBroughtForward1. The function does not assign a
    ''' return value, so it returns False.
    ''' </summary>
    Private Function OpenCompanyBroughtForward() As Boolean

        Dim frmCompanyBroughtForward1 As frmCompanyBroughtForward

        frmCompanyBroughtForward1 = New frmCompanyBroughtForward

        Try
            With My.Forms.frmCompanyBroughtForward
                .EnableEmploymentAllowance = Me.chkClaimEmpAllow.Checked
                .EnableApprenticeLevy = Me.chkApprenticeLevyClaimStatus.Checked
                ' ShowDialog blocks until the dialog closes; Dispose comes afterwards so the flags
                ' are read while the form is open.
                .ShowDialog()
                .Dispose()
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function
    ''' <summary>
    ''' Copies the payslip date rule, day of month, weekday and week-in-month from mobjCompany into
    ''' the calendar controls. Unknown weekday values fall back to Friday, and unknown week values
    ''' fall back to Last.
    ''' </summary>
    Private Function PopulateCalendarSettings() As Boolean
        On Error GoTo Err_Handler

        With Me.mobjCompany
            ' Any setting other than DayOfSpecifiedWeekInMonth or LastDayOfMonth selects option 0.
            If .enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.DayOfSpecifiedWeekInMonth Then
                Me._optMonthRepeatedType_1.Checked = True
            ElseIf .enmMonthlyPayslipDateSetting = GalneRen.Payroll.Calendar.Enums.MonthlyPayslipDateSetting.LastDayOfMonth Then
                Me.radLastDayOfMonth.Checked = True
            Else
                Me._optMonthRepeatedType_0.Checked = True
            End If

            ' A stored DayOfMonth of 0 means no day is set. The day is then taken from the first
            ' two characters of mecMonthPayslipDate, so "05/…" gives 5. A non-numeric prefix makes
            ' CInt fail and sends control to the error handler.
            If .DayOfMonth = 0 Then
                Me.txtDayNumber.Text = CInt(LeftString(Me.mecMonthPayslipDate.Text, 2))
            Else
                Me.txtDayNumber.Text = .DayOfMonth
            End If

            Select Case .enmDayOfWeek
                Case GalneRen.Payroll.Calendar.Enums.DayOfWeek.Sunday
                    Me.cboDay.Text = "Sunday"
                Case GalneRen.Payroll.Calendar.Enums.DayOfWeek.Monday
                    Me.cboDay.Text = "Monday"
                Case GalneRen.Payroll.Calendar.Enums.DayOfWeek.Tuesday
                    Me.cboDay.Text = "Tuesday"
                Case GalneRen.Payroll.Calendar.Enums.DayOfWeek.Wednesday
                    Me.cboDay.Text = "Wednesday"
                Case GalneRen.Payroll.Calendar.Enums.DayOfWeek.Thursday
                    Me.cboDay.Text = "Thursday"
                Case GalneRen.Payroll.Calendar.Enums.DayOfWeek.Friday
                    Me.cboDay.Text = "Friday"
                Case GalneRen.Payroll.Calendar.Enums.DayOfWeek.Saturday
                    Me.cboDay.Text = "Saturday"
                Case Else
                    Me.cboDay.Text = "Friday"
            End Select

            Select Case .enmWeekInMonth
                Case GalneRen.Payroll.Calendar.Enums.WeekInMonth.First
                    Me.cboWeekNumber.Text = "First"
                Case GalneRen.Payroll.Calendar.Enums.WeekInMonth.Second
                    Me.cboWeekNumber.Text = "Second"
                Case GalneRen.Payroll.Calendar.Enums.WeekInMonth.Third
                    Me.cboWeekNumber.Text = "Third"
                Case GalneRen.Payroll.Calendar.Enums.WeekInMonth.Fourth
                    Me.cboWeekNumber.Text = "Fourth"
                Case GalneRen.Payroll.Calendar.Enums.WeekInMonth.Last
                    Me.cboWeekNumber.Text = "Last"
                Case Else
                    Me.cboWeekNumber.Text = "Last"
            End Select
        End With


Exit_Function:
        Exit Function
Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateCalendarSettings"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Only reacts after the form is populated. It sets mblnDirtyPRPAlignRelevantPayPeriod as well
    ''' as Dirty and refreshes the deferral labels, so that the alignment change can be seen
    ''' separately from other edits. radAlignPayPeriodEnd_CheckedChanged does the same.
    ''' </summary>
    Private Sub radAlignPayslipDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAlignPayslipDate.CheckedChanged

        If Me.Populated Then
            Me.Dirty = True
            mblnDirtyPRPAlignRelevantPayPeriod = True
            PopulateDeferalLabels()

        End If
    End Sub
    Private Sub radAlignPayPeriodEnd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAlignPayPeriodEnd.CheckedChanged

        If Me.Populated Then
            Me.Dirty = True
            mblnDirtyPRPAlignRelevantPayPeriod = True
            PopulateDeferalLabels()
        End If
    End Sub

    Private Sub txtPensionRegLetterCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPensionRegLetterCode.TextChanged

        If Me.Populated = True Then
            Me.Dirty = True
        End If
    End Sub

    Private Sub txtCoHouseReference_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoHouseReference.TextChanged

        If Me.Populated = True Then
            Me.Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then sends the report password for the current company to the
    ''' address in txtEmailAddress. The result is shown in a message form. Both dialog forms are
    ''' disposed in Finally, whether sending succeeds or fails, or an exception occurs.
    ''' </summary>
    Private Sub btnSendCompanyPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendCompanyPassword.Click

        Dim frmDisplayQuestion1 As NORMEVEX.frmDisplayQuestion
        Dim frmDisplayMessage1 As NORMEVEX.frmDisplayMessage
        Dim BLLMessages As List(Of clsBLLMessage)

        frmDisplayQuestion1 = New frmDisplayQuestion
        frmDisplayMessage1 = New frmDisplayMessage
        BLLMessages = New List(Of clsBLLMessage)

        Try

            With frmDisplayQuestion1

                .strFormTitle = "Send Password Reminder?"
                .strMessage = "Are you sure you would like to send a password reminder to " & txtEmailAddress.Text & "?"
                .strHyperlink = ""

                .ShowDialog()

                ' blnResult is read after the modal ShowDialog returns and is True only if the
                ' user confirmed. Otherwise nothing is sent and no message is shown.
                If .blnResult Then

                    ' BLLMessages is filled by SendReportPassword. On failure, the first entry's
                    ' description is appended to the message shown to the user.
                    If BRASAVEL.Functions.clsEmail.SendReportPassword(gobjGlobalData.CurrentCompany.PKCompany, txtEmailAddress.Text, txtEmailPassword.Text, BLLMessages) Then

                        ' password reminder successfully emailed
                        With frmDisplayMessage1

                            .strFormTitle = "Email reminder successfully sent"
                            .strMessage = "Email reminder successfully sent to " & txtEmailAddress.Text
                            .strHyperlink = ""

                            .ShowDialog()

                        End With
                    Else

                        ' could not send email
                        With frmDisplayMessage1

                            .strFormTitle = "Email reminder failed"
                            .strMessage = "Unable to send email reminder to " & txtEmailAddress.Text & System.Environment.NewLine & System.Environment.NewLine & _
                            "Failure Description: " & BLLMessages(0).MessageDescription
                            .strHyperlink = ""

                            .ShowDialog()

                        End With
                    End If

                End If

            End With

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        Finally

            frmDisplayQuestion1.Dispose()
            frmDisplayMessage1.Dispose()

        End Try


    End Sub


    ''' <summary>
    ''' Both brought-forward links open the same dialog. OpenCompanyBroughtForward already reports
    ''' its own exceptions, and this Try catches anything that escapes it.
    ''' </summary>
    Private Sub lnkBFEmploymentAllowance_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBFEmploymentAllowance.LinkClicked
        Try
            OpenCompanyBroughtForward()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub lnkBFApprenticeLevy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBFApprenticeLevy.LinkClicked
        Try
            OpenCompanyBroughtForward()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    Private Sub txtApprenticeLevyAllowance_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApprenticeLevyAllowance.Enter
        SelectText(txtApprenticeLevyAllowance, 0)
    End Sub
    ''' <summary>
    ''' ValidDigit returns a character code; 0 means reject. The returned code replaces the typed
    ''' key, and a 0 is marked Handled so nothing is inserted. The two override boxes below use the
    ''' same filter.
    ''' </summary>
    Private Sub txtApprenticeLevyAllowance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtApprenticeLevyAllowance.KeyPress
        Dim numeric As Short
        numeric = Asc(e.KeyChar)
        numeric = ValidDigit(numeric, False, True)
        e.KeyChar = Chr(numeric)
        If numeric = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtApprenticeLevyAllowance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtApprenticeLevyAllowance.TextChanged

        If Me.Populated Then
            Me.Dirty = True
        End If

    End Sub
    ''' <summary>
    ''' e.Cancel starts from its incoming value, so a cancel already set is kept. A failed
    ''' ValidateControl check cancels, which keeps focus in the box. Otherwise the text is
    ''' reformatted with two decimals and at least one integer digit, for example "1234.5" becomes
    ''' "1234.50" and ".5" becomes "0.50".
    ''' </summary>
    Private Sub txtApprenticeLevyAllowance_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtApprenticeLevyAllowance.Validating
        Dim cancel As Boolean

        cancel = e.Cancel

        If Not ValidateControl("txtApprenticeLevyAllowance") Then

            cancel = True

        Else
            txtApprenticeLevyAllowance.Text = Format(CDbl(txtApprenticeLevyAllowance.Text), "################0.00")

        End If

        e.Cancel = cancel
    End Sub
    Private Sub chkApprenticeLevyClaimStatus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkApprenticeLevyClaimStatus.CheckedChanged

        ' The default is applied before Dirty is set. Any text it writes also raises TextChanged,
        ' which sets Dirty only when the form is Populated.
        SetDefaultApprenticeLevy()
        Me.Dirty = True
    End Sub
    ''' <summary>
    ''' Only when the claim box is checked and the allowance is numeric and equal to zero does it
    ''' write 15000 formatted as "15000.00". Non-numeric or non-zero values are left unchanged, so
    ''' an amount the user entered is never overwritten.
    ''' </summary>
    Private Function SetDefaultApprenticeLevy() As Boolean

        On Error GoTo Err_Handler

        If chkApprenticeLevyClaimStatus.Checked = True Then
            If IsNumeric(txtApprenticeLevyAllowance.Text) Then
                If CDbl(txtApprenticeLevyAllowance.Text) = 0 Then
                    Me.txtApprenticeLevyAllowance.Text = Format(15000, "################0.00")
                End If
            End If
        End If

Exit_Function:

        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.SetDefaultApprenticeLevy"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function
    Private Sub chkBasicPlusHolidayInUmbrellaEarnings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBasicPlusHolidayInUmbrellaEarnings.CheckedChanged

        If Populated Then Me.Dirty = True
    End Sub

    Private Sub chkBasicPlusHolidayInUmbrellaEarnings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBasicPlusHolidayInUmbrellaEarnings.Click

        If Populated Then Me.Dirty = True
    End Sub
    ''' <summary>
    ''' Only numbers: uses the same ValidDigit filter as txtApprenticeLevyAllowance_KeyPress.
    ''' </summary>
    Private Sub txtApprenticeLevyOverride_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtApprenticeLevyOverride.KeyPress
        ' We only want numbers
        Dim numeric As Short

        numeric = Asc(e.KeyChar)
        numeric = ValidDigit(numeric, False, True)
        e.KeyChar = Chr(numeric)

        If numeric = 0 Then

            e.Handled = True

        End If
    End Sub
    Private Sub txtApprenticeLevyOverride_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtApprenticeLevyOverride.TextChanged
        ' Unlike txtApprenticeLevyAllowance_TextChanged, there is no Populated check here, so text
        ' loaded into this box also marks the form dirty.
        Me.Dirty = True
    End Sub


    Private Sub txtApprenticeLevyAllowanceOverride_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApprenticeLevyAllowanceOverride.Enter
        SelectText(txtApprenticeLevyAllowanceOverride, 0)
    End Sub


    Private Sub txtApprenticeLevyAllowanceOverride_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtApprenticeLevyAllowanceOverride.KeyPress

        ' We only want numbers
        Dim numeric As Short

        numeric = Asc(e.KeyChar)
        numeric = ValidDigit(numeric, False, True)
        e.KeyChar = Chr(numeric)

        If numeric = 0 Then

            e.Handled = True

        End If
    End Sub
    Private Sub txtApprenticeLevyAllowanceOverride_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtApprenticeLevyAllowanceOverride.TextChanged
        Me.Dirty = True
    End Sub


    Private Sub txtApprenticeLevyOverride_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtApprenticeLevyOverride.Validating
        ' Formats the box through FormatNumber_Renamed with 2. Unlike
        ' txtApprenticeLevyAllowance_Validating, there is no ValidateControl call and e.Cancel is
        ' never set, so focus can always leave this box.
        FormatNumber_Renamed(txtApprenticeLevyOverride, 2)
    End Sub
    Private Sub txtApprenticeLevyAllowanceOverride_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtApprenticeLevyAllowanceOverride.Validating
        FormatNumber_Renamed(txtApprenticeLevyAllowanceOverride, 2)
    End Sub

    Private Sub txtBACSReference_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBACSReference.TextChanged

        Me.Dirty = True

    End Sub
    Private Sub chkSynchroniseWithPortal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Dirty = True

    End Sub
    ''' <summary>
    ''' Enables cmdMonths when this option becomes checked after population. Nothing in this handler
    ''' disables the button again.
    ''' </summary>
    Private Sub radLastDayOfMonth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLastDayOfMonth.CheckedChanged


        If Me.Populated Then

            Me.Dirty = True
            Me.cmdMonths.Enabled = True

        End If

    End Sub
    Private Sub optDeductPensionFromNet_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDeductPensionFromNet.CheckedChanged
        If Me.Populated Then
            Me.Dirty = True
        End If

    End Sub
    Private Sub optIncludePensionInGross_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles optIncludePensionInGross.CheckedChanged
        If Me.Populated Then
            Me.Dirty = True
        End If
    End Sub
    Private Sub radCalculateOnGrossPay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If Me.Populated Then
            Me.Dirty = True
        End If

    End Sub
    Private Sub radCalculateOnNetPay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If Me.Populated Then
            Me.Dirty = True
        End If


    End Sub
    ''' <summary>
    ''' Loads the three fixed access-level captions at indexes 0 to 2 under a wait cursor. It does
    ''' not select any item and does not assign a return value.
    ''' </summary>
    Private Function PopulateEmployeeAccessLevel() As Boolean

        Dim cboAccessLevel As ComboBox
        Dim strOrigCursor As Cursor

        On Error GoTo Err_Handler

        ' Saves the current cursor first so that Exit_Function can put it back after the combo is
        ' filled.
        strOrigCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' populate combo
        cboAccessLevel = cboEmployeeAccessLevel

        With cboAccessLevel
            .Items.Clear()

            .Items.Insert(0, "No Access")
            .Items.Insert(1, "Payslips, P45s and P60s")
            .Items.Insert(2, "Self-service, payslips, P45s and P60s")
        End With


Exit_Function:

        ' Restores the saved cursor on the normal path. The error path goes from Err_Handler
        ' straight to Raise and does not pass through this line.
        System.Windows.Forms.Cursor.Current = strOrigCursor

        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateEmployeeAccessLevel"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Class
