Imports GalneRen.Generic
Imports DORVAVO.Datasets.Standard
Imports DORVAVO.Datasets.Standard.dstCompany
Imports DORVAVO.Datasets.Standard.dstInvoice
Imports DORVAVO.Datasets
Imports BRASAVEL

Public Class frmBuildCompanyInvoice

#Region "Declarations"


    Private mlngFKCompany As Integer
    Private mlngPKInvoice As Integer
    Private mlngPKInvoiceToCredit As Integer
    Private mdtmExpectedInvoiceDate As Date

    'Form Specific Data tier Object
    'Company
    Private mdtCompany As New dstCompany.tblCompanyDataTable
    Private mdrCompany As dstCompany.tblCompanyRow
    'Invoice Item
    Private mdtInvoice As New dstInvoice.tblInvoiceDataTable
    ''' <summary>
    ''' This field relies on mdtInvoice being created on the line above, because field initialisers
    ''' run in declaration order. The detached row is filled by CreateBlankInvoice for a new
    ''' invoice, or replaced by LoadInvoice.
    ''' </summary>
    Private mdrInvoice As dstInvoice.tblInvoiceRow = mdtInvoice.NewRow
    'Contact
    Private mdtContact As New dstContact.tblContactDataTable
    Private mdrContact As dstContact.tblContactRow

    'Form Level variable to store the VAT Rate used across the form.
    Private mdblVATRate As Double

#End Region

#Region "Properties"

    Public Property FKCompany() As Integer
        Get
            Return mlngFKCompany
        End Get
        Set(ByVal value As Integer)
            mlngFKCompany = value
        End Set
    End Property

    Public Property PKInvoice() As Integer
        Get
            Return mlngPKInvoice
        End Get
        Set(ByVal value As Integer)
            mlngPKInvoice = value
        End Set
    End Property

    Public Property ExpectedInvoiceDate() As Date
        Get
            Return mdtmExpectedInvoiceDate
        End Get
        Set(ByVal value As Date)
            mdtmExpectedInvoiceDate = value
        End Set
    End Property

    Public Property PKInvoiceToCredit() As Integer
        Get
            Return mlngPKInvoiceToCredit
        End Get
        Set(ByVal value As Integer)
            mlngPKInvoiceToCredit = value
        End Set
    End Property

#End Region

#Region "Data Privates"

    'Monetary Values
    Private mdblSubTotal As Double = 0
    Private mdblDiscountPerc As Double = 0
    Private mdblDiscountAmount As Double = 0
    Private mdblVAT As Double = 0
    Private mdblTotal As Double = 0

    ''' <summary>
    ''' Passed to the regular and automatic charge population and to the Add Item dialog as the item
    ''' quantity.
    ''' </summary>
    Private mintPayslipQuantityTP As Integer = 0 'Holds the total number of payslips the invoice is going to carry

    'BLL Message
    Private mlsBLLMessage As New List(Of BRASAVEL.clsBLLMessage)


#End Region

#Region "Form Level Variables"

    'Form Load Indicator
    Private mblnPopulated As Boolean = False

    'Form Status Indicator
    Private mblnDirty As Boolean = True 'Form opens dirty so the user can save it form the start

    'Edit Mode
    Private mblnEditMode As Boolean

#End Region

#Region "Form Level Variables"

    ''' <summary>
    ''' Stays at its default until automatic charges are populated, which Save uses to decide
    ''' whether to overwrite dtmDateCreated.
    ''' </summary>
    Private mdtmDateAutomaticallyPopulated As DateTime

#End Region

#Region "Form Handlers"

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign
        'Handler for Dirty State
        Dim objDirty As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try

            'Apply System design
            objDesign.SetFormDesign(Me)

            ' Display form icon
            DisplayFormIcon(Me)

            Initialise()

            'Init the dirty handler
            objDirty.SetDirtyHandler(Me)

        Catch objException As Exception

            gobjMessage.DisplayExceptionError(objException)

        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' kept the Close form functionality in CloseForm method for reusablity.
        CloseForm()

    End Sub

    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddItem.Click
        Dim objSelectRegularItem As New frmSelectRegularItem

        Try

            With objSelectRegularItem
                .FKInvoice = mlngPKInvoice
                ' The payslip quantity for the period is handed on as the item quantity.
                .ItemQuantity = mintPayslipQuantityTP
                .ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                .Dispose()
            End With

            ' The grid is reloaded from the database, so items saved by the dialog appear and the
            ' totals follow.
            PopulateDGV()
            CalculateAndSetTotals()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Makes a call to 'Save'
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSaveInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveInvoice.Click
        Save()
    End Sub

    ''' <summary>
    ''' Replacing the key with NullChar discards it. Only digits, control keys and a single decimal
    ''' point get through.
    ''' </summary>
    Private Sub txtInvoiceNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvoiceNumber.KeyPress
        'Restrict to numbers and decimal point
        If Not (Char.IsNumber(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = ".") Then
            e.KeyChar = ControlChars.NullChar
        End If

        'Restrict to only 1 dp
        If txtInvoiceNumber.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = ControlChars.NullChar
        End If

    End Sub

    Private Sub btnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveItem.Click
        ' handled the select value index exceptions
        RemoveItem()

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RepopulateAutomaticCharges()
    End Sub

    Private Sub dtpInvoiceDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpInvoiceDate.ValueChanged
        Try
            If mblnPopulated Then
                GetCurrentVATRate()
                CalculateAndSetTotals()
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

#End Region

#Region "Methods"

#Region "1.1.0.0 Populate"
    Private Function Populate()

        Dim blnlReturn As Boolean = True
        Dim objDGV As New NORMEVEX.clsDataGridView
        Dim objBLLInvoice As New BRASAVEL.clsInvoice
        Dim objBLLComboBox As New NORMEVEX.clsComboBox
        Dim objListBox As New NORMEVEX.clsListBox

        Try

            'Populate Company Object
            If LoadCompany() Then

                GetCurrentVATRate()

                If mlngPKInvoiceToCredit > 0 Then

                    ' The copied items are written against mlngPKInvoice, so that key must refer
                    ' to the credit invoice before this call.
                    objBLLInvoice.CopyInvoiceToCreditedInvoice(mlngPKInvoiceToCredit, mlngPKInvoice, mlsBLLMessage)
                    LoadInvoice()
                    PopulateDGV()

                    'Set Add and Remove item buttons to invisible
                    btnAddItem.Visible = False
                    btnRemoveItem.Visible = False

                ElseIf mlngPKInvoice > 0 Then
                    LoadInvoice()
                    PopulateDGV()
                    'Set dirty state to false as opening this form for a previously created invoice
                    mblnDirty = False

                    'Set the edit mode status
                    mblnEditMode = True

                Else

                    'Set dirty state to true as opening this so the user can save it form the start
                    mblnDirty = True
                    mblnEditMode = False
                    EnableDGVInformationMessage()

                    'Create the new Invoice
                    If CreateInvoice() = False Then
                        DisplayInformationMessage("Unable to load company.")
                        Close()
                    End If


                    'We're automatically pulling through just for the Time Period PAYG information.  Regular Items and Automatic Items have had there data saved to a temp table
                    'These temp upated when the user adds (if interested in adding) or removes (if not interested in add regular items to their invoice.)
                    PopulateAutomaticCharges()
                    PopulateRegularCharges()

                    PopulateDGV()

                End If

                'Set Date time pickers values
                PopulateDateTimePickers()

                'Take the VAT rate for the invoice date now held by the picker
                GetCurrentVATRate()
                CalculateAndSetTotals()

                'Changes to the invoice number.  Which will populate only if new invoice else will populate with invoice number of invoice to be edited
                PopulateTextFields()

                'Set populate indicator to true as the fresh and edit populate methods have run
                mblnPopulated = True

            Else
                DisplayInformationMessage("Unable to load company.")
                Close()
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnlReturn

    End Function

#End Region

#Region "1.1.1.0 Inialise"
    Private Function Initialise()

        Dim blnReturn As Boolean = True

        Try

            DisplayFormIcon(Me)

            Populate()

            EnableControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

#End Region

#Region "1.1.1.1 PopulateRegularCharges"
    ''' <summary>
    ''' Get Regular Charges based on the company
    ''' </summary>
    ''' <returns>Boolean value</returns>
    ''' <remarks></remarks>
    Private Function PopulateRegularCharges() As Boolean

        Dim blnReturn As Boolean = True
        Dim objBLLInvoice As New BRASAVEL.clsInvoice
        Dim objMessage As New List(Of GalneRen.Generic.clsMessage)

        Try
            objBLLInvoice.SaveCompanyRegularChargesForInvoice(mlngFKCompany, mlngPKInvoice, mintPayslipQuantityTP, objMessage)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

