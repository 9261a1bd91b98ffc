' Adds a fixed list of general-ledger codes for the company chosen in cboCompany and fills the
' form's balance-sheet (cboBS_) and profit-and-loss (cboPL_) combos with matching default codes.
' The click handler builds two parallel Collections of codes and descriptions. It inserts into
' tblGeneralLedger, through gobjVELRERIX, each code that company does not yet have. It then
' repopulates the combos and company details before assigning the defaults. The remaining handlers
' only set Dirty, and because setting Text raises TextChanged, the defaults written into the
' combos handled here also mark the form dirty.
Imports ADODB
Imports VELRERIX

Friend Partial Class frmStandardGLCodes
    Inherits System.Windows.Forms.Form

#Region "frmStandardGLCodes"
#Region "Enums"
    Private Enum qgFormStateEnum As Integer
        qgFormStateDefault
        qgFormStateModification
    End Enum
#End Region
#Region "Code"
    ''' <summary>
    ''' A code is inserted only when no row exists for the same company and code, so a repeated code
    ''' keeps its first description. For example, 2211 is stored as "Total NI", and the later "Net
    ''' Employer NI" and "SMP Recovery" entries find that row and are skipped. Pressing the button
    ''' again adds no rows but still resets every combo to the defaults.
    ''' </summary>
    Private Sub cmdSetSage_Click(sender As System.Object, e As System.EventArgs) Handles cmdSetSage.Click
        'QCR12779  05/07/2018 Creating entries in tblgeneralLedger dynamically
        'When add new company when account details are populated

        On Error GoTo ErrHandler
        Dim lobj_GL As clsGeneralLedger
        Dim lstrSQL As String
        Dim lrecGLCode As Recordset
        Dim lstrGLCode As Collection
        Dim lstrGLDescription As Collection
        Dim lblnOk As Boolean
        Dim llngCompanyPK As Long
        Dim lModCounter As Integer

        ' These two collections are paired by position: item n of lstrGLCode goes with item n of
        ' lstrGLDescription, so any pair added must go into both in the same order.
        lstrGLCode = New Collection
        lstrGLDescription = New Collection

        lstrGLCode.Add("2210", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("Tax Deducted", Key:=Nothing, before:=Nothing, after:=Nothing)

        lstrGLCode.Add("2211", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("Total NI", Key:=Nothing, before:=Nothing, after:=Nothing)

        ' Repeated codes are allowed in this list, because the lookup in the loop stops a second
        ' row for the same company and code.
        lstrGLCode.Add("2211", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("Net Employer NI", Key:=Nothing, before:=Nothing, after:=Nothing)

        lstrGLCode.Add("2230", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("Employee Pension", Key:=Nothing, before:=Nothing, after:=Nothing)

        lstrGLCode.Add("2230", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("Employer Pension", Key:=Nothing, before:=Nothing, after:=Nothing)

        lstrGLCode.Add("2300", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("Loan Deductions", Key:=Nothing, before:=Nothing, after:=Nothing)

        lstrGLCode.Add("2220", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("Net Pay", Key:=Nothing, before:=Nothing, after:=Nothing)

        lstrGLCode.Add("7000", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("Total Gross Pay", Key:=Nothing, before:=Nothing, after:=Nothing)

        lstrGLCode.Add("7007", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("Employer Pension", Key:=Nothing, before:=Nothing, after:=Nothing)

        lstrGLCode.Add("7006", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("Net Employer NI", Key:=Nothing, before:=Nothing, after:=Nothing)

        lstrGLCode.Add("7010", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("SSP Recovery", Key:=Nothing, before:=Nothing, after:=Nothing)

        lstrGLCode.Add("7011", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("Statutory Recovery", Key:=Nothing, before:=Nothing, after:=Nothing)

        lstrGLCode.Add("2211", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("SMP Recovery", Key:=Nothing, before:=Nothing, after:=Nothing)

        lstrGLCode.Add("7009", Key:=Nothing, before:=Nothing, after:=Nothing)
        lstrGLDescription.Add("Adjustments", Key:=Nothing, before:=Nothing, after:=Nothing)

        ' A company must be selected: with SelectedIndex -1 the Items lookup raises an error,
        ' control jumps to ErrHandler and nothing is inserted.
        With CType(Me.cboCompany.Items(Me.cboCompany.SelectedIndex), DataItem)
            llngCompanyPK = .ID
        End With

        ' Collection indexes start at 1, so the loop runs from 1 to Count, which is 14 pairs.
        For lModCounter = 1 To lstrGLCode.Count()
            lobj_GL = New clsGeneralLedger
            With lobj_GL
                .FKCompany = llngCompanyPK
                .GLCode = lstrGLCode(lModCounter)
                .GLDescription = lstrGLDescription(lModCounter)
            End With
            lrecGLCode = New Recordset
            ' Looks up whether this company already holds the code; the company key is numeric and
            ' the code is quoted as text.
            lstrSQL = "select * from tblGeneralLedger where lngFKCompany = " & llngCompanyPK & " and strGLCode = '" & lstrGLCode(lModCounter) & "'"
            lblnOk = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, lrecGLCode, CursorLocationEnum.adUseClient)

            ' BOF and EOF both true means the select returned no rows, so the code is new for this
            ' company.
            If lrecGLCode.BOF And lrecGLCode.EOF Then

                lblnOk = gobjVELRERIX.TorteTecInsertEntity("GeneralLedger", lobj_GL, -1)

            End If
            ' Closes each pass's recordset before the next New Recordset replaces the reference.
            If lrecGLCode.State = ObjectStateEnum.adStateOpen Then lrecGLCode.Close()

        Next
        ' Repopulating after the inserts puts the new codes in the combo lists before the Text
        ' assignments below.
        PopulateStandardGLCodeCombos()
        PopulateCurrentCompanyDetails()

        'Reset company
        Me.cboBS_TaxPaid.Text = "2210"
        Me.cboBS_NetEmployeeNI.Text = "2211"
        Me.cboBS_NetEmployerNI.Text = "2211"
        Me.cboBS_EmployeePension.Text = "2230"
        Me.cboBS_EmployerPension.Text = "2230"
        Me.cboBS_StudentLoan.Text = "2300"
        Me.cboBS_NetPay.Text = "2220"

        Me.cboBS_SMPRecovery.Text = "7011"
        Me.cboBS_SSPRecovery.Text = "7010"

        ' These run after the two lines above, so the balance-sheet SSP and SMP recovery combos
        ' end on 2211, not on 7010 or 7011.
        Me.cboBS_SSPRecovery.Text = "2211"
        Me.cboBS_SMPRecovery.Text = "2211"
        Me.cboBS_SMPCompensation.Text = "2211"
        Me.cboBS_SAPRecovery.Text = "2211"
        Me.cboBS_SAPCompensation.Text = "2211"
        Me.cboBS_SPPRecovery.Text = "2211"
        Me.cboBS_SPPCompensation.Text = "2211"
        Me.cboBS_ShPPRecovery.Text = "2211"
        Me.cboBS_ShPPCompensation.Text = "2211"

        Me.cboPL_TotalGrossPay.Text = "7000"
        Me.cboPL_EmployerPension.Text = "7007"
        Me.cboPL_NetEmployerNI.Text = "7006"

        ' On the profit-and-loss side, the statutory recovery and compensation lines default to
        ' 7011, SSP recovery to 7010, and admin charges to 7009, the Adjustments code.
        Me.cboPL_SMPRecovery.Text = "7011"
        Me.cboPL_SSPRecovery.Text = "7010"
        Me.cboPL_AEOAdminCharges.Text = "7009"
        Me.cboPL_SMPCompensation.Text = "7011"
        Me.cboPL_SAPRecovery.Text = "7011"
        Me.cboPL_SAPCompensation.Text = "7011"
        Me.cboPL_SPPRecovery.Text = "7011"
        Me.cboPL_SPPCompensation.Text = "7011"
        Me.cboPL_ShPPRecovery.Text = "7011"
        Me.cboPL_ShPPCompensation.Text = "7011"
        Exit Sub

ErrHandler:

        With Err

            ' An error whose Source is NORSAVEL, in any letter case, is retagged with this
            ' handler's name before display; errors from other sources keep their own Source.
            If UCase(.Source) = "NORSAVEL" Then

                .Source = "frmStandardGLCodes.cmdSetSage_Click"

            End If

            DisplayErrorMessage(Err)

        End With

        ' lrecGLCode is still Nothing if the error came before the loop, so it is checked before
        ' Close is called.
        If Not lrecGLCode Is Nothing Then
            If lrecGLCode.State = ObjectStateEnum.adStateOpen Then lrecGLCode.Close()
        End If

    End Sub
    Private Sub frmStandardGLCodes_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.F1) Then

            ShowHelp(Me)

        End If
    End Sub
    ''' <summary>
    ''' SelectedIndexChanged and TextChanged are both handled for each combo, so picking from the
    ''' list and typing a value both count as unsaved changes.
    ''' </summary>
    Private Sub cboPLSalaryExchange_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPLSalaryExchange.SelectedIndexChanged
        Me.Dirty = True
    End Sub
    Private Sub cboPLSalaryExchange_TextChanged(sender As Object, e As System.EventArgs) Handles cboPLSalaryExchange.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub cboBS_ShPPRecovery_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboBS_ShPPRecovery.SelectedIndexChanged
        Me.Dirty = True
    End Sub
    Private Sub cboBS_ShPPRecovery_TextChanged(sender As Object, e As System.EventArgs) Handles cboBS_ShPPRecovery.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub cboBS_ShPPCompensation_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboBS_ShPPCompensation.SelectedIndexChanged
        Me.Dirty = True
    End Sub
    Private Sub cboBS_ShPPCompensation_TextChanged(sender As Object, e As System.EventArgs) Handles cboBS_ShPPCompensation.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub cboPL_ShPPaid_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPL_ShPPaid.SelectedIndexChanged
        Me.Dirty = True
    End Sub
    Private Sub cboPL_ShPPaid_TextChanged(sender As Object, e As System.EventArgs) Handles cboPL_ShPPaid.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub cboPL_ShPPRecovery_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPL_ShPPRecovery.SelectedIndexChanged
        Me.Dirty = True
    End Sub
    Private Sub cboPL_ShPPRecovery_TextChanged(sender As Object, e As System.EventArgs) Handles cboPL_ShPPRecovery.TextChanged
        Me.Dirty = True
    End Sub
    Private Sub cboPL_ShPPCompensation_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPL_ShPPCompensation.SelectedIndexChanged
        Me.Dirty = True
    End Sub
    Private Sub cboPL_ShPPCompensation_TextChanged(sender As Object, e As System.EventArgs) Handles cboPL_ShPPCompensation.TextChanged
        Me.Dirty = True
    End Sub
#End Region
#End Region
End Class
