' Drives an employee's brought-forward NI edit form. Loading pulls the pay record and the first
' PayNI item from the open main form, fills the controls and sets whether they can be edited.
' Saving writes the record for the current tax year, copies the saved figures back onto the main
' form's PayNI item and closes the form. The Dirty property ties these steps together: setting it
' switches the Save button through EnableControls, and FormClosing reads it to decide whether to
' ask before changes are lost. Each handler stamps its own name on errors that still carry the
' project's own source; event handlers show the error, and helpers re-raise it to their caller.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmBFNI
	 Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public WithEvents cmdClearValues As System.Windows.Forms.Button
	''' <summary>
	''' Twelfth of the brought-forward NI boxes, _txtBFNI_0 to _txtBFNI_11, which EnableControls
	''' switches together between display and edit styling.
	''' </summary>
	Public WithEvents _txtBFNI_11 As System.Windows.Forms.TextBox
    Public WithEvents _lblFormLabel_11 As System.Windows.Forms.Label
#End Region

	    'NC009046

    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub

    ''' <summary>
    ''' The save runs only when ValidateControl passes. Any error from the save chain is re-raised
    ''' up to here and shown to the user rather than passed further up.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrLabel
        If ValidateControl() = True Then
            ModificationActions(qgModificationActionEnum.qgModificationActionSave)
        End If

        Exit Sub

ErrLabel:
        ' An error whose source is still the project default is stamped with this method's name. A
        ' source already set further down the stack is kept, so the message names the innermost
        ' handler that caught it.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBFNI.cmdSave_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Dispatches a Save or Close request; any other action value falls through the Select and does
    ''' nothing. Close goes through Me.Close, so the FormClosing handler still gets to ask about
    ''' unsaved changes.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
        On Error GoTo ErrLabel

        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionSave
                ModificationSave()

            Case qgModificationActionEnum.qgModificationActionClose
                '57899 - this is getting called every time cancel is pushed, plus a lot of calls to populate controls could potentially slowdown the process

                Me.Close()

        End Select

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBFNI.ModificationActions"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Cancel does not discard anything itself. It only asks for a close, and frmBFNI_FormClosing
    ''' decides whether the close goes ahead.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo ErrLabel

        ModificationActions(qgModificationActionEnum.qgModificationActionClose)

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBFNI.cmdCancel_Click"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' When Dirty is True the user must confirm. Answering No sets e.Cancel and keeps the form open
    ''' with its edits. TidyForm runs only on the paths where the form will close. If an error
    ''' occurs here, e.Cancel keeps whatever value it had before the error.
    ''' </summary>
    Private Sub frmBFNI_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrLabel

        Dim intAnswer As Integer
        Dim strPrompt As String

        If Me.Dirty = True Then
            strPrompt = "Are you sure you want to lose the changes you have made to this employee ?"
            intAnswer = MsgBox(strPrompt, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)
            If intAnswer = MsgBoxResult.Yes Then
                Call TidyForm()
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else
            Call TidyForm()
        End If

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBFNI.Form_Unload"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Errors from Initialise are re-raised to here and displayed, and the load still completes, so
    ''' the form can open only partly filled.
    ''' </summary>
    Private Sub frmBFNI_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        Initialise()

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBFNI.Form_Load"
        End If
        Call DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Only Update mode does anything. In any other mode the Select is skipped and the function
    ''' returns True without saving or closing. The function has no As clause, so under Option
    ''' Strict Off it returns an Object holding the Boolean.
    ''' </summary>
    Public Function ModificationSave()
        On Error GoTo ErrLabel

        Dim blnSuccess As Boolean
        Dim strMessage As String
        Dim objPayNI As VELRERIX.clsPayNI
        Dim frmMain As frmMain

        ' frmMain must be open, because its PayNIs and Pay are updated below.
        frmMain = Application.OpenForms("frmMain")

        blnSuccess = True

        '-----------------------------------------------------------------------------------------------------------------------------------------
        '   Check Modification Mode to Find if UPDATE is Required
        '-----------------------------------------------------------------------------------------------------------------------------------------
        Select Case Me.ModificationMode
            Case qgModificationModeEnum.qgModificationModeUpdate
                '------------------------------------------------------------------------------------------------------------------------------------
                '   Update Record
                '------------------------------------------------------------------------------------------------------------------------------------

                If SaveBFNI(gobjGlobalData.TaxYear) Then
                    ' Clearing Dirty goes through the property setter, which also disables Save
                    ' and sets the mode back to Update. With Dirty now False, the Me.Close below
                    ' closes without the unsaved-changes prompt. When the save fails Dirty stays
                    ' True, so the close asks first.
                    Me.Dirty = False
                Else
                    strMessage = "Record did not save"
                    Call DisplayWarningMessage(strMessage)
                End If

                '------------------------------------------------------------------------------------------------------------------------------------
                '   Reselect Record
                '------------------------------------------------------------------------------------------------------------------------------------
                SaveBFNI(gobjGlobalData.TaxYear)

                '52387
                ' update the broughtforward Earnings on main form
                If frmMain.PayNIs.Count > 0 Then
                    ' Item(1) of the main form's collection is the slot Initialise read mobjPayNI
                    ' from. Each brought-forward figure from mobjPayNI is written back as a string
                    ' in mstr_CURRENCY_FORMAT, so the main form shows the saved values.
                    objPayNI = frmMain.PayNIs.Item(1)
                    objPayNI.BFAboveUELEarn = FormatString(mobjPayNI.BFAboveUELEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFCOutContributions = FormatString(mobjPayNI.BFCOutContributions, mstr_CURRENCY_FORMAT)

                    objPayNI.BFCOutEarn = FormatString(mobjPayNI.BFCOutEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFEeT2ErTEarn = FormatString(mobjPayNI.BFEeT2ErTEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFErT2UELEarn = FormatString(mobjPayNI.BFErT2UELEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFET2UELEarn = FormatString(mobjPayNI.BFET2UELEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFLEL2EeTEarn = FormatString(mobjPayNI.BFLEL2EeTEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFLEL2ETEarn = FormatString(mobjPayNI.BFLEL2ETEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFNIEarnings = FormatString(mobjPayNI.BFNIEarnings, mstr_CURRENCY_FORMAT)

                    objPayNI.BFNIEE = FormatString(mobjPayNI.BFNIEE, mstr_CURRENCY_FORMAT)

                    objPayNI.BFNIEeRebate = FormatString(mobjPayNI.BFNIEeRebate, mstr_CURRENCY_FORMAT)

                    objPayNI.BFNIER = FormatString(mobjPayNI.BFNIER, mstr_CURRENCY_FORMAT)

                    objPayNI.BFNIErRebate = FormatString(mobjPayNI.BFNIErRebate, mstr_CURRENCY_FORMAT)

                    objPayNI.BFNIEeRefund = FormatString(mobjPayNI.BFNIEeRefund, mstr_CURRENCY_FORMAT)

                    objPayNI.BFNIErRefund = FormatString(mobjPayNI.BFNIErRefund, mstr_CURRENCY_FORMAT)

                    objPayNI.BFNIGrs = FormatString(mobjPayNI.BFNIGrs, mstr_CURRENCY_FORMAT)

                    objPayNI.BFNITotal = FormatString(mobjPayNI.BFNITotal, mstr_CURRENCY_FORMAT)

                    objPayNI.BFUP2LELEarn = FormatString(mobjPayNI.BFUP2LELEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFET2UAP = FormatString(mobjPayNI.BFET2UAP, mstr_CURRENCY_FORMAT)

                    objPayNI.BFUAP2UEL = FormatString(mobjPayNI.BFUAP2UEL, mstr_CURRENCY_FORMAT)

                    objPayNI.BFLELToSecTEarn = FormatString(mobjPayNI.BFLELToSecTEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFSecTToPriTEarn = FormatString(mobjPayNI.BFSecTToPriTEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFPriTToUAPEarn = FormatString(mobjPayNI.BFPriTToUAPEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFLELToPriTEarn = FormatString(mobjPayNI.BFLELToPriTEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFPriTToSecTEarn = FormatString(mobjPayNI.BFPriTToSecTEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFSecTToUAPEarn = FormatString(mobjPayNI.BFSecTToUAPEarn, mstr_CURRENCY_FORMAT)

                    objPayNI.BFSecT2UEL = FormatString(mobjPayNI.BFSecT2UEL, mstr_CURRENCY_FORMAT)


                    ' The pay record takes the NI earnings after the formatting above, so it
                    ' receives the formatted string value.
                    frmMain.Pay.BFNIEarnings = objPayNI.BFNIEarnings

                End If

                ' The form closes whether or not SaveBFNI reported success; the note on Dirty
                ' above says which case prompts first.
                Me.Close()

        End Select

        ' blnSuccess is never changed after it is set True, so any return that reaches here is
        ' True. Failures leave through ErrLabel as a re-raised error instead.
        ModificationSave = blnSuccess
        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBFNI.ModificationSave"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Binds the form to the open main and MDI forms, so both must be open when this form loads.
    ''' mblnPopulated stays False while the controls are filled, so the Dirty setter ignores any
    ''' change made during that time. It is set True at the end even when the employee has no pay
    ''' record.
    ''' </summary>
    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel
        ' NC009534
        Dim strError As String
        Dim frmMain As frmMain
        Dim frmMDI As frmMDI '30770
        Dim frmCollection As System.Windows.Forms.FormCollection

        frmCollection = Application.OpenForms
        frmMain = frmCollection("frmMain")
        frmMDI = frmCollection("frmMDI") '30770

        mblnPopulated = False

        Call DisplayFormIcon(Me)

        mstrTaxYear = My.Forms.frmMDI.cboTaxYear.Text '30770

        mstrTaxYear = frmMDI.cboTaxYear.Text
        ' mstrTaxYear keeps the tax-year text from the MDI combo for use in EnableControls, while
        ' PopulateForm and ModificationSave use gobjGlobalData.TaxYear.
        ShowBFNIControls(mstrTaxYear)
        '61200
        mObjPay = frmMain.Pay

        'Bug NC010329
        With frmMain
            ' The main form's first PayNI item is always used. When the collection is empty, a
            ' blank item is added and linked to the pay record's PKPay when there is one, so
            ' Item(1) exists from here on.
            If .PayNIs.Count < 1 Then
                .PayNIs.Add("")
                If Not .Pay Is Nothing Then .PayNIs.Item(1).FKPay = .Pay.PKPay
                mobjPayNI = .PayNIs.Item(1)
            Else
                mobjPayNI = .PayNIs.Item(1)
            End If

        End With


        ' When there is no pay record, the controls stay unfilled and EnableControls is not called
        ' from here, so they keep their designer state.
        If Not mObjPay Is Nothing Then
            Call PopulateForm()
        Else
            strError = "Employee has no pay records."
            Call DisplayWarningMessage(strError)
        End If

        mblnPopulated = True

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBFNI.Initialise"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' In QPayMode all twelve boxes are display-only and Save is hidden whatever the state.
    ''' Otherwise the boxes can be edited and the state decides Save: Default disables it and
    ''' Modification enables it, with Cancel enabled in both. A True ControlsCleared then overrides
    ''' both branches and shows and enables Save, even in QPayMode.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
        On Error GoTo ErrLabel

        Dim intLastNIColumn As Integer
        Dim strTaxYear As String

        If gobjGlobalData.CurrentUser.QPayMode Then

            '   load bfni arrays for this taxyear for statutory payroll
            strTaxYear = mstrTaxYear
            Select Case strTaxYear
                Case "1996-1997", "1997-1998", "1998-1999"
                    intLastNIColumn = 6
                Case "1999-2000"
                    intLastNIColumn = 7
                Case "2000-2001", "2001-2002", "2002-2003", "2003-2004", "2004-2005", "2005-2006", "2006-2007", "2007-2008", "2008-2009"
                    intLastNIColumn = 9
                Case "2009-2010", "2010-2011"
                    intLastNIColumn = 10
                Case "2011-2012", "2012-2013", "2013-2014", "2014-2015", "2015-2016"
                    intLastNIColumn = 11
                Case Else
                    intLastNIColumn = 9
            End Select

            '   Enable or Disable the Controls

            Call ShowControlColourTextBox(_txtBFNI_0, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(_txtBFNI_1, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(_txtBFNI_2, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(_txtBFNI_3, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(_txtBFNI_4, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(_txtBFNI_5, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(_txtBFNI_6, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(_txtBFNI_7, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(_txtBFNI_8, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(_txtBFNI_9, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(_txtBFNI_10, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourTextBox(_txtBFNI_11, qgControlTypeEnum.qgControlTypedisplay)

            cmdSave.Visible = False
        Else

            Call ShowControlColourTextBox(_txtBFNI_0, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(_txtBFNI_1, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(_txtBFNI_2, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(_txtBFNI_3, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(_txtBFNI_4, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(_txtBFNI_5, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(_txtBFNI_6, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(_txtBFNI_7, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(_txtBFNI_8, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(_txtBFNI_9, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(_txtBFNI_10, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourTextBox(_txtBFNI_11, qgControlTypeEnum.qgControlTypeEdit)

            cmdSave.Visible = True

            '   Enable cmdSave if any write data has been modified
            Select Case vlngState
                ' Any other qgFormStateEnum value leaves Save and Cancel as they were.
                Case qgFormStateEnum.qgFormStateDefault
                    cmdSave.Enabled = False
                    cmdCancel.Enabled = True

                Case qgFormStateEnum.qgFormStateModification
                    cmdSave.Enabled = True
                    cmdCancel.Enabled = True

            End Select
        End If

        'NC008951
        If ControlsCleared = True Then
            cmdSave.Visible = True
            cmdSave.Enabled = True
        End If

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBFNI.EnableControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Fills the controls for the global tax year and then applies the default state. Save
    ''' therefore starts disabled, or hidden in QPayMode, until Dirty is set True.
    ''' </summary>
    Private Sub PopulateForm()
        On Error GoTo ErrLabel

        '   Populate Controls on the form
        PopulateBFNI(gobjGlobalData.TaxYear)

        '   Enable/Disable form controls
        EnableControls(qgFormStateEnum.qgFormStateDefault)

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBFNI.PopulateForm"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Returns True in every case the Select reaches, because its only branch, for a blank control
    ''' name, does nothing. Reading the name raises an error when the form has no active control;
    ''' that error goes back to cmdSave_Click, which shows it and skips the save.
    ''' </summary>
    Private Function ValidateControl() As Boolean
        On Error GoTo ErrLabel

        ' If the control to be validated is left blank return with a true condition
        ' otherwise validate based on the underlying type

        Dim oActiveControl As Control
        Dim blnReturn As Boolean

        blnReturn = True

        oActiveControl = Me.ActiveControl
        Select Case oActiveControl.Name
            Case ""
                '   Do Nothing

        End Select

        ValidateControl = blnReturn
        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBFNI.ValidateControl"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function


    'NC009046
    Public Property Dirty() As Boolean
        Get
            ' Reads the stored flag only; the setter's side effects never run on a read.
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            On Error GoTo ErrLabel
            Dim enumState As qgFormStateEnum

            ' Until Initialise finishes, Populated is False and the assignment is dropped
            ' entirely: mblnDirty is not updated and the buttons are not touched.
            If Me.Populated Then
                If Value Then
                    enumState = qgFormStateEnum.qgFormStateModification
                Else
                    enumState = qgFormStateEnum.qgFormStateDefault
                    ' Clearing the flag puts the form back in Update mode, the only mode in which
                    ' ModificationSave saves.
                    Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                End If

                mblnDirty = Value

                ' Example: once the form is populated, setting Dirty True passes the Modification
                ' state, so in the edit branch Save becomes enabled. ModificationSave sets it
                ' False after a successful save, and Save is disabled again.
                Call EnableControls(enumState)
            End If

            Exit Property

ErrLabel:
            If UCase(Err.Source) = "NORSAVEL" Then 'check that it hasn't already been reset lower down the stack
                Err.Source = "frmBFNI.Dirty (Property Let)"
            End If

            Err.Raise(Err.Number, Err.Source, Err.Description)
        End Set
    End Property

    ''' <summary>
    ''' Plain flag with no side effects of its own. EnableControls reads it on every call, so a
    ''' change shows on the buttons only at the next EnableControls call.
    ''' </summary>
    Public Property ControlsCleared() As Boolean
        Get
            ControlsCleared = mblnControlsCleared
        End Get
        Set(ByVal value As Boolean)
            mblnControlsCleared = value
        End Set
    End Property

    'Bug NC010480
    Public Property ModificationMode() As qgModificationModeEnum
        Get
            ' Stored mode that ModificationSave checks; only the Update value leads to a save.
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Initialise sets this False before filling the controls and True afterwards, which switches
    ''' the Dirty setter on.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

End Class
