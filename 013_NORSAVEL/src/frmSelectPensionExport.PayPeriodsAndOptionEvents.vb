' Drives the pay-period and export-type controls of the pension export form. SetPayPeriod works
' out a starting pay week or month, either from the selected employee's last pay number or through
' GetMostPopularPayPeriodForPayFreq. It then replaces out-of-range values with a per-frequency
' default and writes the result to cboStart. PopulatePayWmCombosByPayFreq uses it to fill both the
' start and end combos. Once Populated is True, the frequency option handlers refill the period
' lists and set default numbers, while the type option handlers enable frames and set the NOW
' file-name prompt.
Imports VELRERIX

Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' We need to select the most applicable pay period for the
    ''' particular pay frequency.
    ''' We will select the last actioned period for the particular frequency.
    ''' </summary>
    Public Function SetPayPeriod(ByVal vstrPayFrequency As String, ByRef rlngMostPopularPayPeriod As Integer) As Boolean
        Const cstrModuleName As String = "SetPayPeriod"

        Dim lngPayNumber As Integer
        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyFourWeeks As clsCompanyFourWeeks
        Dim objCompanyweeks As clsCompanyWeeks
        Dim objCompanyTwoWeek As clsCompanyTwoWeek
        Dim objCompanyFourWeek As clsCompanyFourWeek
        Dim objCompanyWeek As clsCompanyWeek
        Dim MyTreeView As New TreeView

        On Error GoTo ErrLabel

        'set up a reference to the treeview on the form.
        MyTreeView = CType(Application.OpenForms("frmMain").Controls("fraTreeView").Controls("tvwCompany"), TreeView)
        ' The tree view is found on the open main form, and an employee node is recognised by a
        ' name starting with "Emp". Any runtime error along the way jumps to ErrLabel.
        With MyTreeView
            If .SelectedNode.Name.Substring(0, 3) = "Emp" Then
                lngPayNumber = gobjGlobalData.CurrentEmployee.LastPayWM

                ' Fault 11160 - default pay week or month number to 1 if not selected from employee
                If lngPayNumber = 0 Then
                    lngPayNumber = 1
                End If

                'we need to see if the employee has a different pay frequency than the company.  
                If gobjGlobalData.CurrentEmployee.FKLUPayFrequency <> gobjGlobalData.CurrentCompany.FKLUPayFrequency Then
                    ' This call is made only when the employee's frequency differs from the
                    ' company's; otherwise the employee's last pay number stands.
                    GetMostPopularPayPeriodForPayFreq(vstrPayFrequency, _
                                                     lngPayNumber, _
                                                     qgPayActionEnum.qgPayActionNone, _
                                                     0)
                End If
            Else
                ' For any non-employee node lngPayNumber is still 0 here, so whatever value it
                ' holds after this call is range-checked below.
                GetMostPopularPayPeriodForPayFreq(vstrPayFrequency, _
                                                  lngPayNumber, _
                                                  qgPayActionEnum.qgPayActionNone, _
                                                  0)
            End If
        End With

        ' Out-of-range numbers are replaced with a default for each frequency: Monthly 13 becomes
        ' 1, and 2-weekly 0 becomes 2. Only Monthly has an upper bound, and an unlisted frequency
        ' string leaves the number unchanged.
        Select Case vstrPayFrequency
            Case "Weekly"
                If lngPayNumber < 1 Then lngPayNumber = 1
            Case "Monthly"
                If lngPayNumber < 1 Or lngPayNumber > 12 Then lngPayNumber = 1
            Case "2-weekly"
                If lngPayNumber < 1 Then lngPayNumber = 2
            Case "4-weekly"
                If lngPayNumber < 1 Then lngPayNumber = 4
            Case "Quarterly"
                If lngPayNumber < 1 Then lngPayNumber = 3
            Case "Half-Yearly"
                If lngPayNumber < 1 Then lngPayNumber = 6
            Case "Annual"
                If lngPayNumber < 1 Then lngPayNumber = 12
        End Select

        ' The combo shows the number as text, and the same number goes back to the caller through
        ' the ByRef argument.
        cboStart.Text = lngPayNumber
        rlngMostPopularPayPeriod = lngPayNumber
        objCompanyweeks = Nothing
        objCompanyWeek = Nothing
        objCompanyTwoWeeks = Nothing
        objCompanyTwoWeek = Nothing
        objCompanyFourWeeks = Nothing
        objCompanyFourWeek = Nothing
        ' Returning here stops normal execution from running on into the error handler below.
        Return True
ErrLabel:
        Dim lclsErrorInfo As ErrObject

        lclsErrorInfo = Err()
        ' Only the first handler to see the error stamps its own location; a source already
        ' renamed by a deeper method is kept. The error is then re-raised to the caller.
        With lclsErrorInfo
            'check to see if we have already changed the source
            If .Source = My.Application.Info.AssemblyName _
            Then .Source = "frmSelectPensionExport." & cstrModuleName
            'raise error to higher level
            .Raise(Err.Number, .Source, Err.Description)
        End With

        lclsErrorInfo = Nothing

    End Function
    ''' <summary>
    ''' The combos are set only in QPay mode; in any other mode nothing changes. The result variable
    ''' is only ever set to False, so every shown path returns False.
    ''' </summary>
    Public Function PopulatePayWmCombosByPayFreq(ByVal vstrPayFrequency As String) As Boolean
        Const cstrModuleName As String = "PopulatePayWmCombosByPayFreq"

        Dim lngMostRecentPayPeriod As Integer
        Dim lblnHasCompanies As Boolean

        On Error GoTo ErrLabel

        Dim lblnCompaniesWithEmployees As Boolean = False

        lblnHasCompanies = False

        'QA1718-115 check data access mode to allow manual entry on file import when in basic mode
        If (gobjGlobalData.CurrentUser.QPayMode = True) Then
            ' SetPayPeriod writes cboStart itself, so a disabled start combo skips this first
            ' pass.
            If cboStart.Enabled = True Then
                SetPayPeriod(vstrPayFrequency, lngMostRecentPayPeriod)
            End If


            If cboEnd.Enabled = True Then
                ' For frequencies other than 2-weekly and 4-weekly, the end combo first copies the
                ' start value.
                If vstrPayFrequency <> "2-weekly" And vstrPayFrequency <> "4-weekly" Then
                    cboEnd.Text = cboStart.Text
                End If
            End If

            ' This second call runs whenever QPay mode is on, whatever the combos' Enabled state,
            ' and its result overwrites cboEnd. Both combos therefore end up showing the same
            ' computed period.
            SetPayPeriod(vstrPayFrequency, lngMostRecentPayPeriod)
            cboEnd.Text = lngMostRecentPayPeriod

        End If

        Return lblnCompaniesWithEmployees

ErrLabel:
        Dim lclsErrorInfo As ErrObject

        lclsErrorInfo = Err()
        With lclsErrorInfo
            'check to see if we have already changed the source of the error
            If .Source = My.Application.Info.AssemblyName _
            Then .Source = "frmSelectPensionExport." & cstrModuleName

            .Raise(Err.Number, .Source, Err.Description)
        End With
        lclsErrorInfo = Nothing
        Exit Function

    End Function


    ''' <summary>
    ''' Closing is wrapped so that any exception is shown to the user rather than passed on. A
    ''' source equal to "NORSAVEL" in any letter case is renamed to this form and handler.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim lErrObj As ErrObject = Err()

            If UCase(lErrObj.Source) = "NORSAVEL" Then lErrObj.Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod().Name
            modGeneric.DisplayErrorMessage(Err())
            lErrObj = Nothing
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Both branches enable the frequency and period frames; only the NOW provider also gets the
    ''' recommended file-name hint.
    ''' </summary>
    Private Sub optMembership_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMembership.CheckedChanged
        If PensionProvider = "NOW" Then
            fraPayFrequency.Enabled = True
            fraPayPeriod.Enabled = True
            lblNOWFilePrompt.Text = "(Recommended file name format <Employer Code>_<Pay Period> e.g. ABCD Week 07.csv)"
        Else
            fraPayFrequency.Enabled = True
            fraPayPeriod.Enabled = True
        End If
    End Sub

    Private Sub optContribution_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optContribution.CheckedChanged
        fraPayFrequency.Enabled = True
        fraPayPeriod.Enabled = True
        If PensionProvider = "NOW" Then
            fraPayFrequency.Enabled = True
            fraPayPeriod.Enabled = True
            ' CheckedChanged also fires when this option is cleared, so Checked selects the
            ' contributions format when the option is chosen and the AEIN format when another
            ' option takes over.
            If optContribution.Checked Then
                lblNOWFilePrompt.Text = "(The file name must be in the format <Employer Code>_<Paypoint code>_Contributions_YYYMMDD)"
            Else
                lblNOWFilePrompt.Text = "(The file name must be in the format <Employer Code>_<Paypoint code>_AEIN_YYYMMDD)"
            End If
        Else
            ' Other providers get no file-name hint at all.
            lblNOWFilePrompt.Visible = False
        End If

    End Sub
    Private Sub optWeekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWeekly.CheckedChanged
        Try
            ' The Populated flag gates the refresh, so until it is True, toggling the option
            ' leaves the lists and combos untouched. Checked is not tested, so this also runs when
            ' the option is cleared.
            If Populated = True Then
                PopulatePayPeriodsByPayFrequency("Weekly")
                cboStart.Text = "1"
                cboEnd.Text = "1"
            End If

        Catch ex As Exception
            Dim lErrObj As ErrObject = Err()

            If UCase(lErrObj.Source) = "NORSAVEL" Then lErrObj.Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod().Name

            modGeneric.DisplayErrorMessage(Err())
            lErrObj = Nothing
        Finally

        End Try
    End Sub

    Private Sub opt2Weekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt2Weekly.CheckedChanged
        Try
            If Populated = True Then
                PopulatePayPeriodsByPayFrequency("2-weekly")
                ' The values 2 here and 4 in the next handler match the defaults SetPayPeriod
                ' falls back to for these frequencies.
                cboStart.Text = "2"
                cboEnd.Text = "2"
                Return
            End If
        Catch ex As Exception
            Dim lErrObj As ErrObject = Err()

            If UCase(lErrObj.Source) = "NORSAVEL" Then lErrObj.Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod().Name

            modGeneric.DisplayErrorMessage(Err())
            lErrObj = Nothing
        Finally

        End Try
    End Sub

    Private Sub opt4Weekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt4Weekly.CheckedChanged
        Try
            If Populated = True Then
                PopulatePayPeriodsByPayFrequency("4-weekly")
                cboStart.Text = "4"
                cboEnd.Text = "4"
            End If
            Return
        Catch ex As Exception
            Dim lErrObj As ErrObject = Err()

            If UCase(lErrObj.Source) = "NORSAVEL" Then lErrObj.Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod().Name

            modGeneric.DisplayErrorMessage(Err())
            lErrObj = Nothing
        Finally

        End Try
    End Sub
  
    ''' <summary>
    ''' The folder picker is shown modally, set for CSV with file naming off. Its SelectedFolder is
    ''' copied into the export folder box before the picker is closed and disposed.
    ''' </summary>
    Private Sub cmdSelectFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectFolder.Click
        On Error GoTo ErrLabel
        'browse dialog for emapping
        Dim objNOWExportFolder As New frmSelectFolder
       
        With objNOWExportFolder
            .SetFileName = False
            .CSV = True
            .ShowDialog()
            txtExportFolder.Text = .SelectedFolder
            .Close()
            .Dispose()
        End With
        objNOWExportFolder = Nothing

        Exit Sub
ErrLabel:
        ' Unlike the helper methods, this handler shows the error instead of re-raising it, after
        ' tagging the source when it is "NORSAVEL".
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmSelectPensionExport.cmdSelectFolder_Click"

        End With
        modGeneric.DisplayErrorMessage(Err())
    End Sub
End Class
