' Lets the user pick a regular charge from a lookup combo, enter an amount and/or rate, and save
' it as an invoice item (when FKInvoice is set) or as a company regular charge (when FKCompany is
' set). The caller sets the key properties before the form loads. On load, Populate fills the
' combo, loads an existing company charge when its key is above zero, and then fetches the lookup
' row for the selected charge into mdrLURegularCharge. That lookup row decides which boxes
' EnableControls shows and how Save fills the saved row. mblnPopulated keeps the selection handler
' idle until loading has finished.
Imports BRASAVEL.clsInvoiceItem
Imports DORVAVO.Datasets.Standard
Imports DORVAVO.Datasets.Standard.dstCompanyRegularCharge
Imports DORVAVO.Datasets.Standard.dstInvoiceItem
Imports DORVAVO.Datasets.Standard.dstLURegularCharge

Imports GalneRen.Generic.clsEnumConversion

Public Class frmSelectRegularItem

    Private mlngPKCompanyRegularCharge As Integer
    Private mlngFKCompany As Integer
    Private mlngFKInvoice As Integer
    Private mlngFKInvoiceItem As Integer
    ''' <summary>
    ''' Stays False until Populate finishes, so setting SelectedValue while loading an existing
    ''' charge does not overwrite the loaded amount and rate with lookup defaults.
    ''' </summary>
    Private mblnPopulated As Boolean = False
    ''' <summary>
    ''' Placed in the amount box as a quantity whenever a charge whose amount type is not 1 is
    ''' picked.
    ''' </summary>
    Private mintItemQuantity As Integer
    ''' <summary>
    ''' Records whether the rate box and label are shifted up 28 pixels for amount type 3, so the
    ''' shift is applied once and undone once.
    ''' </summary>
    Private mblnRateMoved As Boolean = False

    ''' <summary>
    ''' Filled by PopulateRegularCharge when editing, or given a new row by Save when the charge key
    ''' is zero.
    ''' </summary>
    Private mdtCompanyRegularCharge As New dstCompanyRegularCharge.tblCompanyRegularChargeDataTable
    Private mdrCompanyRegularCharge As dstCompanyRegularCharge.tblCompanyRegularChargeRow

    ''' <summary>
    ''' Replaced with a fresh table on every PopulateLURegularCharge call.
    ''' </summary>
    Private mdtLURegularCharge As New dstLURegularCharge.tblLURegularChargeDataTable
    Private mdrLURegularCharge As dstLURegularCharge.tblLURegularChargeRow

    Private mdtInvoiceItem As New dstInvoiceItem.tblInvoiceItemDataTable
    Private mdrInvoiceItem As dstInvoiceItem.tblInvoiceItemRow


#Region "Properties"
    ''' <summary>
    ''' A key above zero makes Populate load that company charge for editing.
    ''' </summary>
    Public Property PKCompanyRegularCharge() As Integer
        Get
            PKCompanyRegularCharge = mlngPKCompanyRegularCharge
        End Get
        Set(ByVal value As Integer)
            mlngPKCompanyRegularCharge = value
        End Set
    End Property
    Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal value As Integer)
            mlngFKCompany = value
        End Set
    End Property
    Public Property FKInvoice() As Integer
        Get
            FKInvoice = mlngFKInvoice
        End Get
        Set(ByVal value As Integer)
            mlngFKInvoice = value
        End Set
    End Property
    Public Property FKInvoiceItem() As Integer
        Get
            FKInvoiceItem = mlngFKInvoiceItem
        End Get
        Set(ByVal value As Integer)
            mlngFKInvoiceItem = value
        End Set
    End Property
    Public Property ItemQuantity As Integer
        Get
            ItemQuantity = mintItemQuantity
        End Get
        Set(value As Integer)
            mintItemQuantity = value
        End Set
    End Property
