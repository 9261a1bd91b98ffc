' Keeps the company form's tabbed editor consistent with the selected tab, releases the form's
' cached data, and passes company record locking through to the shared business object. EnableTabs
' takes the index of the newly selected tab and enables only the frames belonging to it. It then
' applies the global settings: bureau or specialist status, feature set, registration and demo
' mode. Because these overrides run after the per-tab choice, they win over it. TidyForm clears
' the module-level objects and collections the form keeps. LockUnlockCompany forwards a lock or
' unlock request and hands back the lock holder and date. Each method relabels errors whose source
' is the generic project name with its own name and raises them again, so callers see failures as
' errors, not as a False result.
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True on the normal path; a failure is raised to the caller rather than returned as
    ''' False. A tab index with no matching Case (for example 16 or -1) changes no frame's Enabled
    ''' state, so the frames keep whatever the previous call left.
    ''' </summary>
    Private Function EnableTabs(ByVal vlngCurrentTab As Integer) As Boolean
        'Purpose    :   this function will be used to disable all controls that
        '               do not belong to what the current tab is.

        On Error GoTo ErrSection

        'first let's disable the billing frame
        'this is the only one that is at a higher level
        fraBilling.Visible = False
        ' Runs on every call, whatever the tab, so the billing frame stays hidden and tab page 15
        ' keeps an empty caption. If the tab control has fewer than 16 pages, the indexing raises
        ' an error that goes to ErrSection.
        tabCompany.TabPages(15).Text = ""

        ' Only outside the Portal feature set are the portal frame hidden and tab page 16's
        ' caption blanked. In a Portal configuration this method leaves both as they are.
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet <> GalneRen.Generic.Enums.FeatureSet.Portal Then
            fraPortal.Visible = False
            tabCompany.TabPages(16).Text = ""
        End If

        'you have to make all frames disabled first
        'and if a frame belongs to the new current tab enable it
        'and only that frame must be enabled
        Select Case vlngCurrentTab
            ' Each Case sets Enabled explicitly on the whole list of frames, so the outcome does
            ' not depend on which tab was shown before. Only the current tab's frame ends up True.
            ' The order of the Case blocks does not matter, because Select Case matches on the
            ' value.
            Case 0
                'General
                fraGeneral.Enabled = True
                fraTax.Enabled = False
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                fraPayslip.Enabled = False
                PanDeclarations.Enabled = False
                fraCompanyAELetters.Enabled = False

            Case 1
                'Tax
                fraGeneral.Enabled = False
                fraTax.Enabled = True
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                fraCompanyAELetters.Enabled = False

            Case 2
                'Pension
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = True
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                fraCompanyAELetters.Enabled = False


            ' The AE postponement frame opens only when the saved company setting is on or the
            ' form's checkbox is ticked. The checkbox test lets a change the user has just made
            ' take effect before it is saved. For example, a saved value of False with the box
            ' ticked gives True.
            Case 4
                'Postponement
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers Or _
                  chkAllowTalmevikToAssessWorkers.Checked = True Then

                    fraAEPostponement.Enabled = True
                Else
                    fraAEPostponement.Enabled = False
                End If

                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                fraCompanyAELetters.Enabled = False

            Case 5
                'Employee Postponement
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                ' Same rule as the AE postponement tab: either the saved company setting or the
                ' checkbox on the form enables the employee postponement frame.
                If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers Or _
                  chkAllowTalmevikToAssessWorkers.Checked = True Then

                    fraEJPostponement.Enabled = True
                Else
                    fraEJPostponement.Enabled = False
                End If

                fraAEPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                fraCompanyAELetters.Enabled = False

            Case 6
                'AE Letters
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                ' On this tab the AE letters frame is enabled only when the global
                ' AutoEnrolmentPIN flag is set. Otherwise every listed frame on the form is
                ' disabled.
                If gobjGlobalData.AutoEnrolmentPIN Then
                    fraCompanyAELetters.Enabled = True
                Else
                    fraCompanyAELetters.Enabled = False
                End If


            Case 7
                'Payments
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = True
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                fraCompanyAELetters.Enabled = False

            ' Both calendar frames belong to this tab and are enabled together. Every other listed
            ' frame is turned off.
            Case 3
                'ted
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = True
                fraCalendar(1).Enabled = True
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                fraCompanyAELetters.Enabled = False

            Case 8
                'reports
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = True
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraCompanyAELetters.Enabled = False
                fraPayslip.Enabled = False

            Case 9
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = True
                fraCompanyAELetters.Enabled = False

            Case 10
                'FBI
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = True
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                fraCompanyAELetters.Enabled = False

            ' Besides enabling the user label frame, this case disables panEmployee. Only this
            ' case and case 14 touch panEmployee, so on any other tab it keeps the state set by
            ' whichever of the two ran last.
            Case 13
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = True
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                panEmployee.Enabled = False
                fraCompanyAELetters.Enabled = False

            Case 11
                'Bureau
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                ' The bureau frame opens only for bureau or specialist users. The test matches the
                ' tab-page check after the Select, so a user without either status sees the tab
                ' but cannot edit its frame.
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    fraBureau.Enabled = True
                Else
                    fraBureau.Enabled = False
                End If
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                fraCompanyAELetters.Enabled = False
            ' Case 12 is the only place fraGLCode is enabled, but the registration and demo check
            ' further down can still turn it off again.
            Case 12
                'GLCode
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = True
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                fraCompanyAELetters.Enabled = False

            ' Case 14 is the only case that enables panEmployee. Every listed frame is disabled.
            Case 14
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                panEmployee.Enabled = True
                fraCompanyAELetters.Enabled = False

            ' Every listed frame is disabled here, and panEmployee is left unchanged.
            Case 15
                'Portal
                fraGeneral.Enabled = False
                fraTax.Enabled = False
                fraPension.Enabled = False
                fraAEPostponement.Enabled = False
                fraEJPostponement.Enabled = False
                fraPayments.Enabled = False
                fraCalendar(0).Enabled = False
                fraCalendar(1).Enabled = False
                fraReports.Enabled = False
                fraFBI.Enabled = False
                fraBureau.Enabled = False
                fraGLCode.Enabled = False
                fraUserLabel.Enabled = False
                PanDeclarations.Enabled = False
                fraPayslip.Enabled = False
                fraCompanyAELetters.Enabled = False

        End Select

        ' Runs after the Select, whatever the current tab, so tab page 11 is enabled exactly when
        ' the global Bureau or Specialist flag is set.
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            tabCompany.TabPages(11).Enabled = True
        Else
            tabCompany.TabPages(11).Enabled = False
        End If

        ' Applied last, so it overrides the True that case 7 or case 12 may have set. The payments
        ' and GL code frames are forced off when registration PIN group 3 matches one of the
        ' listed values or the configuration is the payroll lite demo.
        If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3.ToString = 8005 Or _
        gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7005 Or _
        gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7007 Or _
        gobjGlobalData.CurrentConfiguration.PayrollLiteDemo = True Then
            fraPayments.Enabled = False
            fraGLCode.Enabled = False
        End If

        ' Returning here keeps the success path from falling into the ErrSection handler below.
        Return True

ErrSection:
        ' Handles errors from any step above, including an out-of-range tab page index or a
        ' missing global object.
        With Err
            ' Only the generic project source "NORSAVEL" is replaced with this method's name. A
            ' more specific source set by a deeper handler is kept as the error is raised again to
            ' the caller.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.EnableTabs"
            ' The error is raised again to the caller with its original number and description, so
            ' it is never swallowed here.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Clears the form's cached bank accounts, company, recordset and lookup collections by setting
    ''' them to Nothing. Any code that reads these fields after this call finds them empty and must
    ''' load them again before use.
    ''' </summary>
    Private Sub TidyForm()

        ' Setting a field to Nothing should not itself fail, but the handler keeps the same
        ' relabel-and-raise pattern as the other methods.
        On Error GoTo ErrSection

        mobjBankAccount = Nothing
        mobjBankAccountHMRC = Nothing
        mobjCompany = Nothing
        mrstCompanys = Nothing
        mcolCompanyMonths = Nothing
        mcolCompanyWeeks = Nothing
        mcolCompanyTwoWeeks = Nothing
        mcolCompanyFourWeeks = Nothing
        mcolLUBanks = Nothing
        mcolTaxDistricts = Nothing
        mcolSections = Nothing
        mcolContacts = Nothing

        Exit Sub

