' Fills the company form's drop-down lists, some from fixed values written in the code and others
' from lookup tables read through gobjVELRERIX. Three functions load banks, tax districts and AE
' groups into form-level collections, each replacing the earlier collection. PopulateLUBanksCombo
' then copies the bank collection into two combos, so it has to run after PopulateLUBanks. The
' lookup-driven combo routines read into a local collection and only touch their combo when that
' read succeeds. Each routine shows the wait cursor while it works and puts the saved cursor back
' on a normal exit. On error, each routine raises the same error number and description again to
' its caller.
Imports VELRERIX

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

#Region "Form level variables"
#End Region

#Region "Controls"
#End Region

#Region "Combo population procedures"

    ''' <summary>
    ''' Fills two parallel sets of postponement combos, the NewEmp set and the EJ set, with the same
    ''' items. Each weekly-style value is the label's weeks minus the period length in weeks, so a
    ''' value turns back into weeks as value plus period. For example, "8 Weeks" is 8-1=7 in the
    ''' weekly list, 8-2=6 in the 2-weekly list and 8-4=4 in the 4-weekly list. Monthly and
    ''' assessment values are months minus one, so "3 Months" is 2.
    ''' </summary>
    Private Sub PopulateNewEmpEJPostponementCbo()
        On Error GoTo err_PopulateNewEmpEJPostponementCbo

        Dim vcurCursor As Cursor 'Stores current cursor
        ' The previous cursor is kept so it can be put back after filling, rather than forcing the
        ' default cursor.
        vcurCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' The four period combos are emptied first, so calling the routine again rebuilds them
        ' instead of adding a second copy of each item.
        cboNewEmpWeekly.Items.Clear()
        cboNewEmp2Weekly.Items.Clear()
        cboNewEmp4Weekly.Items.Clear()
        cboNewEmpMonthly.Items.Clear()

        cboNewEmpWeekly.Items.Add(New DataItem(0, "1 Week"))
        cboNewEmpWeekly.Items.Add(New DataItem(1, "2 Weeks"))
        cboNewEmpWeekly.Items.Add(New DataItem(2, "3 Weeks"))
        cboNewEmpWeekly.Items.Add(New DataItem(3, "4 Weeks"))
        cboNewEmpWeekly.Items.Add(New DataItem(4, "5 Weeks"))
        cboNewEmpWeekly.Items.Add(New DataItem(5, "6 Weeks"))
        cboNewEmpWeekly.Items.Add(New DataItem(6, "7 Weeks"))
        cboNewEmpWeekly.Items.Add(New DataItem(7, "8 Weeks"))
        cboNewEmpWeekly.Items.Add(New DataItem(8, "9 Weeks"))
        cboNewEmpWeekly.Items.Add(New DataItem(9, "10 Weeks"))
        cboNewEmpWeekly.Items.Add(New DataItem(10, "11 Weeks"))
        cboNewEmpWeekly.Items.Add(New DataItem(11, "12 Weeks"))

        ' The 2-weekly values start at 0 and step by 2, so every label offered is a whole number
        ' of two-week periods, up to 12 weeks.
        cboNewEmp2Weekly.Items.Add(New DataItem(0, "2 Weeks"))
        cboNewEmp2Weekly.Items.Add(New DataItem(2, "4 Weeks"))
        cboNewEmp2Weekly.Items.Add(New DataItem(4, "6 Weeks"))
        cboNewEmp2Weekly.Items.Add(New DataItem(6, "8 Weeks"))
        cboNewEmp2Weekly.Items.Add(New DataItem(8, "10 Weeks"))
        cboNewEmp2Weekly.Items.Add(New DataItem(10, "12 Weeks"))

        ' In the 4-weekly list only 4, 8 and 12 weeks fit within the 12-week range, which gives
        ' three items with values 0, 4 and 8.
        cboNewEmp4Weekly.Items.Add(New DataItem(0, "4 Weeks"))
        cboNewEmp4Weekly.Items.Add(New DataItem(4, "8 Weeks"))
        cboNewEmp4Weekly.Items.Add(New DataItem(8, "12 Weeks"))

        cboNewEmpMonthly.Items.Add(New DataItem(0, "1 Month"))
        cboNewEmpMonthly.Items.Add(New DataItem(1, "2 Months"))
        cboNewEmpMonthly.Items.Add(New DataItem(2, "3 Months"))

        cboNewEmpPostponeAssess.Items.Add(New DataItem(0, "1 Month"))
        cboNewEmpPostponeAssess.Items.Add(New DataItem(1, "2 Months"))
        cboNewEmpPostponeAssess.Items.Add(New DataItem(2, "3 Months"))

        ' The EJ combos get exactly the same values and labels as the NewEmp combos above, so code
        ' that reads either set can decode a value the same way.
        cboEJWeekly.Items.Clear()
        cboEJ2Weekly.Items.Clear()
        cboEJ4Weekly.Items.Clear()
        cboEJMonthly.Items.Clear()

        cboEJWeekly.Items.Add(New DataItem(0, "1 Week"))
        cboEJWeekly.Items.Add(New DataItem(1, "2 Weeks"))
        cboEJWeekly.Items.Add(New DataItem(2, "3 Weeks"))
        cboEJWeekly.Items.Add(New DataItem(3, "4 Weeks"))
        cboEJWeekly.Items.Add(New DataItem(4, "5 Weeks"))
        cboEJWeekly.Items.Add(New DataItem(5, "6 Weeks"))
        cboEJWeekly.Items.Add(New DataItem(6, "7 Weeks"))
        cboEJWeekly.Items.Add(New DataItem(7, "8 Weeks"))
        cboEJWeekly.Items.Add(New DataItem(8, "9 Weeks"))
        cboEJWeekly.Items.Add(New DataItem(9, "10 Weeks"))
        cboEJWeekly.Items.Add(New DataItem(10, "11 Weeks"))
        cboEJWeekly.Items.Add(New DataItem(11, "12 Weeks"))

        cboEJ2Weekly.Items.Add(New DataItem(0, "2 Weeks"))
        cboEJ2Weekly.Items.Add(New DataItem(2, "4 Weeks"))
        cboEJ2Weekly.Items.Add(New DataItem(4, "6 Weeks"))
        cboEJ2Weekly.Items.Add(New DataItem(6, "8 Weeks"))
        cboEJ2Weekly.Items.Add(New DataItem(8, "10 Weeks"))
        cboEJ2Weekly.Items.Add(New DataItem(10, "12 Weeks"))

        cboEJ4Weekly.Items.Add(New DataItem(0, "4 Weeks"))
        cboEJ4Weekly.Items.Add(New DataItem(4, "8 Weeks"))
        cboEJ4Weekly.Items.Add(New DataItem(8, "12 Weeks"))

        cboEJMonthly.Items.Add(New DataItem(0, "1 Month"))
        cboEJMonthly.Items.Add(New DataItem(1, "2 Months"))
        cboEJMonthly.Items.Add(New DataItem(2, "3 Months"))

        cboEJPostponeAssess.Items.Add(New DataItem(0, "1 Month"))
        cboEJPostponeAssess.Items.Add(New DataItem(1, "2 Months"))
        cboEJPostponeAssess.Items.Add(New DataItem(2, "3 Months"))

        Cursor.Current = vcurCursor 'Restore cursor

        Exit Sub

err_PopulateNewEmpEJPostponementCbo:
        ' Only errors whose Source is "NORSAVEL", in any case, are relabelled with this method's
        ' name. Errors raised elsewhere keep their own source.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateNewEmpEJPostponementCbo"
            End If
            ' The error is raised again with its original number and description, so it reaches
            ' the caller's handler and is never absorbed here.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Sub PopulateDaysCombo()
        ' Purpose : Populates the Weekday combo.
        On Error GoTo err_PopulateDaysCombo

        Dim vcurCursor As Cursor 'Stores current cursor
        vcurCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' Items are plain strings with no key, so the position is the only identifier: Sunday is
        ' index 0 and Saturday is index 6.
        With cboDay
            .Items.Clear()
            .Items.Add("Sunday")
            .Items.Add("Monday")
            .Items.Add("Tuesday")
            .Items.Add("Wednesday")
            .Items.Add("Thursday")
            .Items.Add("Friday")
            .Items.Add("Saturday")
        End With

        Cursor.Current = vcurCursor 'Restore cursor

        Exit Sub

err_PopulateDaysCombo:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateDaysCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub 'PopulateDaysCombo

    Private Sub PopulateTaxMonthCombo()
        ' Purpose : Populates the Tax Month Combo.
        On Error GoTo err_PopulateTaxMonthCombo

        Dim vcurCursor As Cursor 'Stores current cursor
        Dim intTaxMonths As Integer

        vcurCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        With cboTaxMonth
            .Items.Clear()
            ' Adds the text "1" to "12" with no DataItem value, so the selected index is the month
            ' number minus one; for example, index 3 holds "4".
            For intTaxMonths = 1 To 12 Step 1
                .Items.Add(CStr(intTaxMonths))
            Next
        End With

        Cursor.Current = vcurCursor 'Restore cursor

        Exit Sub

err_PopulateTaxMonthCombo:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateTaxMonthCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub 'PopulateTaxMonthCombo

    Private Sub PopulateLUBanksCombo()
        ' Purpose : Populates combos which display the available banks.
        On Error GoTo err_PopulateLUBanksCombo

        Dim vcurCursor As Cursor 'Stores current cursor
        Dim vobjLUBank As clsLUBank

        vcurCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        'Populate combos which display available banks
        With cboBankSortCode
            'Clear out the combos
            .Items.Clear()
            ' Reads the form-level mcolLUBanks that PopulateLUBanks fills. Each item keeps the
            ' bank's primary key as its value and shows the sort code as its text.
            For Each vobjLUBank In mcolLUBanks.CollectionObj
                .Items.Add(New DataItem(vobjLUBank.PKLUBank, vobjLUBank.BankSortCode))
            Next vobjLUBank
        End With

        ' The HMRC sort-code combo gets the same items in the same order as cboBankSortCode, so a
        ' given bank key sits at the same index in both combos.
        With cboHMRCBankSortCode
            'Clear out the combos
            .Items.Clear()
            For Each vobjLUBank In mcolLUBanks.CollectionObj
                .Items.Add(New DataItem(vobjLUBank.PKLUBank, vobjLUBank.BankSortCode))
            Next vobjLUBank
        End With

        Cursor.Current = vcurCursor 'Restore cursor

        Exit Sub

err_PopulateLUBanksCombo:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateLUBanksCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub 'PopulateLUBanksCombo

    ''' <summary>
    ''' Returns whatever TorteTecSelectEntities reports for the LUBank table. On error the routine
    ''' raises the error again rather than returning False.
    ''' </summary>
    Private Function PopulateLUBanks() As Boolean
        ' Purpose : Populate collection of banks.
        On Error GoTo err_PopulateBanks

        Dim vcurCursor As Cursor 'Stores current cursor
        Dim vcolFieldNames As Collection

        vcurCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        'Release collection
        mcolLUBanks = Nothing

        ' The select call is given a fresh, empty collection, so rows from an earlier load are not
        ' carried into the new one.
        mcolLUBanks = New clsLUBanks
        vcolFieldNames = New Collection
        ' strBankSortCode is the only name in the field-name collection passed to the select call.
        ' The other loaders pass Nothing in that position.
        vcolFieldNames.Add("strBankSortCode")
        PopulateLUBanks = gobjVELRERIX.TorteTecSelectEntities("LUBank", clsQTACBL.TorteTecFieldSelectionEnum.enmAllFields, mcolLUBanks, vcolFieldNames, clsQTACBL.TorteTecSortOrderEnum.enmNoOrder)

        Cursor.Current = vcurCursor 'Restore cursor

        Exit Function

err_PopulateBanks:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateLUBanks"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function 'PopulateLUBanks

    ''' <summary>
    ''' Follows the same pattern as PopulateLUBanks, but passes Nothing where the bank load passes
    ''' its field-name list, and the result goes into mcolTaxDistricts.
    ''' </summary>
    Private Function PopulateTaxDistricts() As Boolean
        ' Purpose : Populate collection of TaxDistricts.
        On Error GoTo err_PopulateTaxDistricts

        Dim vcurCursor As Cursor 'Stores current cursor

        vcurCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        'Release collection
        mcolTaxDistricts = Nothing

        ' Replacing the collection means every caller that later reads mcolTaxDistricts sees only
        ' the rows from this most recent load.
        mcolTaxDistricts = New clsTaxDistricts

        'Populate TaxDistricts collection
        PopulateTaxDistricts = gobjVELRERIX.TorteTecSelectEntities("taxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.enmAllFields, mcolTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.enmNoOrder)

        Cursor.Current = vcurCursor 'Restore cursor

        Exit Function

err_PopulateTaxDistricts:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulatetaxDistricts"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function 'PopulateTaxDistricts

    ''' <summary>
    ''' Loads all AEGroup rows into a new mcolAEGroups. The Boolean result is the select call's own
    ''' result, unchanged.
    ''' </summary>
    Private Function PopulateAEGroups() As Boolean
        ' Purpose : Populate collection of AEGroups.
        On Error GoTo err_PopulateAEGroups

        Dim vcurCursor As Cursor 'Stores current cursor

        vcurCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        'Release collection
        mcolAEGroups = Nothing

        mcolAEGroups = New clsAEGroups

        'Populate AEGroups collection
        PopulateAEGroups = gobjVELRERIX.TorteTecSelectEntities("AEGroup", clsQTACBL.TorteTecFieldSelectionEnum.enmAllFields, mcolAEGroups, Nothing, clsQTACBL.TorteTecSortOrderEnum.enmNoOrder)

        Cursor.Current = vcurCursor 'Restore cursor

        Exit Function

err_PopulateAEGroups:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateAEGroups"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function 'PopulateAEGroups

    ''' <summary>
    ''' Fills cboCoPayFreq from the LUPayFrequency lookup. If the lookup fails, the combo is neither
    ''' cleared nor refilled, so it keeps any items it already had, and the user sees an information
    ''' message instead.
    ''' </summary>
    Private Sub PopulateLUPayFrequencyCombo()
        '* Purpose : Populates the ComboBox which shows the available Pay Frequencies.
        On Error GoTo err_PopulateLUPayFrequencyCombo

        Dim vcurCursor As Cursor 'Stores current cursor
        Dim vcolLUPayFrequencys As clsLUPayFrequencys
        Dim vobjLUPayFrequency As clsLUPayFrequency

        vcurCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' A local collection is used because the pay frequencies are needed only to build the
        ' combo and are not kept on the form afterwards.
        vcolLUPayFrequencys = New clsLUPayFrequencys

        'Populate PayFrequency collection
        If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.enmAllFields, vcolLUPayFrequencys, False, False) Then

            With cboCoPayFreq
                'Clear out the combo
                .Items.Clear()
                For Each vobjLUPayFrequency In vcolLUPayFrequencys.CollectionObj
                    ' The value is the frequency's primary key and the text is its name, so a
                    ' stored key can be matched back to an item.
                    .Items.Add(New DataItem(vobjLUPayFrequency.PKLUPayFrequency, vobjLUPayFrequency.PayFrequency))
                Next vobjLUPayFrequency
            End With

        Else

            'Display error message
            DisplayInformationMessage("Couldn't obtain list of Pay Frequencies")

        End If

        Cursor.Current = vcurCursor 'Restore cursor

        Exit Sub