#End Region

#Region "1.1.1.2 PopulateAutomaticCharges"
    ''' <summary>
    ''' Get Automatically updated charges based on the company
    ''' </summary>
    ''' <returns>Boolean value</returns>
    ''' <remarks></remarks>
    Private Function PopulateAutomaticCharges() As Boolean

        Dim blnReturn As Boolean = True
        Dim objBLLInvoice As New BRASAVEL.clsInvoice
        Dim objQueryFilters As New DORVAVO.clsDALInvoiceQueryFilters

        Try
            ' Existing automatic items for this invoice are removed first, so a refresh replaces
            ' them rather than adding a second copy.
            objBLLInvoice.DeleteInvoiceItemRowsByFKInvoiceAndAmountType(mlngPKInvoice, Enums.AmountType.SystemRate)
            objQueryFilters.intFKCompany = mlngFKCompany
            objQueryFilters.intPKInvoice = mlngPKInvoice
            objQueryFilters.dtmDateToAutoPopulateFrom = DateTime.Now
            blnReturn = objBLLInvoice.SaveAutomaticChargesForInvoice(objQueryFilters, mintPayslipQuantityTP)
            ' This time is used by Save as the invoice creation date.
            mdtmDateAutomaticallyPopulated = DateTime.Now

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

#End Region

#Region "1.1.1.3 Clear Invoice Items"

    Private Function ClearInvoiceItems() As Boolean

        Dim blnReturn As Boolean = True

        Dim objBLLInvoiceItem As New BRASAVEL.clsInvoiceItem

        Try
            objBLLInvoiceItem.DeleteRowsByFKInvoice(mlngPKInvoice)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

#End Region

#Region "1.1.3.0 Enable Controls"
    Private Function EnableControls()

        Dim blnReturn As Boolean

        Try

            With pnlNotification
                .Visible = False
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function
#End Region

#Region "1.1.3.2 EnableDGVInformationMessage"
    Private Function EnableDGVInformationMessage()

        Dim blnReturn As Boolean

        Try

            ' Swaps the grid for the "no items" panel when there are no rows, and hides Remove
            ' Item so nothing can be removed from an empty list.
            If dgvInvoiceItems.Rows.Count > 0 Then
                pnlNoDatagridRows.Visible = False
                dgvInvoiceItems.Visible = True
                btnRemoveItem.Visible = True
            Else
                pnlNoDatagridRows.Visible = True
                dgvInvoiceItems.Visible = False
                btnRemoveItem.Visible = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function
#End Region

#Region "1.1.2.2 Populate DateTimePickers"

    Private Function PopulateDateTimePickers()

        Dim blnReturn As Boolean = True
        Dim objBLLInvoice As New BRASAVEL.clsInvoice

        Dim dtmDueDate As Date = Nothing
        Dim dtmDefaultInvoiceDate As Date = Nothing

        Try

            ' These ranges must be set before any Value is assigned below.
            dtpInvoiceDate.MinDate = DateTime.Now.AddYears(-6)
            dtpInvoiceDate.MaxDate = DateTime.Now.AddYears(1)

            dtpInvoiceDueDate.MinDate = DateTime.Now.AddYears(-1)
            dtpInvoiceDueDate.MaxDate = DateTime.Now.AddYears(1)

            'Get the default Invoice Date
            dtmDefaultInvoiceDate = objBLLInvoice.GetInvoiceDate(mlngFKCompany)

            'Set up the picker Values
            If mblnEditMode Then

                ' Setting a DateTimePicker Value outside MinDate and MaxDate throws. A stored date
                ' outside the ranges set above is replaced by the company default, and the
                ' comparisons are strict, so the range ends also fall back.
                If mdrInvoice.dtmInvoiceDate > DateTime.Now.AddYears(-6) And mdrInvoice.dtmInvoiceDate < DateTime.Now.AddYears(1) Then
                    dtpInvoiceDate.Value = mdrInvoice.dtmInvoiceDate
                Else
                    dtpInvoiceDate.Value = dtmDefaultInvoiceDate
                End If

                If mdrInvoice.dtmPaymentDueDate > DateTime.Now.AddYears(-1) And mdrInvoice.dtmPaymentDueDate < DateTime.Now.AddYears(1) Then
                    dtpInvoiceDueDate.Value = mdrInvoice.dtmPaymentDueDate
                Else
                    dtpInvoiceDueDate.Value = dtmDefaultInvoiceDate
                End If

            Else

                If mdtmExpectedInvoiceDate > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    dtpInvoiceDate.Value = mdtmExpectedInvoiceDate
                    objBLLInvoice.GetPaymentDueDate(mdtmExpectedInvoiceDate, mdrCompany.lngInvoiceDueDays, dtmDueDate)
                Else
                    dtpInvoiceDate.Value = dtmDefaultInvoiceDate
                    objBLLInvoice.GetPaymentDueDate(dtmDefaultInvoiceDate, mdrCompany.lngInvoiceDueDays, dtmDueDate)
                End If
                ' dtmDueDate is filled by GetPaymentDueDate from the invoice date and the
                ' company's due days.
                dtpInvoiceDueDate.Value = dtmDueDate
            End If

        Catch objEX As Exception
            gobjMessage.DisplayExceptionError(objEX)
        End Try

        Return blnReturn

    End Function

#End Region

#Region "1.1.2.3 Populate Text Fields"

    Private Function PopulateTextFields()

        Dim blnReturn As Boolean = True
        Dim objBLLInvoice As New BRASAVEL.clsInvoice
        Dim strInvoiceNumber As String = ""
        Dim strInvoicePrefix As String = ""
        Dim strInvoiceSuffix As String = ""

        Try

            If mblnEditMode Then
                ' An edited invoice keeps its stored number.
                txtInvoiceNumber.Text = mdrInvoice.strInvoiceNumber
            Else

                ' Numbers are taken per bureau. When no number is returned, the box is left empty.
                If objBLLInvoice.GetNextInvoiceNumberByBureau(mdrCompany.lngFKContactBureau, strInvoiceNumber, strInvoicePrefix, strInvoiceSuffix) Then
                    txtInvoiceNumber.Text = strInvoiceNumber
                End If

            End If


        Catch objEX As Exception
            gobjMessage.DisplayExceptionError(objEX)
        End Try

        Return blnReturn

    End Function

#End Region

#Region "1.1.4.1 Get Company Row"

    Private Function LoadCompany()

        Dim blnlReturn As Boolean = True
        Dim objBLLCompany As New BRASAVEL.clsCompany
        Dim objBLLContact As New BRASAVEL.clsContact

        Try

            If mlngFKCompany > 0 Then
                If objBLLCompany.GetCompanyRow(mlngFKCompany, mdtCompany) Then

                    'Assign the row
                    mdrCompany = mdtCompany.Rows(0)

                    'Set the form Text
                    lblHeaderTitle.Text = "Build Invoice for " & mdrCompany.strCompanyName
                    Me.Text = "Build Invoice for " & mdrCompany.strCompanyName

                    'Get the Contact table to set the VAT rate
                    If objBLLContact.GetContactRow(mdrCompany.lngFKContactBureau, mdtContact) Then

                        ' The contact row supplies the invoice prefix and suffix written by Save.
                        mdrContact = mdtContact.Rows(0)
                        ' The company value is used as a percentage in CalculateAndSetTotals. It
                        ' is only set when the bureau contact also loads.
                        mdblDiscountPerc = mdrCompany.dblInvoiceDiscountAmount

                    Else
                        blnlReturn = False
                    End If

                Else
                    blnlReturn = False
                End If
            Else
                blnlReturn = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnlReturn

    End Function

#End Region

#Region "1.1.4.2 Get Invoice Row"

    Private Function LoadInvoice()

        Dim blnReturn As Boolean = True
        Dim objBLLInvoice As New BRASAVEL.clsInvoice

        Try

            If mlngPKInvoice > 0 Then
                If objBLLInvoice.GetInvoiceRow(mlngPKInvoice, mdtInvoice) Then
                    mdrInvoice = mdtInvoice.Rows(0)
                Else
                    blnReturn = False
                End If
            Else
                blnReturn = False
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function
#End Region

#Region "1.1.5.1 Populate Invoice Items datagridview "
    ''' <summary>
    ''' Populate Invoice item grid view based on the PK of invoice
    ''' </summary>
    ''' <returns>boolean</returns>
    ''' <remarks>
    ''' adjust the rows height of the datagrid view to increase if columns increase
    ''' </remarks>
    Private Function PopulateDGV()

        Dim blnReturn As Boolean = True
        Dim objDGV As New NORMEVEX.clsDataGridView

        Try

            objDGV.dgvControl = dgvInvoiceItems
            ' The grid always reflects the items stored against mlngPKInvoice, not any unsaved
            ' edits.
            objDGV.PopulateInvoiceItemsByInvoice(objDGV, mlngPKInvoice)
            CalculateAndSetTotals()
            ' This runs after the totals so the empty-grid panel matches the reloaded rows.
            EnableDGVInformationMessage()

            objDGV.ResizeDatagridHeight(objDGV)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

