' Lets a user view, add, edit and delete the company cars recorded against one employee, then
' keeps that employee's type 6 benefit-in-kind total in step with the cars' cash equivalents. On
' load, Populate fills the fuel-type and registration combos and shows the employee's first car
' row. Picking a registration in the combo loads that car into the controls. Save copies the
' controls into the shared row field mdrEmployeeCarBenefitInKind, decides whether the RTI flag
' must be set by comparing against a snapshot, and writes the row through
' clsEmployeeCarBenefitInKind. SaveEmployeeBenefitInKind then rewrites the type 6 total; it also
' runs on Close and in FormClosing. The field mlngPKEmployeeCarBenefitInKind (0 for a new car)
' chooses between insert and update and gates deletion, and PKEmployee must be set before the form
' loads because Populate reads it.
Imports BRASAVEL
Imports NORMEVEX
Imports NORMEVEX.Design
Imports DORVAVO.Datasets.Standard
Imports GalneRen.Generic.Constants

''' <summary>
''' Callers set PKEmployee before showing the form. PKEmployeeBenefitInKind is read only by
''' DeleteCar, and only when the last car is removed, so it matters only if that benefit row should
''' be deleted too.
''' </summary>
Public Class frmBenefitInKindCar

    ''' <summary>
    ''' False while Populate fills the combos, so cboRegistrationNumber_SelectedIndexChanged does
    ''' not load a car during the fill.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mlngPKEmployee As Integer
    ''' <summary>
    ''' PK of the car shown in the controls. Zero or less makes Save create a new row and makes
    ''' DeleteCar do nothing. Populate, AddCar and the registration combo all overwrite it.
    ''' </summary>
    Private mlngPKEmployeeCarBenefitInKind As Integer
    ''' <summary>
    ''' Exposed through PKEmployeeBenefitInKind and used only in DeleteCar, to remove the employee's
    ''' benefit-in-kind row once no car is left.
    ''' </summary>
    Private mlngPKEmployeeBenefitInKind As Integer
    ''' <summary>
    ''' Receives all car rows for the employee in Populate. Save also uses it as the factory for a
    ''' new row when there is no current PK.
    ''' </summary>
    Private mdtEmployeeCarBenefitInKind As New dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable
    ''' <summary>
    ''' Row currently bound to the controls. It can come from mdtEmployeeCarBenefitInKind, from the
    ''' local table in PopulateCarBenefitInKind, or from NewRow in Save, so the table that owns it
    ''' varies.
    ''' </summary>
    Private mdrEmployeeCarBenefitInKind As dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow

#Region "Properties"

    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal value As Boolean)
            mblnPopulated = value
        End Set
    End Property

    Public Property PKEmployee() As Integer
        Get
            Return mlngPKEmployee
        End Get
        Set(ByVal value As Integer)
            mlngPKEmployee = value
        End Set
    End Property

    Public Property PKEmployeeCarBenefitInKind() As Integer
        Get
            Return mlngPKEmployeeCarBenefitInKind
        End Get
        Set(ByVal value As Integer)
            mlngPKEmployeeCarBenefitInKind = value
        End Set
    End Property

    Public Property PKEmployeeBenefitInKind() As Integer
        Get
            Return mlngPKEmployeeBenefitInKind
        End Get
        Set(ByVal value As Integer)
            mlngPKEmployeeBenefitInKind = value
        End Set
    End Property

#End Region

#Region "Form events"

    ''' <summary>
    ''' Refreshes the employee's type 6 total whatever way the form is closed. An exception is only
    ''' displayed and does not cancel the close.
    ''' </summary>
    Private Sub frmBenefitInKindCar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            SaveEmployeeBenefitInKind()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub frmBenefitInKindCar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objDesign As New clsDesign
        ' The dirty handler watches controls against the footer panel.
        Dim objDirtyHandler As New clsDirtyHandler(pnlFooter)
        Dim objException As Exception

        Try
            objDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Initialise()
            ' SetDirtyHandler runs after Initialise, so the values written into controls while
            ' populating are already in place when the handler is attached.
            objDirtyHandler.SetDirtyHandler(Me)
        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

    End Sub

    ''' <summary>
    ''' Always returns True. Failures are shown through gobjMessage rather than returned. This runs
    ''' the fill, then the panel reset, then wires the extra date validators.
    ''' </summary>
    Private Function Initialise()

        Dim blnSuccess As Boolean = True
        Dim objException As Exception

        Try
            DisplayFormIcon(Me)
            Populate()
            EnableControls()

            ' These handlers are added after the ones wired by Handles clauses, so each of these
            ' date boxes runs both checks. The generic IsValidDate check runs after the
            ' field-specific one, and either can set Cancel and keep focus in the box.
            AddHandler Me.mecDateFirstRegistered.Validating, AddressOf ValidDateEvent
            AddHandler Me.mecAvailableFrom.Validating, AddressOf ValidDateEvent
            AddHandler Me.mecAvailableTo.Validating, AddressOf ValidDateEvent
            AddHandler Me.mecDateFreeFuelProvided.Validating, AddressOf ValidDateEvent
            AddHandler Me.mecDateFreeFuelWithdrawn.Validating, AddressOf ValidDateEvent

        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Reloads the combos and the first car for mlngPKEmployee. DeleteCar calls it again after a
    ''' delete, which is how the current PK ends up 0 once the last car is gone.
    ''' </summary>
    Private Function Populate()

        Dim blnSuccess As Boolean = True
        Dim objclsComboBox As New clsComboBox
        Dim objclsEmployeeCarBenefitInKind As New clsEmployeeCarBenefitInKind

        Try
            ' If anything below throws, this stays False, and later registration combo changes no
            ' longer load a car until Populate succeeds.
            Populated = False

            objclsComboBox.cboControl = cboFuelType
            objclsComboBox.PopulateFuelType(objclsComboBox, True)

            objclsComboBox.cboControl = cboRegistrationNumber
            objclsComboBox.PopulateCarRegistrations(objclsComboBox, mlngPKEmployee)

            ' Clearing first means that after a delete, Rows(0) is the first row of the fresh
            ' fetch and not a stale row from the earlier load.
            mdtEmployeeCarBenefitInKind.Clear()
            If objclsEmployeeCarBenefitInKind.GetRowsByFKEmployee(mlngPKEmployee, mdtEmployeeCarBenefitInKind) Then
                ' The first fetched row only supplies the PK. PopulateCarBenefitInKind fetches
                ' that row again into its own table and replaces mdrEmployeeCarBenefitInKind.
                mdrEmployeeCarBenefitInKind = mdtEmployeeCarBenefitInKind.Rows(0)
                mlngPKEmployeeCarBenefitInKind = mdrEmployeeCarBenefitInKind.lngPKEmployeeCarBenefitInKind
                PopulateCarBenefitInKind(mlngPKEmployeeCarBenefitInKind)
            Else
                ' No cars: a PK of 0 makes the next Save insert. "All other" is the default fuel
                ' type text, also used by AddCar and DeleteCar.
                mlngPKEmployeeCarBenefitInKind = 0
                cboFuelType.Text = "All other"
            End If

            Populated = True
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Loads one car by PK into a local table and copies its columns into the controls. If the
    ''' fetch finds nothing, the controls and the current row keep their previous values, although
    ''' the caller has already changed the PK field.
    ''' </summary>
    Private Function PopulateCarBenefitInKind(ByVal vlngPKEmployeeCarBenefitInKind As Integer)

        Dim blnSuccess As Boolean = True
        Dim objclsEmployeeCarBenefitInKind As New clsEmployeeCarBenefitInKind
        Dim ef As New GalneRen.Payroll.EnumConversion.clsEnumConversion
        Dim strReturn As String = ""
        Dim strString As String = ""
        Dim dtl As New dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable
        Dim objException As Exception

        Try
            If objclsEmployeeCarBenefitInKind.GetEmployeeCarBenefitInKindRow(vlngPKEmployeeCarBenefitInKind, dtl) Then
                mdrEmployeeCarBenefitInKind = dtl.Rows(0)
                txtMakeandModel.Text = mdrEmployeeCarBenefitInKind.strMakeAndModel
                txtRegistrationNumber.Text = mdrEmployeeCarBenefitInKind.strRegistrationNumber

                ' A column holding the default date value means "no date". The mask is removed,
                ' the text cleared and the mask restored, leaving a blank masked box. Save maps
                ' that blank text, detected by DateEmpty(), back to the same default value, so an
                ' unset date round-trips unchanged.
                If mdrEmployeeCarBenefitInKind.dtmRegistrationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    mecDateFirstRegistered.Mask = ""
                    mecDateFirstRegistered.Text = ""
                    mecDateFirstRegistered.Mask = DateMask()
                Else
                    mecDateFirstRegistered.Text = FormatString(mdrEmployeeCarBenefitInKind.dtmRegistrationDate, DateFormat)
                End If

                ' Numbers are converted to text implicitly, using the current culture's
                ' formatting.
                txtCO2EmissionsFigure.Text = mdrEmployeeCarBenefitInKind.dblCO2Emissions

                If mdrEmployeeCarBenefitInKind.blnNoApprovedCO2EmissionsFigure Then
                    chkNoApprovedCO2EmissionsFigure.Checked = True
                Else
                    chkNoApprovedCO2EmissionsFigure.Checked = False
                End If

                ' Stored as an integer; a stored 0 displays as "0" and is not blanked.
                txtEngineSize.Text = mdrEmployeeCarBenefitInKind.lngEngineSize

                ' The stored integer is cast to the fuel-type enum and turned into display text.
                ' If the conversion returns False, the combo keeps whatever text it already had.
                If ef.GetBenefitInKindFuelTypeConstantFromEnum(CType(mdrEmployeeCarBenefitInKind.lngenmFuelOrPowerType, GalneRen.Payroll.Enums.BenefitsInKindFuelType), strReturn) Then
                    cboFuelType.Text = strReturn
                End If

                If mdrEmployeeCarBenefitInKind.dtmAvailableFrom = clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    mecAvailableFrom.Mask = ""
                    mecAvailableFrom.Text = ""
                    mecAvailableFrom.Mask = DateMask()
                Else
                    mecAvailableFrom.Text = FormatString(mdrEmployeeCarBenefitInKind.dtmAvailableFrom, DateFormat)
                End If

                If mdrEmployeeCarBenefitInKind.dtmAvailableTo = clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    mecAvailableTo.Mask = ""
                    mecAvailableTo.Text = ""
                    mecAvailableTo.Mask = DateMask()
                Else
                    mecAvailableTo.Text = FormatString(mdrEmployeeCarBenefitInKind.dtmAvailableTo, DateFormat)
                End If

                ' The format gives at least one integer digit, exactly two decimals and no group
                ' separators. For example, 18500.5 shows as "18500.50", 0 shows as "0.00" and
                ' 0.456 shows as "0.46".
                txtListPrice.Text = mdrEmployeeCarBenefitInKind.dblListPrice.ToString("################0.00")
                txtAccessories.Text = mdrEmployeeCarBenefitInKind.dblAccessoriesPrice.ToString("################0.00")
                txtCapitalContributions.Text = mdrEmployeeCarBenefitInKind.dblCapitalContributions.ToString("################0.00")
                txtPaymentForPrivateUse.Text = mdrEmployeeCarBenefitInKind.dblAmountPaidForPrivateUse.ToString("################0.00")
                txtCapitalContributions.Text = mdrEmployeeCarBenefitInKind.dblCapitalContributions.ToString("################0.00")

                If mdrEmployeeCarBenefitInKind.dtmDateFreeFuelProvided = clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    mecDateFreeFuelProvided.Mask = ""
                    mecDateFreeFuelProvided.Text = ""
                    mecDateFreeFuelProvided.Mask = DateMask()
                Else
                    mecDateFreeFuelProvided.Text = FormatString(mdrEmployeeCarBenefitInKind.dtmDateFreeFuelProvided, DateFormat)
                End If


                ' Same blank-or-format rule as the other four date boxes.
                If mdrEmployeeCarBenefitInKind.dtmDateFreeFuelWithdrawn = clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    mecDateFreeFuelWithdrawn.Mask = ""
                    mecDateFreeFuelWithdrawn.Text = ""
                    mecDateFreeFuelWithdrawn.Mask = DateMask()
                Else
                    mecDateFreeFuelWithdrawn.Text = FormatString(mdrEmployeeCarBenefitInKind.dtmDateFreeFuelWithdrawn, DateFormat)
                End If

                If mdrEmployeeCarBenefitInKind.blnFreeFuelReinstated Then
                    chkFreeFuelReinstated.Checked = True
                Else
                    chkFreeFuelReinstated.Checked = False
                End If

                ' Cash equivalents are shown as stored. Nothing in this form calculates them.
                txtCashEquivalentOfCar.Text = mdrEmployeeCarBenefitInKind.dblCashEquivalentOfCar.ToString("################0.00")
                txtCashEquivalentOfFuel.Text = mdrEmployeeCarBenefitInKind.dblCashEquivalentOfFuel.ToString("################0.00")

            End If

        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Hides the notification panel so that no message is shown from an earlier action. Always
    ''' returns True.
    ''' </summary>
    Private Function EnableControls()

        Dim blnSuccess As Boolean = True
        Dim objException As Exception

        Try
            pnlNotification.Visible = False
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess

    End Function

