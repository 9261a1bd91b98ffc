Option Strict Off
Option Explicit On

Imports VELRERIX.clsEmployerPensionScheme.clsEmployerPensionSchemeEvents
Imports VELRERIX.clsDirector.clsDirectorEvents
Imports ADODB
Imports DORVAVO.clsGeneric

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Class Declarations"

#Region "Class Variables"
#End Region

#Region "Controls"
#End Region

#End Region

#Region "Events"
	Private Sub cmdPayAfterLeave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPayAfterLeave.Click
		' Any failure jumps to LocalError and shows the error; the steps already done stay
		' applied.
		On Error GoTo LocalError
		
		Dim frmFinalPayment1 As New frmFinalPayment
		With frmFinalPayment1
			mblnFinalPayment = True
			.optFinalWagePayment.Checked = True
			.fra1.Visible = True
			.fraMessage.Visible = False
			.ShowDialog()
			' ShowDialog is modal, so these values are read only after the dialog closes,
			' whichever way it was closed.
			BonusArrears = .BonusArrears
			FinalWage = .FinalWage
			.Dispose()
		End With 'frmFinalPayment1
		'Find out staff tax code
        Select Case gobjGlobalData.CurrentEmployee.CurTaxCode
            ' An employee on NT keeps NT; every other code, including B or C, becomes 0T for this
            ' final payment.
            Case "NT"
                txtTaxCode.Text = "NT"
                mObjPay.TaxCode = "NT"
            Case Else
                txtTaxCode.Text = "0T"
                mObjPay.TaxCode = "0T"
        End Select
		'Set tax basis according to wk/mth flag
		mObjPay.CumulativeTaxBasis = False
		'Change wk/month flag to wk1/mth1
		chkW1M1.Checked = True
		'Set final payment flag in clsPay. Will be used to adjust tax if tax code B or C
		mObjPay.FinalPayment = True
		'Disable this button
		cmdPayAfterLeave.Enabled = False
		'Make sure WK1/Month1 cannot be unchecked
		cmdMultiPeriod.Enabled = False
		
		lblFP.Visible = True
		Exit Sub
		
LocalError: 
		With Err 
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.tvwCompany_MouseUp"

			DisplayErrorMessage(Err)
		End With
	End Sub
#End Region

    Public Sub OldDirCode()
    End Sub

End Class
