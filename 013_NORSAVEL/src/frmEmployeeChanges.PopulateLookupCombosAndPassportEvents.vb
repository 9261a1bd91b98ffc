' Fills this form's combo boxes from lookup lists, and handles the form's field events.
' PopulateLookupCombos fetches one lookup list through gobjVELRERIX.TorteTecSelectEntitiesLookup.
' It clears the target combo and adds DataItem entries keyed by each record's primary key,
' filtering some lists on the way. NI codes are filtered by the tax year shown on the open frmMDI
' window, titles by the optGender choice, and pension scheme types by the letter in
' cboNICodeLetter, so that combo must be filled before the pension combos are. The other handlers
' filter keystrokes, enable or clear dependent controls, and raise the Dirty, DirtyStaticData and
' DirtyPayParam flags that record what the user changed.
Imports VELRERIX
Imports VELRERIX.clsLUPaymentMethod
Imports VELRERIX.clsLUPayrollStatus
Imports VELRERIX.clsLUTaxYear
Imports VELRERIX.clsLUPensionSchemeType
Imports NORSAVEL.modEnums
Imports VELRERIX.modEnums.qgLookupsEnum
Imports VELRERIX.modEnums.qgControlTypeEnum
Imports System.ComponentModel
Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns lblnOK: True when the fetch succeeded, even if filtering then added nothing. The
    ''' pension flags go to the lookup call only for pension scheme types, and there they also
    ''' choose which filter runs. If vlngLUEntity matches no case, lblnOK stays False, so the
    ''' failure message shows and False is returned. Errors are re-raised to the caller through
    ''' ErrorTrap.
    ''' </summary>
    Function PopulateLookupCombos(ByVal vlngLUEntity As qgLookupsEnum, ByRef rctlCombo As System.Windows.Forms.ComboBox, Optional ByVal vblnMainPension As Boolean = False, Optional ByVal vblnAdditionalPension As Boolean = False)

        Dim lblnOK As Boolean
        Dim lblnOK2 As Boolean
        Dim icboLoop As System.Windows.Forms.ComboBox
        Dim lobjAEOs As clsLUAEOs
        Dim lobjAEO As clsLUAEO
        Dim lobjBACSFileFormats As clsLUBACSFileFormats
        Dim lobjBACSFileFormat As clsLUBACSFileFormat
        Dim lobjNICodes As clsLUNICodes
        Dim lobjNICode As clsLUNICode
        Dim lobjPayFrequencys As clsLUPayFrequencys
        Dim lobjPayFrequency As clsLUPayFrequency
        Dim lobjPaymentMethods As clsLUPaymentMethods
        Dim lobjPaymentMethod As clsLUPaymentMethod
        Dim lobjPayrollStatuss As clsLUPayrollStatuss
        Dim lobjPayrollStatus As clsLUPayrollStatus
        Dim lobjPensionSchemeTypes As clsLUPensionSchemeTypes
        Dim lobjPensionSchemeType As clsLUPensionSchemeType
        Dim lobjTaxYears As clsLUTaxYears
        Dim lobjTaxYear As clsLUTaxYear
        Dim lobjTitles As clsLUTitles
        Dim lobjTitle As clsLUTitle
        Dim lobjVPDBNames As clsLUVPDBNames
        Dim lobjVPDBName As clsLUVPDBName

        Dim frmMDI As frmMDI

        Const lstrPROCEDURE_NAME As String = "PopulateLookupCombos"

        Dim lcurPrevCursor As System.Windows.Forms.Cursor

        Dim lstrItemTitle As String

        On Error GoTo ErrorTrap

        ' Every collection is created here and created again inside the matching case below, so
        ' only the collection for vlngLUEntity is ever filled; the rest stay empty.
        lobjAEOs = New clsLUAEOs
        lobjVPDBNames = New clsLUVPDBNames
        lobjTaxYears = New clsLUTaxYears
        lobjPensionSchemeTypes = New clsLUPensionSchemeTypes
        lobjPayrollStatuss = New clsLUPayrollStatuss
        lobjTitles = New clsLUTitles
        lobjPayFrequencys = New clsLUPayFrequencys
        lobjNICodes = New clsLUNICodes
        lobjBACSFileFormats = New clsLUBACSFileFormats

        ' The form is found by name among the open forms. The NI code branch reads its cboTaxYear,
        ' so if frmMDI is not open that branch hits a null reference and the error goes to
        ' ErrorTrap.
        frmMDI = System.Windows.Forms.Application.OpenForms("frmMDI")
        lobjPaymentMethods = New clsLUPaymentMethods

        ' The cursor is put back at the end of the success path, after all the items have been
        ' added.
        lcurPrevCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' Fetch phase: each case sets the list name for the failure message and asks for the full
        ' record set. The two trailing flags are False in every case except pension scheme types.
        Select Case vlngLUEntity

            Case qgLookupBACSFileFormat
                lstrItemTitle = "BACS File Formats"
                lobjBACSFileFormats = New clsLUBACSFileFormats
                lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBACSFileFormat", clsQTACBL.TorteTecFieldSelectionEnum.qgFullRecordSet, lobjBACSFileFormats, False, False)

            Case qgLookupNICode
                lstrItemTitle = "NI Codes"
                lobjNICodes = New clsLUNICodes
                lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUNICode", clsQTACBL.TorteTecFieldSelectionEnum.qgFullRecordSet, lobjNICodes, False, False)

            Case qgLookupPayFrequency
                lstrItemTitle = "Pay Frequencies"
                lobjPayFrequencys = New clsLUPayFrequencys
                lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgFullRecordSet, lobjPayFrequencys, False, False)

            Case qgLookupPaymentMethod
                lstrItemTitle = "Payment Methods"
                lobjPaymentMethods = New clsLUPaymentMethods
                lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPaymentMethod", clsQTACBL.TorteTecFieldSelectionEnum.qgFullRecordSet, lobjPaymentMethods, False, False)

            Case qgLookupPayrollStatus
                lstrItemTitle = "Payroll Status"
                lobjPayrollStatuss = New clsLUPayrollStatuss
                lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayrollStatus", clsQTACBL.TorteTecFieldSelectionEnum.qgFullRecordSet, lobjPayrollStatuss, False, False)

            Case qgLookupPensionSchemeType
                lstrItemTitle = "Pension Scheme Types"
                lobjPensionSchemeTypes = New clsLUPensionSchemeTypes
                lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.qgFullRecordSet, lobjPensionSchemeTypes, vblnMainPension, vblnAdditionalPension)

            Case qgLookupTaxYear
                lstrItemTitle = "Tax Years"
                lobjTaxYears = New clsLUTaxYears
                lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTaxYear", clsQTACBL.TorteTecFieldSelectionEnum.qgFullRecordSet, lobjTaxYears, False, False)

            Case qgLookupTitle
                lstrItemTitle = "Titles"
                lobjTitles = New clsLUTitles
                lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTitle", clsQTACBL.TorteTecFieldSelectionEnum.qgFullRecordSet, lobjTitles, False, False)

            ' This case and the AEO case set no list name, so their failure message ends without
            ' one.
            Case qgLookupVPDBName
                lobjVPDBNames = New clsLUVPDBNames
                lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUVPDBName", clsQTACBL.TorteTecFieldSelectionEnum.qgFullRecordSet, lobjVPDBNames, False, False)

            Case qgLookupAEO
                lobjAEOs = New clsLUAEOs
                lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUAEO", clsQTACBL.TorteTecFieldSelectionEnum.qgFullRecordSet, lobjAEOs, False, False)

        End Select

        ' Fill phase. The items are cleared only after a good fetch, so repeated calls never
        ' duplicate entries. After a failed fetch the combo keeps its earlier contents.
        If lblnOK Then

            icboLoop = rctlCombo
            With icboLoop
                .Items.Clear()

                Select Case vlngLUEntity

                    Case qgLookupBACSFileFormat
                        For Each lobjBACSFileFormat In lobjBACSFileFormats.CollectionObj
                            .Items.Add(New DataItem(lobjBACSFileFormat.PKLUBACSFileFormat, lobjBACSFileFormat.BACSFileFormat))
                        Next lobjBACSFileFormat

                    Case qgLookupNICode
                        ' The name comparison ignores case. A "(None)" entry with key -1 goes at
                        ' the top only when the target is the combo named cboNICode.
                        If LCase(rctlCombo.Name) = "cbonicode" Then
                            .Items.Add(New DataItem(-1, "(None)"))
                        End If
                        For Each lobjNICode In lobjNICodes.CollectionObj
                            ' The COSR entry is dropped before any year rule runs. It is checked
                            ' again after the rules, so no year branch can put it back.
                            If lobjNICode.NICode = "c - (COSR) C/out Employer Only Rate" Then
                                lblnOK2 = False
                            Else
                                ' The year is Val of the first four characters of the MDI tax year
                                ' text, and comparing it with a string literal is numeric. And
                                ' binds tighter than Or, so this reads as (before 2003 and J or L)
                                ' or (from 2012 and F, G or S). Example: "2013/14" gives 2013, so
                                ' codes starting F, G or S are dropped. "2011/12" gives 2011, so
                                ' nothing is dropped here.
                                If Val(LeftString(frmMDI.cboTaxYear.Text, 4)) < "2003" And (LeftString(lobjNICode.NICode, 1) = "J" Or LeftString(lobjNICode.NICode, 1) = "L") _
                                    Or Val(LeftString(frmMDI.cboTaxYear.Text, 4)) >= "2012" And (LeftString(lobjNICode.NICode, 1) = "F" Or LeftString(lobjNICode.NICode, 1) = "G" Or LeftString(lobjNICode.NICode, 1) = "S") Then
                                    lblnOK2 = False
                                Else
                                    lblnOK2 = True
                                End If
                                Dim vstrNICode As String
                                vstrNICode = LeftString(lobjNICode.NICode, 1)
                                ' From 2016 on, this overrides the result above: a code is kept
                                ' only if its first letter is in the pipe list. Example: for
                                ' "2017/18", a code starting M is kept and one starting D is
                                ' dropped.
                                If Val(LeftString(frmMDI.cboTaxYear.Text, 4)) >= "2016" And InStr("A|B|C|H|J|M|X|Z", vstrNICode) > 0 Then
                                    lblnOK2 = True
                                ElseIf Val(LeftString(frmMDI.cboTaxYear.Text, 4)) >= "2016" Then
                                    lblnOK2 = False
                                End If
                            End If
                            If lobjNICode.NICode = "c - (COSR) C/out Employer Only Rate" Then
                                lblnOK2 = False
                            End If
                            If lblnOK2 Then
                                ' The key is the NI code's primary key either way. Only the
                                ' displayed text differs: the single letter for cboNICode, the
                                ' full text otherwise.
                                If LCase(rctlCombo.Name) = "cbonicode" Then
                                    'If the combo box is cboNICode then only populate the Link LetterCode (cboNICodeLetter) of the NICode without the description
                                    .Items.Add(New DataItem(lobjNICode.PKLUNICode, LeftString(lobjNICode.NICode, 1)))
                                Else
                                    .Items.Add(New DataItem(lobjNICode.PKLUNICode, lobjNICode.NICode))
                                End If
                            End If
                        Next lobjNICode


                    Case qgLookupPayFrequency
                        For Each lobjPayFrequency In lobjPayFrequencys.CollectionObj
                            .Items.Add(New DataItem(lobjPayFrequency.PKLUPayFrequency, lobjPayFrequency.PayFrequency))
                        Next lobjPayFrequency

                    Case qgLookupTitle
                        'Check on gender, and include (None) in the list
                        For Each lobjTitle In lobjTitles.CollectionObj
                            ' Gender 2 titles appear whichever option is chosen. The first option
                            ' keeps gender 0 and the other keeps gender 1. A "(None)" title is
                            ' shown as a single space but keeps its own key.
                            If optGender(0).Checked = True Then
                                If lobjTitle.Gender = 0 Or lobjTitle.Gender = 2 Then
                                    If lobjTitle.Title = "(None)" Then
                                        .Items.Add(New DataItem(lobjTitle.PKLUTitle, " "))
                                    Else
                                        .Items.Add(New DataItem(lobjTitle.PKLUTitle, lobjTitle.Title))
                                    End If
                                End If
                            Else
                                If lobjTitle.Gender = 1 Or lobjTitle.Gender = 2 Then
                                    If lobjTitle.Title = "(None)" Then
                                        .Items.Add(New DataItem(lobjTitle.PKLUTitle, " "))
                                    Else
                                        .Items.Add(New DataItem(lobjTitle.PKLUTitle, lobjTitle.Title))
                                    End If
                                End If
                            End If
                        Next lobjTitle

                    Case qgLookupPaymentMethod
                        For Each lobjPaymentMethod In lobjPaymentMethods.CollectionObj
                            .Items.Add(New DataItem(lobjPaymentMethod.PKLUPaymentMethod, lobjPaymentMethod.PaymentMethod))
                        Next lobjPaymentMethod

                    Case qgLookupPayrollStatus
                        For Each lobjPayrollStatus In lobjPayrollStatuss.CollectionObj
                            .Items.Add(New DataItem(lobjPayrollStatus.PKLUPayrollStatus, lobjPayrollStatus.PayrollStatus))
                        Next lobjPayrollStatus

                    Case qgLookupPensionSchemeType
                        ' With nothing selected, the NI letter combo is forced to its first item,
                        ' which changes what the user sees and can fire that combo's events. If
                        ' the combo has no items, this assignment throws and the error goes to
                        ' ErrorTrap.
                        If cboNICodeLetter.SelectedIndex = -1 Then
                            cboNICodeLetter.SelectedIndex = 0
                        End If
                        Dim vstrNICode As String
                        ' Only the first character of the NI letter text decides which pension
                        ' scheme types are allowed.
                        vstrNICode = LeftString(cboNICodeLetter.Text, 1)
                        For Each lobjPensionSchemeType In lobjPensionSchemeTypes.CollectionObj
                            Dim vstrDescription As String
                            vstrDescription = LeftString(lobjPensionSchemeType.Description, 1)
                            'Check which pension combobox is being populated
                            If vblnMainPension Then
                                'Main pension types
                                'Only list the specific pension type according to the prefix of the NICode
                                Select Case vstrNICode
                                    Case "A", "B", "C", "M", "H"
                                        If InStr(1, "B|H|I", vstrDescription) > 0 Or lobjPensionSchemeType.Description = "(None)" Then
                                            .Items.Add(New DataItem(lobjPensionSchemeType.PKLUPensionSchemeType, lobjPensionSchemeType.Description))
                                        End If
                                    Case "D", "E", "c"
                                        If InStr(1, "A|H|I", vstrDescription) > 0 Or lobjPensionSchemeType.Description = "(None)" Then
                                            .Items.Add(New DataItem(lobjPensionSchemeType.PKLUPensionSchemeType, lobjPensionSchemeType.Description))
                                        End If
                                    Case "F", "G", "S"
                                        If InStr(1, "C|D|E|H|I", vstrDescription) > 0 Or lobjPensionSchemeType.Description = "(None)" Then
                                            .Items.Add(New DataItem(lobjPensionSchemeType.PKLUPensionSchemeType, lobjPensionSchemeType.Description))
                                        End If
                                    Case "X"
                                        If InStr(1, "H|I", vstrDescription) > 0 Or lobjPensionSchemeType.Description = "(None)" Then
                                            .Items.Add(New DataItem(lobjPensionSchemeType.PKLUPensionSchemeType, lobjPensionSchemeType.Description))
                                        End If
                                End Select
                            Else
                                'This combobox is going to be populated with Additional pension types
                                If vblnAdditionalPension Then
                                    ' The additional list uses its own letter groups: M, H, J and
                                    ' Z match no case here, so for those letters this combo stays
                                    ' empty.
                                    Select Case vstrNICode
                                        Case "A", "B", "C", "E", "c", "F", "S", "X"
                                            If InStr(1, "F|G|H|I", vstrDescription) > 0 Or lobjPensionSchemeType.Description = "(None)" Then
                                                .Items.Add(New DataItem(lobjPensionSchemeType.PKLUPensionSchemeType, lobjPensionSchemeType.Description))
                                            End If
                                        Case "D", "G"
                                            If InStr(1, "H|I", vstrDescription) > 0 Or lobjPensionSchemeType.Description = "(None)" Then
                                                .Items.Add(New DataItem(lobjPensionSchemeType.PKLUPensionSchemeType, lobjPensionSchemeType.Description))
                                            End If
                                    End Select
                                End If
                            End If
                        Next lobjPensionSchemeType

                    Case qgLookupTaxYear
                        For Each lobjTaxYear In lobjTaxYears.CollectionObj
                            .Items.Add(New DataItem(lobjTaxYear.PKLUTaxYear, lobjTaxYear.TaxYear))
                        Next lobjTaxYear

                    Case qgLookupVPDBName
                        For Each lobjVPDBName In lobjVPDBNames.CollectionObj
                            .Items.Add(New DataItem(lobjVPDBName.PKLUVPDBName, lobjVPDBName.VPDBName))
                        Next lobjVPDBName

                    Case qgLookupAEO
                        For Each lobjAEO In lobjAEOs.CollectionObj
                            .Items.Add(New DataItem(lobjAEO.PKLUAEO, lobjAEO.Description))
                        Next lobjAEO


                End Select
            End With

        Else

            ' The combo was not cleared on this path, so it still shows whatever it held before.
            DisplayInformationMessage("Couldn't obtain a list of " & lstrItemTitle)

        End If

        ' Releases every lookup reference before returning. The loop variables are cleared as well
        ' as the collections.
        lobjBACSFileFormats = Nothing
        lobjBACSFileFormat = Nothing
        lobjNICodes = Nothing
        lobjNICode = Nothing
        lobjPayFrequencys = Nothing
        lobjPayFrequency = Nothing
        lobjPaymentMethods = Nothing
        lobjPaymentMethod = Nothing
        lobjPayrollStatuss = Nothing
        lobjPayrollStatus = Nothing
        lobjPensionSchemeTypes = Nothing
        lobjPensionSchemeType = Nothing
        lobjTaxYears = Nothing
        lobjTaxYear = Nothing
        lobjTitles = Nothing
        lobjTitle = Nothing
        lobjVPDBNames = Nothing
        lobjVPDBName = Nothing
        lobjAEO = Nothing
        lobjAEOs = Nothing

        System.Windows.Forms.Cursor.Current = lcurPrevCursor

        ' Assigning to the function name sets the return value, which is the fetch result rather
        ' than a count of added items.
        PopulateLookupCombos = lblnOK

        Exit Function

ErrorTrap:

        ' The error source is compared in upper case. When it is the bare project name, it is
        ' replaced with form.procedure to show where the error arose. The same number and
        ' description are then re-raised for the caller to handle.
        With Err()
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges" & "." & lstrPROCEDURE_NAME
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Private Sub mecDateLeft_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDateLeft.GotFocus

        SelectMaskedEditText(mecDateLeft, 0)

    End Sub

    Private Sub chkDirector_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDirector.CheckedChanged

    End Sub

    Private Sub mecDirectorStartDate_MaskInputRejected(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mecDirectorStartDate.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Runs when focus leaves the calculation type combo. Net to Gross forces Salaried on unless
    ''' the configuration allows hourly net calculations.
    ''' </summary>
    Private Sub cboCalculationType_Validating(ByVal eventSender As Object, ByVal eventArgs As CancelEventArgs) Handles cboCalculationType.Validating
        '       be sure that salaried has been checked if the calculation type is net to gross
        If cboCalculationType.Text = "Net to Gross" And Not gobjGlobalData.CurrentConfiguration.HourlyNetCalculations Then
            chkSalaried.Checked = True
        End If
    End Sub

    Private Sub chkSalaried_Validating(ByVal eventSender As Object, ByVal eventArgs As CancelEventArgs) Handles chkSalaried.Validating
        ' The Net to Gross rule is applied again here, so unticking Salaried is undone when focus
        ' leaves the checkbox.
        If cboCalculationType.Text = "Net to Gross" And Not gobjGlobalData.CurrentConfiguration.HourlyNetCalculations Then
            chkSalaried.Checked = True
        End If
        ' Umbrella both disables and clears Salaried. Any other type re-enables it, except when
        ' the hourly flag is set.
        If cboCalculationType.Text = "Umbrella" Then
            chkSalaried.Enabled = False
            chkSalaried.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            If gobjGlobalData.CurrentConfiguration.HourlyNetCalculations Then
                'If the hourly net calculations flag has been set then do not enable the salaried 
                'field. If enabled this will result in a Net to Gross calculation happening in error
                Exit Sub
            Else
                chkSalaried.Enabled = True
            End If
        End If
    End Sub

    Private Sub chkApprentice_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkApprentice.CheckedChanged

        ' No Populated check here, so setting the checkbox while loading also marks the form
        ' dirty.
        Me.Dirty = True

        If chkApprentice.Checked = True Then
            mecApprenticeshipEndDate.Enabled = True
        Else
            mecApprenticeshipEndDate.Enabled = False
            ' Clearing the date when the box is unticked stops a stale end date from staying with
            ' the record.
            mecApprenticeshipEndDate.Text = ""
        End If

    End Sub

    Private Sub txtForiegnCountry_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtForiegnCountry.Enter

        SelectText(txtForiegnCountry, 1)

    End Sub

    Private Sub txtForiegnCountry_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtForiegnCountry.KeyPress

        ' The character code drives the filter. Codes 0 to 26 are control keys, such as backspace
        ' (8) and enter (13), and always pass.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' A character rejected by CharacterSetG, checked in upper case, is blocked unless it is a
        ' space. A rejected space is blocked only while the box is still blank. Example: a space
        ' typed into an empty box becomes 0 and is discarded.
        If CharacterSetG(UCase(Chr(KeyAscii))) = False And KeyAscii > 26 Then

            If KeyAscii = 32 Then

                If Trim(txtForiegnCountry.Text) = "" Then

                    KeyAscii = 0

                End If

            Else

                KeyAscii = 0

            End If

        End If

        ' Writing back Chr(0) and setting Handled stops the rejected key from reaching the text
        ' box.
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        Else
            ' Each accepted key reapplies the display colour to txtEmployeePostCode.
            ShowControlColourTextBox(txtEmployeePostCode, qgControlTypedisplay)
        End If

    End Sub

    Private Sub txtForiegnCountry_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtForiegnCountry.TextChanged

        ' No Populated check here, so loading text into the box also raises both flags.
        Me.Dirty = True
        Me.DirtyStaticData = True

    End Sub

    Private Sub txtPassportNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassportNo.Enter

        SelectText(txtPassportNo, 1)

    End Sub

    Private Sub txtPassportNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPassportNo.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Uses the same keystroke filter as the foreign country box, but accepted keys trigger no
        ' colour change.
        If CharacterSetG(UCase(Chr(KeyAscii))) = False And KeyAscii > 26 Then
            If KeyAscii = 32 Then
                If Trim(txtPassportNo.Text) = "" Then
                    KeyAscii = 0
                End If
            Else
                KeyAscii = 0
            End If
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtPassportNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassportNo.TextChanged
        Me.Dirty = True
        Me.DirtyStaticData = True
    End Sub

    Private Sub txtForiegnCountry_Validating1(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtForiegnCountry.Validating
        ' Starts from the Cancel value already passed in, so a cancel set earlier is never
        ' cleared. Failing ValidateControl keeps focus in the box.
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("txtForiegnCountry") Then
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub chkIrregularPayments_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIrregularPayments.CheckedChanged
        ' The Populated check ignores changes made while the form is being filled. Ticking
        ' irregular payments selects optOther, which fires that option's own handler.
        If Populated Then
            If chkIrregularPayments.Checked = True Then
                optOther.Checked = True
            End If

            Me.Dirty = True
            Me.DirtyPayParam = True
        End If
    End Sub
    Private Sub opt16_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt16.CheckedChanged
        ' CheckedChanged fires both for the option being cleared and for the one being chosen.
        ' Switching between these options runs two handlers that set the same flags.
        If Populated Then
            Me.Dirty = True
            Me.DirtyPayParam = True
        End If
    End Sub

    ''' <summary>
    ''' Handles opt16to23. Like the other option handlers, it marks only pay parameter data as
    ''' changed, and only after population.
    ''' </summary>
    Private Sub opt16to30_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt16to23.CheckedChanged
        If Populated Then
            Me.Dirty = True
            Me.DirtyPayParam = True
        End If
    End Sub

    Private Sub opt30More_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles opt30More.CheckedChanged
        ' The same Populated rule applies here, so options selected during loading leave both
        ' flags untouched.
        If Populated Then
            Me.Dirty = True
            Me.DirtyPayParam = True
        End If
    End Sub
End Class
