' Edits one regular charge, or creates a new one when the key is zero. On load the form fills the
' amount type list, reads the charge row into the controls, locks some fields for charges that
' cannot be deleted, and then attaches the dirty handler. On save the same row is reused. A fresh
' row is created for a new charge, the validated control values are copied into it, and it is
' handed to the business layer, with the outcome shown in the notification panel.
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modMain
Imports BRASAVEL
Imports DORVAVO
Imports GalneRen.Generic
Imports NORMEVEX

Public Class frmManageRegularCharge

    ''' <summary>
    ''' Key of the charge being edited; zero means a new charge, and only values above zero cause a
    ''' load.
    ''' </summary>
    Private mlngPKRegularCharge As Integer
    ''' <summary>
    ''' Holds the row read for an existing charge, and supplies NewRow for a new one.
    ''' </summary>
    Private mdtRegularCharge As New Datasets.Standard.dstLURegularCharge.tblLURegularChargeDataTable
    Private mdrRegularCharge As Datasets.Standard.dstLURegularCharge.tblLURegularChargeRow

    Public Property PKRegularCharge() As Integer
        Get
            PKRegularCharge = mlngPKRegularCharge
        End Get
        Set(value As Integer)
            mlngPKRegularCharge = value
        End Set
    End Property

    Private Sub FormLoad(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As New Design.clsDesign
        ' The dirty handler is attached only after Initialise has filled the controls from the
        ' stored charge.
        Dim objDirtyHandler As New clsDirtyHandler(pnlFooter)

        Try

            objDesign.SetFormDesign(Me)
            modMain.DisplayFormIcon(Me)
            Initialise()
            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Function Initialise()

        Dim blnReturn As Boolean = True

        Try

            modMain.DisplayFormIcon(Me)
            Populate()
            EnableControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    Private Function Populate()

        Dim blnReturn As Boolean = True
        Dim objDatagrid As New clsDataGridView
        Dim objComboBox As New clsComboBox
        Dim objListBox As New clsListBox

        Try

            objComboBox.cboControl = cboAmountType
            objComboBox.PopulateAmountType(objComboBox, True)

            ' A key of zero skips loading, so the controls keep their defaults for a new charge.
            If mlngPKRegularCharge > 0 Then
                PopulateRegularCharge(mlngPKRegularCharge)
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    Private Function EnableControls()

        Dim blnReturn As Boolean = True

        Try

            pnlNotification.Visible = False

            If mlngPKRegularCharge > 0 Then
                ' Charges that cannot be deleted keep their name fixed. Two charges identified by
                ' name also keep their amount type fixed.
                If Not mdrRegularCharge.blnDeletable Then
                    txtChargeName.Enabled = False

                    If mdrRegularCharge.strName.Contains("Payroll Processing Service") Or mdrRegularCharge.strName.Contains("Nil Returns") Then
                        cboAmountType.Enabled = False
                    End If
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    Private Function PopulateRegularCharge(ByVal vlngPKRegularCharge As Integer)

        Dim blnReturn As Boolean = True
        Dim objBLLRegularCharge As New clsLURegularCharge
        Dim objEnumConversion As New clsEnumConversion
        Dim strAmountType As String = ""

        Try

            If objBLLRegularCharge.GetLURegularChargeRow(vlngPKRegularCharge, mdtRegularCharge) Then

                ' Relies on a True result from the lookup meaning at least one row was filled into
                ' the table.
                mdrRegularCharge = DirectCast(mdtRegularCharge.Rows(0), Datasets.Standard.dstLURegularCharge.tblLURegularChargeRow)

                txtChargeName.Text = mdrRegularCharge.strName
                ' Shown with two decimals, so 12.5 appears as "12.50".
                txtAmountRate.Text = mdrRegularCharge.dblAmount.ToString("0.00")
                chkDiscountable.Checked = mdrRegularCharge.blnDiscountable

                ' The stored enum value is turned into the combo's display text. If the conversion
                ' fails, the combo keeps whatever it had.
                If objEnumConversion.GetAmountTypeConstantFromEnum(mdrRegularCharge.lngenmAmountType, strAmountType) Then
                    cboAmountType.Text = strAmountType
                End If

                SetRegularChargeLabel()

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

    Private Sub SetRegularChargeLabel()

        ' Any amount type other than "Value" is labelled as a rate. This runs after loading and
        ' again on each selection change.
        If cboAmountType.Text = "Value" Then
            lblAmountRate.Text = "Amount (£):"
        Else
            lblAmountRate.Text = "Rate:"
        End If

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        Dim intPKValue As Integer
        Dim colBusinessMessages As List(Of BRASAVEL.clsBLLMessage)
        Dim objValidation As New Design.clsDesign
        Dim objNotificationPanel As clsNotificationPanel
        Dim objBLLRegularCharge As New clsLURegularCharge
        colBusinessMessages = New List(Of BRASAVEL.clsBLLMessage)
        objNotificationPanel = New clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, pnlMain)

        ' A negative key is not zero, and it never triggered a load, so it reaches the branch
        ' below and reports a load failure.
        If mlngPKRegularCharge = 0 Then
            mdrRegularCharge = mdtRegularCharge.NewRow
            mdrRegularCharge.blnDeletable = True 'New regular charges set to true. Flagged false manually within database.
        ElseIf mdrRegularCharge Is Nothing Then
            objNotificationPanel.Show("The regular charge could not be loaded", colBusinessMessages)
            Exit Sub
        End If

        ' Values are copied into the row only when validation passes, so the CDbl below reads text
        ' that has already been checked.
        If objValidation.ValidateControl(pnlMain) Then

            mdrRegularCharge.strName = txtChargeName.Text
            mdrRegularCharge.dblAmount = CDbl(txtAmountRate.Text)
            ' Saving reads SelectedValue, while loading set the combo through its Text.
            mdrRegularCharge.lngenmAmountType = CInt(cboAmountType.SelectedValue)
            mdrRegularCharge.blnDiscountable = chkDiscountable.Checked

            ' On success the message is shown and the form closes straight away. On failure the
            ' form stays open with the business messages.
            If objBLLRegularCharge.SaveRow(mdrRegularCharge, intPKValue, colBusinessMessages) Then
                objNotificationPanel.Show("Successfully Saved", colBusinessMessages)
                Me.Close()
            Else
                objNotificationPanel.Show("An error has occured", colBusinessMessages)
            End If

        End If

    End Sub

    Private Sub cboAmountType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboAmountType.SelectedIndexChanged

        SetRegularChargeLabel()

    End Sub

    Private Sub txtAmountRate_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmountRate.KeyPress

        ' Replaces any typed character that is not a digit, a control key or a decimal point.
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And Not e.KeyChar = "." Then
            e.KeyChar = ""
        End If

        ' A second point is rejected, so typing "." into "12.5" leaves the text unchanged.
        If txtAmountRate.Text.Contains(".") = True And e.KeyChar = "." Then
            e.KeyChar = ""
        End If

    End Sub

End Class