#Region "Main Panel"

    Private Sub pnlMain_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlMain.Paint

    End Sub

    Private Sub txtPaymentForPrivateUse_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaymentForPrivateUse.TextChanged

    End Sub

#End Region

#End Region

#Region "Panel Footer"

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Save()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the panel, copies every control into the current row, works out the RTI flag,
    ''' saves the row, and on success refreshes the type 6 total and disposes the form. Any
    ''' exception, including a failed number or date conversion, is shown and nothing is saved.
    ''' </summary>
    Private Function Save()
        Dim blnSuccess As Boolean = True
        Dim blnDatabaseRTIFieldsUpdated As Boolean
        Dim objclsEmployeeCarBenefitInKind As New clsEmployeeCarBenefitInKind
        Dim objDesign As New Design.clsDesign
        Dim lngPK As Integer
        Dim drlDatabase As dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow
        Dim objException As Exception

        Dim lstMessages As New List(Of clsBLLMessage)

        Dim objclsNotificationPanel As New clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, pnlMain)

        'Benefit in kind
        Dim objclsEmployeeBenefitInKind As New clsEmployeeBenefitInKind
        Dim dltBenefitInKind As New dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable
        Dim drw As dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow

        Dim dtlEmployeeCarBenefitInKind As New dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable
        Dim dblCashEquivalentOfCar As Double

        Try
            ' New car: the row is created from the table's schema but not added to it, and it is
            ' flagged as RTI-updated from the start. Existing car: ImportRow copies the row as
            ' loaded into a separate table before any control values are written. That gives
            ' CarRowHasChanged an untouched original to compare against.
            If mlngPKEmployeeCarBenefitInKind <= 0 Then
                'Create new
                mdrEmployeeCarBenefitInKind = mdtEmployeeCarBenefitInKind.NewRow
                mdrEmployeeCarBenefitInKind.blnRTIFieldsUpdated = True
            Else
                'Get from database for comparing on return from save
                dtlEmployeeCarBenefitInKind.ImportRow(mdrEmployeeCarBenefitInKind)
                ' The snapshot was taken first, so it keeps the stored checksum and flag. The live
                ' row starts with a blank checksum and a False flag, and the flag is set again
                ' below only if warranted.
                mdrEmployeeCarBenefitInKind.strCheckSum = ""
                mdrEmployeeCarBenefitInKind.blnRTIFieldsUpdated = False
            End If

            ' When validation fails, the row is not filled or saved. The checksum and flag changes
            ' made just above remain on the in-memory row.
            If objDesign.ValidateControl(pnlMain) Then
                With mdrEmployeeCarBenefitInKind
                    If mlngPKEmployeeCarBenefitInKind > 0 Then
                        ' An existing row keeps its own employee key. Only a new row takes the
                        ' form's PKEmployee.
                        .lngFKEmployee = mdrEmployeeCarBenefitInKind.lngFKEmployee
                    Else
                        .lngFKEmployee = mlngPKEmployee
                    End If
                    .strMakeAndModel = txtMakeandModel.Text
                    .strRegistrationNumber = txtRegistrationNumber.Text

                    ' Masked date text is assigned straight to a Date column, so it is converted
                    ' with the current culture. Blank text becomes the default date value,
                    ' matching how PopulateCarBenefitInKind displays it.
                    If mecDateFirstRegistered.Text = DateEmpty() Then
                        .dtmRegistrationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE
                    Else
                        .dtmRegistrationDate = mecDateFirstRegistered.Text
                    End If

                    If txtCO2EmissionsFigure.Text.Trim.Length = 0 Then
                        .dblCO2Emissions = 0
                    Else
                        .dblCO2Emissions = Convert.ToDouble(txtCO2EmissionsFigure.Text)
                    End If

                    If chkNoApprovedCO2EmissionsFigure.Checked Then
                        .blnNoApprovedCO2EmissionsFigure = True
                    Else
                        .blnNoApprovedCO2EmissionsFigure = False
                    End If

                    ' A blank engine size sets 0, as the other numeric fields do.
                    If txtEngineSize.Text.Trim.Length > 0 Then
                        .lngEngineSize = Convert.ToInt32(txtEngineSize.Text)
                    Else
                        .lngEngineSize = 0
                    End If

                    ' Reads SelectedValue, while the loaders set Text, so the fuel type saved
                    ' depends on that text having selected a matching item. CType of Nothing to
                    ' Integer gives 0.
                    .lngenmFuelOrPowerType = CType(cboFuelType.SelectedValue, Integer)

                    If mecAvailableFrom.Text = DateEmpty() Then
                        .dtmAvailableFrom = clsDefaultColumnValues.dtm_DEFAULT_VALUE
                    Else
                        .dtmAvailableFrom = mecAvailableFrom.Text
                    End If

                    If mecAvailableTo.Text = DateEmpty() Then
                        .dtmAvailableTo = clsDefaultColumnValues.dtm_DEFAULT_VALUE
                    Else
                        .dtmAvailableTo = mecAvailableTo.Text
                    End If

                    If txtListPrice.Text.Trim.Length = 0 Then
                        .dblListPrice = 0
                    Else
                        .dblListPrice = Convert.ToDouble(txtListPrice.Text)
                    End If

                    If txtAccessories.Text.Trim.Length = 0 Then
                        .dblAccessoriesPrice = 0
                    Else
                        .dblAccessoriesPrice = Convert.ToDouble(txtAccessories.Text)
                    End If

                    If txtCapitalContributions.Text.Trim.Length = 0 Then
                        .dblCapitalContributions = 0
                    Else
                        .dblCapitalContributions = Convert.ToDouble(txtCapitalContributions.Text)
                    End If

                    If txtPaymentForPrivateUse.Text.Trim.Length = 0 Then
                        .dblAmountPaidForPrivateUse = 0
                    Else
                        .dblAmountPaidForPrivateUse = Convert.ToDouble(txtPaymentForPrivateUse.Text)
                    End If

                    If mecDateFreeFuelProvided.Text = DateEmpty() Then
                        .dtmDateFreeFuelProvided = clsDefaultColumnValues.dtm_DEFAULT_VALUE
                    Else
                        .dtmDateFreeFuelProvided = mecDateFreeFuelProvided.Text
                    End If

                    If mecDateFreeFuelWithdrawn.Text = DateEmpty() Then
                        .dtmDateFreeFuelWithdrawn = clsDefaultColumnValues.dtm_DEFAULT_VALUE
                    Else
                        .dtmDateFreeFuelWithdrawn = mecDateFreeFuelWithdrawn.Text
                    End If

                    If chkFreeFuelReinstated.Checked Then
                        .blnFreeFuelReinstated = True
                    Else
                        .blnFreeFuelReinstated = False
                    End If

                    If txtCashEquivalentOfCar.Text.Trim.Length = 0 Then
                        .dblCashEquivalentOfCar = 0
                    Else
                        .dblCashEquivalentOfCar = Convert.ToDouble(txtCashEquivalentOfCar.Text)
                    End If

                    If txtCashEquivalentOfFuel.Text.Trim.Length = 0 Then
                        .dblCashEquivalentOfFuel = 0
                    Else
                        .dblCashEquivalentOfFuel = Convert.ToDouble(txtCashEquivalentOfFuel.Text)
                    End If

                    ' The created time is stamped only for a new row, while the modified time is
                    ' stamped on every save.
                    If mlngPKEmployeeCarBenefitInKind <= 0 Then
                        .dtmCreated = Now
                    End If
                    .dtmModified = Now

                End With

                'Check whether the RTI fields changed
                'If the RTI fields haven't been updated see if they need updating
                If Not mdrEmployeeCarBenefitInKind.blnRTIFieldsUpdated Then
                    ' The flag is set when the loaded row already had it set, or when one of the
                    ' fields compared in CarRowHasChanged differs. Otherwise, editing only the
                    ' registration number, registration date, engine size, accessories, capital
                    ' contributions, payment for private use or free fuel reinstated does not set it.
                    If CType(dtlEmployeeCarBenefitInKind.Rows(0), dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow).blnRTIFieldsUpdated OrElse CarRowHasChanged(dtlEmployeeCarBenefitInKind.Rows(0), mdrEmployeeCarBenefitInKind) Then
                        mdrEmployeeCarBenefitInKind.blnRTIFieldsUpdated = True
                    End If
                End If

                ' On success the notification is shown, the type 6 total is recalculated from the
                ' saved rows, and the form is disposed. On failure the form stays open with the
                ' returned messages shown.
                If objclsEmployeeCarBenefitInKind.SaveRow(mdrEmployeeCarBenefitInKind, lngPK, lstMessages) Then
                    objclsNotificationPanel.Show("Successfully Saved", lstMessages)

                    SaveEmployeeBenefitInKind()
                    Dispose()

                Else
                    objclsNotificationPanel.Show("An error has occured", lstMessages)
                    objclsNotificationPanel = Nothing
                End If

            Else
                'DoNothing - error message displayed by objDesign.ValidateControl
            End If

        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Returns True when any of ten RTI-relevant columns differ. Doubles and dates are compared
    ''' exactly. For example, a list price of 20000 against 20000.01 counts as a change. VB's And
    ''' does not short-circuit, so every comparison still runs, and the guard only keeps the result
    ''' True once it is set. If an exception occurs, the result found so far is returned.
    ''' </summary>
    Private Function CarRowHasChanged(ByVal vdrOriginal As dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow, ByVal vdrNew As dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow) As Boolean

        Dim blnHasChanged As Boolean = False
        Dim objException As Exception

        Try
            If vdrOriginal.strMakeAndModel <> vdrNew.strMakeAndModel Then
                blnHasChanged = True
            End If

            If Not blnHasChanged And vdrOriginal.dblCO2Emissions <> vdrNew.dblCO2Emissions Then
                blnHasChanged = True
            End If

            If Not blnHasChanged And vdrOriginal.lngenmFuelOrPowerType <> vdrNew.lngenmFuelOrPowerType Then
                blnHasChanged = True
            End If

            If Not blnHasChanged And vdrOriginal.dblListPrice <> vdrNew.dblListPrice Then
                blnHasChanged = True
            End If

            If Not blnHasChanged And vdrOriginal.dtmAvailableFrom <> vdrNew.dtmAvailableFrom Then
                blnHasChanged = True
            End If

            If Not blnHasChanged And vdrOriginal.dblCashEquivalentOfCar <> vdrNew.dblCashEquivalentOfCar Then
                blnHasChanged = True
            End If

            If Not blnHasChanged And vdrOriginal.dtmAvailableTo <> vdrNew.dtmAvailableTo Then
                blnHasChanged = True
            End If

            If Not blnHasChanged And vdrOriginal.dtmDateFreeFuelProvided <> vdrNew.dtmDateFreeFuelProvided Then
                blnHasChanged = True
            End If

            If Not blnHasChanged And vdrOriginal.dtmDateFreeFuelWithdrawn <> vdrNew.dtmDateFreeFuelWithdrawn Then
                blnHasChanged = True
            End If

            If Not blnHasChanged And vdrOriginal.dblCashEquivalentOfFuel <> vdrNew.dblCashEquivalentOfFuel Then
                blnHasChanged = True
            End If

        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnHasChanged

    End Function

    ''' <summary>
    ''' Writes the summed car and fuel cash equivalents into the employee's benefit-in-kind row of
    ''' type 6. A failed SaveRow is reported in a message box.
    ''' </summary>
    Private Function SaveEmployeeBenefitInKind()

        Dim blnSuccess As Boolean = True
        Dim blnRecordExists As Boolean = False
        Dim dblCashEquivalentOfCar As Double
        Dim drwBenefitInKind As dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow
        Dim objException As Exception
        Dim lngPK As Integer
        Dim lstMessages As New List(Of clsBLLMessage)
        Dim objDesign As New clsDesign
        Dim objCarBenefitInKind As New clsEmployeeCarBenefitInKind
        Dim objclsNotificationPanel As New clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, pnlMain)
        Dim objBenefitInKind As New clsEmployeeBenefitInKind
        Dim dltBenefitInKind As New dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable
        Dim dltEmployeeCarBenefitInKind As New dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable

        Try

            dltEmployeeCarBenefitInKind.Clear()

            ' The first call only tests whether the employee has any car rows. The table is then
            ' cleared and reused for the sum call, which writes its total into
            ' dblCashEquivalentOfCar. That one variable therefore carries the combined car and
            ' fuel figure returned by the sum call.
            If objCarBenefitInKind.GetRowsByFKEmployee(Me.PKEmployee, dltEmployeeCarBenefitInKind) Then
                dltEmployeeCarBenefitInKind.Clear()
                objCarBenefitInKind.GetEmployeeCarBenefitInKindSumOfCashEquivalentOfCarAndFuel(Me.PKEmployee, dltEmployeeCarBenefitInKind, dblCashEquivalentOfCar)
                blnRecordExists = True

            Else
                ' With no car rows, the figure is 0. It is written below only if a type 6 row
                ' already exists.
                dblCashEquivalentOfCar = 0

            End If

            'Add or update benefit in kind
            If blnRecordExists Then
                ' Looks for the employee's benefit-in-kind row of type 6. When none exists, one is
                ' built with zero values, an empty description, and 1 January 1800 as the updated
                ' date, and only the annual taxable benefit is set to the summed figure.
                If Not objBenefitInKind.GetEmployeeBenefitInKindByFKEmployeeWherelngenmBenefitInKindTypeEqualsRows(Me.mlngPKEmployee, 6, dltBenefitInKind) Then
                    'Add
                    drwBenefitInKind = dltBenefitInKind.NewRow
                    With drwBenefitInKind
                        .lngFKEmployee = Me.mlngPKEmployee
                        .lngenmBenefitInKindType = 6
                        .dblValue1 = 0
                        .dblValue2 = 0
                        .strBenefitInKindDescription = ""
                        .dtmCreated = Now
                        .dtmUpdated = #1/1/1800#

                        .dblAnnualTaxableBenefit = dblCashEquivalentOfCar
                    End With
                    If Not objBenefitInKind.SaveRow(drwBenefitInKind, lngPK, lstMessages) Then
                        blnSuccess = False
                    End If
                Else
                    'update
                    drwBenefitInKind = dltBenefitInKind.Rows(0)
                    ' Updating an existing row changes only the annual taxable benefit. Every
                    ' other column keeps its stored value.
                    drwBenefitInKind.dblAnnualTaxableBenefit = dblCashEquivalentOfCar
                    If Not objBenefitInKind.SaveRow(drwBenefitInKind, lngPK, lstMessages) Then
                        blnSuccess = False
                    End If
                End If
            ElseIf objBenefitInKind.GetEmployeeBenefitInKindByFKEmployeeWherelngenmBenefitInKindTypeEqualsRows(Me.mlngPKEmployee, 6, dltBenefitInKind) Then
                ' With no cars left, an existing type 6 row has its total set to zero.
                drwBenefitInKind = dltBenefitInKind.Rows(0)
                drwBenefitInKind.dblAnnualTaxableBenefit = dblCashEquivalentOfCar
                If Not objBenefitInKind.SaveRow(drwBenefitInKind, lngPK, lstMessages) Then
                    blnSuccess = False
                End If
            End If

            ' Any failed SaveRow above leads to this one generic dialog. The messages collected in
            ' lstMessages are not displayed.
            If Not blnSuccess Then
                Dim frmMessage As New frmDisplayMessage
                frmMessage.strFormTitle = "Car benefit"
                frmMessage.strMessage = "The employee's car benefit total could not be saved."
                frmMessage.strHyperlink = ""
                frmMessage.ShowDialog()
            End If

        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Refreshes the type 6 total before disposing, so closing without saving still writes the
    ''' total from the rows already in the database.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Try
            SaveEmployeeBenefitInKind()
            Dispose()

        Catch objException As Exception

            gobjMessage.DisplayExceptionError(objException)
        End Try

    End Sub

