' Handles the pay rate and tax district parts of the employee changes form. A save starts in
' cmdSaveRate_Click, which runs ValidatePayRate and then copies the screen values into a new or
' focused clsPayHistory entry through CopyControlsToPayHistory. It then writes an audit line built
' from the differences against gobjGlobalData.CurrentEmployee, copies the values onto that
' employee and persists it through gobjVELRERIX, and finally refreshes the pay history views. For
' tax districts, PopulateTaxDistricts reloads mcolTaxDistricts and PopulateTaxDistrictCombo fills
' the combo from that collection, so the load must come first. The private helpers relabel and
' re-raise errors, while the click handlers relabel and display them.
Imports VELRERIX
Imports System.ComponentModel
Imports NORSAVEL.modEnums
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modMain
Imports NORSAVEL.modGeneric

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form


    '***********************************************************************************************
    ' Private Subs & Functions
    '***********************************************************************************************


    ' Copy controls on for to currentPayRate object,
    ' passed as parameter. Return success/failure as boolean
    Private Function CopyControlsToPayHistory(ByRef robjPayHistory As clsPayHistory) As Boolean


        ' Returns True once every field is copied. Any failure is raised again rather than
        ' returned as False, so a caller that ignores the result still lands in its own error
        ' handler.
        Dim objPayFrequency As DataItem

        On Error GoTo L0

        With robjPayHistory

            If .PKPayHistory = 0 Then .PKPayHistory = -1

            .FKEmployee = (gobjGlobalData.CurrentEmployee.PKEmployee)
            ' Items(-1) raises an error when no frequency is selected; cmdSaveRate_Click only
            ' calls this after ValidatePayRate has checked the selection.
            objPayFrequency = cboPayFrequency.Items(cboPayFrequency.SelectedIndex)
            .FKPayFrequency = objPayFrequency.ID

            ' For RTI-enabled companies, the quarterly, half-yearly and annual frequencies set the
            ' irregular payment flag on both the global employee and the checkbox. Other
            ' frequencies leave the flag as it was rather than clearing it. The text test is
            ' case-insensitive through UCase.
            If gobjGlobalData.CurrentCompany.RTIEnabled Then
                If UCase(cboPayFrequency.Text) = "QUARTERLY" Or
                        UCase(cboPayFrequency.Text) = "HALF-YEARLY" Or
                        UCase(cboPayFrequency.Text) = "ANNUAL" Then
                    gobjGlobalData.CurrentEmployee.IrregularPayment = True
                    Me.chkIrregularPayments.Checked = True
                End If
            End If

            ' "Gross to Net" and "Umbrella" map to 0; any other calculation type text maps to 1.
            If UCase(cboCalculationType.Text) = "GROSS TO NET" Or UCase(cboCalculationType.Text) = "UMBRELLA" Then
                .CalculationType = 0
            Else
                .CalculationType = 1
            End If

            If chkSalaried.CheckState = CheckState.Checked Then
                .Salaried = True
            Else
                .Salaried = False
            End If

            ' An empty box stores 0. Other text is converted implicitly to a number, so
            ' non-numeric text raises a conversion error that L0 passes on.
            If txtStandardHours.Text = "" Then
                .StdHours = 0
            Else
                .StdHours = txtStandardHours.Text
            End If

            If txtRatePerHour.Text = "" Then
                .PayRate = 0
            Else
                ' The hourly rate goes through FormatString with a four-decimal mask before it is
                ' stored.
                .PayRate = FormatString(txtRatePerHour.Text, "###################0.0000")
            End If

            If txtPayRate.Text = "" Then
                .Salary = 0
            Else
                .Salary = txtPayRate.Text
            End If

            ' EffectiveDateCbo decides which control holds the date: the combo or the masked edit.
            ' No combo selection, or a masked edit equal to DateEmpty(), stores DateNotDefined().
            If EffectiveDateCbo Then
                If cboEffectiveDate.SelectedIndex = -1 Then
                    .StartDate = DateNotDefined()
                Else
                    .StartDate = cboEffectiveDate.Text
                End If
            Else
                If mecEffectiveDate.Text = DateEmpty() Then
                    .StartDate = DateNotDefined()
                Else
                    .StartDate = mecEffectiveDate.Text
                End If
            End If
        End With

        CopyControlsToPayHistory = True
        Exit Function


