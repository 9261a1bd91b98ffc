' Lets a user view, add, edit and delete the loan benefit-in-kind records of one employee, whose
' key must be in PKEmployee before the form loads. Load calls Initialise, which calls Populate:
' Populate fills the module-level table with the employee's rows through the BRASAVEL business
' class, takes the first row as current, shows its fields, and builds a combo that maps each row's
' primary key to a 1-based position label. Choosing a combo item makes that row current and
' reloads the fields. Save copies the fields into the current row and passes it to SaveRow. The
' shared key and row decide whether a save updates or inserts: a key of zero or less starts a new
' row.
Imports DORVAVO.Datasets.Standard.dstEmployeeLoanBenefitInKind
Imports DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind

Public Class frmBenefitInKindLoan

#Region "Variables"

    ''' <summary>
    ''' Cleared while Populate refills the table and set again once it finishes; read and written
    ''' only through the Populated property.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mlngPKEmployee As Integer
    ''' <summary>
    ''' Key of the loan being edited. Zero means no stored loan is selected, so Save builds a new
    ''' row and DeleteLoan deletes nothing.
    ''' </summary>
    Private mlngPKEmployeeLoanBenefitInKind As Integer
    ''' <summary>
    ''' All loans of the employee, refilled by Populate. The combo is built from it, and the
    ''' selection handler searches it for the row whose key was chosen.
    ''' </summary>
    Private mdtEmployeeLoanBenefitInKind As New tblEmployeeLoanBenefitInKindDataTable
    ''' <summary>
    ''' The row Save writes into. Populate sets it to the first loaded row, the combo handler sets
    ''' it to the chosen row, and Save replaces it with a NewRow when the key is zero or less.
    ''' </summary>
    Private mdrEmployeeLoanBenefitInKind As tblEmployeeLoanBenefitInKindRow

#End Region

#Region "Properties"
    Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(value As Boolean)
            mblnPopulated = value
        End Set
    End Property

    ''' <summary>
    ''' Must be assigned before the form is shown, because Load passes it to GetRowsByFKEmployee
    ''' through Populate.
    ''' </summary>
    Property PKEmployee() As Integer
        Get
            Return mlngPKEmployee
        End Get
        Set(value As Integer)
            mlngPKEmployee = value
        End Set
    End Property

    Property PKEmployeeLoanBenefitInKind() As Integer
        Get
            Return mlngPKEmployeeLoanBenefitInKind
        End Get
        Set(value As Integer)
            mlngPKEmployeeLoanBenefitInKind = value
        End Set
    End Property

#End Region

#Region "Form Events"
    ''' <summary>
    ''' Runs on every close, including the one that follows a successful Save and the one from
    ''' btnClose.
    ''' </summary>
    Private Sub frmBenefitInKindLoan_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveEmployeeBenefitInKind()
    End Sub

    Private Sub frmBenefitInKindLoan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objdesign As New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try
            objdesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            ' Initialise loads the data before the date handlers are attached.
            Initialise()

            ' Both masked date boxes share ValidDateEvent, so one check covers the loan-made and
            ' loan-discharged dates.
            AddHandler mecDateLoanMadeInYear.Validating, AddressOf ValidDateEvent
            AddHandler mecDateLoanDischargedInYear.Validating, AddressOf ValidDateEvent

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try

    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Has no return type, so it returns Object. It returns True even when a step fails, because
    ''' errors are shown through gobjMessage and not rethrown.
    ''' </summary>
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

    Private Function Populate() As Object
        Dim blnReturn As Boolean = True
        Dim objBLL As New BRASAVEL.clsEmployeeLoanBenefitInKind

        Try

            ' Populated stays False for the whole refill, including the combo rebuild.
            Populated = False
            ' The table is cleared first so that rows from an earlier load are not mixed with the
            ' new query.
            mdtEmployeeLoanBenefitInKind.Clear()
            ' A True result is taken to mean at least one row, since the branch reads Rows(0)
            ' straight away.
            If objBLL.GetRowsByFKEmployee(mlngPKEmployee, mdtEmployeeLoanBenefitInKind) Then
                mdrEmployeeLoanBenefitInKind = mdtEmployeeLoanBenefitInKind.Rows(0)
                mlngPKEmployeeLoanBenefitInKind = mdrEmployeeLoanBenefitInKind.lngPKEmployeeLoanBenefitInKind

                ' The first row's fields are shown before the combo is built, so the panel matches
                ' the loan labelled "1".
                PopulateLoanBenefitInKind(mlngPKEmployeeLoanBenefitInKind)

                PopulateLoanCombo()
            Else
                ' With no loans, the key goes back to 0, so the next Save inserts.
                ' PopulateLoanCombo then leaves the combo empty.
                mlngPKEmployeeLoanBenefitInKind = 0
                PopulateLoanCombo()
            End If
            Populated = True

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Labels are positions, not keys. For example, rows with keys 17 and 42 give the entries
    ''' 17→"1" and 42→"2": the user sees 1 and 2, and the selected value is the key. A duplicate key
    ''' makes Dictionary.Add throw, and the error is shown by the catch.
    ''' </summary>
    Private Function PopulateLoanCombo() As Object
        Dim blnReturn As Boolean = True
        Dim objBLL As New BRASAVEL.clsEmployeeLoanBenefitInKind
        Dim dicLoan As New Dictionary(Of Integer, String)
        Dim drLoan As tblEmployeeLoanBenefitInKindRow

        Try

            ' The DataSource is removed before Items.Clear, because a bound ComboBox does not
            ' allow its Items to be changed directly.
            cboLoan.DataSource = Nothing
            cboLoan.Items.Clear()

            If mdtEmployeeLoanBenefitInKind.Rows.Count > 0 Then
                For intcounter = 1 To mdtEmployeeLoanBenefitInKind.Rows.Count
                    drLoan = mdtEmployeeLoanBenefitInKind.Rows(intcounter - 1)
                    dicLoan.Add(drLoan.lngPKEmployeeLoanBenefitInKind, intcounter.ToString)
                Next

                ' A BindingSource over a dictionary exposes KeyValuePair items, so the members are
                ' named "Key" and "Value" and the selection handlers cast SelectedItem to
                ' KeyValuePair(Of Integer, String).
                cboLoan.DataSource = New BindingSource(dicLoan, Nothing)
                cboLoan.ValueMember = "Key"
                cboLoan.DisplayMember = "Value"

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Reads the row again by key into its own local table rather than from the module-level table.
    ''' If the lookup returns False, the controls keep their current text.
    ''' </summary>
    Private Function PopulateLoanBenefitInKind(ByVal vlngPKEmployeeLoanBenefitInKind As Integer) As Object
        Dim blnReturn As Boolean = True
        Dim drEmployeeLoanBenefitInKind As tblEmployeeLoanBenefitInKindRow
        Dim objBLL As New BRASAVEL.clsEmployeeLoanBenefitInKind
        Dim dtEmployeeLoanBenefitInKind As New tblEmployeeLoanBenefitInKindDataTable

        Try


            If objBLL.GetEmployeeLoanBenefitInKindRow(vlngPKEmployeeLoanBenefitInKind, dtEmployeeLoanBenefitInKind) Then
                drEmployeeLoanBenefitInKind = dtEmployeeLoanBenefitInKind.Rows(0)
                txtNumberOfJointBorrowers.Text = drEmployeeLoanBenefitInKind.lngNumberOfJointBorrowers.ToString
                ' The format gives at least one integer digit and exactly two decimals, so 1234.5
                ' shows as "1234.50" and 0.5 shows as "0.50".
                txtAmountOutstandingAtStartOfYear.Text = drEmployeeLoanBenefitInKind.dblAmountOutstandingAtStartOfYear.ToString("################0.00")
                txtAmountOutstandingAtEndOfYear.Text = drEmployeeLoanBenefitInKind.dblAmountOutstandingAtEndOfYear.ToString("################0.00")
                txtMaximumAmountOutstandingDuringYear.Text = drEmployeeLoanBenefitInKind.dblMaximumAmountOutstanding.ToString("################0.00")
                txtInterestPaidDuringYear.Text = drEmployeeLoanBenefitInKind.dblInterestPaidInYear.ToString("################0.00")

                With mecDateLoanMadeInYear
                    ' A date equal to the DateNotDefined sentinel is shown as blank. The mask is
                    ' taken off, the text is cleared, and the mask is put back, so the box holds
                    ' only the empty mask.
                    If drEmployeeLoanBenefitInKind.dtmDateLoanMade = DateNotDefined() Then
                        .Mask = ""
                        .Text = ""
                        .Mask = DateMask()
                    Else
                        .Text = FormatString(drEmployeeLoanBenefitInKind.dtmDateLoanMade, DateFormat)
                    End If
                End With

                With mecDateLoanDischargedInYear
                    If drEmployeeLoanBenefitInKind.dtmDateLoanDischarged = DateNotDefined() Then
                        .Mask = ""
                        .Text = ""
                        .Mask = DateMask()
                    Else
                        .Text = FormatString(drEmployeeLoanBenefitInKind.dtmDateLoanDischarged, DateFormat)
                    End If
                End With

                txtCashEquivalentOfLoan.Text = drEmployeeLoanBenefitInKind.dblCashEquivalentOfLoan.ToString("################0.00")
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Hides the notification panel and brings the selection panel to the front. It returns True
    ''' unless the catch runs, and even then it still returns True.
    ''' </summary>
    Private Function EnableControls() As Object
        Dim blnReturn As Boolean = True

        Try
            pnlNotification.Visible = False
            pnlSelect.Visible = True
            pnlSelect.BringToFront()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Save()
        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try

    End Sub

    ''' <summary>
    ''' Saves only the current row. On success the form closes, which runs FormClosing and so
    ''' SaveEmployeeBenefitInKind.
    ''' </summary>
    Private Function Save() As Object
        Dim blnReturn As Boolean = True
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim lngReturnValue As Integer
        Dim lblnProceed As Boolean
        Dim lstrMessages As New List(Of BRASAVEL.clsBLLMessage)
        Dim objBLL As BRASAVEL.clsEmployeeLoanBenefitInKind
        Dim objBLLEmployeeBenefitInKind As BRASAVEL.clsEmployeeBenefitInKind
        Dim objNotificationPanel As NORMEVEX.clsNotificationPanel
        Dim drEmployeeBenefitInKind As DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow
        Dim drEmployeeLoanBenefitInKind As DORVAVO.Datasets.Standard.dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindRow
        Dim dtEmployeeBenefitInKind As New DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable
        Dim dtEmployeeLoanBenefitInKind As New DORVAVO.Datasets.Standard.dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindDataTable

        objNotificationPanel = New NORMEVEX.clsNotificationPanel(pnlNotification, Me.lblNotificationDescription, Me.lnkNotificationDetails, Me.lnkNotificationClose, pnlMain)
        objBLL = New BRASAVEL.clsEmployeeLoanBenefitInKind
        objBLLEmployeeBenefitInKind = New BRASAVEL.clsEmployeeBenefitInKind

        Try

            ' A key of zero or less means a new loan, after AddLoan or when the employee has no
            ' loans, so a fresh row is made from the module table's schema.
            If mlngPKEmployeeLoanBenefitInKind <= 0 Then
                mdrEmployeeLoanBenefitInKind = mdtEmployeeLoanBenefitInKind.NewRow
            End If

            ' If ValidateControl fails, nothing is copied or saved and the form stays open.
            If objDesign.ValidateControl(pnlMain) Then

                With mdrEmployeeLoanBenefitInKind

                    ' An existing row keeps the employee key it was loaded with. A new row takes
                    ' the form's PKEmployee.
                    If mlngPKEmployeeLoanBenefitInKind > 0 Then
                        .lngFKEmployee = mdrEmployeeLoanBenefitInKind.lngFKEmployee
                    Else
                        .lngFKEmployee = mlngPKEmployee
                    End If

                    ' An empty box is stored as 0. Text that is not a number makes Convert throw,
                    ' and the catch at the end shows the error.
                    If txtNumberOfJointBorrowers.Text.Length > 0 Then
                        .lngNumberOfJointBorrowers = Convert.ToInt32(txtNumberOfJointBorrowers.Text)
                    Else
                        .lngNumberOfJointBorrowers = 0
                    End If

                    If txtAmountOutstandingAtStartOfYear.Text.Length > 0 Then
                        .dblAmountOutstandingAtStartOfYear = Convert.ToDouble(txtAmountOutstandingAtStartOfYear.Text)
                    Else
                        .dblAmountOutstandingAtStartOfYear = 0.0
                    End If

                    If txtAmountOutstandingAtEndOfYear.Text.Length > 0 Then
                        .dblAmountOutstandingAtEndOfYear = Convert.ToDouble(txtAmountOutstandingAtEndOfYear.Text)
                    Else
                        .dblAmountOutstandingAtEndOfYear = 0.0
                    End If

                    If txtMaximumAmountOutstandingDuringYear.Text.Length > 0 Then
                        .dblMaximumAmountOutstanding = Convert.ToDouble(txtMaximumAmountOutstandingDuringYear.Text)
                    Else
                        .dblMaximumAmountOutstanding = 0.0
                    End If

                    If txtInterestPaidDuringYear.Text.Length > 0 Then
                        .dblInterestPaidInYear = Convert.ToDouble(txtInterestPaidDuringYear.Text)
                    Else
                        .dblInterestPaidInYear = 0.0
                    End If

                    ' This mirrors the display rule. Text equal to DateEmpty() is stored as the
                    ' DateNotDefined sentinel; any other text is parsed with CDate under the
                    ' current culture.
                    If mecDateLoanMadeInYear.Text = DateEmpty() Then
                        .dtmDateLoanMade = DateNotDefined()
                    Else
                        .dtmDateLoanMade = CDate(mecDateLoanMadeInYear.Text)
                    End If

                    If mecDateLoanDischargedInYear.Text = DateEmpty() Then
                        .dtmDateLoanDischarged = DateNotDefined()
                    Else
                        .dtmDateLoanDischarged = CDate(mecDateLoanDischargedInYear.Text)
                    End If

                    If txtCashEquivalentOfLoan.Text.Length > 0 Then
                        .dblCashEquivalentOfLoan = Convert.ToDouble(txtCashEquivalentOfLoan.Text)
                    Else
                        .dblCashEquivalentOfLoan = 0.0
                    End If


                    ' The creation time is set only for new rows. The modified time is set on
                    ' every save that passes validation.
                    If mlngPKEmployeeLoanBenefitInKind <= 0 Then
                        .dtmCreated = Now()
                    End If

                    .dtmModified = Now()

                End With

                ' SaveRow gets the row plus holders for a return value and messages. The
                ' notification panel shows those messages for both outcomes, but only success
                ' closes the form.
                If objBLL.SaveRow(mdrEmployeeLoanBenefitInKind, lngReturnValue, lstrMessages) Then
                    objNotificationPanel.Show("Successfully Saved", lstrMessages)
                    Me.Close()
                Else
                    objNotificationPanel.Show("An error has occured", lstrMessages)
                End If

            End If

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Reloads the fields for the selected key. Unlike cboLoan_SelectedIndexChanged_1, it leaves
    ''' mdrEmployeeLoanBenefitInKind pointing at the previous row.
    ''' </summary>
    Private Sub cboLoan_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intKey As Integer
        Dim strValue As String

        If cboLoan.Items.Count > 0 Then
            If cboLoan.SelectedItem IsNot Nothing Then
                intKey = CType(cboLoan.SelectedItem, KeyValuePair(Of Integer, String)).Key
                strValue = CType(cboLoan.SelectedItem, KeyValuePair(Of Integer, String)).Value

                mlngPKEmployeeLoanBenefitInKind = intKey
                PopulateLoanBenefitInKind(mlngPKEmployeeLoanBenefitInKind)
            End If
        End If
    End Sub

    Private Sub btnAddLoan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddLoan.Click
        Try
            AddLoan()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resetting the key to 0 makes the next Save build a new row instead of overwriting the loan
    ''' on display.
    ''' </summary>
    Private Function AddLoan() As Object
        Dim blnReturn As Boolean = True
        Dim objDesign As New NORMEVEX.Design.clsDesign

        Try
            mlngPKEmployeeLoanBenefitInKind = 0
            ' Clears the main panel's inputs so the new loan starts blank. The combo keeps its
            ' items.
            objDesign.ClearControls(pnlMain)
            txtNumberOfJointBorrowers.Focus()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Setting Cancel in a Validating handler keeps focus in the date box until IsValidDate accepts
    ''' its text.
    ''' </summary>
    Private Sub ValidDateEvent(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim strDateToValidate As String

        strDateToValidate = CType(sender, MaskedTextBox).Text

        Try
            If Not IsValidDate(strDateToValidate) Then
                e.Cancel = True
            End If

        Catch exError As Exception
            gobjMessage.DisplayExceptionError(exError)
        End Try

    End Sub

    ''' <summary>
    ''' Works out dblAmount for the employee, either a total from
    ''' GetEmployeeLoanBenefitInKindSumOfLoan or 0 when the employee has no loan rows, and returns
    ''' True.
    ''' </summary>
    Private Function SaveEmployeeBenefitInKind() As Object
        Dim blnReturn As Boolean = True
        Dim lngReturnValue As Integer
        Dim lblnProceed As Boolean
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim lstrMessages As New List(Of BRASAVEL.clsBLLMessage)
        Dim objBLL As BRASAVEL.clsEmployeeLoanBenefitInKind
        Dim objBLLEmployeeBenefitInKind As BRASAVEL.clsEmployeeBenefitInKind
        Dim objNotificationPanel As NORMEVEX.clsNotificationPanel
        Dim drEmployeeBenefitInKind As DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow
        Dim drEmployeeLoanBenefitInKind As DORVAVO.Datasets.Standard.dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindRow
        Dim dtEmployeeBenefitInKind As New DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable
        Dim dtEmployeeLoanBenefitInKind As New DORVAVO.Datasets.Standard.dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindDataTable
        Dim dblAmount As Double

        objNotificationPanel = New NORMEVEX.clsNotificationPanel(pnlNotification, Me.lblNotificationDescription, Me.lnkNotificationDetails, Me.lnkNotificationClose, pnlMain)
        objBLL = New BRASAVEL.clsEmployeeLoanBenefitInKind
        objBLLEmployeeBenefitInKind = New BRASAVEL.clsEmployeeBenefitInKind

        Try
            dtEmployeeLoanBenefitInKind.Clear()
            ' The row query acts only as an existence check for PKEmployee's loans.
            If objBLL.GetRowsByFKEmployee(PKEmployee, dtEmployeeLoanBenefitInKind) Then

                ' The table is cleared again so the sum call starts with an empty table.
                dtEmployeeLoanBenefitInKind.Clear()
                ' The employee key comes from the current row, not from PKEmployee. This branch
                ' runs only when loans exist, and in that case Populate has already set the
                ' current row.
                objBLL.GetEmployeeLoanBenefitInKindSumOfLoan(mdrEmployeeLoanBenefitInKind.lngFKEmployee, dtEmployeeLoanBenefitInKind, dblAmount)

            Else
                dblAmount = 0
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Deletes the selected loan, then Populate reloads. Populate resets the key to the first
    ''' remaining loan, or to 0 when none is left. For example, deleting one of two loans leaves the
    ''' other on display, and deleting the last one clears the panel.
    ''' </summary>
    Private Function DeleteLoan() As Object

        Dim blnReturn As Boolean = True
        Dim designer As New NORMEVEX.Design.clsDesign
        Dim lngRows As Integer
        Dim bllLoanBenInKind As New BRASAVEL.clsEmployeeLoanBenefitInKind

        Try
            If mlngPKEmployeeLoanBenefitInKind > 0 Then
                bllLoanBenInKind.DeleteEmployeeLoanBenefitInKindRow(mlngPKEmployeeLoanBenefitInKind)
                Populate()
            End If

            ' Also covers a key that was already 0, such as after AddLoan: nothing is deleted and
            ' the inputs are just cleared.
            If mlngPKEmployeeLoanBenefitInKind = 0 Then
                designer.ClearControls(pnlMain)
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function
#End Region

    Private Sub btnDeleteLoan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteLoan.Click
        Try
            DeleteLoan()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The handler wired to the combo. Besides the key, it makes the matching row from the module
    ''' table current, so that Save updates that loan.
    ''' </summary>
    Private Sub cboLoan_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoan.SelectedIndexChanged
        Dim intKey As Integer
        Dim strValue As String

        If cboLoan.Items.Count > 0 Then
            If cboLoan.SelectedItem IsNot Nothing Then
                intKey = CType(cboLoan.SelectedItem, KeyValuePair(Of Integer, String)).Key
                strValue = CType(cboLoan.SelectedItem, KeyValuePair(Of Integer, String)).Value

                mlngPKEmployeeLoanBenefitInKind = intKey
                ' All rows are scanned. If no key matches, the previous row stays current while
                ' the fields show the chosen loan.
                For Each drLoan As tblEmployeeLoanBenefitInKindRow In mdtEmployeeLoanBenefitInKind.Rows
                    If drLoan.lngPKEmployeeLoanBenefitInKind = intKey Then
                        mdrEmployeeLoanBenefitInKind = drLoan
                    End If
                Next
                PopulateLoanBenefitInKind(mlngPKEmployeeLoanBenefitInKind)
            End If
        End If
    End Sub
End Class