#End Region

#Region "Select car panel"

    ''' <summary>
    ''' Ignored while Populate is filling combos. The selected value is taken as the car's PK and
    ''' converted implicitly to Integer.
    ''' </summary>
    Private Sub cboRegistrationNumber_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRegistrationNumber.SelectedIndexChanged

        Try
            If Populated Then
                mlngPKEmployeeCarBenefitInKind = cboRegistrationNumber.SelectedValue
                PopulateCarBenefitInKind(mlngPKEmployeeCarBenefitInKind)
            End If

        Catch objException As Exception
            gobjMessage.DisplayExceptionError(objException)
        End Try
    End Sub

    Private Sub btnAddCar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCar.Click
        Try
            AddCar()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Setting the PK to 0 makes the next Save insert a new row, even though
    ''' mdrEmployeeCarBenefitInKind still refers to the previous car. Save replaces that reference
    ''' with NewRow.
    ''' </summary>
    Private Function AddCar()

        Dim objDesign As New Design.clsDesign
        Dim blnSuccess As Boolean = True

        Try
            mlngPKEmployeeCarBenefitInKind = 0
            objDesign.ClearControls(pnlMain)
            cboFuelType.Text = "All other"
            txtRegistrationNumber.Focus()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess

    End Function

    Private Sub mecAvailableFrom_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecAvailableFrom.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Validates the "available from" date. A False result cancels validation and keeps focus in
    ''' the box. ValidDateEvent also runs for this control.
    ''' </summary>
    Private Sub mecAvailableFrom_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecAvailableFrom.Validating


        If Not ValidateAvailableFromDate(mecAvailableFrom.Text) Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Shared by the five masked date boxes wired in Initialise. If the sender is not a
    ''' MaskedTextBox, the cast throws, the error is displayed, and Cancel stays False.
    ''' </summary>
    Private Sub ValidDateEvent(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim strDate As String = CType(sender, MaskedTextBox).Text
        Dim objException As Exception

        Try
            If Not IsValidDate(strDate) Then
                e.Cancel = True
            End If
        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try
    End Sub

    Private Sub btnDeleteCar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCar.Click
        Try
            DeleteCar()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only on a saved car. It refuses the delete when the RTI log holds any row for this car.
    ''' Otherwise it deletes the car and reloads through Populate, which leaves the PK at the first
    ''' remaining car or at 0.
    ''' </summary>
    Private Function DeleteCar()

        Dim blnSuccess As Boolean = True
        Dim dtlRTILogToEmployeeCarBenefitInKind As New dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable
        Dim frmMessage As New frmDisplayMessage

        Dim objDesign As New Design.clsDesign
        Dim objclsEmployeeBenefitInKind As New clsEmployeeBenefitInKind
        Dim objclsEmployeeCarBenefitInKind As New clsEmployeeCarBenefitInKind
        Dim objclsRTILogToEmployeeCarBenefitInKind As New clsRTILogToEmployeeCarBenefitInKind

        Try
            ' For an unsaved new car (PK 0), the button does nothing.
            If mlngPKEmployeeCarBenefitInKind > 0 Then
                'first check that this car hasn't been submitted in an RTI return
                If Not objclsRTILogToEmployeeCarBenefitInKind.GetRowsByFKEmployeeCarBenefitInKind(mlngPKEmployeeCarBenefitInKind, dtlRTILogToEmployeeCarBenefitInKind) Then
                    'car hasn't been submitted.

                    If mlngPKEmployeeCarBenefitInKind > 0 Then
                        objclsEmployeeCarBenefitInKind.DeleteEmployeeCarBenefitInKindRow(mlngPKEmployeeCarBenefitInKind)
                        Populate()

                    End If

                    'see if this was the only, and last car that this employee has

                    If mlngPKEmployeeCarBenefitInKind = 0 Then
                        objDesign.ClearControls(pnlMain)
                        cboFuelType.Text = "All other"

                        If PKEmployeeBenefitInKind > 0 Then
                            objclsEmployeeBenefitInKind.DeleteEmployeeBenefitInKindRow(mlngPKEmployeeBenefitInKind)
                        End If

                    End If

                Else
                    frmMessage.strFormTitle = "Car validation"
                    frmMessage.strMessage = "This car can not be deleted because it has been submitted in an RTI FPS submission."
                    frmMessage.strHyperlink = ""
                    frmMessage.ShowDialog()

                End If

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnSuccess

    End Function

    Private Sub lnkNotificationDetails_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNotificationDetails.LinkClicked


    End Sub

    Private Sub mecDateFirstRegistered_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecDateFirstRegistered.MaskInputRejected

    End Sub

    Private Sub mecDateFirstRegistered_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecDateFirstRegistered.Validating


        If Not ValidateRegistrationDate(mecDateFirstRegistered.Text) Then
            e.Cancel = True
        End If

    End Sub