L0:
        ' Only an error whose source is still "NORSAVEL" is relabelled with this method's name, so
        ' errors raised deeper keep their own source. The error is then raised again so the
        ' calling handler can report it.
        With Err()
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.CopyControlsToPayHistory"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function

    End Function

    ''' <summary>
    ''' Validates, stores the pay history entry, audits and persists the employee, then refreshes
    ''' the screen. The audit comparison must run before the employee fields are overwritten, or no
    ''' differences would be found.
    ''' </summary>
    Private Sub cmdSaveRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveRate.Click

        Dim objPayFrequency As DataItem
        Dim boolFrequencyChanged As Boolean
        Dim boolUpdateEmployee As Boolean
        Dim lngPayHistoryListIndex As Integer
        Dim objPayHistory As clsPayHistory
        Dim lngCompanyId As Integer
        Dim lngEmployeeId As Integer
        Dim strMsg As String = ""
        Dim lngCurrentPayRatePK As Integer


        On Error GoTo L0

        ' Validate selection first
        If ValidatePayRate() = True Then

            ' Reached only when validation passes. On failure ValidatePayRate has already shown
            ' its messages and nothing is saved.
            ShowProRataControls()

            ShowControlColourTextBox(Me.txtStartPayWM, qgControlTypeEnum.qgControlTypeEdit)

            ' Set Label text to tell user when the payments will start
            If InStr(1, UCase(cboPayFrequency.Text), "WEEK") > 0 Then
                ' Any frequency whose text contains "WEEK", in any case, gets the week label;
                ' every other frequency gets the month label.
                lblStartPayWeekMonth.Text = "Start at Pay Week"
            Else
                lblStartPayWeekMonth.Text = "Start at Pay Month"
            End If

            ' If mode = insert then pay rate, if modofication then payHISTORY (should always have payrates!!)
            ' as there is no compliance period here
            If ModificationModePayRate = qgModificationModeEnum.qgModificationModeInsert Then
                ' Insert appends a new entry under an empty key. Otherwise the focused list row is
                ' mapped to collection item index + 1, because the list view is 0-based and the
                ' collection is 1-based. For example, focused row 2 maps to item 3, and an empty
                ' list uses item 1. This relies on the list rows being in the same order as the
                ' collection.
                objPayHistory = mcolPayHistorys.Add("")
                Call CopyControlsToPayHistory(objPayHistory)
            Else
                If lvwPayHistory.Items.Count = 0 Then
                    lngPayHistoryListIndex = 0
                Else
                    lngPayHistoryListIndex = lvwPayHistory.FocusedItem.Index
                End If
                objPayHistory = mcolPayHistorys.Item(lngPayHistoryListIndex + 1)
                Call CopyControlsToPayHistory(objPayHistory)
            End If

            ' remember - we are editing a payrate in this form using screen
            objPayFrequency = cboPayFrequency.Items(cboPayFrequency.SelectedIndex)

            ' When the chosen frequency differs from the employee's stored one, the postponement
            ' date is refreshed here. In insert mode it is refreshed again near the end whatever
            ' the frequency.
            If Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                If objPayFrequency.ID <> gobjGlobalData.CurrentEmployee.FKLUPayFrequency Then
                    PopulatePostponementDate(objPayFrequency.ID)
                End If
            End If

            ' Inserting a pay rate logs every value. A modification logs only the fields that
            ' differ from CurrentEmployee.
            If Me.ModificationModePayRate = qgModificationModeEnum.qgModificationModeInsert Then
                objPayFrequency = cboPayFrequency.Items(cboPayFrequency.SelectedIndex)
                strMsg = "*** Insert Employee Pay Rate with Pay Frequency : " & objPayFrequency.ID
                strMsg = strMsg & "  Std Hours : " & objPayHistory.StdHours
                strMsg = strMsg & "  Pay Rate : " & objPayHistory.PayRate
                strMsg = strMsg & "  Salary : " & objPayHistory.Salary
                strMsg = strMsg & "  Salaried : " & objPayHistory.Salaried
                strMsg = strMsg & "  Calculation Type : " & objPayHistory.CalculationType
                strMsg = strMsg & "  Start Date : " & objPayHistory.StartDate
            Else

                ' Each difference is appended with a " *** " separator. If only the salary went
                ' from 20000 to 21000, the message is " *** Change Pay Rate Salary from 20000 to
                ' 21000".
                If objPayFrequency.ID <> gobjGlobalData.CurrentEmployee.FKLUPayFrequency Then
                    objPayFrequency = cboPayFrequency.Items(cboPayFrequency.SelectedIndex)
                    strMsg = "*** Change Pay Rate Pay Frequency from " & gobjGlobalData.CurrentEmployee.FKLUPayFrequency & " to " & objPayFrequency.ID
                    boolFrequencyChanged = True
                End If
                If gobjGlobalData.CurrentEmployee.StdHours <> objPayHistory.StdHours Then
                    strMsg = strMsg & " *** Change Pay Rate Std Hours from " & gobjGlobalData.CurrentEmployee.StdHours & " to " & objPayHistory.StdHours
                End If
                If gobjGlobalData.CurrentEmployee.PayRate <> objPayHistory.PayRate Then
                    strMsg = strMsg & " *** Change Pay Rate from " & gobjGlobalData.CurrentEmployee.PayRate & " to " & objPayHistory.PayRate
                End If
                If gobjGlobalData.CurrentEmployee.Salary <> objPayHistory.Salary Then
                    strMsg = strMsg & " *** Change Pay Rate Salary from " & gobjGlobalData.CurrentEmployee.Salary & " to " & objPayHistory.Salary
                End If
                If gobjGlobalData.CurrentEmployee.Salaried <> objPayHistory.Salaried Then
                    strMsg = strMsg & " *** Change Pay Rate Salaried from " & gobjGlobalData.CurrentEmployee.Salaried & " to " & objPayHistory.Salaried
                End If
                If gobjGlobalData.CurrentEmployee.CalculationType <> objPayHistory.CalculationType Then
                    strMsg = strMsg & " *** Change Pay Rate Calculation Type from " & gobjGlobalData.CurrentEmployee.CalculationType & " to " & objPayHistory.CalculationType
                End If
                If gobjGlobalData.CurrentEmployee.PayDate <> objPayHistory.StartDate Then
                    strMsg = strMsg & " *** Change Pay Rate Start Date from " & gobjGlobalData.CurrentEmployee.PayDate & " to " & objPayHistory.StartDate
                End If

            End If

            ' An audit record is written only when something was logged, with the company and
            ' employee names appended.
            If strMsg.Length > 0 Then
                lngCompanyId = gobjGlobalData.CurrentCompany.PKCompany()
                lngEmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee()
                strMsg = strMsg & " - Company: " & gobjGlobalData.CurrentCompany.CompanyName & " - Employee: " & gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname
                boolUpdateEmployee = InsertAuditRecord(lngCompanyId, lngEmployeeId, strMsg, "", "", gobjGlobalData.CurrentUser.UserName, False)
            End If

            ' These fields are overwritten only after the audit comparison above has used their
            ' old values.
            gobjGlobalData.CurrentEmployee.StdHours = objPayHistory.StdHours
            gobjGlobalData.CurrentEmployee.PayRate = objPayHistory.PayRate
            gobjGlobalData.CurrentEmployee.Salary = objPayHistory.Salary
            gobjGlobalData.CurrentEmployee.Salaried = objPayHistory.Salaried
            gobjGlobalData.CurrentEmployee.CalculationType = objPayHistory.CalculationType
            gobjGlobalData.CurrentEmployee.PayDate = objPayHistory.StartDate

            ' if this was inserted record from a no payrate to currnt paydate.. then set frequency
            If gobjGlobalData.CurrentEmployee.FKLUPayFrequency = 0 Then
                gobjGlobalData.CurrentEmployee.FKLUPayFrequency = objPayHistory.FKPayFrequency
            End If

            ' A row already marked Sent becomes SendAndUpdate so the change is sent again; other
            ' statuses are left alone.
            If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate

            boolUpdateEmployee = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)


            ' In insert mode, with a valid join date inside the current tax year, the start pay
            ' week or month is recalculated from the join date, company and frequency. It is
            ' copied to mobjEmployee when that object exists.
            If IsDate(mecDateJoined.Text) Then
                If (ModificationMode = qgModificationModeEnum.qgModificationModeInsert And
                        IsDateWithinTaxYear(mstrCurrentTaxYear, mecDateJoined.Text)) Then
                    Me.txtStartPayWM.Text = GetStartPayWM(mecDateJoined.Text, gobjGlobalData.CurrentCompany.PKCompany, objPayHistory.FKPayFrequency)
                    If Not mobjEmployee Is Nothing Then
                        mobjEmployee.StartPayWM = Me.txtStartPayWM.Text
                    End If
                End If
            End If


            ' Set mobjEmployee.PayRate to correct pay
            If Not mobjEmployee Is Nothing Then
                ' mobjEmployee is updated only when the saved entry is the one
                ' ReturnCurrentPayRatePK reports as current. Editing an older or later entry
                ' leaves it unchanged. Its PayRate is reformatted from the text box rather than
                ' taken from objPayHistory.
                lngCurrentPayRatePK = ReturnCurrentPayRatePK(gobjGlobalData.CurrentEmployee.PKEmployee, mcolPayHistorys, mlngPKCurrentPayFreq, False, "")
                If objPayHistory.PKPayHistory = lngCurrentPayRatePK Then
                    With mobjEmployee
                        .PayRate = FormatString(txtRatePerHour.Text, "###################0.0000")
                        .CalculationType = objPayHistory.CalculationType
                        .Salaried = objPayHistory.Salaried
                        .Salary = objPayHistory.Salary
                        .StdHours = objPayHistory.StdHours
                    End With
                    If mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then mobjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    boolUpdateEmployee = gobjVELRERIX.TorteTecUpdateEntity("Employee", mobjEmployee)
                End If
            End If

            ' The views are reloaded from the collection, and the controls are then reset to
            ' modification state.
            Call PopulatePayHistoryListView()
            Call PopulateCurrentPayHistory()
            Call EnablePayHistoryControls(qgFormStateEnum.qgFormStateModification)

            ' The form as a whole is marked changed, while the pending pay rate edit is marked as
            ' saved.
            Dirty = True
            DirtyPayRate = False
            Call EnableListViewButtons()

            If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                objPayFrequency = cboPayFrequency.Items(cboPayFrequency.SelectedIndex)
                PopulatePostponementDate(objPayFrequency.ID)
            End If

            If cboPayFrequency.Enabled Then cboPayFrequency.Focus()

        End If


        Exit Sub

' As a top-level event handler, this shows the error to the user instead of raising it further.
L0:
        With Err()

            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cmdSaveRate_Click"
            End If
            DisplayErrorMessage(Err)
        End With

        Exit Sub

    End Sub

    Private Sub cmdSubcontractorDetails_Click()

        On Error GoTo L0


        ' This form is closed first, and the subcontractor details window is then shown modally.
        Me.Close()

        Dim frmCISSubcontractorDetails As New frmCISSubcontractorDetails
        With frmCISSubcontractorDetails
            .ShowDialog()
        End With

        ' Only the local reference is released; the dialog is not disposed here.
        frmCISSubcontractorDetails = Nothing


        Exit Sub

L0:

        With Err()
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cmdSubcontractorDetails_Click"
            End If
            DisplayErrorMessage(Err)
        End With
        Exit Sub

    End Sub

    ''' <summary>
    ''' Opens the tax district entry dialog and afterwards selects the reference entered there, if
    ''' any.
    ''' </summary>
    Private Sub cmdTaxDistrict_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTaxDistrict.Click

        ' Declarations
        On Error GoTo L0

        Dim frmTaxDistrictEnter As New frmTaxDistrict
        Dim strTaxRef As String

        With frmTaxDistrictEnter
            .ShowDialog()
            ' TaxRef is read before Dispose, while the dialog object is still usable.
            strTaxRef = .TaxRef
        End With

        frmTaxDistrictEnter.Dispose()
        frmTaxDistrictEnter = Nothing

        ' The district list is reloaded before setting Text, so a newly entered district can be
        ' matched.
        Call RefreshTaxDistricts()

        ' A Nothing or empty reference leaves the current combo text unchanged.
        If Not strTaxRef Is Nothing Then
            If strTaxRef.Length > 0 Then
                cboTaxDistrict.Text = strTaxRef
            End If
        End If

        Exit Sub

L0:
        With Err()

            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.cmdTaxDistrict_Click"
            End If
            DisplayErrorMessage(Err)
        End With

        Exit Sub

    End Sub

    ''' <summary>
    ''' Collects every problem into one message, shows it once, and returns blnOK as the result.
    ''' Unexpected errors are raised again to the caller.
    ''' </summary>
    Private Function ValidatePayRate()


        Dim dteCompare As Date
        Dim dteEffectiveDate As Date
        Dim dteStartEndDate As Date
        Dim objPayHistory As clsPayHistory
        Dim lngNumSameDates As Integer
        Dim strEffectiveDate As String
        Dim strMsg As String
        Dim blnOK As Boolean

        dteCompare = Today()
        strMsg = ""

        On Error GoTo L0

        ' check effective date exists and is unique across all payhistorys

        blnOK = True

        ' The combo path needs both items and a selection. The masked edit path needs text that
        ' IsDate accepts.
        If EffectiveDateCbo Then
            If cboEffectiveDate.Items.Count > 0 AndAlso cboEffectiveDate.SelectedIndex <> -1 Then
                dteEffectiveDate = cboEffectiveDate.Text
            Else
                strMsg = "An Effective date must be entered."
                blnOK = False
            End If
        Else
            If IsDate(mecEffectiveDate.Text) Then
                dteEffectiveDate = mecEffectiveDate.Text
            Else
                strMsg = "An Effective date must be entered."
                blnOK = False
            End If
        End If

        ' A date equal to #1/1/1800# counts as not entered. Unassigned paths have already set
        ' blnOK to False, so the duplicate check is skipped for them.
        If dteEffectiveDate = #1/1/1800# Then
            strMsg = "An Effective date must be entered."
            blnOK = False
        Else
            If blnOK = True Then
                ' Counts the pay history entries that start on the chosen date. Insert rejects any
                ' match. Modification allows one match, the edited entry itself, whose StartDate
                ' has not yet been overwritten at this point. For example, with entries on two
                ' different dates, reusing one of them is rejected on insert but accepted on edit.
                For Each objPayHistory In mcolPayHistorys.CollectionObj
                    If objPayHistory.StartDate = dteEffectiveDate Then
                        lngNumSameDates = lngNumSameDates + 1
                    End If
                Next objPayHistory

                If ModificationModePayRate = qgModificationModeEnum.qgModificationModeInsert Then
                    If lngNumSameDates > 0 Then blnOK = False
                Else
                    If lngNumSameDates > 1 Then blnOK = False
                End If

                If blnOK = False Then
                    strMsg = "Effective date is already in use."
                End If
            End If
        End If

        ' Later messages are appended after vbNewLine, so the shown text can begin with a blank
        ' line when the date itself passed.
        If cboPayFrequency.SelectedIndex < 0 Then
            strMsg = strMsg & vbNewLine & "A Pay Frequency must be selected."
            blnOK = False
        End If

        If cboCalculationType.SelectedIndex < 0 Then
            strMsg = strMsg & vbNewLine & "A Calculation Type must be selected."
            blnOK = False
        End If

        If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then

            If Not dteEffectiveDate = #1/1/1800# Then

                strEffectiveDate = dteEffectiveDate
                ' Rearranges the date's string form, read as day in characters 1-2, month in 4-5
                ' and year in the last four, into year, month and day joined by the global
                ' separator. "dd/mm/yyyy" becomes "yyyy{sep}mm{sep}dd". The input depends on how
                ' the Date converts to text.
                strEffectiveDate = RightString(strEffectiveDate, 4) & gobjGlobalData.DateSeparator & Mid(strEffectiveDate, 4, 2) & gobjGlobalData.DateSeparator & LeftString(strEffectiveDate, 2)
                ' The last pay date comes from ReturnEffectiveDate for the selected frequency.
                ' Dates on or before it are rejected, and the check is made only when mobjEmployee
                ' exists.
                dteStartEndDate = ReturnEffectiveDate(cboPayFrequency.Text)
                If mobjEmployee Is Nothing Then
                ElseIf CDate2Julian(CDate(strEffectiveDate)) <= CDate2Julian(dteStartEndDate) Then
                    strMsg = strMsg & vbNewLine & "Effective Date can not be before the last pay date."
                    blnOK = False
                End If
                If IsDate(strEffectiveDate) Then
                    ' Dates more than three months before today are rejected only when more than
                    ' one pay history entry exists. Both sides are compared as Julian numbers.
                    If CDate2Julian(CDate(strEffectiveDate)) < CDate2Julian(DateAdd(DateInterval.Month, -3, dteCompare)) And mcolPayHistorys.Count > 1 Then
                        strMsg = strMsg & vbNewLine & "Effective Date can not be more than 3 months before today."
                        blnOK = False
                    End If
                End If
            End If
        End If


        If Not blnOK Then
            DisplayValidationMessage(strMsg)
        End If

        ValidatePayRate = blnOK


        Exit Function

L0:

        With Err()
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ValidatePayRate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function

    End Function

    ''' <summary>
    ''' Reads mcolTaxDistricts, so PopulateTaxDistricts must have loaded it first. Each item stores
    ''' the district's primary key as its ID and the district name as its text. Returns True on
    ''' success.
    ''' </summary>
    Private Function PopulateTaxDistrictCombo()


        Dim objTaxDistrict As clsTaxDistrict

        On Error GoTo L0

        Dim curPrevious As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With cboTaxDistrict
            .Items.Clear()
            For Each objTaxDistrict In mcolTaxDistricts.CollectionObj
                ' PK linked key to Tax District dataitem.idvalue
                .Items.Add(New DataItem(objTaxDistrict.PKTaxDistrict, objTaxDistrict.TaxDistrict))
            Next objTaxDistrict
        End With

        PopulateTaxDistrictCombo = True

        ' The previous cursor is restored only on the success path; the error path raises without
        ' restoring it.
        System.Windows.Forms.Cursor.Current = curPrevious


        Exit Function

L0:

        With Err()
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateTaxDistrictCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Replaces mcolTaxDistricts with a fresh collection and fills it from the "taxDistrict"
    ''' entity. It returns the select call's result, while errors are raised again.
    ''' </summary>
    Private Function PopulateTaxDistricts() As Boolean

        On Error GoTo L0

        Dim curPrevious As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        'New
        mcolTaxDistricts = Nothing
        mcolTaxDistricts = New clsTaxDistricts

        PopulateTaxDistricts = gobjVELRERIX.TorteTecSelectEntities("taxDistrict", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.enmFieldCode, mcolTaxDistricts, Nothing, Nothing)


        System.Windows.Forms.Cursor.Current = curPrevious
        Exit Function

L0:

        With Err()

            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulatetaxDistricts"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function

    End Function

End Class