ErrSection:
        With Err
            ' Same relabelling as in EnableTabs: only a source of "NORSAVEL", compared without
            ' regard to case, is replaced, and the error is raised again.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.TidyForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Sub

    End Sub

    ''' <summary>
    ''' The result and the ByRef user name and lock date come from TorteTecLockUnlockCompany. They are
    ''' passed by reference so that call can hand values back to the caller.
    ''' </summary>
    Private Function LockUnlockCompany(ByVal vlngPKCompany As Integer, _
                                        ByVal vlngAction As VELRERIX.clsQTACBL.TorteTecRecLockEnum, _
                                        ByRef rstrUserName As String, _
                                        ByRef rdtmLockDate As Date) As Boolean
        ' Errors from the lock call reach ErrSection and are raised again, so a failed call never
        ' returns a value.
        On Error GoTo ErrSection

        Dim objCompanys As VELRERIX.clsCompanys
        objCompanys = New VELRERIX.clsCompanys

        ' vlngAction chooses between lock and unlock through the business layer's enum. The
        ' company key and both ByRef arguments are passed straight through, so the caller gets
        ' whatever user name and lock date the call writes back.
        LockUnlockCompany = gobjVELRERIX.TorteTecLockUnlockCompany(vlngPKCompany, vlngAction, rstrUserName, rdtmLockDate)
        Exit Function

ErrSection:
        With Err
            ' Relabels only errors whose source is still the generic project name. An error that
            ' already names a deeper source keeps it.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.LockUnlockCompany"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

End Class
