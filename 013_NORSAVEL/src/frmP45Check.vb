#Region "frmP45Check"
''' <summary>
''' Reads the tax year from frmMDI and writes its result to frmEmployeeChanges. Both are found by
''' name in Application.OpenForms, so both must be open while this form runs.
''' </summary>
Friend Class frmP45Check
	Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmP45Check"
#Region "Member Variables"
	Private mblnDirty As Boolean
	Private mblnPopulated As Boolean
	Private mblnP45CheckPassed As Boolean
	Private mblnActivated As Boolean
#End Region


	''' <summary>
	''' Set only by RunP45Check. It is True when the calculated tax equals Tax Paid exactly, and
	''' False otherwise.
	''' </summary>
	Public Property P45CheckPassed() As Boolean
		Get
			' *************************************************************************************************
			' Routine:              P45CheckPassed (Property Get)
			' Module:               frmP45Check
			' Description:          Get P45CheckPassed property value
			'
			' Parameters:           N/A
			' Returns:                  (Boolean)   The value of the property
			'
			' Change History:
			' Date      Author                  Reason
			' 08/07/2005          Add Header block.
			' *************************************************************************************************
			P45CheckPassed = mblnP45CheckPassed

		End Get
		Set(ByVal Value As Boolean)
			' *************************************************************************************************
			' Routine:              P45CheckPassed (Property Let)
			' Module:               frmP45Check
			' Description:          Set P45CheckPassed property value
			'
			' Parameters:           Value   (Input)     The value to be assigned to the property
			' Returns:              N/A
			'
			' Change History:
			' Date      Author                  Reason
			' 08/07/2005          Add Header block.
			' *************************************************************************************************
			mblnP45CheckPassed = Value

		End Set
	End Property
    ''' <summary>
    ''' False while the form loads. Dirty and EnableControls behave differently until it becomes
    ''' True.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            ' *************************************************************************************************
            ' Routine:              Populated (Property Get)
            ' Module:               frmP45Check
            ' Description:          Get Populated property value
            '
            ' Parameters:           N/A
            ' Returns:                  (Boolean)   The value of the property
            '
            ' Change History:
            ' Date      Author                  Reason
            ' 08/07/2005         Add Header block.
            ' *************************************************************************************************
            Populated = mblnPopulated

        End Get
        Set(ByVal Value As Boolean)
            ' *************************************************************************************************
            ' Routine:              Populated (Property Let)
            ' Module:               frmP45Check
            ' Description:          Set Populated property value
            '
            ' Parameters:           Value   (Input)     The value to be assigned to the property
            ' Returns:              N/A
            '
            ' Change History:
            ' Date      Author                  Reason
            ' 08/07/2005         Add Header block.
            '06/11/2008           Moved from Form Code
            ' *************************************************************************************************
            mblnPopulated = Value

        End Set
    End Property
    Public Property Dirty() As Boolean
        Get
            ' *************************************************************************************************
            ' Routine:              Dirty (Property Get)
            ' Module:               frmP45Check
            ' Description:          Get Dirty property value
            '
            ' Parameters:           N/A
            ' Returns:                  (Boolean)   The value of the property
            '
            ' Change History:
            ' Date      Author                  Reason
            ' 08/07/2005         Add Header block.
            ' 06/11/2008          Moved from form code
            ' *************************************************************************************************
            Dirty = mblnDirty

        End Get
        Set(ByVal Value As Boolean)
            ' *************************************************************************************************
            ' Routine:              Dirty (Property Let)
            ' Module:               frmP45Check
            ' Description:              Set Dirty property value
            '
            ' Parameters:           Value   (Input)     The value to be assigned to the property
            ' Returns:              N/A
            '
            ' Change History:
            ' Date      Author                  Reason
            ' 08/07/2005          Add Header block.
            ' *************************************************************************************************
            On Error GoTo ErrLabel

            ' Changes are ignored until loading has finished, so Dirty stays False through
            ' Initialise.
            If Me.Populated Then
                mblnDirty = Value
                ' Once the form is populated, any Dirty assignment, True or False, enables P45
                ' Check through EnableControls.
                Call EnableControls()
            End If

            Exit Property
' If Source is still the project name (compared in upper case), the first handler to catch the
' error stamps its own routine name. Outer handlers then leave that name alone and re-raise, so
' the caller sees the innermost routine named.
ErrLabel:
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmP45Check.Dirty (Property Let)"
                .Raise(.Number, .Source, .Description)
            End With

        End Set
    End Property
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' *************************************************************************************************
        ' Routine:              cmdClose_Click
        ' Module:               frmP45Check
        ' Description:          Close button has been clicked to close the form
        '
        ' Parameters:
        ' Returns:
        '
        ' Change History:
        ' Date      Author                  Reason
        ' 08/07/2005         Add Header block.
        '
        Dim objEmployeeChanges As frmEmployeeChanges

        ' frmEmployeeChanges must be open, because OpenForms.Item returns Nothing when no open
        ' form has that name.
        objEmployeeChanges = CType(Application.OpenForms.Item("frmEmployeeChanges"), frmEmployeeChanges)

        With Me
            ' Hands back both the number and the formatted text. The text must be numeric, as it
            ' is once a check has run.
            objEmployeeChanges.CalculatedTax = CDbl(.txtCalculatedTax.Text)
            objEmployeeChanges.txtP11Tax.Text = .txtCalculatedTax.Text
            .Close()
        End With
    End Sub
    Private Sub cmdP45Check_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdP45Check.Click
        ' *************************************************************************************************
        ' Routine:              cmdP45Check_Click
        ' Module:               frmP45Check
        ' Description:          Button has been pressed to run the P45 check
        '
        ' Parameters:
        ' Returns:
        '
        ' Change History:
        ' Date      Author                  Reason
        ' 08/07/2005         Add Header block.
        '
        On Error GoTo ErrLabel

        Call RunP45Check()
        Exit Sub

' Same source stamping and re-raise as in the Dirty setter.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmP45Check.cmdP45Check_Click"
            .Raise(.Number, .Source, .Description)
        End With

    End Sub
	Private Sub frmP45Check_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		' *************************************************************************************************
		' Routine:              frmP45Check_Activated
		' Module:               frmP45Check
		' Description:          Form has been activated to run the P45Check
		'
		' Parameters:
		' Returns:
		'
		' Change History:
		' Date      Author                  Reason
		' 08/07/2005          Add Header block.
		'
		On Error GoTo ErrLabel
		
		' Activated fires each time the form regains focus, not only when it is first shown, so
		' the check runs only on the first activation.
		If Not mblnActivated Then
			mblnActivated = True
			Call RunP45Check()
			' The button stays disabled until a Pay WM edit or click sets Dirty, which lets
			' EnableControls turn it back on.
			Me.cmdP45Check.Enabled = False
		End If
		Exit Sub
		
ErrLabel: 
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmP45Check.Form_Activate"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Sub
Private Sub frmP45Check_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' *************************************************************************************************
    ' Routine:              frmP45Check_KeyDown
    ' Module:               frmP45Check
    ' Description:          Key has been pressed on the form; F1 shows help
    '
    ' Parameters:
    ' Returns:
    '
    ' Change History:
    ' Date      Author                  Reason
    ' 03/04/2003          Add Header block.
    ' *************************************************************************************************

    Select Case e.KeyCode

        Case Keys.F1
            ShowHelp(Me)

    End Select
End Sub

Private Sub frmP45Check_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
    ' *************************************************************************************************
    ' Routine:              frmP45Check_Load
    ' Module:               frmP45Check
    ' Description:          Form is loading; initialises the form and its controls
    '
    ' Parameters:
    ' Returns:
    '
    ' Change History:
    ' Date      Author                  Reason
    ' 06/11/2008          Add Header block.
    '
    Me.Populated = False
    ' Populated is False while Initialise fills the combo, so Dirty ignores any events raised
    ' during that time.
    Call Initialise()
    ' Still not populated at this point, so EnableControls applies display colouring to the amount
    ' boxes and disables P45 Check. Setting Populated first would skip that branch and enable the
    ' button at once.
    Call EnableControls()
    Me.Populated = True
End Sub
    Private Function RunP45Check() As Boolean
        ' *************************************************************************************************
        ' Routine:              RunP45Check
        ' Module:               frmP45Check
        ' Description:          Function that performs the P45Check
        '
        ' Parameters:               (None)
        ' Returns:              (Boolean)   TRUE    =   The check was carried out
        '                                   FALSE   =   The check was not carried out
        '
        ' Change History:
        ' Date      Author                  Reason
        ' 08/07/2005          Add Header block.
        ' 21/10/2008          Remove Vista Print reference
        On Error GoTo ErrLabel

        Dim dblCalculatedTax As Double
        Dim blnP45CheckOK As Boolean


        ' Only the raw length is tested, so a Pay WM made of spaces counts as entered here.
        ' ValidatePayWM trims the text instead.
        If Len(Me.txtPayWM.Text) > 0 Then

            Dim blnUsePreBudget As Boolean
            If Me.chkP45CheckUsePreBudgetTaxRates.CheckState = System.Windows.Forms.CheckState.Checked Then
                blnUsePreBudget = True
            Else
                blnUsePreBudget = False
            End If

            ' The return value is not consulted. After a PAYE error the tax is 0, and that 0 is
            ' displayed and compared like any other result.
            blnP45CheckOK = P45Check(dblCalculatedTax, blnUsePreBudget)

            'display calculated tax
            Me.txtCalculatedTax.Text = FormatString(CStr(dblCalculatedTax), "################0.00")

            ' This is an exact Double comparison, so 123.45 matches 123.45 but 123.44 does not.
            ' Tax Paid must be numeric text; otherwise CDbl raises and ErrLabel passes the error
            ' on.
            If dblCalculatedTax = CDbl(Me.txtP45TaxPaid.Text) Then
                ' The back colour and P45CheckPassed are set together, so the display always
                ' agrees with the flag the caller reads.
                Me.txtCalculatedTax.BackColor = System.Drawing.ColorTranslator.FromOle(49152)
                Me.P45CheckPassed = True
            Else
                Me.txtCalculatedTax.BackColor = System.Drawing.ColorTranslator.FromOle(255)
                Me.P45CheckPassed = False
            End If

        Else
            ' On this path P45CheckPassed keeps its previous value.
            Call DisplayInformationMessage("You must enter a Pay WM.")

        End If

        Exit Function

' Same source stamping and re-raise as in the Dirty setter. This includes conversion errors from
' the Tax Paid text and errors from P45Check.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmP45Check.RunP45Check"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    Private Function Initialise() As Boolean
        ' *************************************************************************************************
        ' Routine:              Initialise
        ' Module:               frmP45Check
        ' Description:          Function to Initialise the P45Check form
        '
        ' Parameters:               (None)
        ' Returns:              (Boolean)   TRUE    =   The Initialisation was carried out
        '                                   FALSE   =   The Initialisation was not carried out
        '
        ' Change History:
        ' Date      Author                  Reason
        ' 08/07/2005         Add Header block.

        On Error GoTo ErrLabel

        ' Display an icon on the form     
        Call DisplayFormIcon(Me)
        'Populate Pay Frequency
        Call PopulatePayFrequencyCombo()

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmP45Check.Initialise"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Only Monthly and Weekly rows are added. They are matched by name ignoring case and come in
    ''' ascending lngSortOrder.
    ''' </summary>
    Public Function PopulatePayFrequencyCombo() As Boolean
        ' *************************************************************************************************
        ' Routine:              PopulatePayFrequencyCombo
        ' Module:               frmP45Check
        ' Description:          Function to populate pay frequency combo on P45Check form
        '
        ' Parameters:               (None)
        ' Returns:              (Boolean)   TRUE    =   The population of the data was successful
        '                                   FALSE   =   The population was not completed
        '
        ' Change History:
        ' Date      Author                  Reason
        ' 08/07/2005        Add Header block.
        On Error GoTo ErrLabel

        Dim objLUPayFrequency As VELRERIX.clsLUPayFrequency
        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim colLinkFields As Collection
        Dim colSortOrders As Collection
        Dim strSortOrder As String

        With Me 'Cursor
            Dim objPreviousCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            '---Fill the colLinkFields collection and set the sort order coll up
            colLinkFields = New Collection
            colLinkFields.Add("lngSortOrder")
            colSortOrders = New Collection
            objLUPayFrequency = New VELRERIX.clsLUPayFrequency
            colSortOrders.Add(objLUPayFrequency.SortOrder)

            objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
            If gobjVELRERIX.TorteTecSelectEntities("LUPayFrequency", _
                          VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectAll, _
                          objLUPayFrequencys, _
                          colLinkFields, _
                          VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgAscending) Then

                With .cboPayFrequency
                    .Items.Clear()
                    For Each objLUPayFrequency In objLUPayFrequencys.CollectionObj
                        ' This match ignores case, but later code compares cboPayFrequency.Text
                        ' with "Monthly" and "Weekly" exactly.
                        strSortOrder = UCase(objLUPayFrequency.PayFrequency)

                        Select Case strSortOrder

                            Case UCase("Monthly")
                                .Items.Add(New DataItem(CStr(qgPayFrequencyEnum.qgPayFrequencyMonthly), _
                                                        objLUPayFrequency.PayFrequency))

                            Case UCase("Weekly")
                                .Items.Add(New DataItem(CStr(qgPayFrequencyEnum.qgPayFrequencyWeekly), _
                                                        objLUPayFrequency.PayFrequency))

                        End Select

                    Next

                    If .Items.Count > 0 Then

                        ' Index 0 is taken as Monthly and index 1 as Weekly. So both rows must be
                        ' returned, with Monthly sorted before Weekly.
                        Select Case gobjGlobalData.PayFrequency

                            Case qgPayFrequencyEnum.qgPayFrequencyMonthly
                                .SelectedIndex = 0 '---Monthly

                            ' Quarterly, annual, unset and half-yearly payrolls are checked as
                            ' Monthly.
                            Case qgPayFrequencyEnum.qgPayFrequencyQuarterly, _
                                 qgPayFrequencyEnum.qgPayFrequencyAnnually, _
                                 qgPayFrequencyEnum.qgPayFrequencyNone, _
                                 qgPayFrequencyEnum.qgPayFrequencyHalfYearly

                                .SelectedIndex = 0 '---Monthly

                            ' Bi-weekly and four-weekly payrolls are checked as Weekly. Frequency
                            ' codes not listed here leave the combo with no selection.
                            Case qgPayFrequencyEnum.qgPayFrequencyWeekly, _
                                 qgPayFrequencyEnum.qgPayFrequency2Weekly, _
                                 qgPayFrequencyEnum.qgPayFrequency4Weekly

                                .SelectedIndex = 1 '---Weekly

                        End Select
                    End If
                End With
            Else
                ' In this case the combo is left untouched and the form still opens.
                Call DisplayInformationMessage("Couldn't obtain list of Pay Frequencies")

            End If

            ' Restores the cursor saved on entry.
            System.Windows.Forms.Cursor.Current = objPreviousCursor
        End With

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmP45Check.PopulatePayFrequencyCombo"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Private Sub txtPayWM_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayWM.TextChanged
        ' *************************************************************************************************
        ' Routine:              txtPayWM_TextChanged
        ' Module:               frmP45Check
        ' Description:          Event that's triggered if the text changes in the txtPayWM textbox
        '
        ' Parameters:
        ' Returns:
        '
        ' Change History:
        ' Date      Author    Reason
        ' 06/11/2008        Moved code from Form
        ' 
        ' ****4***************************************************************************************
        Me.Dirty = True

    End Sub
    ''' <summary>
    ''' A click alone marks the form dirty and so re-enables P45 Check.
    ''' </summary>
    Private Sub txtPayWM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayWM.Click
        ' *************************************************************************************************
        ' Routine:              txtPayWM_Click
        ' Module:               frmP45Check
        ' Description:          Event that's triggered when the txtPayWM textbox is clicked
        '
        ' Parameters:
        ' Returns:
        '
        ' Change History:
        ' Date      Author    Reason
        ' 06/11/2008        Moved code from Form
        ' 
        ' ****4***************************************************************************************
        Me.Dirty = True

    End Sub
    Private Sub txtPayWM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPayWM.Enter
        ' *************************************************************************************************
        ' Routine:              txtPayWM_Enter
        ' Module:               frmP45Check
        ' Description:          Event that's triggered when the txtPayWM textbox get focus
        '
        ' Parameters:
        ' Returns:
        '
        ' Change History:
        ' Date      Author    Reason
        ' 06/11/2008        Moved code from form


        Call SelectText(Me.txtPayWM)

    End Sub
    Private Sub txtPayWM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPayWM.KeyPress
        ' *************************************************************************************************
        ' Routine:              txtPayWM_KeyPress
        ' Module:               frmP45Check
        ' Description:          Procedure for the KeyPress events of the Pay WM textbox
        '
        ' Parameters:               Index       (Input)     Integer     The index of the control array
        '                           KeyAscii    (Input/Output)  Integer     The ascii character of the key pressed
        ' Returns:                      N/A
        '
        ' Change History:
        ' Date      Author                  Reason
        ' 08/07/2005          Add Header block.
        ' 06/11/2008          Moved code from form

        With eventArgs
            Dim intKeyAscii As Short = CShort(Asc(.KeyChar))

            ' ValidDigit may replace the key. A result of 0 rejects it, and Handled stops it
            ' reaching the box.
            intKeyAscii = ValidDigit(intKeyAscii, False, False)
            .KeyChar = Chr(intKeyAscii)

            If intKeyAscii = 0 Then .Handled = True

        End With
    End Sub

    Private Sub txtPayWM_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPayWM.Validating
        ' *************************************************************************************************
        ' Routine:              txtPayWM_Validating
        ' Module:               frmP45Check
        ' Description:          Procedure to clean up on Exit of the txtPayWM textbox.
        '
        ' Parameters:               Cancel (Input/Output)
        ' Returns:                      N/A
        '
        ' Change History:
        ' Date      Author                  Reason
        ' 08/07/2005          Add Header block.
        ' 06/11/2008          Moved code from form

        With eventArgs
            ' Setting Cancel keeps focus in Pay WM until ValidatePayWM passes.
            If ValidatePayWM() = False Then
                .Cancel = True
            End If
        End With
    End Sub
    Private Sub txtTaxCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxCode.Enter

        ' *************************************************************************************************
        ' Routine:              txtTaxCode_Enter
        ' Module:               frmP45Check
        ' Description:          Procedure to handle the Enter event of the txtTaxCode textbox
        '
        ' Parameters:
        ' Returns:
        '
        ' Change History:
        ' Date      Author    Reason
        ' 06/11/2008        Moved code from form


        Call SelectText(Me.txtTaxCode)

    End Sub
    Private Sub txtTaxCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxCode.KeyPress
        ' *************************************************************************************************
        ' Routine:              txtTaxCode_KeyPress
        ' Module:               frmP45Check
        ' Description:          Procedure for the KeyPress events of the Tax Code box
        '
        ' Parameters:               Index       (Input)     The index of the control in the array
        '                           KeyAscii    (Input/Output)  The ASCII character of the key pressed
        ' Returns:                      N/A
        '
        ' Change History:
        ' Date      Author                  Reason
        ' 08/07/2005          Add Header block.
        ' 06/11/2008          Moved code from form

        With eventArgs
            Dim intKeyAscii As Short = CShort(Asc(.KeyChar))

            ' Same rule as Pay WM: a 0 from ValidAlphaNumeric rejects the key.
            intKeyAscii = ValidAlphaNumeric(intKeyAscii, True, False)
            .KeyChar = Chr(intKeyAscii)

            If intKeyAscii = 0 Then .Handled = True
        End With

    End Sub

    Private Sub txtTaxCode_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTaxCode.KeyUp
        ' *************************************************************************************************
        ' Routine:              txtTaxCode_KeyUp
        ' Module:               frmP45Check
        ' Description:          Event that's triggered when a key has been released
        '
        ' Parameters:               eventSender     (Input)     The object where the event originated
        '                           eventArgs       (Input)     The event data
        ' Returns:
        '
        ' Change History:
        ' Date      Author    Reason
        ' 08/07/2005        Add Header block.
        ' 06/11/2008        Moved Code from form
        ' 06/01/2009        Simplify the processing
        Dim objMDI As frmMDI

        With eventArgs

            Dim intKeyCode As Short = CShort(.KeyCode)
            ' Dividing KeyData by &H10000 leaves the modifier bits: Shift gives 1, Ctrl gives 2
            ' and Alt gives 4.
            Dim intShift As Short = CShort(.KeyData \ &H10000)

            ' &H71 is the key code of F2.
            Const K_F2 As Short = &H71S

            objMDI = CType(Application.OpenForms.Item("frmMDI"), frmMDI)

            With objMDI
                ' F2 acts whatever modifiers are held. It replaces the whole tax code with the one
                ' for the year in the first four characters of the MDI tax year, so frmMDI must be
                ' open.
                If intKeyCode = K_F2 Then
                    Me.txtTaxCode.Text = GetTaxCode(LeftString(.cboTaxYear.Text, 4))
                    Call SelectText(Me.txtTaxCode)
                End If
            End With

        End With

        objMDI = Nothing

    End Sub
    Private Function ValidatePayWM() As Boolean
        ' *************************************************************************************************
        ' Routine:              ValidatePayWM
        ' Module:               frmP45Check
        ' Description:          Function that validates the Pay Week/Month entry
        '
        ' Parameters:               (None)
        ' Returns:              (Boolean)   TRUE    =   The validation was successful
        '                                   FALSE   =   The validation was not carried out
        '
        ' Change History:
        ' Date      Author                  Reason
        ' 08/07/2005          Add Header block.
        ' *************************************************************************************************
        On Error GoTo ErrLabel

        ' Variables
        Dim intWeek As Integer
        Dim intMonth As Integer
        Dim blnWeekSelected As Boolean

        'assume OK then the validation tests may prove otherwise
        ValidatePayWM = True

        ' Blank or space-only text fails, and the text is selected so the user can retype it.
        If Len(Trim(txtPayWM.Text)) > 0 Then

            'Validate Pay WM
            If cboPayFrequency.Text = "Weekly" Then
                If Me.txtPayWM.Text <> "" Then
                    intWeek = CInt(Me.txtPayWM.Text)
                    blnWeekSelected = True
                    If blnWeekSelected = (cboPayFrequency.Text = "Weekly") Then
                        ' Weeks 1 to 53 are accepted, which allows for a 53rd pay week.
                        If intWeek < 1 Or intWeek > 53 Then
                            Call DisplayValidationMessage( _
                                            "The Pay week must be between 1 and 53")
                            ValidatePayWM = False
                        End If
                    End If
                End If
            Else
                If Me.txtPayWM.Text <> "" Then
                    intMonth = CInt(Me.txtPayWM.Text)
                    ' Months 1 to 12 are accepted.
                    If intMonth < 1 Or intMonth > 12 Then
                        Call DisplayValidationMessage( _
                                        "The Pay month must be between 1 and 12")
                        ValidatePayWM = False
                    End If
                End If
            End If
        Else
            ValidatePayWM = False
            SelectText(txtPayWM)
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & ".ValidatePayWM"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
	Private Sub EnableControls()
		' *************************************************************************************************
		' Routine:              EnableControls
		' Module:               frmP45Check
		' Description:          Sets each of the controls Visible and Enabled properties to the value
		'
		' Parameters:               (None)
		' Returns:              N/A
		'
		' Change History:
		' Date      Author                  Reason
		' 08/07/2005         Add Header block.
		' *************************************************************************************************
		On Error GoTo ErrLabel


        ' Before loading completes, the three amount boxes get display colouring and P45 Check is
        ' disabled. After that this routine only enables the button and leaves the colours alone.
        If Not Me.Populated Then

            Call ShowControlColourTextBox(Me.txtP45GrossPay, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(Me.txtP45TaxPaid, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(Me.txtCalculatedTax, qgControlTypeEnum.qgControlTypedisplay)
            Me.cmdP45Check.Enabled = False

        Else
            Me.cmdP45Check.Enabled = True
        End If

        Exit Sub


ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmP45Check.EnableControls"
			.Raise(.Number, .Source, .Description)
		End With

	End Sub
    ''' <summary>
    ''' Reads its inputs from this form's controls and from the open frmMDI. The tax comes back
    ''' through rdblCalculatedTax and is 0 whenever the return value is False.
    ''' </summary>
    Public Function P45Check(ByRef rdblCalculatedTax As Double, ByVal vblnUsePreBudgetTaxRates As Boolean) As Boolean
        '16/12/05 - Change arguments so if this called from QPRP0201 (SetupPreviousEmployment) then don't
        'show form frmP45Check)
        'New arguments: the calculated tax is returned to the caller
        'PayDate is set if to 1 if user wants to check the P45 against the old 22-23% tax rates.

        ' *************************************************************************************************
        ' Routine:              P45Check
        ' Module:               frmP45Check
        ' Description:          Function to run the P45 check
        '
        ' Parameters:           
        'vblnUsePreBudgerRates  (Input)     Use Tax rates that were in force before the Spring Budget 2008
        ' Returns:              (Boolean)   TRUE    =   The P45 check was successful
        '                                   FALSE   =   The P45 check was not successful
        '
        ' Change History:
        ' Date      Author                  Reason
        ' 08/07/2005          Add Header block.
        ' ______________________________________________________________________
        '06/04/2015 CR0211 Remove references to controls on Prev Emp Form via Activex dll (qpaye) for 2016
        ' *************************************************************************************************

        Dim objCompanyMonths As VELRERIX.clsCompanyMonths
        Dim objCompanyWeeks As VELRERIX.clsCompanyWeeks
        Dim PAYEdll As BELDAVO.PAYEX
        Dim objMDI As frmMDI
        Dim blnReturnValue As Boolean
        Dim PAYDate As Integer

        '1. Setup the P45 Check

        objMDI = CType(Application.OpenForms.Item("frmMDI"), frmMDI)

        PAYEdll = New BELDAVO.PAYEX

        'Get the values from previous employment form
        blnReturnValue = True

        With PAYEdll
            .PIN = "YOUR-PAYE-PIN"
            ' Uses the first four characters of the MDI tax year text, so text starting "2017"
            ' gives 2017. frmMDI must be open, or objMDI is Nothing here.
            .TaxYear = CShort(CInt(LeftString(objMDI.cboTaxYear.Text, CLng(4))))
            .TaxCode = Me.txtTaxCode.Text
            ' Only the first letter of the frequency text is passed, "M" for Monthly or "W" for
            ' Weekly.
            .PayFreq = LeftString(Me.cboPayFrequency.Text, CLng(1))
            ' The gross pay text must be numeric. It is converted to Double and then to Decimal.
            .BasicPay = CDec(CDbl(Me.txtP45GrossPay.Text))
            ' TaxWM is set before the pay-date lookup because that lookup indexes the company
            ' months or weeks by it. The Pay WM text must be a whole number within Short range.
            .TaxWM = CShort(CInt(Me.txtPayWM.Text))

            If vblnUsePreBudgetTaxRates Then
                'Ensure TaxYear value passed on is less than 2009 (PreBudget rates)
                '=1 - see logic for this in PAYE.DLL

                .PayDate = CShort(1)
            Else

                '2. Get the Payday relevant to this month/week
                Select Case cboPayFrequency.Text

                    Case "Monthly"
                        objCompanyMonths = New VELRERIX.clsCompanyMonths

                        If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany( _
                                            CInt(gobjGlobalData.CurrentCompany.PKCompany), _
                                            objCompanyMonths) Then

                            ' Day number of the pay date within the tax year, with 6 April counted
                            ' as day 1. It is the pay date minus 6 April of the year in the first
                            ' four characters of the MDI tax year, plus 1. For example, a pay date
                            ' of 30 April in that year gives 24 + 1 = 25, and a pay date of 6
                            ' April gives 1. Item is indexed by .TaxWM, so TaxWM must be set
                            ' before this point.
                            PAYDate = CInt(objCompanyMonths.Item(.TaxWM).PayDate.ToOADate - CDate("06" & DateSeparator() & "04" & DateSeparator() & LeftString(objMDI.cboTaxYear.Text, CLng(4))).ToOADate + 1)

                        End If

                    Case "Weekly"
                        objCompanyWeeks = New VELRERIX.clsCompanyWeeks

                        If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany( _
                                            CInt(gobjGlobalData.CurrentCompany.PKCompany), _
                                            objCompanyWeeks) Then

                            ' Same day count as the monthly case, but taken from the company week
                            ' whose number is the entered week.
                            PAYDate = CInt(objCompanyWeeks.Item(.TaxWM).PayDate.ToOADate - CDate("06" & DateSeparator() & "04" & DateSeparator() & LeftString(objMDI.cboTaxYear.Text, CLng(4))).ToOADate + 1)

                        End If
                End Select
                ' PAYDate keeps its initial 0, and 0 is passed on, in two cases: the company
                ' months or weeks cannot be read, or the frequency text is neither Monthly nor
                ' Weekly.
                .PayDate = CShort(PAYDate)
            End If

            'Call Payee to perform Tax calculation
            .Tax()

            ' A nonzero PAYErr means the calculation failed. The message is shown, the tax is
            ' returned as 0 and the function returns False.
            If .PAYErr <> 0 Then
                DisplayPAYEDLLErrorMessage(.PAYErr)
                rdblCalculatedTax = 0
                blnReturnValue = False

            Else
                'Set variables with total values
                rdblCalculatedTax = CType(.TaxTP, Double)

            End If

        End With
        PAYEdll = Nothing
        P45Check = blnReturnValue
        objMDI = Nothing

    End Function

    Private Sub txtTaxCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTaxCode.Validating
        ' *************************************************************************************************
        ' Routine:              TaxCode_Validating
        ' Module:               frmP45Check
        ' Description:          Procedure to handle text box validation for the Tax Code box
        '
        ' Parameters:           Cancel  (Input/Output)  The Cancellation booleanp
        ' Returns:
        '
        ' Change History:
        ' Date      Author                  Reason
        ' 08/07/2005          Add Header block.
        ' *************************************************************************************************

        With eventArgs

            ' An empty tax code passes. Only a non-empty invalid code holds focus here.
            If Me.txtTaxCode.Text <> vbNullString Then

                If Not IsValidTaxCode(Me.txtTaxCode.Text) Then

                    DisplayValidationMessage("Invalid Tax Code")
                    SelectText(Me.txtTaxCode)
                    ' Cancel keeps focus in the tax code box until the code is valid or cleared.
                    .Cancel = True

                End If
            End If
        End With

    End Sub
End Class
#End Region