err_PopulateLUPayFrequencyCombo:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulatePayFrequencyCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub 'PopulatePayFrequencyCombo

    ''' <summary>
    ''' Fills cboPayMethod from the LUPaymentMethod lookup, following the same pattern as the
    ''' pay-frequency combo. A failed lookup leaves the combo as it was and shows a message.
    ''' </summary>
    Private Sub PopulatePaymentMethodCombo()
        'Purpose: Populates the PaymentMethod combo.
        On Error GoTo err_PopulatePaymentMethodCombo

        Dim vcurCursor As Cursor 'Stores current cursor
        Dim vcolLUPaymentMethods As clsLUPaymentMethods
        Dim vobjLUPaymentMethod As clsLUPaymentMethod

        vcurCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        vcolLUPaymentMethods = New clsLUPaymentMethods

        'Populate PaymentMethod collection
        If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPaymentMethod", clsQTACBL.TorteTecFieldSelectionEnum.enmAllFields, vcolLUPaymentMethods, False, False) Then

            With cboPayMethod
                'Clear out the combo
                .Items.Clear()
                For Each vobjLUPaymentMethod In vcolLUPaymentMethods.CollectionObj
                    ' Each item pairs the payment method's primary key with its display name,
                    ' keeping the lookup's order.
                    .Items.Add(New DataItem(vobjLUPaymentMethod.PKLUPaymentMethod, vobjLUPaymentMethod.PaymentMethod))
                Next vobjLUPaymentMethod
            End With

        Else

            'Display error message
            DisplayInformationMessage("Couldn't obtain list of Payment Methods")

        End If

        Cursor.Current = vcurCursor 'Restore cursor

        Exit Sub

