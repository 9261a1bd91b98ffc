Option Strict Off
Option Explicit On

''' <summary>
''' Earlier Year Update for one employee of the current company: the adjustment figures are saved
''' as an EYU record and sent to HMRC as an RTI EYU through SubmitRTIDocument.
''' </summary>
Public Class frmEYU

    Private Sub frmEYU_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            DisplayFormIcon(Me)
            PopulateEmployees()
            PopulateTaxYears()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub PopulateEmployees()
        Dim lrstEmployees As New ADODB.Recordset

        cboEmployee.Items.Clear()
        If gobjVELRERIX.TALMEVIKSelectEmployeesForCompanyRst(CInt(gobjGlobalData.CurrentCompany.PKCompany), gobjGlobalData.CurrentUser.QPayMode, lrstEmployees, VELRERIX.clsQTACBL.qgEmployeesForCompanySelectOptions.qgSurnameAndOrForenames) Then
            If Not (lrstEmployees.BOF And lrstEmployees.EOF) Then
                lrstEmployees.MoveFirst()
                While Not lrstEmployees.EOF
                    cboEmployee.Items.Add(New DataItem(lrstEmployees.Fields("lngPKEmployee").Value, lrstEmployees.Fields("strSurname").Value & ", " & lrstEmployees.Fields("strForenames").Value))
                    lrstEmployees.MoveNext()
                End While
            End If
        End If
    End Sub

    ' The EYU is for an earlier year, so the tax year being processed is not offered.
    Private Sub PopulateTaxYears()
        Dim lcolTaxYears As New clsLUTaxYears
        Dim lobjTaxYear As clsLUTaxYear

        cboTaxYear.Items.Clear()
        If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTaxYear", clsQTACBL.TorteTecFieldSelectionEnum.qgFullRecordSet, lcolTaxYears, False, False) Then
            For Each lobjTaxYear In lcolTaxYears.CollectionObj
                If lobjTaxYear.TaxYear <> gobjGlobalData.TaxYear Then
                    cboTaxYear.Items.Add(New DataItem(lobjTaxYear.PKLUTaxYear, lobjTaxYear.TaxYear))
                End If
            Next lobjTaxYear
        End If
    End Sub

    ' A blank box is sent as nothing to adjust.
    Private Function ReturnAmount(ByVal vtxtAmount As System.Windows.Forms.TextBox) As Double
        If vtxtAmount.Text.Trim = "" Then
            ReturnAmount = 0
        Else
            ReturnAmount = CDbl(vtxtAmount.Text)
        End If
    End Function

    Private Function ValidateForm() As Boolean
        Dim ltxtAmount As System.Windows.Forms.TextBox

        If cboEmployee.SelectedIndex = -1 Then
            DisplayValidationMessage("Select the employee the update is for.")
            Return False
        End If
        If cboTaxYear.SelectedIndex = -1 Then
            DisplayValidationMessage("Select the tax year the update is for.")
            Return False
        End If
        For Each ltxtAmount In New System.Windows.Forms.TextBox() {txtTaxableGross, txtTaxPaid, txtStudentLoan, txtSSP, txtSMP, txtSPP, txtSAP, txtShPP}
            If ltxtAmount.Text.Trim <> "" And Not IsNumeric(ltxtAmount.Text) Then
                DisplayValidationMessage("Amounts must be numbers.")
                ltxtAmount.Focus()
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub cmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click
        Dim lobjEYU As New VELRERIX.clsEYU
        Dim llngPKEYU As Long
        Dim lobjEmployee As DataItem
        Dim lobjTaxYear As DataItem

        Try
            If Not ValidateForm() Then Exit Sub

            lobjEmployee = cboEmployee.Items(cboEmployee.SelectedIndex)
            lobjTaxYear = cboTaxYear.Items(cboTaxYear.SelectedIndex)

            With lobjEYU
                .FKEmployee = CLng(lobjEmployee.ID)
                .FKLUTaxYear = CLng(lobjTaxYear.ID)
                .TaxCode = txtTaxCode.Text.Trim
                .TaxableGross = ReturnAmount(txtTaxableGross)
                .TaxPaid = ReturnAmount(txtTaxPaid)
                .StudentLoan = ReturnAmount(txtStudentLoan)
                .SSP = ReturnAmount(txtSSP)
                .SMP = ReturnAmount(txtSMP)
                .SPP = ReturnAmount(txtSPP)
                .SAP = ReturnAmount(txtSAP)
                .ShPP = ReturnAmount(txtShPP)
            End With

            If Not gobjVELRERIX.TorteTecInsertEntity("EYU", lobjEYU, llngPKEYU) Then
                DisplayWarningMessage("The earlier year update could not be saved.")
                Exit Sub
            End If

            ' The EYU schema is chosen from this year.
            gobjGlobalData.EYUTaxYear = lobjTaxYear.Value

            If SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_EYU, gobjGlobalData.CurrentCompany, gobjGlobalData.CurrentCompany.FKLUPayFrequency, 1, 1, False, True, Nothing, , True, False, , False, CInt(llngPKEYU)) Then
                Me.Close()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmEYU_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

End Class