#End Region

#Region "1.1.6.0 Get VAT Rate"

    ''' <summary>
    ''' Retrieves the VAT rate and stores it in a form level variable
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCurrentVATRate()

        Dim blnReturn As Boolean = True
        Dim objBLLInvoice As New BRASAVEL.clsInvoice

        Try

            'Call function to obtain the VAT rate if VAT is applicable
            If mdrCompany.blnVATApplicable = True Then
                ' Populate calls this again after PopulateDateTimePickers, and it is called when
                ' the invoice date changes, so the rate follows the picker's date. When VAT does
                ' not apply, mdblVATRate stays 0 and the VAT works out as zero.
                objBLLInvoice.GetCurrentVATRate(CDate(dtpInvoiceDate.Text), mdblVATRate)
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

#End Region

#Region "1.1.7.0 Calculate and set totals"
    Private Function CalculateAndSetTotals()

        Dim blnReturn As Boolean = True
        ' This table is only used here to read the column names of the grid cells.
        Dim dstInvoiceItem As New dstInvoiceItem.tblInvoiceItemDataTable
        Dim row As DataGridViewRow
        Dim dblDiscountableSubTotal As Double = 0

        Try

            'Reset Form Level variables
            mdblSubTotal = 0
            ' With no grid rows the loop never runs, so all four amounts stay 0 and every label
            ' shows £0.00.
            mdblDiscountAmount = 0
            mdblVAT = 0
            mdblTotal = 0

            'Total up the sub totals
            For Each row In dgvInvoiceItems.Rows

                mdblSubTotal += Convert.ToDouble(row.Cells(dstInvoiceItem.dblSubTotalColumn.ToString).Value)

                If CBool(row.Cells(dstInvoiceItem.blnDiscountableColumn.ToString).Value) Then
                    ' The discount is worked out again from the running total of discountable rows
                    ' each time a discountable row is read. After the loop it holds the last such
                    ' value, and it stays 0 when no row is discountable.
                    dblDiscountableSubTotal += Convert.ToDouble(row.Cells(dstInvoiceItem.dblSubTotalColumn.ToString).Value)
                    mdblDiscountAmount = (dblDiscountableSubTotal / 100) * mdblDiscountPerc
                End If

                ' VAT and total are recomputed on every row, so only the values from the last row
                ' reach the labels. Example with every row discountable, sub-total £200, discount
                ' 10 and VAT rate 20: discount £20, VAT (200 - 20) * 0.2 = £36, total 200 + 36 -
                ' 20 = £216.
                mdblVAT = (mdblSubTotal - mdblDiscountAmount) * (mdblVATRate / 100)
                mdblTotal = mdblSubTotal + mdblVAT - mdblDiscountAmount

            Next

            lblSubTotal.Text = mdblSubTotal.ToString("£0.00")
            lblDiscount.Text = mdblDiscountAmount.ToString("£0.00")
            lblVAT.Text = mdblVAT.ToString("£0.00")
            lblTotal.Text = mdblTotal.ToString("£0.00")

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function

