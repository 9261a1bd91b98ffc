' Checks the AE employee value and returns False, after a warning, when a checked percentage entry
' is over five characters or the checked percentages across the form total more than 100. It then
' asks the user to confirm a negative value in whichever of two value boxes has focus, and
' reverses the sign if they answer No. Errors are raised again to the caller.
Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    Private Function ValidateAEValue() As Boolean

        On Error GoTo ErrHandler
        Dim intButtonSelected As Integer
        Dim sMsg As String
        Dim vAEValue As Double

        ' Only the two percentage checks set False; the negative-value prompts never change the
        ' result.
        ValidateAEValue = True


        If chkAEEmployeePercentage.CheckState = CheckState.Checked Then
            ' This tests the length of the text, not its value: "100.00" has six characters and is
            ' rejected, while "99.99" passes.
            If Len(txtAEEmployeeValue.Text) > 5 Then
                sMsg = "You must select enter a valid percentage"
                DisplayWarningMessage((sMsg))
                ValidateAEValue = False
                Exit Function
            Else
                If chkEmployerPercentage(0).CheckState = CheckState.Checked Then
                    ' An empty box counts as 0; other text is converted to Double, and text that
                    ' is not a number raises an error that goes to ErrHandler.
                    vAEValue = IIf(Me.txtEmployerValue(0).Text = "", 0, Me.txtEmployerValue(0).Text)
                End If
                If chkEmployeePercentage(0).CheckState = CheckState.Checked Then
                    vAEValue = vAEValue + IIf(Me.txtEmployeeValue(0).Text = "", 0, Me.txtEmployeeValue(0).Text)
                End If
                If chkEmployerPercentage(1).CheckState = CheckState.Checked Then
                    vAEValue = vAEValue + IIf(Me.txtEmployerValue(1).Text = "", 0, Me.txtEmployerValue(1).Text)
                End If
                If chkEmployeePercentage(1).CheckState = CheckState.Checked Then
                    vAEValue = vAEValue + IIf(Me.txtEmployeeValue(1).Text = "", 0, Me.txtEmployeeValue(1).Text)
                End If
                If chkAEEmployerPercentage.CheckState = CheckState.Checked Then
                    vAEValue = vAEValue + IIf(Me.txtAEEmployerValue.Text = "", 0, Me.txtAEEmployerValue.Text)
                End If
                If chkEeAVCPercentage.CheckState = CheckState.Checked Then
                    vAEValue = vAEValue + IIf(Me.txtEmployeeAVCValue.Text = "", 0, Me.txtEmployeeAVCValue.Text)
                End If
                vAEValue = vAEValue + IIf(Me.txtAEEmployeeValue.Text = "", 0, Me.txtAEEmployeeValue.Text)


                ' A total of exactly 100 passes. For example, employer 5 plus employee 3 in the
                ' first scheme plus AE employee 95 gives 103, which is rejected.
                If vAEValue > 100 Then
                    sMsg = "The total percentage for employee and employer in both schemes can not exceed 100%"
                    DisplayWarningMessage((sMsg))
                    ValidateAEValue = False
                    Exit Function
                End If
            End If

        End If

        ' These prompts run only for the box that currently has focus.
        If Me.ActiveControl.Name = "txtAEEmployeeValue" Then
            If IsNumericNet(txtAEEmployeeValue.Text) Then
                If txtAEEmployeeValue.Text < 0 Then
                    sMsg = "Negative Pension Deduction - Are you sure?"
                    intButtonSelected = MsgBox(sMsg, CInt(MsgBoxStyle.Question) + CInt(MsgBoxStyle.YesNo), gobjGlobalData.CurrentVariant.ApplicationTitle)
                    If intButtonSelected = MsgBoxResult.No Then
                        ' Answering No turns "-2" into "2"; Yes keeps the negative value.
                        txtAEEmployeeValue.Text = txtAEEmployeeValue.Text * -1
                    End If
                End If
            End If
        End If
        If Me.ActiveControl.Name = "txtEmployeeAVCValue" Then
            If IsNumericNet(txtEmployeeAVCValue.Text) Then
                ' Unlike the AE employee box, this prompt also needs the AVC percentage box to be
                ' checked.
                If txtEmployeeAVCValue.Text < 0 And chkEeAVCPercentage.CheckState = CheckState.Checked Then
                    sMsg = "Negative Pension Deduction - Are you sure?"
                    intButtonSelected = MsgBox(sMsg, CInt(MsgBoxStyle.Question) + CInt(MsgBoxStyle.YesNo), gobjGlobalData.CurrentVariant.ApplicationTitle)
                    If intButtonSelected = MsgBoxResult.No Then
                        txtEmployeeAVCValue.Text = txtEmployeeAVCValue.Text * -1
                    End If
                End If
            End If
        End If

        Exit Function
ErrHandler:
        With Err
            ' The source is replaced only while it still holds the project name, so a more
            ' specific source set deeper down is kept.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.ValidateAEValue"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Class