#End Region
    'Form events - may also include control events (Click, KeyPress, etc) 
    'Form methods - CRUD, etc 
    Private Sub FormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)


        ' SetDirtyHandler runs only after Initialise has filled the controls with their starting
        ' values.
        Try
            objDesign.SetFormDesign(CType(Me, Control))
            'Icon Form
            DisplayFormIcon(CType(Me, Form))
            'Control SET-UP
            Initialise()
            objDirtyHandler.SetDirtyHandler(CType(Me, Control))
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Returns True even after an error, because exceptions are shown to the user and not passed
    ''' on. Populate must run before EnableControls, which reads mdrLURegularCharge.
    ''' </summary>
    Private Function Initialise() As Object

        Dim blnReturn As Boolean = True

        Try
            'icon form
            DisplayFormIcon(CType(Me, Form))

            Populate()
            EnableControls()


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    Private Function Populate() As Object
        Dim blnReturn As Boolean = True

        Dim objControlSetup As New NORMEVEX.clsDataGridView
        Dim objCombo As New NORMEVEX.clsComboBox
        Dim objList As New NORMEVEX.clsListBox


        Try
            ' These defaults stay unless an existing company charge is loaded below.
            txtAmount.Text = "0.00"
            txtRate.Text = "0.00"
            objCombo.cboControl = cboSelectRegularCharge
            objCombo.PopulateLURegularCharges(objCombo)
            ' Loading the charge sets the combo's SelectedValue, so the lookup at the next step
            ' uses that charge's lookup key instead of the combo's first entry.
            If mlngPKCompanyRegularCharge > 0 Then
                PopulateRegularCharge(mlngPKCompanyRegularCharge)
            End If

            PopulateLURegularCharge(cboSelectRegularCharge.SelectedValue)

            mblnPopulated = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Amount type 1 shows only Amount, type 3 shows only Rate (moved up into the Amount slot), and
    ''' any other type shows both.
    ''' </summary>
    Private Function EnableControls() As Boolean

        Dim blnReturn As Boolean = True

        Try
            pnlNotification.Visible = False

            ' Undoes the type-3 shift before visibility is set, so the rate box returns to its
            ' designer position. Example: type 3 then type 1 gives Top - 28 followed by Top + 28.
            If mdrLURegularCharge.lngenmAmountType <> 3 AndAlso mblnRateMoved Then
                txtRate.Top = txtRate.Top + 28
                lblRate.Top = lblRate.Top + 28
                mblnRateMoved = False
            End If

            If mdrLURegularCharge.lngenmAmountType = 1 Then
                txtRate.Visible = False
                lblRate.Visible = False
                txtAmount.Visible = True
                lblAmount.Visible = True
            Else
                If mdrLURegularCharge.lngenmAmountType = 3 Then
                    txtRate.Visible = True
                    lblRate.Visible = True

                    txtAmount.Visible = False
                    lblAmount.Visible = False

                    ' Guards against a second upward shift when type 3 is picked twice in a row.
                    If Not mblnRateMoved Then
                        txtRate.Top = txtRate.Top - 28
                        lblRate.Top = lblRate.Top - 28
                        mblnRateMoved = True
                    End If
                Else
                    txtRate.Visible = True
                    lblRate.Visible = True
                    txtAmount.Visible = True
                    lblAmount.Visible = True
                End If
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    Private Function PopulateRegularCharge(ByVal vlngPKRegularCharge As Integer) As Object

        Dim blnReturn As Boolean = True
        Dim bllCompanyRegularCharge As New BRASAVEL.clsCompanyRegularCharge
        Dim objEnumConversion As New GalneRen.Generic.clsEnumConversion
        Dim strErrorMessage As String = ""

        Try

            If bllCompanyRegularCharge.GetCompanyRegularChargeRow(vlngPKRegularCharge, mdtCompanyRegularCharge) Then

                ' Uses the first row the BLL call put in the table. The combo and boxes change
                ' only when that call reports success.
                mdrCompanyRegularCharge = mdtCompanyRegularCharge.Rows(0)

                cboSelectRegularCharge.SelectedValue = mdrCompanyRegularCharge.lngFKLURegularCharge
                ' Two decimals, so 12.5 shows as "12.50".
                txtAmount.Text = mdrCompanyRegularCharge.dblAmount.ToString("0.00")
                txtRate.Text = mdrCompanyRegularCharge.dblRate.ToString("0.00")

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function


    'Controls

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click

        Save()

    End Sub


    ''' <summary>
    ''' Runs two independent blocks, one for an invoice item and one for a company charge, and runs
    ''' both when both keys are set. Returns False only when a SaveRow call fails. A failed
    ''' ValidateControl saves nothing and still returns True.
    ''' </summary>
    Private Function Save() As Object

        Dim blnReturn As Boolean = True
        Dim lngNewPK As Integer
        Dim lstMessages As New List(Of BRASAVEL.clsBLLMessage)
        Dim objCompanyRegularCharge As BRASAVEL.clsCompanyRegularCharge = New BRASAVEL.clsCompanyRegularCharge
        Dim objDesign As New NORMEVEX.Design.clsDesign()
        Dim objInvoiceBLL As New BRASAVEL.clsInvoice
        Dim objInvoiceItemBLL As New BRASAVEL.clsInvoiceItem
        Dim objNotificationPanel As New NORMEVEX.clsNotificationPanel(pnlNotification,
                                                                         lblNotificationDescription,
                                                                         lnkNotificationDetails,
                                                                         lnkNotificationClose,
                                                                         pnlMain)

        Try
            If mlngFKInvoice > 0 Then

                ' A new row is created only when no invoice item key was given, and it is tied to
                ' the invoice before the values are copied in.
                If mlngFKInvoiceItem = 0 Then
                    mdrInvoiceItem = mdtInvoiceItem.NewRow
                    mdrInvoiceItem.lngFKInvoice = mlngFKInvoice
                End If

                If objDesign.ValidateControl(pnlMain) Then

                    mdrInvoiceItem.strName = cboSelectRegularCharge.Text
                    ' Amount type and discountable flag come from the lookup row, not from the
                    ' form.
                    mdrInvoiceItem.lngenmAmountType = mdrLURegularCharge.lngenmAmountType
                    mdrInvoiceItem.blnDiscountable = mdrLURegularCharge.blnDiscountable

                    ' For type 1 the amount box holds money, and the subtotal equals it. For other
                    ' types the amount box holds a quantity and the subtotal is quantity × rate.
                    ' For example, 3 × 25.00 gives 75.
                    If mdrLURegularCharge.lngenmAmountType = 1 Then

                        mdrInvoiceItem.dblAmount = CDbl(txtAmount.Text)
                        mdrInvoiceItem.dblRate = 0
                        mdrInvoiceItem.dblQuantity = 0
                        mdrInvoiceItem.dblSubTotal = CDbl(txtAmount.Text)

                    Else

                        mdrInvoiceItem.dblAmount = 0
                        mdrInvoiceItem.dblRate = CDbl(txtRate.Text)
                        mdrInvoiceItem.dblQuantity = CDbl(txtAmount.Text)
                        ' The product is turned into a string and then converted back to Double
                        ' when it is assigned to the column.
                        mdrInvoiceItem.dblSubTotal = (Convert.ToDouble(txtAmount.Text) * Convert.ToDouble(txtRate.Text)).ToString()

                    End If

                    ' lngNewPK and lstMessages are filled by the BLL, and the messages go to the
                    ' notification panel either way.
                    If objInvoiceItemBLL.SaveRow(mdrInvoiceItem, lngNewPK, lstMessages) Then
                        objNotificationPanel.Show("Successfully Saved", lstMessages)

                        Me.Close()

                    Else
                        blnReturn = False
                        objNotificationPanel.Show("An error has occured", lstMessages)

                    End If

                End If

            End If

            If mlngFKCompany > 0 Then

                ' A key of zero means a new company charge row, linked to the company before the
                ' values are set.
                If mlngPKCompanyRegularCharge = 0 Then
                    mdrCompanyRegularCharge = mdtCompanyRegularCharge.NewRow
                    mdrCompanyRegularCharge.lngFKCompany = mlngFKCompany
                End If

                If objDesign.ValidateControl(pnlMain) Then

                    mdrCompanyRegularCharge.lngFKLURegularCharge = cboSelectRegularCharge.SelectedValue
                    ' The text is assigned straight to Double columns, relying on VB's implicit
                    ' string-to-number conversion.
                    mdrCompanyRegularCharge.dblAmount = txtAmount.Text
                    mdrCompanyRegularCharge.dblRate = txtRate.Text
                    mdrCompanyRegularCharge.lngenmAmountType = mdrLURegularCharge.lngenmAmountType

                    If objCompanyRegularCharge.SaveRow(mdrCompanyRegularCharge, lngNewPK, lstMessages) = True Then
                        objNotificationPanel.Show("Successfully Saved", lstMessages)

                        Me.Close()

                    Else
                        blnReturn = False
                        objNotificationPanel.Show("An error has occured", lstMessages)

                    End If


                End If

            End If


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Ignored until Populate finishes. It then loads the chosen lookup row, updates the layout,
    ''' and seeds the boxes. For type 1, the amount is the lookup amount and the rate is 0.
    ''' Otherwise, the rate is the lookup amount and the amount box gets ItemQuantity. For example,
    ''' a lookup amount of 40 and a quantity of 2 give rate "40.00" and amount "2".
    ''' </summary>
    Private Sub cboSelectRegularCharge_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSelectRegularCharge.SelectedIndexChanged
        If mblnPopulated Then

            PopulateLURegularCharge(cboSelectRegularCharge.SelectedValue)
            EnableControls()

            If mdrLURegularCharge.lngenmAmountType = 1 Then
                txtAmount.Text = mdrLURegularCharge.dblAmount.ToString("0.00")
                txtRate.Text = "0.00"
            Else
                txtRate.Text = mdrLURegularCharge.dblAmount.ToString("0.00")
                txtAmount.Text = mintItemQuantity
            End If

        End If
    End Sub

    Private Function PopulateLURegularCharge(ByVal intPKLURegularCharge As Integer) As Object

        Dim blnReturn As Boolean = True
        Dim bllLURegularCharge As New BRASAVEL.clsLURegularCharge

        Try
            ' A fresh table each call makes Rows(0) the newly fetched row. If the fetch reports
            ' False, mdrLURegularCharge keeps the previous row.
            mdtLURegularCharge = New dstLURegularCharge.tblLURegularChargeDataTable

            If bllLURegularCharge.GetLURegularChargeRow(intPKLURegularCharge, mdtLURegularCharge) Then
                mdrLURegularCharge = mdtLURegularCharge.Rows(0)
            End If


        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    Private Sub txtRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRate.KeyPress
        ' Only digits (as Char.IsNumber defines them), control keys such as Backspace, and '.' are
        ' kept. Any other key is swallowed by setting it to Chr(0).
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.KeyChar = Chr(0)
        End If

        ' Rejects a second decimal point when the text already has one.
        If txtRate.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.KeyChar = Chr(0)
        End If

        ' Same filter as the rate box: digits, control keys and a single decimal point.
        If txtAmount.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = Chr(0)
        End If
    End Sub
End Class
