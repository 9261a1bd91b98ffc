' Edits the name of one price list band, or adds a new band when no key is set. The caller sets
' PKPriceList before the form loads. On load, a positive key makes PopulatePriceList fetch the row
' through clsPriceList into the form's table and copy its name into txtName. btnSave_Click reuses
' that row, writes the edited name back and passes it to SaveRow, closing on success or showing
' the notification panel on failure.
Imports NORMEVEX.Design
Imports BRASAVEL
Imports DORVAVO
Imports NORMEVEX


Public Class frmManagePriceList

    ''' <summary>
    ''' Key of the band being edited: zero means add, positive means edit. It must be set before
    ''' Load fires, because Populate reads it then.
    ''' </summary>
    Private mlngPKPriceList As Integer

    ''' <summary>
    ''' Filled by GetPriceListRow when editing, and the source of NewRow when adding.
    ''' </summary>
    Private mdtPriceList As New Datasets.Standard.dstPriceList.tblPriceListDataTable
    ''' <summary>
    ''' Row shared between loading and saving; it stays Nothing until a fetch succeeds or Save makes
    ''' a new row.
    ''' </summary>
    Private mdrPriceList As Datasets.Standard.dstPriceList.tblPriceListRow

    'Public Interfaces
    Public Property PKPriceList() As Integer
        Get
            Return mlngPKPriceList
        End Get
        Set(ByVal value As Integer)
            mlngPKPriceList = value
        End Set
    End Property

    'Form
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As New clsDesign
        Dim objDirty As New clsDirtyHandler(pnlFooter)

        Try

            objDesign.SetFormDesign(Me)

            Call DisplayFormIcon(Me)

            Call Initialise()

            ' Attached after Initialise, so the handler sees txtName already holding the loaded
            ' name.
            objDirty.SetDirtyHandler(Me)

        Catch exex As Exception

            gobjMessage.DisplayExceptionError(exex)

        End Try

    End Sub

    Private Function Initialise() As Object

        Dim lblnReturn As Boolean = True

        Try

            Call DisplayFormIcon(Me)

            Call Populate()

            Call EnableControls()

        Catch exex As Exception
            gobjMessage.DisplayExceptionError(exex)
        End Try

        Return lblnReturn

    End Function

    Private Function Populate() As Object

        Dim lblnReturn As Boolean = True
        Dim objDGVPopulate As New clsDataGridView
        Dim objCBPopulate As New clsComboBox
        Dim objLBPopulate As New clsListBox

        Try

            ' A key of 42 shows the manage title and loads the row; zero or a negative key shows
            ' the add title with an empty name.
            If (mlngPKPriceList > 0) Then
                lblHeaderTitle.Text = "Manage Price List Band"
                Call PopulatePriceList()
            Else
                lblHeaderTitle.Text = "Add Price List Band"
            End If

        Catch exex As Exception
            gobjMessage.DisplayExceptionError(exex)
        End Try

        Return lblnReturn

    End Function

    Private Function PopulatePriceList() As Object

        Dim lblnReturn As Boolean = True

        Dim objPriceListBLL As New clsPriceList

        Try

            If (mlngPKPriceList > 0) Then

                ' Only the first row is read, and only when the fetch reports success; otherwise
                ' txtName stays empty and mdrPriceList stays Nothing.
                If (objPriceListBLL.GetPriceListRow(mlngPKPriceList, mdtPriceList)) Then

                    mdrPriceList = CType(mdtPriceList.Rows(0), Datasets.Standard.dstPriceList.tblPriceListRow)
                    txtName.Text = mdrPriceList.strPriceList

                End If
            End If

        Catch exex As Exception
            gobjMessage.DisplayExceptionError(exex)
        End Try

        Return lblnReturn
    End Function

    Private Function EnableControls() As Object

        Dim lblnReturn As Boolean = True

        Try

            ' The notification panel starts hidden; only btnSave_Click shows it.
            pnlNotification.Visible = False

        Catch exex As Exception
            gobjMessage.DisplayExceptionError(exex)
        End Try

        Return lblnReturn

    End Function

    'BUTTONS
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Close()

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim objDesign As New clsDesign
        Dim objNotification As clsNotificationPanel
        Dim objPriceListBLL As New clsPriceList
        Dim lngActionID As Integer
        Dim lcolBLLMessages As New List(Of clsBLLMessage)

        objNotification = New clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, pnlMain)

        ' A key of zero makes a fresh row on every click. A non-zero key with no loaded row, such
        ' as a negative key or a failed fetch, stops here with a message.
        If mlngPKPriceList = 0 Then
            mdrPriceList = CType(mdtPriceList.NewRow, Datasets.Standard.dstPriceList.tblPriceListRow)
        ElseIf mdrPriceList Is Nothing Then
            objNotification.Show("The price list could not be loaded", lcolBLLMessages)
            Exit Sub
        End If

        ' The row is changed only if validation of the controls in pnlMain passes.
        If (objDesign.ValidateControl(pnlMain)) Then

            ' Update the controls on the data row
            mdrPriceList.strPriceList = txtName.Text

            ' Update the data row
            If objPriceListBLL.SaveRow(mdrPriceList, lngActionID, lcolBLLMessages) Then
                Close()
            Else
                objNotification.Show("An error has occured", lcolBLLMessages)
            End If

        End If

    End Sub
End Class
