' A Windows form for adding or editing one regular charge that belongs to a company. The caller
' sets FKCompany, and PKCompanyRegularCharge when editing, before the form loads. Loading runs
' Initialise, which calls Populate and then EnableControls. Populate fills the charge combo, loads
' any stored row and then reads the lookup row for the selected charge into mdrLURegularCharge.
' That lookup row decides whether the rate is shown, supplies default values when the selection
' changes, and provides the amount type copied on save. Saving writes the control values into a
' new or already loaded row and passes it to SaveRow.
Imports BRASAVEL
Imports DORVAVO.Datasets.Standard.dstCompanyRegularCharge
Imports GalneRen.Generic.clsEnumConversion
Imports DORVAVO.Datasets.Standard.dstLURegularCharge
Imports NORMEVEX

Public Class frmSelectRegularCharge

    ''' <summary>
    ''' Key of the company charge being edited. Zero means a new row is created on save, and any
    ''' value above zero is loaded by Populate.
    ''' </summary>
    Private mlngPKCompanyRegularCharge As Integer
    Public Property PKCompanyRegularCharge As Integer
        Get
            Return mlngPKCompanyRegularCharge
        End Get
        Set(ByVal value As Integer)
            mlngPKCompanyRegularCharge = value
        End Set
    End Property

    ''' <summary>
    ''' Owning company key. Initialise rejects zero, and a new row is stamped with this value on
    ''' save.
    ''' </summary>
    Private mlngFKCompany As Integer
    Public Property FKCompany As Integer
        Get
            Return mlngFKCompany
        End Get
        Set(ByVal value As Integer)
            mlngFKCompany = value
        End Set
    End Property

    Private Sub FormLoad(sender As Object, e As System.EventArgs) Handles Me.Load

        Dim pclsDesign As New NORMEVEX.Design.clsDesign
        Dim pclsDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)
        Try

            pclsDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)

            Initialise()
            ' The dirty handler is attached only after Initialise, so the values set while
            ' populating are already in the controls when it is attached.
            pclsDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub


    Private Function Initialise() As Object
        Dim blnResult As Boolean = True
        Try


            NORSAVEL.DisplayFormIcon(Me)

            ' Without a company there is nothing to attach a charge to, so the user is told and
            ' the form is asked to close.
            If mlngFKCompany = 0 Then
                DisplayInformationMessage("No company has been provided.")
                Me.Close()
            End If

            Populate()
            EnableControls()
            
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Stays False until Populate finishes. This stops the SelectedIndexChanged events raised while
    ''' the combo is filled or the stored charge is selected from overwriting the loaded amount and
    ''' rate with lookup defaults.
    ''' </summary>
    Private mblnPopulated As Boolean = False
    Private Function Populate() As Object
        Dim blnResult As Boolean = True

        Dim dgvIncome As New NORMEVEX.clsDataGridView
        Dim pCBOControl As New NORMEVEX.clsComboBox
        Dim plstControl As New NORMEVEX.clsListBox
        Try
            '=================================
            'Set the default control values
            txtAmount.Text = "0.00"
            txtRate.Text = "0.00"

            '=================================
            'Set the properties of the ComboBox
            pCBOControl.cboControl = cboSelectRegularCharge
            pCBOControl.PopulateLURegularCharges(pCBOControl)


            '=================================
            'If lngPK is greater than 0 then go to the function PopulateRegularCharge and get all the values
            'in the database and populate the fields with the values from the database
            'just retrieved for the pk passed in
            If mlngPKCompanyRegularCharge > 0 Then
                PopulateRegularCharge(mlngPKCompanyRegularCharge)
            End If
            ' Runs after the stored charge is selected, so the lookup row matches the charge
            ' shown. EnableControls and btnSave_Click both read mdrLURegularCharge.
            PopulateLURegularCharge(cboSelectRegularCharge.SelectedValue)

            mblnPopulated = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnResult
    End Function

    Private Function EnableControls() As Object

        Dim blnResult As Boolean = True
        Try
            pnlNotification.Visible = False

            ' Amount type 1 hides the rate box and its label, and every other type shows them.
            If mdrLURegularCharge.lngenmAmountType = 1 Then
                txtRate.Visible = False
                lblRate.Visible = False
            Else
                txtRate.Visible = True
                lblRate.Visible = True
            End If

       
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try
        Return blnResult
    End Function

    Private mdtCompanyRegularCharge As New tblCompanyRegularChargeDataTable
    Private mdrCompanyRegularCharge As tblCompanyRegularChargeRow
    ''' <summary>
    ''' Fetches the row for the key into mdtCompanyRegularCharge and keeps it in
    ''' mdrCompanyRegularCharge, which btnSave_Click later updates in place. If the fetch returns
    ''' False, the controls keep the "0.00" defaults from Populate.
    ''' </summary>
    Private Function PopulateRegularCharge(ByVal vlngPKRegularCharge As Integer) As Object
        Dim blnResult As Boolean = True

        Dim pclsCompanyRegularCharge As New clsCompanyRegularCharge
        Dim pclsEnumConversion As New GalneRen.Generic.clsEnumConversion
        Dim pstrTemp As String = ""

        Try

            If pclsCompanyRegularCharge.GetCompanyRegularChargeRow(vlngPKRegularCharge, mdtCompanyRegularCharge) Then

                mdrCompanyRegularCharge = mdtCompanyRegularCharge.Rows(0)

                cboSelectRegularCharge.SelectedValue = mdrCompanyRegularCharge.lngFKLURegularCharge
                ' A stored amount of 12.5 is shown as "12.50".
                txtAmount.Text = mdrCompanyRegularCharge.dblAmount.ToString("0.00")
                txtRate.Text = mdrCompanyRegularCharge.dblRate.ToString("0.00")


            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnResult
    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        '============
        'Declarations
        Dim pclsDesign As New NORMEVEX.Design.clsDesign
        Dim pclsCompanyRegularCharge As New clsCompanyRegularCharge
        Dim pintPK As Integer
        Dim plstErrors As List(Of clsBLLMessage)
        plstErrors = New List(Of clsBLLMessage)
        Dim pclsNotification As New NORMEVEX.clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, pnlMain)


        '=================================
        'Validate all controls are valid
        If mlngPKCompanyRegularCharge = 0 Then
            ' A new charge gets a fresh row carrying the owning company. When editing, the row
            ' loaded by PopulateRegularCharge is reused, so the save updates that record.
            mdrCompanyRegularCharge = mdtCompanyRegularCharge.NewRow
            mdrCompanyRegularCharge.lngFKCompany = mlngFKCompany
        End If

        ' Values are copied into the row only when every control in pnlMain validates. Otherwise
        ' nothing is saved and the control shows its own error.
        If pclsDesign.ValidateControl(pnlMain) Then
            mdrCompanyRegularCharge.lngFKLURegularCharge = cboSelectRegularCharge.SelectedValue
            ' The text is converted to the Double field when assigned, so "12.50" is stored as
            ' 12.5.
            mdrCompanyRegularCharge.dblAmount = txtAmount.Text
            mdrCompanyRegularCharge.dblRate = txtRate.Text
            ' The amount type is taken from the lookup row of the selected charge, not from any
            ' user entry.
            mdrCompanyRegularCharge.lngenmAmountType = mdrLURegularCharge.lngenmAmountType

            ' SaveRow reports success and fills plstErrors with messages. The form closes only on
            ' success; otherwise the notification panel lists the errors and the form stays open.
            If pclsCompanyRegularCharge.SaveRow(mdrCompanyRegularCharge, pintPK, plstErrors) Then
                pclsNotification.Show("Successfully Saved", plstErrors)
                Me.Close()
            Else
                pclsNotification.Show("An error has occured", plstErrors)
            End If
        Else
            '================================
            ' The control is not valid , error displayed by control suppress save.
        End If

    End Sub

    Private Sub cboSelectRegularCharge_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSelectRegularCharge.SelectedIndexChanged

        If mblnPopulated Then
            PopulateLURegularCharge(cboSelectRegularCharge.SelectedValue)

            EnableControls()


            ' Resets the values to the new charge's default. For example, with type 1 and a lookup
            ' dblAmount of 25, Amount shows "25.00" and Rate shows "0.00". For any other type, the
            ' same 25 goes to Rate and Amount becomes "0.00".
            If mdrLURegularCharge.lngenmAmountType = 1 Then
                txtAmount.Text = mdrLURegularCharge.dblAmount.ToString("0.00")
                txtRate.Text = "0.00"
            Else
                txtRate.Text = mdrLURegularCharge.dblAmount.ToString("0.00")
                txtAmount.Text = "0.00"
            End If

        End If


    End Sub

    Private mdtLURegularCharge As New tblLURegularChargeDataTable
    Private mdrLURegularCharge As tblLURegularChargeRow
    ''' <summary>
    ''' Builds a new table on each call, so Rows(0) always comes from this lookup. If no row is
    ''' found, mdrLURegularCharge keeps whatever row it held before.
    ''' </summary>
    Private Function PopulateLURegularCharge(ByVal intPKLURegularCharge As Integer) As Object
        Dim blnResult As Boolean = True
        Dim pclsLURegularCharge As New clsLURegularCharge

        Try
            mdtLURegularCharge = New tblLURegularChargeDataTable
            If pclsLURegularCharge.GetLURegularChargeRow(intPKLURegularCharge, mdtLURegularCharge) Then
                mdrLURegularCharge = mdtLURegularCharge.Rows(0)
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnResult
    End Function

    Private Sub txtRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRate.KeyPress
        ' Only digits, the decimal separator and control keys such as Backspace are accepted. Any
        ' other character is replaced before it reaches the box.
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar.ToString() <> System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Applies the same filter as txtRate_KeyPress: digits, the current culture's decimal separator
    ''' and control keys pass, and any other character is replaced.
    ''' </summary>
    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar.ToString() <> System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator Then
            e.KeyChar = ""
        End If
    End Sub
End Class
