Option Strict On
Option Explicit On
Option Infer Off

''' <summary>
''' This form edits one employee benefit in kind. It loads a record when PKEmployeeBenefitInKind is
''' above 0, recalculates the annual taxable benefit, and saves through clsEmployeeBenefitInKind. A
''' new car goes on to frmBenefitInKindCar instead.
''' </summary>
Public Class frmBenefitInKindType
#Region "Constructor"
    ''' <summary>
    ''' Constructor for the form
    ''' </summary>
    ''' <history>
    ''' 03-05-2018  Changed the structure of the form to use new tblEmployeeBenefitInKind table.
    ''' </history>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Property to set the PKEmployee
    ''' </summary>
    ''' <history>
    ''' 03-05-2018  Created Property passing value from form.
    ''' </history>
    ''' <remarks></remarks>
    Public Property PKEmployee() As Integer
        Get
            Return mlngPKEmployee
        End Get
        Set(value As Integer)
            mlngPKEmployee = value
        End Set
    End Property

    ''' <summary>
    ''' Property to set the PKEmployeeBenefitInKind
    ''' </summary>
    ''' <history>
    ''' 03-05-2018  Created Property passing value from form.
    ''' </history>
    ''' <remarks></remarks>
    Public Property PKEmployeeBenefitInKind() As Integer
        Get
            Return mlngPKEmployeeBenefitInKind
        End Get
        Set(value As Integer)
            mlngPKEmployeeBenefitInKind = value
        End Set
    End Property
#End Region

#Region "Class Level Variables"
    ''' <summary>
    ''' The employee key is used only as the foreign key of a new record.
    ''' </summary>
    Dim mlngPKEmployee As Integer
    ''' <summary>
    ''' Above 0 means an existing record is edited. 0 or below means a new one is created.
    ''' </summary>
    Dim mlngPKEmployeeBenefitInKind As Integer
    ''' <summary>
    ''' This table is filled when an existing record is loaded. It also supplies new rows through
    ''' NewRow, which leaves them detached from the table.
    ''' </summary>
    Dim mdtEmployeeBenefitInKind As New DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable
    ''' <summary>
    ''' This is set by PopulateBenefitInKind for an existing record, or by Save for a new one.
    ''' </summary>
    Dim mdrEmployeeBenefitInKind As DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow
#End Region