#End Region

#Region "Create Invoice "
    ''' <summary>
    ''' create the new invoice based on PK company
    ''' </summary>
    ''' <returns>boolean</returns>
    ''' <remarks></remarks>
    Private Function CreateInvoice()

        Dim blnReturn As Boolean = True
        Dim objBLLInvoice As New BRASAVEL.clsInvoice
        Dim objMessage As New List(Of GalneRen.Generic.clsMessage)
        Dim objBLLMessage As New BRASAVEL.clsBLLMessage

        Try

            'Create a Blank Invoice
            If objBLLInvoice.CreateBlankInvoice(mlngFKCompany, mdrInvoice, objMessage) = False Then
                objBLLMessage.ConvertSharedMessageToBLLMessage(objMessage, mlsBLLMessage)
                blnReturn = False
            End If

            'Assign the PK to a form level variable
            mlngPKInvoice = mdrInvoice.lngPKInvoice

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function
#End Region

#Region "Close the Form"
    ''' <summary>
    ''' Check form status 
    ''' If the form is dirty and if the user choses to exit them display a message
    '''  If the form is not dirty then just close the current form
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CloseForm()
        Dim blnReturn As Boolean = True
        Dim objBLLInvoice As New BRASAVEL.clsInvoice
        Dim MsgBoxResult As String

        Try
            If mblnDirty Then
                MsgBoxResult = MsgBox("Are you sure you wish to lose changes to this invoice?", MsgBoxStyle.YesNo, Title:="Lose Changes")
                ' Message box prompts the user Confirm the exit if they have any unsaved changes
                If MsgBoxResult = vbYes Then
                    ' Only an invoice that has never been saved is deleted here. Save sets
                    ' mblnEditMode to True, so closing after a save keeps the stored invoice.
                    If Not mblnEditMode Then
                        objBLLInvoice.DeleteInvoiceRow(mlngPKInvoice)
                    End If
                    'if the user chooses to exit with unsaved data then delete the data
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    ' DialogResult is Cancel so the caller can tell nothing was saved.
                    Me.Close()
                End If
            Else
                'close the form if the user choses to exit the form with no unsaved changes
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function
#End Region

#Region "Save Invoice"
    Private Function Save()

        Dim blnReturn As Boolean = True
        Dim objBLLInvoice As New BRASAVEL.clsInvoice
        Dim objMessage As New List(Of BRASAVEL.clsBLLMessage)
        Dim lngPKInvoice As Integer
        Dim objNotificationPanel As New NORMEVEX.clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, pnlMain)

        Try

            'Set all the invoice values
            mdrInvoice.lngFKCompany = mlngFKCompany
            ' A loaded invoice keeps its own key. The form-level key is only used when the row has
            ' none yet.
            If mdrInvoice.lngPKInvoice <= 0 Then
                mdrInvoice.lngPKInvoice = mlngPKInvoice
            End If
            mdrInvoice.strInvoiceNumber = txtInvoiceNumber.Text
            ' Format rounds to two decimal places and returns a string, which is converted back
            ' into the numeric column, e.g. 36.456 is stored as 36.46.
            mdrInvoice.dblVATRate = Format(mdblVATRate, "################0.00")
            mdrInvoice.dblVAT = Format(mdblVAT, "################0.00")
            mdrInvoice.dblTotalGross = Format(mdblSubTotal, "################0.00")
            mdrInvoice.dblTotalNet = Format(mdblTotal, "################0.00")
            mdrInvoice.dblDiscountAmount = Format(mdblDiscountAmount, "################0.00")
            mdrInvoice.dtmInvoiceDate = dtpInvoiceDate.Value
            mdrInvoice.dtmPaymentDueDate = dtpInvoiceDueDate.Value
            mdrInvoice.strInvoicePrefix = mdrContact.strInvoicePrefix
            mdrInvoice.strInvoiceSuffix = mdrContact.strInvoiceSuffix
            ' dtmDateCreated is only overwritten when automatic charges were pulled in during this
            ' session. An invoice opened for editing keeps its stored date.
            If mdtmDateAutomaticallyPopulated > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                mdrInvoice.dtmDateCreated = mdtmDateAutomaticallyPopulated
            End If

            ' A credit invoice is saved as Generated and Credit. Any other invoice is saved as
            ' Building and Invoice.
            If mlngPKInvoiceToCredit > 0 Then
                mdrInvoice.lngenmStatus = GalneRen.Invoicing.Enums.InvoiceStatus.Generated
                mdrInvoice.lngenmInvoiceType = GalneRen.Invoicing.Enums.InvoiceType.Credit
            Else
                mdrInvoice.lngenmStatus = GalneRen.Invoicing.Enums.InvoiceStatus.Building
                mdrInvoice.lngenmInvoiceType = GalneRen.Invoicing.Enums.InvoiceType.Invoice
            End If

            'Save the invoice
            If objBLLInvoice.SaveRow(mdrInvoice, lngPKInvoice, objMessage) Then

                'If it is a credited invoice create, update the old invoice
                If mlngPKInvoiceToCredit > 0 Then
                    ' The invoice being credited is only marked as credited once the new credit
                    ' invoice row has saved.
                    objBLLInvoice.SetInvoiceStatusToCredited(mlngPKInvoiceToCredit, CInt(gobjGlobalData.CurrentUser.PKUser), DateTime.Now, mlsBLLMessage)
                End If

                mblnDirty = False
                ' Switching to edit mode stops CloseForm from deleting the invoice that has just
                ' been saved.
                mblnEditMode = True

                ' The form stays open after saving so the notification panel can show the result.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                objNotificationPanel.Show("Successfully Created Invoice", objMessage)

            Else
                objNotificationPanel.Show("An error has occured creating invoice", objMessage)
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function
#End Region

#Region "RemoveItem"
    ''' <summary>
    ''' Remove existing itemallong with Db_rowdelete
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RemoveItem()

        Dim blnReturn As Boolean = True
        Dim objBLLInvoiceItem As New BRASAVEL.clsInvoiceItem
        Dim dstInvoiceItem As New dstInvoiceItem.tblInvoiceItemDataTable
        Dim lngMessageResponse As Integer

        Try

            'Display messages with delete or No delete buttons
            lngMessageResponse = MessageBox.Show("Are you sure you want to delete this record?", "Delete Record", MessageBoxButtons.YesNo)

            'Delete the row from Database if user choses yes
            If lngMessageResponse = DialogResult.Yes Then

                'Delete the item from the DB
                objBLLInvoiceItem.DeleteInvoiceItemRow(CInt(dgvInvoiceItems.SelectedRows(0).Cells(dstInvoiceItem.lngPKInvoiceItemColumn.ColumnName).Value))
                'Delete the row from Grid
                dgvInvoiceItems.Rows.RemoveAt(dgvInvoiceItems.SelectedRows(0).Index)
                'calculate the values again and populate them
                CalculateAndSetTotals()

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function
#End Region

#Region "RepopulateAutomaticCharges"
    ''' <summary>
    ''' Refresh the automatic history (populated items) and Populate (DGV) with the Automatic items
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RepopulateAutomaticCharges()

        Try

            'Do not allow this to be used until populate has run.
            If mblnPopulated = True Then
                'Refresh the Automatic history (Populated items)
                PopulateAutomaticCharges()
                'Rpopoulte the DGV
                PopulateDGV()
            End If

        Catch objException As Exception

        End Try

    End Sub
#End Region

#End Region


End Class
