' Handles input on the employee form's ShPP, taxable-benefits and payroll-ID controls. Text
' changes in these boxes set both Dirty and DirtyEmpBF, flagging unsaved edits. ShPP keystrokes
' are filtered through ValidDigit, and both amount boxes are reformatted to two decimals on
' leaving. The two payroll-ID radio buttons share EnablePayrollIDFields, which locks the box and
' fills it with a generated 8-character value when the ID is unknown. PopulatePayrollID loads the
' employee's stored ID and radio state, and GetNILELForEmployee reads a band value from the PAYEX
' component for the employee's pay frequency.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modEnums
Imports NORSAVEL.modDeclarations
Partial Friend Class frmEmployeeBF
    Inherits System.Windows.Forms.Form

	#Region " Enums "
    ''' <summary>
    ''' Column selectors, with qgBFNIColumnAll following the three single columns.
    ''' </summary>
    Private Enum qgBFNIColumn As Integer
        qgBFNIColumn1 = 0
        qgBFNIColumn2 = 1
        qgBFNIColumn3 = 2
        qgBFNIColumnAll = 3
    End Enum

    Private Enum qgFormStateEnum As Integer
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    ''' <summary>
    ''' Levels are numbered in order, with qgLevelNone = 0 meaning no level.
    ''' </summary>
    Private Enum qgLevelContentsOrderEnum As Integer
        qgLevelNone = 0
        qgLevelDivision = 1
        qgLevelDepartment = 2
        qgLevelLocation = 3
    End Enum
	#End Region
	
	#Region " Control Event Procedures "
    Private Sub txtShPP_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShPP.Enter
        SelectText(txtShPP, 0)
    End Sub
    Private Sub txtShPP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShPP.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' ValidDigit returns 0 for a rejected key, and a zero result marks the press handled so
        ' the character is discarded.
        KeyAscii = ValidDigit(KeyAscii, False, True)

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtShPP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShPP.TextChanged
        Dirty = True
        DirtyEmpBF = True
    End Sub
    Private Sub txtShPP_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtShPP.Validating
        ' Keeps e.Cancel as it arrived and writes it back, so the formatting call cannot change
        ' whether focus leaves the box.
        Dim Cancel As Boolean = e.Cancel
        FormatNumber_Renamed(txtShPP, 2)
        e.Cancel = Cancel
    End Sub
    Private Function GetNILELForEmployee(ByVal vlngPKEmployee As Integer) As Double
        Dim oGovTalk As BELDAVO.PAYEX
        Dim strFrequency As String = ""
        Dim enuFrequency As qgPayFrequencyEnum

        oGovTalk = New BELDAVO.PAYEX
        ' strFrequency is passed for ReturnPayFrequency to fill, but only the returned enum is
        ' used here.
        enuFrequency = ReturnPayFrequency(vlngPKEmployee, strFrequency)
        With oGovTalk
            .PIN = "100000PX8003HX01"
            ' Takes the first four characters of the global tax year, so "2019/20" gives 2019.
            .TaxYear = CInt(Microsoft.VisualBasic.Left(gobjGlobalData.TaxYear, 4))
            .PAYErr = CShort(32767)
            ' NIC runs after PIN, TaxYear and PAYErr are set and before the band arrays are read.
            .NIC()
            ' Element 0 of the period's band array is returned. Annual uses NICBandA, weekly and
            ' four-weekly both use NICBandW, and every other frequency falls to NICBandM.
            Select Case enuFrequency
                Case qgPayFrequencyEnum.qgPayFrequencyAnnually
                    GetNILELForEmployee = .NICBandA(0)
                Case qgPayFrequencyEnum.qgPayFrequencyFourWeekly, qgPayFrequencyEnum.qgPayFrequencyWeekly
                    GetNILELForEmployee = .NICBandW(0)
                Case Else
                    GetNILELForEmployee = .NICBandM(0)
            End Select
        End With
    End Function
    Private Sub txtTaxableBenefits_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaxableBenefits.TextChanged
        Dirty = True
        DirtyEmpBF = True
    End Sub
    Private Sub txtTaxableBenefits_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTaxableBenefits.Validating
        FormatNumber_Renamed(txtTaxableBenefits, 2)
    End Sub

    ''' <summary>
    ''' When the choice switches, CheckedChanged fires on both buttons, so EnablePayrollIDFields
    ''' runs twice. An ID is generated only while the box is empty, so the second run keeps the
    ''' first value.
    ''' </summary>
    Private Sub radPayrollIDNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPayrollIDNo.CheckedChanged
        Try

            Dirty = True
            DirtyEmpBF = True

            EnablePayrollIDFields()

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub
    Private Sub radPayrollIDYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPayrollIDYes.CheckedChanged
        Try

            Dirty = True
            DirtyEmpBF = True

            EnablePayrollIDFields()

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try
    End Sub
    ''' <summary>
    ''' The label and box are shown whichever button is checked. With neither checked, the box's
    ''' Enabled state is left as it was.
    ''' </summary>
    Private Sub EnablePayrollIDFields()
        Try

            lblPayrollID.Visible = True
            txtPayrollID.Visible = True

            With Me

                If .radPayrollIDYes.Checked Then
                    .txtPayrollID.Enabled = True
                End If
                If .radPayrollIDNo.Checked Then
                    ' An existing ID is kept, and only an empty box gets a fresh 8-character
                    ' random value. The box is then locked against editing.
                    If .txtPayrollID.Text.Length = 0 Then
                        .txtPayrollID.Text = GenerateRandomString(8, True)
                    End If
                    .txtPayrollID.Enabled = False
                End If

            End With

        Catch ex As Exception

            ' Errors pass up to the radio handlers, which display them.
            Throw

        End Try

    End Sub
    Private Sub PopulatePayrollID()
        Try
            If (mobjEmployee IsNot Nothing) Then

                ' The text is set before a radio is checked, so the CheckedChanged handler finds
                ' the box filled and does not replace the stored ID with a generated one.
                If mobjEmployee.IRPRNumber.Length > 0 Then
                    txtPayrollID.Text = mobjEmployee.IRPRNumber
                End If

                ' The unknown flag wins over a stored number. With neither present, no radio is
                ' set.
                If mobjEmployee.OldPayrollIDUnknown Then
                    radPayrollIDNo.Checked = True
                ElseIf mobjEmployee.IRPRNumber.Length > 0 Then
                    radPayrollIDYes.Checked = True
                End If

            End If

        Catch ex As Exception

            Throw

        End Try
    End Sub
    Private Sub txtPayrollID_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPayrollID.Enter
        SelectText(txtPayrollID, 0)
    End Sub
    Private Sub txtPayrollID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPayrollID.TextChanged
        Dirty = True
        DirtyEmpBF = True
    End Sub
    Private Sub fraPayrollID_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraPayrollID.Enter

    End Sub

    #End Region

End Class