err_PopulatePaymentMethodCombo:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulatePaymentMethodCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub 'PopulatePaymentMethodCombo

    ''' <summary>
    ''' Fills cboBACSFileFormat from the LUBACSFileFormat lookup, filtered by the vblnBACSTELIP
    ''' argument and the current company's RTIEnabled flag. For example, suppose the lookup holds
    ''' "X", "Apacs 18" and "BACSTEL-IP RTI". With both flags true the combo gets "Apacs 18" and
    ''' "BACSTEL-IP RTI". In every other case it gets "X" and "Apacs 18".
    ''' </summary>
    Private Sub PopulateLUBACSFileFormatCombo(ByVal vblnBACSTELIP As Boolean)
        'Purpose: Populates the BACSFileFormat combo.
        On Error GoTo err_PopulateLUBACSFileFormatCombo

        Dim vcurCursor As Cursor 'Stores current cursor
        Dim vcolLUBACSFileFormats As clsLUBACSFileFormats
        Dim vobjLUBACSFileFormat As clsLUBACSFileFormat

        vcurCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' The collection is local and built again on each call, so it reflects the lookup table as
        ' it stands at that moment.
        vcolLUBACSFileFormats = New clsLUBACSFileFormats

        'Populate BACSFileFormat collection
        If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBACSFileFormat", clsQTACBL.TorteTecFieldSelectionEnum.enmAllFields, vcolLUBACSFileFormats, False, False) Then

            With cboBACSFileFormat
                'Clear out the combo
                .Items.Clear()

                For Each vobjLUBACSFileFormat In vcolLUBACSFileFormats.CollectionObj
                    ' The company flag and the argument must both be true to switch to the
                    ' restricted list. If either one is false, the general list is used.
                    If gobjGlobalData.CurrentCompany.RTIEnabled And vblnBACSTELIP Then
                        ' In the restricted list, only these two exact format names are kept, and
                        ' every other format is dropped.
                        If vobjLUBACSFileFormat.BACSFileFormat = "Apacs 18" Or vobjLUBACSFileFormat.BACSFileFormat = "BACSTEL-IP RTI" Then
                            .Items.Add(New DataItem(vobjLUBACSFileFormat.PKLUBACSFileFormat, vobjLUBACSFileFormat.BACSFileFormat))
                        End If
                    Else
                        ' In the general list, every format except the RTI one is offered. If the
                        ' lookup has no other formats, the combo ends up empty.
                        If vobjLUBACSFileFormat.BACSFileFormat <> "BACSTEL-IP RTI" Then
                            .Items.Add(New DataItem(vobjLUBACSFileFormat.PKLUBACSFileFormat, vobjLUBACSFileFormat.BACSFileFormat))
                        End If
                    End If
                Next vobjLUBACSFileFormat
            End With

        Else

            'Display error message
            DisplayInformationMessage("Couldn't obtain list of BACS File Formats")

        End If

        ' The cursor is restored on both branches, whether the list was loaded or the message was
        ' shown.
        Cursor.Current = vcurCursor 'Restore cursor

        Exit Sub

err_PopulateLUBACSFileFormatCombo:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateLUBACSFileFormatCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub 'PopulateBACSFileFormatCombo

#End Region

End Class