#End Region

#Region "Validation "

    ''' <summary>
    ''' Blank input is accepted. A masked date whose text is only spaces and slashes, such as "  /
    ''' /    ", trims to "/  /". Otherwise the text must pass IsDateTime and then the business rule
    ''' in ValidRegistrationDate, and the first message collected is shown. If the validator returns
    ''' False without adding a message, lstMessage(0) throws, the Catch block shows that error, and
    ''' False is still returned.
    ''' </summary>
    Private Function ValidateRegistrationDate(ByVal vstrDateFirstRegistered As String) As Boolean

        Dim blnSuccess As Boolean = True

        Dim lstMessage As New List(Of GalneRen.Generic.clsMessage)
        Dim objEmployeeCarBenefitInKindValidate As clsEmployeeCarBenefitInKindValidate
        Dim msg As New GalneRen.Generic.clsMessage
        Dim strDate As String = ""
        Dim frmMessage As New frmDisplayMessage

        Dim objException As Exception

        Try

            'date check
            If vstrDateFirstRegistered.Trim <> "/  /" Then

                ' The text is converted to Date with CType only after IsDateTime accepts it, so
                ' unparseable input gets the local "Invalid date." message and not an exception.
                If GalneRen.Generic.clsDate.IsDateTime(vstrDateFirstRegistered, "01/01/1800") Then

                    objEmployeeCarBenefitInKindValidate = New clsEmployeeCarBenefitInKindValidate

                    If Not objEmployeeCarBenefitInKindValidate.ValidRegistrationDate(CType(vstrDateFirstRegistered, Date), lstMessage) Then
                        blnSuccess = False
                    End If
                Else
                    msg.MessageDescription = "Invalid date."
                    lstMessage.Add(msg)
                    blnSuccess = False
                End If

            End If

            If Not blnSuccess Then
                With frmMessage
                    .strFormTitle = "Registration Date validation"
                    .strMessage = lstMessage(0).MessageDescription
                    .strHyperlink = ""
                    .ShowDialog()
                End With

            End If

        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Same shape as ValidateRegistrationDate, but the business check is ValidAvailableToDate.
    ''' Called from mecAvailableTo_Validating.
    ''' </summary>
    Private Function ValidateAvailableToDate(ByVal vstrAvailableToDate As String) As Boolean

        Dim blnSuccess As Boolean = True

        Dim lstMessage As New List(Of GalneRen.Generic.clsMessage)
        Dim objEmployeeCarBenefitInKindValidate As clsEmployeeCarBenefitInKindValidate
        Dim msg As New GalneRen.Generic.clsMessage
        Dim strDate As String = ""
        Dim frmMessage As New frmDisplayMessage

        Dim objException As Exception

        Try

            'date check
            If vstrAvailableToDate.Trim <> "/  /" Then

                If GalneRen.Generic.clsDate.IsDateTime(vstrAvailableToDate, "01/01/1800") Then

                    objEmployeeCarBenefitInKindValidate = New clsEmployeeCarBenefitInKindValidate

                    If Not objEmployeeCarBenefitInKindValidate.ValidAvailableToDate(CType(vstrAvailableToDate, Date), lstMessage) Then
                        blnSuccess = False
                    End If
                Else
                    msg.MessageDescription = "Invalid date."
                    lstMessage.Add(msg)
                    blnSuccess = False
                End If

            End If

            If Not blnSuccess Then
                With frmMessage
                    .strFormTitle = "Available To Date validation"
                    .strMessage = lstMessage(0).MessageDescription
                    .strHyperlink = ""
                    .ShowDialog()
                End With

            End If

        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Same shape as ValidateRegistrationDate, but the business check is ValidAvailableFromDate.
    ''' Called from mecAvailableFrom_Validating.
    ''' </summary>
    Private Function ValidateAvailableFromDate(ByVal vstrAvailableFromDate As String) As Boolean

        Dim blnSuccess As Boolean = True

        Dim lstMessage As New List(Of GalneRen.Generic.clsMessage)
        Dim objEmployeeCarBenefitInKindValidate As clsEmployeeCarBenefitInKindValidate
        Dim msg As New GalneRen.Generic.clsMessage
        Dim strDate As String = ""
        Dim frmMessage As New frmDisplayMessage

        Dim objException As Exception

        Try
            'date check
            If vstrAvailableFromDate.Trim <> "/  /" Then

                If GalneRen.Generic.clsDate.IsDateTime(vstrAvailableFromDate, "01/01/1800") Then

                    objEmployeeCarBenefitInKindValidate = New clsEmployeeCarBenefitInKindValidate

                    If Not objEmployeeCarBenefitInKindValidate.ValidAvailableFromDate(CType(vstrAvailableFromDate, Date), lstMessage) Then
                        blnSuccess = False
                    End If
                Else
                    msg.MessageDescription = "Invalid date."
                    lstMessage.Add(msg)
                    blnSuccess = False
                End If
            End If

            If Not blnSuccess Then
                With frmMessage
                    .strFormTitle = "Available From Date validation"
                    .strMessage = lstMessage(0).MessageDescription
                    .strHyperlink = ""
                    .ShowDialog()
                End With

            End If

        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Finds the current employee's pay frequency description. It then gets the payslip date for
    ''' the employee's LastTaxWM period in the current company, and returns True only when the given
    ''' date is strictly earlier. For example, with a payslip date of 31/03, 15/03 gives True and
    ''' 31/03 gives False. On an exception it returns False.
    ''' </summary>
    Private Function DatePriorToLatestClosedPeriod(ByVal vdtmDateToCompare As Date) As Boolean

        Dim blnReturn As Boolean = False
        Dim dtmPayslipDate As Date
        Dim frmMessage As New frmDisplayMessage
        Dim blnSuccess As Boolean = True
        Dim strDescription As String = ""
        Dim lstMessage As New List(Of GalneRen.Generic.clsMessage)
        Dim objLUPayFrequency As clsLUPayFrequency
        Dim objPay As clsPay

        Try
            objLUPayFrequency = New clsLUPayFrequency
            ' The description, not the frequency key, is what GetPayslipDateFromPayPeriod takes,
            ' so this lookup must succeed first.
            objLUPayFrequency.GetDescriptionFromPK(strDescription, CType(gobjGlobalData.CurrentEmployee.FKLUPayFrequency, Integer))

            objPay = New clsPay
            objPay.GetPayslipDateFromPayPeriod(strDescription, CType(gobjGlobalData.CurrentEmployee.LastTaxWM, Integer), CType(gobjGlobalData.CurrentCompany.PKCompany, Integer), dtmPayslipDate)

            If vdtmDateToCompare < dtmPayslipDate Then
                blnReturn = True
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return blnReturn

    End Function
    Private Sub mecAvailableTo_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecAvailableTo.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Cancels leaving the "available to" box when ValidateAvailableToDate rejects its text.
    ''' ValidDateEvent also runs for this control.
    ''' </summary>
    Private Sub mecAvailableTo_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecAvailableTo.Validating

        If Not ValidateAvailableToDate(mecAvailableTo.Text) Then
            e.Cancel = True
        End If

    End Sub

    Private Sub txtRegistrationNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegistrationNumber.TextChanged


    End Sub

    ''' <summary>
    ''' Registration number is checked as the user leaves the box. Save's ValidateControl pass is a
    ''' separate check.
    ''' </summary>
    Private Sub txtRegistrationNumber_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRegistrationNumber.Validating

        If Not ValidateRegistrationNumber(txtRegistrationNumber.Text) Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Delegates to ValidCarMakeAndModel and shows the first message it returns. There is no blank
    ''' shortcut here, so whether empty text passes is up to the validator.
    ''' </summary>
    Private Function ValidateMakeAndModel(ByVal vstrMakeAndModel As String) As Boolean

        Dim blnSuccess As Boolean = True

        Dim lstMessage As New List(Of GalneRen.Generic.clsMessage)
        Dim objEmployeeCarBenefitInKindValidate As clsEmployeeCarBenefitInKindValidate
        Dim msg As GalneRen.Generic.clsMessage
        Dim strMakeAndModel As String = ""
        Dim frmMessage As New frmDisplayMessage
        Dim objException As Exception
        Dim blnClose As Boolean = False

        Try
            objEmployeeCarBenefitInKindValidate = New clsEmployeeCarBenefitInKindValidate

            If Not objEmployeeCarBenefitInKindValidate.ValidCarMakeAndModel(vstrMakeAndModel, lstMessage) Then
                With frmMessage
                    .strFormTitle = "Make and Model validation"
                    .strMessage = lstMessage(0).MessageDescription
                    .strHyperlink = ""
                    .ShowDialog()
                End With

                blnSuccess = False
            End If

        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Same pattern as ValidateMakeAndModel, using ValidRegistrationNumber. Its result can block
    ''' focus leaving txtRegistrationNumber.
    ''' </summary>
    Private Function ValidateRegistrationNumber(ByVal vstrRegistrationNumber As String) As Boolean

        Dim blnSuccess As Boolean = True

        Dim lstMessage As New List(Of GalneRen.Generic.clsMessage)
        Dim objEmployeeCarBenefitInKindValidate As clsEmployeeCarBenefitInKindValidate
        Dim msg As GalneRen.Generic.clsMessage
        Dim strRegistrationNumber As String = ""
        Dim frmMessage As New frmDisplayMessage
        Dim objException As Exception
        Dim blnClose As Boolean = False

        Try
            objEmployeeCarBenefitInKindValidate = New clsEmployeeCarBenefitInKindValidate

            If Not objEmployeeCarBenefitInKindValidate.ValidRegistrationNumber(vstrRegistrationNumber, lstMessage) Then
                With frmMessage
                    .strFormTitle = "Registration number validation"
                    .strMessage = lstMessage(0).MessageDescription
                    .strHyperlink = ""
                    .ShowDialog()
                End With

                blnSuccess = False
            End If


        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Same blank-mask shortcut and two-stage check as the other date validators, using
    ''' ValidDateFreeFuelProvided.
    ''' </summary>
    Private Function ValidateFreeFuelProvidedDate(ByVal vstrFreeFuelProvidedDate As String) As Boolean

        Dim blnSuccess As Boolean = True

        Dim lstMessage As New List(Of GalneRen.Generic.clsMessage)
        Dim objEmployeeCarBenefitInKindValidate As clsEmployeeCarBenefitInKindValidate
        Dim msg As New GalneRen.Generic.clsMessage
        Dim strDate As String = ""
        Dim frmMessage As New frmDisplayMessage

        Dim objException As Exception

        Try

            'date check
            If vstrFreeFuelProvidedDate.Trim <> "/  /" Then

                If GalneRen.Generic.clsDate.IsDateTime(vstrFreeFuelProvidedDate, "01/01/1800") Then

                    objEmployeeCarBenefitInKindValidate = New clsEmployeeCarBenefitInKindValidate

                    If Not objEmployeeCarBenefitInKindValidate.ValidDateFreeFuelProvided(CType(vstrFreeFuelProvidedDate, Date), lstMessage) Then
                        blnSuccess = False
                    End If
                Else
                    msg.MessageDescription = "Invalid date."
                    lstMessage.Add(msg)
                    blnSuccess = False
                End If

            End If

            If Not blnSuccess Then
                With frmMessage
                    .strFormTitle = "Free fuel provided date validation"
                    .strMessage = lstMessage(0).MessageDescription
                    .strHyperlink = ""
                    .ShowDialog()
                End With

            End If

        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' Same blank-mask shortcut and two-stage check as the other date validators, using
    ''' ValidDateFreeFuelWithdrawn.
    ''' </summary>
    Private Function ValidateFreeFuelWithdrawnDate(ByVal vstrFreeFuelWithdrawnDate As String) As Boolean

        Dim blnSuccess As Boolean = True

        Dim lstMessage As New List(Of GalneRen.Generic.clsMessage)
        Dim objEmployeeCarBenefitInKindValidate As clsEmployeeCarBenefitInKindValidate
        Dim msg As New GalneRen.Generic.clsMessage
        Dim strDate As String = ""
        Dim frmMessage As New frmDisplayMessage

        Dim objException As Exception

        Try
            'date check
            If vstrFreeFuelWithdrawnDate.Trim <> "/  /" Then

                If GalneRen.Generic.clsDate.IsDateTime(vstrFreeFuelWithdrawnDate, "01/01/1800") Then

                    objEmployeeCarBenefitInKindValidate = New clsEmployeeCarBenefitInKindValidate

                    If Not objEmployeeCarBenefitInKindValidate.ValidDateFreeFuelWithdrawn(CType(vstrFreeFuelWithdrawnDate, Date), lstMessage) Then
                        blnSuccess = False
                    End If
                Else
                    msg.MessageDescription = "Invalid date."
                    lstMessage.Add(msg)
                    blnSuccess = False
                End If

            End If

            If Not blnSuccess Then

                With frmMessage
                    .strFormTitle = "Free fuel withdrawn date validation"
                    .strMessage = lstMessage(0).MessageDescription
                    .strHyperlink = ""
                    .ShowDialog()
                End With

            End If

        Catch objException
            gobjMessage.DisplayExceptionError(objException)
        End Try

        Return blnSuccess

    End Function

    ''' <summary>
    ''' A rejected free fuel provided date keeps focus in the box. ValidDateEvent also runs for it.
    ''' </summary>
    Private Sub mecDateFreeFuelProvided_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecDateFreeFuelProvided.Validating

        If Not ValidateFreeFuelProvidedDate(mecDateFreeFuelProvided.Text) Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' A rejected free fuel withdrawn date keeps focus in the box. ValidDateEvent also runs for it.
    ''' </summary>
    Private Sub mecDateFreeFuelWithdrawn_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mecDateFreeFuelWithdrawn.Validating

        If Not ValidateFreeFuelWithdrawnDate(mecDateFreeFuelWithdrawn.Text) Then
            e.Cancel = True
        End If


    End Sub

    Private Sub mecDateFreeFuelProvided_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecDateFreeFuelProvided.MaskInputRejected

    End Sub

    Private Sub txtMakeandModel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMakeandModel.TextChanged

    End Sub

    ''' <summary>
    ''' Make and model is checked on leaving the box, and a failure keeps focus there until the
    ''' validator accepts the text.
    ''' </summary>
    Private Sub txtMakeandModel_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMakeandModel.Validating

        If Not ValidateMakeAndModel(txtMakeandModel.Text) Then
            e.Cancel = True
        End If

    End Sub

#End Region

    Private Sub mecDateFreeFuelWithdrawn_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecDateFreeFuelWithdrawn.MaskInputRejected

    End Sub
End Class