#Region "Handlers"
    ''' <summary>
    ''' Applies custom design processes, using clsDesign, for the form.
    ''' </summary>
    ''' <history></history>
    Private Sub frmBenefitInKindType_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        '-----------------------------------------------------------------------
        'Desc: Applies custom design processes, using clsDesign, for the form.
        '
        'Amends:    Date:       Description:
        '           18/11/2008  Added standard comment block
        '-----------------------------------------------------------------------
        Dim objDesign As New NORMEVEX.Design.clsDesign
        ' The dirty handler is attached after Initialise, so it starts from controls that are
        ' already filled.
        Dim objDirtyHandler As New NORMEVEX.clsDirtyHandler(pnlFooter)

        Try
            '********************************************************************
            '** Apply standard design process to controls on the form
            objDesign.SetFormDesign(Me)
            Call DisplayFormIcon(Me)

            ' This fills the type list and any existing record before dirty flagging is attached.
            Initialise()

            'Adds dirty flagging to controls.
            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Handles the click event on the save button on the form
    ''' </summary>
    ''' <history>
    ''' 03-05-2016  Added error handling.
    ''' </history>
    ''' <remarks>None</remarks>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Try
            Call Save()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the SelectedIndexChanged event for the Benefit In Kind Type.
    ''' </summary>
    ''' <history>
    ''' 09-05-2018    Initial
    ''' </history>
    ''' <remarks></remarks>
    Private Sub cboBenefitInKindType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboBenefitInKindType.SelectedIndexChanged
        Try
            Call SetBenefitInKindLabels()
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the click event on the close button
    ''' </summary>
    ''' <history></history>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the Click event for the Next Button.
    ''' </summary>
    ''' <history>
    ''' 11-05-2018  Initial
    ''' </history>
    ''' <remarks></remarks>
    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        Try
            Call NextScreen()
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Initialises the form
    ''' </summary>
    ''' <remarks>3rd May 2018: Built</remarks>
    Private Function Initialise() As Object
        ' This always returns True. Failures are reported through gobjMessage, not through the
        ' return value.
        Dim blnOK As Boolean = True

        Try
            Call DisplayFormIcon(Me)
            Call Populate()
            Call EnableControls()
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnOK
    End Function

    ''' <summary>
    ''' Populates all controls on the form.
    ''' </summary>
    ''' <returns></returns>
    ''' <history>
    '''     03-05-2018  Added new identifiable benefit in kind types.
    ''' </history>        
    Private Function Populate() As Object
        Dim blnOK As Boolean = True
        Dim objCombo As New NORMEVEX.clsComboBox

        Try
            objCombo.cboControl = Me.cboBenefitInKindType
            ' The list is filled before any record is loaded so the Text match in
            ' PopulateBenefitInKind can find its item.
            Call objCombo.PopulateBenefitInKindType(objCombo, True)

            ' Only a key above 0 loads an existing record. 0 or below means a new benefit.
            If mlngPKEmployeeBenefitInKind > 0 Then
                Call PopulateBenefitInKind(mlngPKEmployeeBenefitInKind)
            End If
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnOK
    End Function

    ''' <summary>
    ''' Populates the screen with a given benefit in kind record.
    ''' </summary>
    ''' <history>
    ''' 09-05-2018  ReBuilt for new logic
    ''' </history>
    ''' <remarks></remarks>
    Private Function PopulateBenefitInKind(vlngPKEmployeeBenefitInKind As Integer) As Object
        Dim blnOK As Boolean = True
        Dim objBenefitInKindType As New BRASAVEL.clsEmployeeBenefitInKind
        Dim objEnumConversion As New GalneRen.Payroll.EnumConversion.clsEnumConversion
        Dim strBenefitInKindType As String = ""
        Dim blnOK2 As Boolean
        Dim dblValue As Double
        Try
            blnOK2 = objBenefitInKindType.GetEmployeeBenefitInKindRow(vlngPKEmployeeBenefitInKind, mdtEmployeeBenefitInKind)

            If blnOK2 Then
                ' When the lookup reports success, the table is taken to hold at least one row,
                ' and the first row is used.
                mdrEmployeeBenefitInKind = CType(mdtEmployeeBenefitInKind.Rows(0), DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow)

                'Benefit In Kind Type
                blnOK2 = objEnumConversion.GetBenefitInKindTypeConstantFromEnum(CType(mdrEmployeeBenefitInKind.lngenmBenefitInKindType, GalneRen.Payroll.Enums.BenefitsInKindType), strBenefitInKindType)
                If blnOK2 Then
                    ' Setting Text picks the list item whose text matches the constant. The combo
                    ' must already be filled by Populate for this to select anything. The
                    ' resulting index change also runs SetBenefitInKindLabels.
                    Me.cboBenefitInKindType.Text = strBenefitInKindType
                End If

                'Setup Labels also.
                Call SetBenefitInKindLabels()

                ' This must come after SetBenefitInKindLabels, because that method clears
                ' txtDescription. Loading the description earlier would leave the box empty.
                Me.txtDescription.Text = mdrEmployeeBenefitInKind.strBenefitInKindDescription

                'Values
                dblValue = mdrEmployeeBenefitInKind.dblValue1
                ' This format gives at least one whole digit and exactly two decimals, with no
                ' thousands separators. For example, 1234.5 shows as "1234.50" and 0 as "0.00", so
                ' CDbl can read the text back on save.
                Me.txtValue1.Text = dblValue.ToString("################0.00")
                dblValue = mdrEmployeeBenefitInKind.dblValue2
                Me.txtValue2.Text = dblValue.ToString("################0.00")
                blnOK2 = mdrEmployeeBenefitInKind.blnStopPayrollingBenefit
                If blnOK2 = True Then
                    Me.chkStopPayrollingBenefit.Checked = True
                Else
                    Me.chkStopPayrollingBenefit.Checked = False
                End If
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnOK
    End Function

    ''' <summary>
    ''' Checks if the form is valid before saving
    ''' </summary>
    ''' <remarks>03rd May 2018: The description validation was added</remarks>
    Private Function Save() As Object
        Dim blnOK As Boolean = True
        Dim blnResult As Boolean
        Dim objBenefitInKind As New BRASAVEL.clsEmployeeBenefitInKind
        Dim objDesign As New NORMEVEX.Design.clsDesign
        Dim lngPKEmployeeBenefitInKind As Integer
        Dim udtBLLMessages As New List(Of BRASAVEL.clsBLLMessage)
        Dim objNotification As New NORMEVEX.clsNotificationPanel(Me.pnlNotification, Me.lblNotificationDescription, Me.lnkNotificationDetails, Me.lnkNotificationClose, Me.pnlMain)
        Dim row As DORVAVO.Datasets.Standard.dstPayBenefitInKind.tblPayBenefitInKindRow
        Dim objPayBenefitInKind As New BRASAVEL.clsPayBenefitInKind
        Dim tblPayBenefitInKind As New DORVAVO.Datasets.Standard.dstPayBenefitInKind.tblPayBenefitInKindDataTable


        Try
            'Create new row, if necessary
            If mlngPKEmployeeBenefitInKind <= 0 Then
                'Create new row
                mdrEmployeeBenefitInKind = CType(mdtEmployeeBenefitInKind.NewRow, DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow)
            End If

            'Validate Data
            blnResult = objDesign.ValidateControl(Me.pnlMain)

            ' For a new benefit a row has been created above, but it is only filled and passed to
            ' SaveRow if validation of pnlMain succeeds. Otherwise nothing is saved and the form
            ' stays open.
            If blnResult Then

                'Save Record
                With mdrEmployeeBenefitInKind
                    If mlngPKEmployeeBenefitInKind > 0 Then
                        ' An existing record keeps the employee it was loaded with. Only a new
                        ' record takes PKEmployee.
                        .lngFKEmployee = mdrEmployeeBenefitInKind.lngFKEmployee
                    Else
                        .lngFKEmployee = Me.mlngPKEmployee
                    End If
                    ' SelectedValue is converted from the string key of the chosen item.
                    .lngenmBenefitInKindType = CInt(Me.cboBenefitInKindType.SelectedValue)

                    ' An empty or blank box is stored as 0. Other text is parsed by CDbl using the
                    ' current culture.
                    If Me.txtValue1.Text.Trim.Length = 0 Then
                        .dblValue1 = 0
                    Else
                        .dblValue1 = CDbl(Me.txtValue1.Text)
                    End If

                    If Me.txtValue2.Text.Trim.Length = 0 Then
                        .dblValue2 = 0
                    Else
                        .dblValue2 = CDbl(Me.txtValue2.Text)
                    End If

                    .dblAnnualTaxableBenefit = Me.CalculateAnnualTaxableBenefit()

                    If Me.chkStopPayrollingBenefit.Checked = True Then
                        ' This runs after the calculation on the line before, so it overrides that
                        ' result only when a pay row exists. The key passed is the benefit
                        ' record's key, which is 0 for a new record.
                        blnResult = objPayBenefitInKind.GetLatestPayBenefitInKindRowForEmployeeAndBenefitInKindType(mlngPKEmployeeBenefitInKind, .lngenmBenefitInKindType, tblPayBenefitInKind)

                        If blnResult = True Then
                            row = CType(tblPayBenefitInKind.Rows(0), DORVAVO.Datasets.Standard.dstPayBenefitInKind.tblPayBenefitInKindRow)
                            ' Stopping the benefit replaces Value1 and the annual benefit with the
                            ' brought-forward total from the latest pay row. For example, 1200.00
                            ' brought forward plus 100.00 current gives 1300.00. If no pay row is
                            ' found, the values calculated from the form are kept.
                            .dblValue1 = row.dblBFTaxableBenefit + row.dblTaxableBenefit
                            .dblAnnualTaxableBenefit = .dblValue1
                        End If

                        .blnStopPayrollingBenefit = True
                    Else
                        .blnStopPayrollingBenefit = False
                    End If

                    .strBenefitInKindDescription = Me.txtDescription.Text

                    ' The created time is set once, for new records only. The updated time is set
                    ' on every save.
                    If mlngPKEmployeeBenefitInKind <= 0 Then
                        .dtmCreated = Now
                    End If
                    .dtmUpdated = Now
                End With

                'Save Record
                blnResult = objBenefitInKind.SaveRow(mdrEmployeeBenefitInKind, lngPKEmployeeBenefitInKind, udtBLLMessages)

                If blnResult = True Then
                    objNotification.Show("Successfully Saved", udtBLLMessages)

                    ' The form closes only on a successful save. On failure it stays open with the
                    ' messages.
                    Me.Close()
                Else
                    objNotification.Show("An error has occured", udtBLLMessages)
                End If
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnOK
    End Function

    ''' <summary>
    ''' Sets the labels on screen based on the benefit in kind.
    ''' </summary>
    ''' <history>
    ''' 09-05-2018  Initial
    ''' </history>
    ''' <remarks></remarks>
    Private Function SetBenefitInKindLabels() As Object
        Dim blnOK As Boolean = True
        Dim enmBenefitInKindType As GalneRen.Payroll.Enums.BenefitsInKindType
        Dim lngSelectedValue As Integer
        Try
            'Give Value1 its text.
            If Not Me.cboBenefitInKindType.SelectedValue Is Nothing Then
                ' The screen is only changed when SelectedValue is a String, the type CInt parses
                ' below. Any other value leaves the controls as they were.
                If TypeOf Me.cboBenefitInKindType.SelectedValue Is String Then
                    ' Buttons, boxes, labels and the stop checkbox are reset to their defaults
                    ' before the Select Case. This stops a previously chosen type leaving controls
                    ' hidden or relabelled.
                    Me.btnSave.Visible = True
                    Me.btnNext.Visible = False
                    lngSelectedValue = CInt(Me.cboBenefitInKindType.SelectedValue)

                    enmBenefitInKindType = CType(lngSelectedValue, GalneRen.Payroll.Enums.BenefitsInKindType)
                    'Present Screen according to the Benefit In Kind.

                    'Set Selected checkbox to ForeColor of the labels.

                    'Set Visibler True.
                    Me.txtDescription.Enabled = False
                    ' Every change of type wipes the description and disables the box. Only
                    ' Accommodation, AssetLoaned, Other, ParkingPlace and PaymentOnBehalf enable
                    ' it again.
                    Me.txtDescription.Text = ""
                    Me.lblValue1.Visible = True
                    Me.txtValue1.Visible = True
                    Me.lblValue2.Visible = True
                    Me.txtValue2.Visible = True
                    Me.lblValue1.Text = ""
                    Me.lblValue2.Text = ""
                    Me.lblStopPayrollingBenefit.Visible = True
                    Me.chkStopPayrollingBenefit.Visible = True
                    Me.chkStopPayrollingBenefit.ForeColor = Me.lblValue1.ForeColor
                    ' A type with no Case here keeps the defaults: blank labels and both value
                    ' boxes visible.
                    Select Case enmBenefitInKindType
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.Accommodation
                            Me.txtDescription.Enabled = True

                            Me.lblValue1.Text = "Cost/Market value:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.AssetLoaned
                            Me.txtDescription.Enabled = True

                            Me.lblValue1.Text = "Amount:"
                            Me.lblValue2.Text = "Tax not borne in 90 days:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.CarFuel
                            Me.lblValue1.Text = "Gross amount:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.ChildcareNursery
                            Me.lblValue1.Text = "Gross amount:"
                            Me.lblValue2.Text = "Amount made good:"

                        ' A new car cannot be saved from this screen. Next replaces Save, and the
                        ' values and stop checkbox are hidden.
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.CarNew
                            'Show only Details is required to save at this point
                            Me.btnSave.Visible = False
                            Me.btnNext.Visible = True
                            ' Next takes Save's place in the footer so the main action stays in
                            ' the same position.
                            Me.btnNext.Location = Me.btnSave.Location
                            'Hide the entire value container
                            Me.lblValue1.Visible = False
                            Me.txtValue1.Visible = False
                            Me.lblValue2.Visible = False
                            Me.txtValue2.Visible = False
                            Me.lblStopPayrollingBenefit.Visible = False
                            Me.chkStopPayrollingBenefit.Visible = False

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.CarUsed
                            Me.lblValue1.Text = "Cash equivalent:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.GuaranteeAsset
                            Me.lblValue1.Text = "Cost/Market value:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.LoanCheaper
                            Me.lblValue1.Text = "Excess:"
                            ' This type uses only Value1, and the calculation ignores Value2 for
                            ' it too.
                            Me.lblValue2.Visible = False
                            Me.txtValue2.Visible = False

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.MobileTelephone
                            Me.lblValue1.Text = "Cost:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.Other
                            Me.txtDescription.Enabled = True

                            Me.lblValue1.Text = "Annual value:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.ParkingPlace
                            Me.txtDescription.Enabled = True

                            Me.lblValue1.Text = "Cost:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.PaymentOnBehalf
                            Me.txtDescription.Enabled = True

                            Me.lblValue1.Text = "Cost:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.PrivateTaxPaidbyEE
                            Me.lblValue1.Text = "Director Tax:"
                            ' This type uses only Value1, and the calculation ignores Value2 for
                            ' it too.
                            Me.lblValue2.Visible = False
                            Me.txtValue2.Visible = False

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.RelocationExpense
                            Me.lblValue1.Text = "Cost:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.SubsidisedMeal
                            Me.lblValue1.Text = "Cost:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.Representative
                            Me.lblValue1.Text = "Cost:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.Travel
                            Me.lblValue1.Text = "Cost:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.TravelSubsistence
                            Me.lblValue1.Text = "Cost:"
                            Me.lblValue2.Text = "Amount made good:"

                        Case GalneRen.Payroll.Enums.BenefitsInKindType.VoucherCredit
                            Me.lblValue1.Text = "Cost:"
                            Me.lblValue2.Text = "Amount made good:"
                    End Select
                End If
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnOK
    End Function

    ''' <summary>
    ''' Calculate the annual taxable benefit based on a given benefit in kind and value 1&2.
    ''' </summary>
    ''' <returns></returns>
    ''' <history>
    ''' 10-05-2018  Initial
    ''' </history>
    Private Function CalculateAnnualTaxableBenefit() As Double
        ' The result is whatever had been computed when an error was caught, which is 0 if the
        ' error came before assignment.
        Dim blnOK As Boolean = True
        Dim dblAnnualTaxableBenefit As Double = 0
        Dim dblValue1 As Double = 0
        Dim dblValue2 As Double = 0
        Dim enmBenefitInKindType As GalneRen.Payroll.Enums.BenefitsInKindType
        Dim lngSelectedValue As Integer

        Try
            'Make sure Dropdown has a value
            If Not Me.cboBenefitInKindType.SelectedValue Is Nothing Then
                'Only when its Selected Index is Changed by DropDownList
                If TypeOf Me.cboBenefitInKindType.SelectedValue Is String Then
                    ' CType to the enum does not check the number. An unknown value matches no
                    ' Case and returns 0.
                    lngSelectedValue = CInt(Me.cboBenefitInKindType.SelectedValue)
                    enmBenefitInKindType = CType(lngSelectedValue, GalneRen.Payroll.Enums.BenefitsInKindType)
                    ' An empty or blank box counts as 0, as it does when the record is saved.
                    If Me.txtValue1.Text.Trim.Length > 0 Then
                        dblValue1 = CDbl(Me.txtValue1.Text)
                    End If
                    If Me.txtValue2.Text.Trim.Length > 0 Then
                        dblValue2 = CDbl(Me.txtValue2.Text)
                    End If
                    'Calculate the Annualtaxablebenefit based on benefitinkindtype value.
                    Select Case enmBenefitInKindType
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.Accommodation
                            'MarketValue – contribution - £75,000 characteristics
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.AssetLoaned
                            'Tax + NICs
                            dblAnnualTaxableBenefit = dblValue1
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.CarFuel
                            'Gross receipt less amount made good to the Company
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.ChildcareNursery
                            'Gross amount less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.CarNew
                            'All cars/vans taxed on list price less any contributions
                            dblAnnualTaxableBenefit = 0
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.CarUsed
                            'Cash equivalent less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.GuaranteeAsset
                            'Value less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.LoanCheaper
                            'Excess not made good to the company
                            dblAnnualTaxableBenefit = dblValue1
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.MobileTelephone
                            'Cost less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.Other
                            'Market Value less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.ParkingPlace
                            'Cost of parking in or near place of work or residence less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.PaymentOnBehalf
                            'Costs less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.PrivateTaxPaidbyEE
                            'Grossed up cost of all tax not deducted from salary in year
                            dblAnnualTaxableBenefit = dblValue1
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.RelocationExpense
                            'Cost less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.SubsidisedMeal
                            'Cost less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.Representative
                            'Cost less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.Travel
                            'Cost less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.TravelSubsistence
                            'Cost less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.VoucherCredit
                            'Cost less amount made good
                            dblAnnualTaxableBenefit = dblValue1 - dblValue2
                    End Select
                End If
            End If

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return dblAnnualTaxableBenefit
    End Function

    ''' <summary>
    ''' Disables the unused controls
    ''' </summary>
    Private Function EnableControls() As Object
        Dim blnOK As Boolean = True
        Try
            ' The notification panel starts hidden and is shown by the notification object after a
            ' save.
            Me.pnlNotification.Visible = False
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnOK
    End Function

    ''' <summary>
    ''' Shows next screen according to the Benefit In Kind.
    ''' </summary>
    ''' <history>
    ''' 11-05-2018  Initial
    ''' </history>
    ''' <remarks></remarks>
    Private Function NextScreen() As Object
        Dim blnOK As Boolean = True
        Dim enmBenefitInKindType As GalneRen.Payroll.Enums.BenefitsInKindType
        Dim lngSelectedValue As Integer
        Try
            'Present Screen according to the Benefit In Kind.
            'Make sure Dropdown has a value
            If Not Me.cboBenefitInKindType.SelectedValue Is Nothing Then
                'Only when its Selected Index is Changed by DropDownList
                If TypeOf Me.cboBenefitInKindType.SelectedValue Is String Then
                    Me.btnSave.Visible = True
                    Me.btnNext.Visible = False
                    lngSelectedValue = CInt(Me.cboBenefitInKindType.SelectedValue)
                    enmBenefitInKindType = CType(lngSelectedValue, GalneRen.Payroll.Enums.BenefitsInKindType)
                    Select Case enmBenefitInKindType
                        Case GalneRen.Payroll.Enums.BenefitsInKindType.CarNew
                            'Forward Person to Select Car
                            Dim objBenefitInKindCar As New frmBenefitInKindCar
                            With objBenefitInKindCar
                                ' The car screen gets the same employee this form was opened for.
                                .PKEmployee = mlngPKEmployee
                                ' A new benefit passes 0 here, so the car screen receives no
                                ' existing record.
                                .PKEmployeeBenefitInKind = mlngPKEmployeeBenefitInKind
                                .ShowDialog()
                            End With
                    End Select
                End If
            End If
            ' The form closes whether or not the car screen was shown, and only after that dialog
            ' returns.
            Me.Close()
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return blnOK
    End Function

#End Region

    Private Sub txtValue1_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue1.KeyPress

    End Sub

    Private Sub txtValue1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtValue1.TextChanged

    End Sub
End Class
