''' <summary>
''' Fills a section combo box and a company list box, then binds a read-only grid of invoice line
''' rows. On load the form applies the shared design and icon, runs Initialise, which calls Populate
''' to fill the controls, and registers the dirty handler built around the footer panel only after
''' that. Each step catches its own exceptions and shows them through the global message object
''' instead of rethrowing. The close button closes the form.
''' </summary>
Public Class frmBuildInvoice
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try

            ' The design is applied before any data is loaded, so styling never depends on control
            ' contents.
            objDesign.SetFormDesign(Me)
            modMain.DisplayFormIcon(Me)

            Call Initialise()

            'Discovers and populates dirty handler collection - 
            'must be after all controls populated with values
            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Row type for the grid. On binding, the grid builds its columns from public properties, so
    ''' Item, Units, PricePerUnit and LineTotal become the columns, while the public fields behind
    ''' them do not. All values are text, so the grid neither computes nor sorts them as numbers.
    ''' </summary>
    Private Class clsInvoiceDashboardDemo

        Public strItem As String
        Public strUnits As String
        Public strPricePerUnit As String
        Public strLineTotal As String

        Public Property Item() As String
            Set(ByVal value As String)
                strItem = value
            End Set
            Get
                Return strItem
            End Get
        End Property

        Public Property Units() As String
            Set(ByVal value As String)
                strUnits = value
            End Set
            Get
                Return strUnits
            End Get
        End Property

        Public Property PricePerUnit() As String
            Set(ByVal value As String)
                strPricePerUnit = value
            End Set
            Get
                Return strPricePerUnit
            End Get
        End Property

        Public Property LineTotal() As String
            Set(ByVal value As String)
                strLineTotal = value
            End Set
            Get
                Return strLineTotal
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Returns True whether or not a step failed. An exception in one step skips the later ones, so
    ''' a sections failure leaves the companies and the grid empty.
    ''' </summary>
    Private Function Populate()
        Dim bm As Boolean = True

        Dim objDataGridView As New NORMEVEX.clsDataGridView
        Dim lstDashboard As New List(Of clsInvoiceDashboardDemo)
        Dim objInvoiceDashboard As New clsInvoiceDashboardDemo
        Dim lblInvoicing As New NORMEVEX.clsComboBox
        Dim objCompanies As New NORMEVEX.clsListBox


        Try

            'Sections
            lblInvoicing.cboControl = cboSection
            lblInvoicing.PopulateSections(lblInvoicing)

            'Companies
            objCompanies.lstControl = lstCompanies
            ' Companies are listed in order of company name.
            objCompanies.PopulateCompanies(objCompanies, DORVAVO.clsEnum.enmCompanyKeyFieldsOrder.CompanyName)

            'Dashboard
            objInvoiceDashboard = New clsInvoiceDashboardDemo
            ' The first two rows set the backing fields directly and the last two go through the
            ' properties. Both paths reach the same field, so the bound columns show either way.
            objInvoiceDashboard.strItem = "Payslips"
            objInvoiceDashboard.strUnits = "35"
            objInvoiceDashboard.PricePerUnit = "£1.50"
            ' The totals are stored text, not calculated. For example, 35 units at £1.50 is
            ' written as £52.50.
            objInvoiceDashboard.LineTotal = "£52.50"
            lstDashboard.Add(objInvoiceDashboard)

            objInvoiceDashboard = New clsInvoiceDashboardDemo
            objInvoiceDashboard.strItem = "Auto Enrolment"
            objInvoiceDashboard.strUnits = "1"
            objInvoiceDashboard.PricePerUnit = "£20.00"
            objInvoiceDashboard.LineTotal = "£20.00"
            lstDashboard.Add(objInvoiceDashboard)

            objInvoiceDashboard = New clsInvoiceDashboardDemo
            objInvoiceDashboard.strItem = "Postage"
            objInvoiceDashboard.strUnits = "35"
            objInvoiceDashboard.PricePerUnit = "£1.00"
            objInvoiceDashboard.LineTotal = "£35.00"
            lstDashboard.Add(objInvoiceDashboard)

            ' Binding a List(Of T) gives one grid row per element, in list order. A plain list
            ' raises no change notifications, so later changes to lstDashboard appear only after
            ' rebinding.
            dgvInvoices.DataSource = lstDashboard

            ' This is set after binding, so users cannot edit the cells.
            dgvInvoices.ReadOnly = True
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

        Return bm

    End Function

    Private Function Initialise()

        Dim bm As Boolean = True

        Try

            modMain.DisplayFormIcon(Me)

            'Datagrid loading
            Populate()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

        bm = bm

    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
        Exit Sub
    End Sub

    Private Sub btnGenerateInvoices_Click(sender As Object, e As EventArgs) Handles btnGenerateInvoices.Click
    End Sub
End Class
