' Windows form for adding or editing one price list band. The caller sets FKPriceListBand (zero
' for a new band) and FKPriceList before the form loads. On load, Initialise runs Populate, which
' sets the header and fills the controls from the band row fetched into the form's table, then
' EnableControls hides the notification panel. On save, the form reuses the loaded row or creates
' a new one, validates pnlMain, copies the control values into the row and hands it to SaveRow,
' closing on success. Key handlers limit the numeric boxes to digits, and the Unlimited check box
' switches the To box on or off.
Imports NORMEVEX
Imports DORVAVO.Datasets.Standard

Public Class frmManagePriceListBand

#Region "Variables"
    ''' <summary>
    ''' Key of the band being edited. Zero means a new band, and it decides the header title,
    ''' whether a row is fetched and whether save creates a new row.
    ''' </summary>
    Private mlngFKPriceListBand As Integer
    ''' <summary>
    ''' Key of the owning price list. It is written into lngFKPriceList on every save but is not
    ''' used when loading.
    ''' </summary>
    Private mlngFKPriceList As Integer
    ''' <summary>
    ''' Receives the fetched band and supplies NewRow for new bands, so both cases share this
    ''' table's schema.
    ''' </summary>
    Private mdtPriceListBand As New dstPriceListBand.tblPriceListBandDataTable
    ''' <summary>
    ''' Row shared between load and save. It stays Nothing when an existing band fails to load, and
    ''' the save handler checks for that.
    ''' </summary>
    Private mdrPriceListBand As dstPriceListBand.tblPriceListBandRow
#End Region

#Region "Properties"
    ''' <summary>
    ''' Must be set before the form loads, because FormLoad reads it through Initialise.
    ''' </summary>
    Public Property FKPriceListBand As Integer
        Get
            Return mlngFKPriceListBand
        End Get
        Set(ByVal value As Integer)
            mlngFKPriceListBand = value
        End Set
    End Property
    ''' <summary>
    ''' Must be set before saving, because the save handler copies it into the row.
    ''' </summary>
    Public Property FKPriceList As Integer
        Get
            Return mlngFKPriceList
        End Get
        Set(ByVal value As Integer)
            mlngFKPriceList = value
        End Set
    End Property
#End Region

#Region "General"

#Region "Form Loading"

