' Fills the form's combo boxes from two sources: fixed lists written in code, and lookup lists
' read through gobjVELRERIX for NI codes, pay frequencies and BACS file formats. It also reloads
' two member collections, mcolLUBanks and mcolTaxDistricts, which are not bound to a combo here.
' PopulateFixedValueCombos is the entry point for the fixed lists and calls the smaller fill
' methods in a set order. Each fill method swaps in the wait cursor, clears its target before
' adding so repeated calls do not duplicate items, and restores the previous cursor when the fill
' succeeds. Every method shares one error pattern: an error whose Source is the project default is
' relabelled with the method's name and raised again to the caller.
Partial Friend Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Can be called more than once without duplicating items, since every combo it touches is
    ''' cleared before it is filled.
    ''' </summary>
    Private Sub PopulateFixedValueCombos()
        ' Purpose : This Sub Populates a Particular Comboboxes with fixed values
        On Error GoTo ErrLabel

        '   Call the others to populate Combo CoCalcMeth
        Call PopulateNIMethodCombo()
        ' Both calls fill cboCoCalcMeth and each one clears it first, so this second call decides
        ' what the combo finally holds: the calculation methods, not Exact and Table.
        Call PopulateCalculationMethodCombo()


        '   Clear the Combos so as not to duplicate them
        cboWeeks.Items.Clear()
        cboTwoWeeks.Items.Clear()
        cboFourWeeks.Items.Clear()
        cboMonthly.Items.Clear()

        ' Populate Weeks
        cboWeeks.Items.Add(New DataItem(0, "First Week"))
        ' Each weekly item's value is the week number minus one, so "Third Week" carries 2, the
        ' zero-based offset at which that week starts.
        cboWeeks.Items.Add(New DataItem(1, "Second Week"))
        cboWeeks.Items.Add(New DataItem(2, "Third Week"))
        cboWeeks.Items.Add(New DataItem(3, "Fourth Week"))
        cboWeeks.Items.Add(New DataItem(4, "Fifth Week"))
        cboWeeks.Items.Add(New DataItem(5, "Sixth Week"))
        cboWeeks.Items.Add(New DataItem(6, "Seventh Week"))
        cboWeeks.Items.Add(New DataItem(7, "Eighth Week"))
        cboWeeks.Items.Add(New DataItem(8, "Ninth Week"))
        cboWeeks.Items.Add(New DataItem(9, "Tenth Week"))
        cboWeeks.Items.Add(New DataItem(10, "Eleventh Week"))
        cboWeeks.Items.Add(New DataItem(11, "Twelfth Week"))
        ' Populate  TwoWeeks
        cboTwoWeeks.Items.Add(New DataItem(0, "Second Week"))
        ' Values here are the week number minus two, the length of the period: "Sixth Week"
        ' carries 4, the offset at which that fortnight begins.
        cboTwoWeeks.Items.Add(New DataItem(2, "Fourth Week"))
        cboTwoWeeks.Items.Add(New DataItem(4, "Sixth Week"))
        cboTwoWeeks.Items.Add(New DataItem(6, "Eighth Week"))
        cboTwoWeeks.Items.Add(New DataItem(8, "Tenth Week"))
        cboTwoWeeks.Items.Add(New DataItem(10, "Twelfth Week"))
        ' Populate FourWeeks
        cboFourWeeks.Items.Add(New DataItem(0, "Fourth Week"))
        ' Same rule with a four-week period: "Twelfth Week" is 12 minus 4, giving 8.
        cboFourWeeks.Items.Add(New DataItem(4, "Eighth Week"))
        cboFourWeeks.Items.Add(New DataItem(8, "Twelfth Week"))
        ' Populate Monthly
        cboMonthly.Items.Add(New DataItem(0, "First Month"))
        ' Months follow the weekly rule, month number minus one, so "Third Month" carries 2.
        cboMonthly.Items.Add(New DataItem(1, "Second Month"))
        cboMonthly.Items.Add(New DataItem(2, "Third Month"))

        '   For WeekDay
        '   Populate Week Related Combos
        PopulateWeeksInMonthCombo()
        '   Populate Days of the Week Combos
        PopulateDaysCombo()

        '   Populate Accounts Office
        With cboAccountsOffice
            ' These are plain strings, not DataItem, so a selection here carries only its text and
            ' no separate key.
            .Items.Clear()
            .Items.Add("Shipley")
            .Items.Add("Cumbernauld")
        End With

        Exit Sub


