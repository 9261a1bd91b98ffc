' Works out the "This Period" NI figures on the More Info form each time the third tab is
' selected. Each row's figure is the carried-forward value minus the brought-forward value. It is
' shown only where both of those boxes are visible, and errors are passed back to the caller.
#Region " imports "

Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports VELRERIX.clsDataIO
Imports VELRERIX.NoteData

#End Region

#Region " MoreInfo Class "

Partial Friend Class frmMoreInfo
    Inherits System.Windows.Forms.Form

#Region " controls "

#End Region

#Region " enums & constants "

#End Region

#Region " Private functions "

    ' populate "This Period" NI figures
    Private Function PopulateThisPeriodNI() As Boolean

        On Error GoTo PopulateThisPeriodNI_Error

        Dim dblBFValue As Double
        Dim dblCFValue As Double
        Dim dblResult As Double
        Dim lngCounter As Integer
        Dim strTaxYear As String

        ' first clear them all
        For lngCounter = 0 To txtThisPeriod.UBound
            ' Every row starts hidden, so a row whose BF or CF box is hidden stays hidden.
            txtThisPeriod(lngCounter).Visible = False
            If txtBFNI(lngCounter).Visible And _
               txtCFNI(lngCounter).Visible Then

                ' Brought forward NI Category
                If Trim(txtBFNI(lngCounter).Text) = vbNullString Then
                    ' A blank box counts as zero. Non-numeric text makes CDbl fail and jumps to
                    ' the error handler.
                    dblBFValue = 0
                Else
                    dblBFValue = CDbl(txtBFNI(lngCounter).Text)
                End If

                ' Carry forward NI Category
                If Trim(txtCFNI(lngCounter).Text) = vbNullString Then
                    dblCFValue = 0
                Else
                    dblCFValue = CDbl(txtCFNI(lngCounter).Text)
                End If

                ' work out for this Period 
                txtThisPeriod(lngCounter).Visible = True
                ' For example, CF 1200.50 and BF 1000 give 200.50. A CF figure lower than BF gives
                ' a negative result.
                dblResult = dblCFValue - dblBFValue
                txtThisPeriod(lngCounter).Text = FormatString(CStr(dblResult), mstr_CURRENCY_FORMAT)

            End If
        Next
        ' The tax year comes from global data in QPay mode, otherwise from the main window's combo
        ' box.
        If gobjGlobalData.CurrentUser.QPayMode Then
            strTaxYear = gobjGlobalData.TaxYear
        Else
            strTaxYear = My.Forms.frmMDI.cboTaxYear.Text
        End If

        PopulateThisPeriodNI = True

PopulateThisPeriodNI_End:
        Exit Function

PopulateThisPeriodNI_Error:

        With Err
            ' Only errors whose source is the project name are renamed to this routine, so errors
            ' from other components keep their own source.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMoreinfo.PopulateThisPeriodNI"
            End If
            ' Re-raising passes the error to the caller.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub tabMoreInfo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabMoreInfo.SelectedIndexChanged

        ' Static keeps its value across calls, and it is first set to the index at the first
        ' event.
        Static lngPrevNIPeriod As Short = CShort(tabMoreInfo.SelectedIndex)

        ' The figures are recalculated on each switch to the third tab, from the BF and CF boxes
        ' as they stand then.
        If tabMoreInfo.SelectedIndex = 2 Then
            Call PopulateThisPeriodNI()
        End If

        lngPrevNIPeriod = CShort(tabMoreInfo.SelectedIndex)

    End Sub

    Private Sub fraNIC_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fraNIC.Enter

    End Sub

    Private Sub txtGrossforTax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGrossforTax.TextChanged

    End Sub

    Private Sub txtAEErPensionablePay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAEErPensionablePay.TextChanged

    End Sub
#End Region

End Class

#End Region