#Region "Form Load"
    ''' <summary>
    ''' The dirty handler is attached last, after Initialise has put the loaded values into the
    ''' controls.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Declare variables.
        Dim clsDesign As New Design.clsDesign


        Dim clsDirtyHandler As New clsDirtyHandler(pnlFooter)

        ' Any exception here is shown through gobjMessage rather than thrown, so the form still
        ' opens.
        Try

            'Set the form display.
            clsDesign.SetFormDesign(Me)

            DisplayFormIcon(Me)

            'Initialise the form data.
            Initialise()

            'Set the dirty handler.
            clsDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub
#End Region

#End Region

#Region "Populate form data"
    '***************************************************************************
    '   Name            :   Function Initialise()
    '   Purpose         :   Initialises the form prior to use
    '   Parameters      :   N/A
    '   Returns         :   Success/failure of function
    '***************************************************************************
    Private Function Initialise() As Object

        ' The result is True on every path. Failures are reported by message, not through this
        ' value.
        Initialise = True

        Try

            'Display the form icon and show the form.
            DisplayFormIcon(Me)

            'Populate the price list band data.
            Populate()

            'Show the main information.
            EnableControls()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function
    Private Function Populate() As Object
        'Purpose         :   Populate the fields on the form from the database.

        'Declare variables.
        Dim clsDataGridView As New clsDataGridView
        Dim clsComboBox As New clsComboBox
        Dim clsListBox As New clsListBox

        Populate = True

        ' Header example: a key of 12 gives "Manage Price List Band", while zero or a negative key
        ' gives "Add Price List Band".
        Try

            'Set up the header title for the form.
            If mlngFKPriceListBand > 0 Then
                'Existing record.
                lblHeaderTitle.Text = "Manage Price List Band"
            Else
                'New record...
                lblHeaderTitle.Text = "Add Price List Band"
            End If

            'Get the price list details
            PopulatePriceListBand()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function
    Private Function PopulatePriceListBand() As Object
        PopulatePriceListBand = True
        Dim clsPriceListBand As New BRASAVEL.clsPriceListBand
        Try
            ' Only positive keys fetch a row, so a new band keeps the controls as designed.
            If mlngFKPriceListBand > 0 Then
                ' The first row is read only when the fetch returns True. Otherwise
                ' mdrPriceListBand stays Nothing.
                If clsPriceListBand.GetPriceListBandRow(mlngFKPriceListBand, mdtPriceListBand) = True Then
                    mdrPriceListBand = mdtPriceListBand.Rows(0)
                    txtName.Text = mdrPriceListBand.strBandName
                    txtFrom.Text = mdrPriceListBand.lngFrom.ToString
                    txtTo.Text = mdrPriceListBand.lngTo.ToString
                    txtRate.Text = mdrPriceListBand.dblValue.ToString
                    ' Setting Checked to True raises chkUnlimited_CheckedChanged, which runs after
                    ' txtTo was filled and then clears it.
                    chkUnlimited.Checked = mdrPriceListBand.blnUnlimited
                End If
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function
    '***************************************************************************
    '   Name            :   Function EnableControls()
    '   Purpose         :   Enables the controls unique to this form
    '   Parameters      :   N/A
    '   Returns         :   Success/failure of function
    '***************************************************************************
    Private Function EnableControls() As Object
        'Purpose         :   Enables the controls on the form that are accessible.

        EnableControls = True

        ' Hiding the panel means a freshly opened form starts with no notification showing.
        Try

            'Hide the notification panel.
            pnlNotification.Visible = False

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function
#End Region

#End Region

#Region "Control Handlers"
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closes without saving anything.
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Purpose         :   Handles the click event of the save button for this form

        'Declare variables.
        Dim clsDesign As New Design.clsDesign
        Dim clsNotificationPanel As clsNotificationPanel
        Dim clsPriceListBand As New BRASAVEL.clsPriceListBand
        Dim lngPriceListBandKey As Integer
        Dim oMessages As New List(Of BRASAVEL.clsBLLMessage)

        ' Binds the notification label, links and panel, shown over pnlMain.
        clsNotificationPanel = New clsNotificationPanel(Me.pnlNotification, Me.lblNotificationDescription, Me.lnkNotificationDetails, Me.lnkNotificationClose, pnlMain)

        ' A new band gets a detached row from the table. It is not added to mdtPriceListBand here.
        If mlngFKPriceListBand = 0 Then
            mdrPriceListBand = mdtPriceListBand.NewRow
        ElseIf mdrPriceListBand Is Nothing Then
            clsNotificationPanel.Show("The price list band could not be loaded", oMessages)
            Exit Sub
        End If

        ' Nothing is copied or saved unless the controls in pnlMain pass validation.
        If clsDesign.ValidateControl(pnlMain) = True Then

            mdrPriceListBand.lngFKPriceList = mlngFKPriceList
            mdrPriceListBand.lngFrom = Convert.ToInt32(txtFrom.Text)
            ' An empty To box is stored as 0. For example, checking Unlimited clears the box, so
            ' lngTo becomes 0.
            If txtTo.Text = "" Then
                mdrPriceListBand.lngTo = 0
            Else
                mdrPriceListBand.lngTo = Convert.ToInt32(txtTo.Text)
            End If

            mdrPriceListBand.strBandName = txtName.Text
            mdrPriceListBand.blnUnlimited = chkUnlimited.Checked
            mdrPriceListBand.dblValue = Convert.ToDouble(txtRate.Text)

            ' On success the form closes. Otherwise the messages collected by SaveRow are shown in
            ' the notification panel.
            If clsPriceListBand.SaveRow(mdrPriceListBand, lngPriceListBandKey, oMessages) = True Then
                Me.Close()
            Else
                clsNotificationPanel.Show("An error has occured", oMessages)
            End If
        End If
    End Sub
#End Region

    Private Sub txtRate_EnabledChanged(sender As Object, e As System.EventArgs) Handles txtRate.EnabledChanged

    End Sub
#Region "Keypress handlers"
    Private Sub txtAmountRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate.KeyPress
        ' Accepts digits, control keys such as Backspace, and '.'. Setting KeyChar to ChrW(0)
        ' discards the keystroke.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.KeyChar = ChrW(0)
        End If
        ' Rejects a second decimal point: with "12.5" in the box, typing '.' is discarded.
        If txtRate.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = ChrW(0)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Checked disables and clears the To box and sets its Tag to "". Unchecked enables it and sets
    ''' its Tag back to "!".
    ''' </summary>
    Private Sub chkUnlimited_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUnlimited.CheckedChanged
        If chkUnlimited.Checked = True Then
            txtTo.Enabled = False
            txtTo.Text = ""
            txtTo.Tag = ""
            txtTo.BackColor = SystemColors.Control
        Else
            txtTo.Enabled = True
            txtTo.Tag = "!"
            txtTo.BackColor = Color.White
        End If
    End Sub

    Private Sub txtFrom_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrom.KeyPress
        ' From accepts only digits and control keys.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.KeyChar = ChrW(0)
        End If
        If txtFrom.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtTo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTo.KeyPress
        ' To accepts only digits and control keys, like From.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.KeyChar = ChrW(0)
        End If
        If txtTo.Text.Contains(".") And e.KeyChar = "." Then
            e.KeyChar = ChrW(0)
        End If
    End Sub
End Class