ErrLabel:
        With Err
            ' UCase makes the test case-insensitive. Only an error that still carries the
            ' project's default Source is relabelled, so an error already named by an inner method
            ' keeps that deeper name as it passes up through these handlers. Raise then hands the
            ' error on to the caller.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulateFixedValueCombos"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Sub PopulateNIMethodCombo()
        ' Purpose : This Sub Populates the NI Calculation method fro the frmMDI Combo
        Dim lCrs As System.Windows.Forms.Cursor

        On Error GoTo ErrLabel

        ' The current cursor is saved so that whatever it was before can be put back after the
        ' fill.
        lCrs = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        With cboCoCalcMeth
            .Items.Clear()
            ' Insert at fixed indexes on an empty list gives the same order as Add, so Exact sits
            ' at index 0 and Table at 1.
            .Items.Insert(0, "Exact")
            .Items.Insert(1, "Table")
        End With

        System.Windows.Forms.Cursor.Current = lCrs
        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulateNIMethodCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    ''' <summary>
    ''' Returns the Boolean from the lookup call, boxed as Object. The loop below runs whatever that
    ''' result is, adding whatever the collection holds.
    ''' </summary>
    Private Function PopulateNICode() As Object
        ' Purpose : This Function Populates the NI Code Combo
        Dim lCrs As System.Windows.Forms.Cursor

        Dim lAllOK As Boolean
        Dim lcolLUNICodes As VELRERIX.clsLUNICodes
        Dim lobjLUNICode As VELRERIX.clsLUNICode
        Dim lbolPopulateCode As Boolean

        On Error GoTo ErrLabel

        lCrs = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '   Initialise and empty the Combo
        cboNICodeLetter.Items.Clear()

        lcolLUNICodes = New VELRERIX.clsLUNICodes

        lcolLUNICodes = New VELRERIX.clsLUNICodes
        ' Reads every field of the LUNICode lookup into lcolLUNICodes; lAllOK keeps the outcome
        ' and becomes the return value.
        lAllOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUNICode", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.tortetecAllFields, lcolLUNICodes)
        For Each lobjLUNICode In lcolLUNICodes.CollectionObj
            ' One code, matched by its full text, is never listed. The tax year comes from the
            ' first four characters of frmMDI.cboTaxYear. For "2002/03", Val gives 2002, which is
            ' below 2003, so codes starting J or L are dropped. For "2013/14", 2013 is at least
            ' 2012, so codes starting F, G or S are dropped. A year text Val cannot read gives 0,
            ' which counts as before 2003.
            If lobjLUNICode.NICode <> "c - (COSR) C/out Employer Only Rate" Then
                '   Check whether we should make - J NI code available if not JL use
                If Val(LeftString(frmMDI.cboTaxYear.Text, 4)) < CDbl("2003") And (LeftString(lobjLUNICode.NICode, 1) = "J" Or LeftString(lobjLUNICode.NICode, 1) = "L") Or
                     (Val(LeftString(frmMDI.cboTaxYear.Text, 4)) >= CDbl("2012") And (LeftString(lobjLUNICode.NICode, 1) = "F" Or LeftString(lobjLUNICode.NICode, 1) = "G" Or LeftString(lobjLUNICode.NICode, 1) = "S")) Then
                    lbolPopulateCode = False
                Else
                    lbolPopulateCode = True
                End If

                If lbolPopulateCode = True Then
                    ' Each item carries the lookup's primary key together with the code text.
                    cboNICodeLetter.Items.Add(New DataItem(lobjLUNICode.PKLUNICode, lobjLUNICode.NICode))
                End If
            End If
        Next lobjLUNICode
        lcolLUNICodes = Nothing
        lobjLUNICode = Nothing

        System.Windows.Forms.Cursor.Current = lCrs
        Return lAllOK
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulateNICode"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Private Sub PopulateCalculationMethodCombo()
        ' Purpose : This Sub Populates the Calculation method for a particular Custom Group on the MDI Form
        Dim lCrs As System.Windows.Forms.Cursor

        On Error GoTo ErrLabel

        lCrs = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '   Initialise and empty the Combo
        With cboCoCalcMeth
            .Items.Clear()
            .Items.Insert(0, "Gross to Net")
            .Items.Insert(1, "Net to Gross")
            ' Umbrella is added only when the global Specialist flag is True, so the combo ends up
            ' with two or three items.
            If gobjGlobalData.Specialist = True Then
                .Items.Insert(2, "Umbrella")
            End If
        End With
        System.Windows.Forms.Cursor.Current = lCrs
        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulateCalculationMethodCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    Private Sub PopulateWeeksInMonthCombo()
        ' Purpose : This Sub Populates the Weeks Combobox
        Dim lCrs As System.Windows.Forms.Cursor

        On Error GoTo ErrLabel

        lCrs = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '   Initialise and empty the Combo
        cboWeekNumber.Items.Clear()
        With cboWeekNumber
            ' Positions run from 0 for First to 4 for Last, with no Fifth item.
            .Items.Add("First")
            .Items.Add("Second")
            .Items.Add("Third")
            .Items.Add("Fourth")
            .Items.Add("Last")
        End With
        System.Windows.Forms.Cursor.Current = lCrs
        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulateWeeksInMonthCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    Private Sub PopulateDaysCombo()
        ' Purpose : This Sub Populates the Days Combobox
        Dim lCrs As System.Windows.Forms.Cursor

        On Error GoTo ErrLabel

        lCrs = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '   Initialise and empty the Combo
        cboDay.Items.Clear()
        With cboDay
            ' The list starts on Sunday, so index 0 is Sunday and index 6 is Saturday.
            .Items.Add("Sunday")
            .Items.Add("Monday")
            .Items.Add("Tuesday")
            .Items.Add("Wednesday")
            .Items.Add("Thursday")
            .Items.Add("Friday")
            .Items.Add("Saturday")
        End With
        System.Windows.Forms.Cursor.Current = lCrs
        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulateDaysCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    Private Function PopulateLUBanks() As Boolean
        ' Purpose : This routines gets the LUBanks for lookup purposes



        Dim lcolLUBanksFieldNames As Collection
        Dim lcolLUBanksExcludeFieldNames As Collection
        Dim lobjLUBank As VELRERIX.clsLUBank
        Dim lCrs As System.Windows.Forms.Cursor

        On Error GoTo ErrLabel

        '   Initialise the collection
        lCrs = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The member collection is replaced with a fresh one on each call, so banks from an
        ' earlier load do not linger.
        mcolLUBanks = Nothing
        mcolLUBanks = New VELRERIX.clsLUBanks

        ' Set collection object containing string names of
        ' fieldnames not to select for this class
        lcolLUBanksExcludeFieldNames = New Collection
        ' The field names in this collection are passed below as the exclusion argument of the
        ' select call.
        lcolLUBanksExcludeFieldNames.Add("strBankSortCode")

        lcolLUBanksFieldNames = New Collection

        lobjLUBank = New VELRERIX.clsLUBank
        '   Add the Field names to the members collection
        lcolLUBanksFieldNames.Add(lobjLUBank.BankSortCode)

        ' Selects all fields except the excluded one into mcolLUBanks, sorted descending. The
        ' function returns True only when this call returns True. Otherwise the result stays at
        ' its default of False, though mcolLUBanks still holds the new collection.
        If gobjVELRERIX.TorteTecSelectEntities("LUBank", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.tortetecAllFields, mcolLUBanks, lcolLUBanksExcludeFieldNames, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.tortetecSortOrderDescending) = True Then
            PopulateLUBanks = True
        End If

        System.Windows.Forms.Cursor.Current = lCrs

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulateLUBanks"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Private Function PopulateTaxDistricts() As Boolean
        ' Purpose : This routines gets the TaxDistricts for lookup purposes


        Dim lCrs As System.Windows.Forms.Cursor

        On Error GoTo ErrLabel

        '   Initialise the collection
        lCrs = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        mcolTaxDistricts = Nothing
        mcolTaxDistricts = New VELRERIX.clsTaxDistricts

        ' The exclusion argument is left out, so unlike the bank load no field is excluded.
        ' Results go into mcolTaxDistricts in descending order, and True is returned only on
        ' success.
        If gobjVELRERIX.TorteTecSelectEntities("taxDistrict", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.tortetecAllFields, mcolTaxDistricts, , VELRERIX.clsQTACBL.TorteTecSortOrderEnum.tortetecSortOrderDescending) = True Then
            PopulateTaxDistricts = True
        End If

        System.Windows.Forms.Cursor.Current = lCrs

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulatetaxDistricts"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
    Private Sub PopulateLUPayFrequencyCombo()
        ' Purpose : This Sub Populates a Particular Comboboxes with fixed values
        Dim lCrs As Windows.Forms.Cursor

        Dim lcolLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim lobjLUPayFrequency As VELRERIX.clsLUPayFrequency
        On Error GoTo ErrLabel

        lCrs = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lcolLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
        ' The combo is cleared only inside this branch, so when the lookup fails the old items
        ' stay and a message is shown instead.
        If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.tortetecAllFields, lcolLUPayFrequencys) = True Then
            '   Initialise and clear the Combo
            With cboCoPayFreq
                .Items.Clear()
                For Each lobjLUPayFrequency In lcolLUPayFrequencys.CollectionObj
                    ' Pairs each frequency's primary key with its display text.
                    cboCoPayFreq.Items.Add(New DataItem(lobjLUPayFrequency.PKLUPayFrequency, lobjLUPayFrequency.PayFrequency))
                Next lobjLUPayFrequency
            End With
        Else
            Call DisplayInformationMessage("Couldn't obtain list of Pay Frequencies")
        End If

        System.Windows.Forms.Cursor.Current = lCrs
        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulatePayFrequencyCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    Private Sub PopulateLUBACSFileFormatCombo()
        ' Purpose : This Sub Populates the BACSFileFormat Combobox
        Dim lCrs As Windows.Forms.Cursor
        Dim lcolLUBACSFileFormats As VELRERIX.clsLUBACSFileFormats
        Dim lobjLUBACSFileFormat As VELRERIX.clsLUBACSFileFormat
        On Error GoTo ErrLabel

        lCrs = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lcolLUBACSFileFormats = New VELRERIX.clsLUBACSFileFormats

        ' Same pattern as the pay-frequency combo: on failure cboBACSFileFormat keeps its previous
        ' items and the user is shown a message.
        If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBACSFileFormat", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.tortetecAllFields, lcolLUBACSFileFormats) = True Then
            '   Initialise and clear the Combo
            With cboBACSFileFormat
                .Items.Clear()
                For Each lobjLUBACSFileFormat In lcolLUBACSFileFormats.CollectionObj
                    cboBACSFileFormat.Items.Add(New DataItem(lobjLUBACSFileFormat.PKLUBACSFileFormat, lobjLUBACSFileFormat.BACSFileFormat))
                Next lobjLUBACSFileFormat
            End With
        Else
            Call DisplayInformationMessage("Couldn't obtain list of BACS File Formats")
        End If

        System.Windows.Forms.Cursor.Current = lCrs
        Exit Sub
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmDefaultCompany.PopulateLUBACSFileFormatCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub


End Class
