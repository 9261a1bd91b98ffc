Partial Module modMain
    ''' <summary>
    ''' Resets OptIn on every auto-enrolment fund of the employee. renmOptIn changes only when at
    ''' least one such fund exists, otherwise the caller's value is kept.
    ''' </summary>
    Public Sub ClearPensionFundState(vlngPKEmployee As Long, vdtmPayReferenceEndDate As Date, vblnClearDates As Boolean, ByRef renmOptIn As qgOptInStatus)

        Dim lclsEmployeePensionFunds As New VELRERIX.clsEmployeePensionFunds
        Dim lobjEmployeePensionFund As Object

        On Error GoTo ErrLabel

        If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeePensionFund", "Employee", vlngPKEmployee, lclsEmployeePensionFunds) Then
            For Each lobjEmployeePensionFund In lclsEmployeePensionFunds.CollectionObj
                If lobjEmployeePensionFund.AEPension = True Then
                    lobjEmployeePensionFund.OptIn = qgOptInStatus.qgNotOptedIn
                    renmOptIn = qgOptInStatus.qgNotOptedIn

                    Dim llngPayReference = CDate2Julian(vdtmPayReferenceEndDate)
                    Dim lllngPensionEndDate = CDate2Julian(lobjEmployeePensionFund.PensionEndDate)

                    ' Dates are compared as Julian numbers; the end date is replaced only when
                    ' clearing was requested and it falls after the pay reference end date, so an
                    ' end date on or before it is kept.
                    If llngPayReference < lllngPensionEndDate And vblnClearDates Then
                        lobjEmployeePensionFund.PensionEndDate = #1/1/1800#
                    End If

                    ' Saved even when the end date is untouched, because OptIn has changed.
                    gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", lobjEmployeePensionFund)
                End If
            Next
        End If

        Exit Sub

ErrLabel:
        With Err()
            ' Only errors raised with source "NORSAVEL" are relabelled with this method's name
            ' before re-raising; errors from other sources keep their own source. The same applies
            ' in every handler below.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ClearPensionFundState"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Sub
    Public Function GetTaxCode(ByVal vstrTaxYear As String) As String
        ' GetTaxCode -->
        ' Call QPAYE to obtain the appropriate (emergency) tax code
        ' tax year 2004-05 tax year YYYY-YY
        '
        On Error GoTo GetTaxCode_Error

        Dim lintCurrentTaxYear As Integer
        Dim tstrPath As String    'to allow for whether TALMEVIK DLLs in local Office path, or installed to 3rd party path

StartPath:
StartCalc:
        With New BELDAVO.PAYEX
            ' Only the first four characters are read, so "2004-05" gives a TaxYear of 2004; a
            ' non-numeric start makes CInt raise, which falls to Case Else and is re-raised.
            .TaxYear = CInt(Left(vstrTaxYear, 4))
            'as /QD only requires one parameter (TaxYear) can largely just zero (or 0-in-terms-of-Var for a string) out the other pay values
            .PAYErr = 32767
            .PayDate = 0
            .Tax()
            GetTaxCode = .EmergencyTaxCode
        End With

        Exit Function

GetTaxCode_Error:
        Select Case Err.Number
            Case 429 ' cannot create object

                tstrPath = "c:\TALMEVIK DLLs\"
                If Dir(tstrPath) = "" Then
                    tstrPath = My.Application.Info.DirectoryPath & "\"
                End If
                lintCurrentTaxYear = lintCurrentTaxYear + 1
                ' prevent infinite loop
                If lintCurrentTaxYear > 5 Then
                    With Err()
                        If UCase(.Source) = "NORSAVEL" Then
                            .Source = "modMain.GetTaxCode"
                        End If
                        DisplayErrorMessage(Err)
                        End
                    End With 'Err
                End If
                ' Resume re-runs the statement that raised error 429, so this counter caps the
                ' retries; after more than five failures the error is shown and End terminates the
                ' whole application rather than returning to the caller.
                Resume
            Case Else
                With Err()
                    If UCase(.Source) = "NORSAVEL" Then
                        .Source = "modMain.GetTaxCode"
                    End If
                    .Raise(Err.Number, .Source, Err.Description)
                End With 'Err
        End Select
    End Function
    Public Function PopulateLabelsforLUBank(vcboSortcode As ComboBox, vlblBankName As Label,
                                            vlblBankBranch As Label,
                                            vcolLuBanks As VELRERIX.clsLUBanks) As Boolean

        Dim lblnSortCodeFound As Boolean
        Dim lclsLuBank As New VELRERIX.clsLUBank

        On Error GoTo PopulateLabelsforLUBank_Error

        PopulateLabelsforLUBank = False

        lblnSortCodeFound = False

        ' With nothing selected the search is skipped and the labels are cleared below.
        If vcboSortcode.SelectedIndex <> -1 Then

            For Each lclsLuBank In vcolLuBanks.CollectionObj
                Dim vItem As DataItem
                Dim vValue As Long

                ' Each combo item must be a DataItem; its ID is compared with the bank key.
                vItem = vcboSortcode.Items.Item(vcboSortcode.SelectedIndex)
                vValue = vItem.ID

                If lclsLuBank.PKLUBank = vValue Then
                    lblnSortCodeFound = True
                    Exit For
                End If

            Next

        End If

        ' After Exit For the loop variable still holds the matching bank.
        If lblnSortCodeFound = True Then
            vlblBankName.Text = lclsLuBank.BankName
            vlblBankBranch.Text = lclsLuBank.BankBranch
        Else
            'clear the selected item in the combo as well
            vcboSortcode.SelectedIndex = -1
            vlblBankName.Text = ""
            vlblBankBranch.Text = ""
        End If

        ' True means only that no error occurred; whether a bank was found shows in the labels and
        ' the combo selection.
        PopulateLabelsforLUBank = True

        Exit Function

PopulateLabelsforLUBank_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.PopulateLabelsforLUBank"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    Public Function PopulateLabelsforTaxDistrict(vcboSortcode As ComboBox, vlblTaxDistrict As Label, vcolTaxDistricts As VELRERIX.clsTaxDistricts) As Boolean

        Dim lblnSortCodeFound As Boolean
        Dim lclsTaxDistrict As New VELRERIX.clsTaxDistrict
        Dim lcboTemp As New ComboBox

        On Error GoTo PopulateLabelsforTaxDistrict_Error

        PopulateLabelsforTaxDistrict = False

        lblnSortCodeFound = False

        If vcboSortcode.SelectedIndex <> -1 Then

            For Each lclsTaxDistrict In vcolTaxDistricts.CollectionObj
                Dim vItem As DataItem
                Dim vValue As Long

                vItem = vcboSortcode.Items.Item(vcboSortcode.SelectedIndex)
                vValue = vItem.ID

                If lclsTaxDistrict.PKTaxDistrict = vValue Then
                    lblnSortCodeFound = True
                    Exit For
                End If

            Next

        End If

        ' After Exit For the loop variable still holds the matching district.
        If lblnSortCodeFound = True Then
            vlblTaxDistrict.Text = lclsTaxDistrict.Description
            ' A Label treats a single "&" as a mnemonic prefix and hides it, so each one is
            ' doubled to display literally.
            vlblTaxDistrict.Text = Replace(vlblTaxDistrict.Text, "&", "&&")
        Else
            'clear the selected item in the combo as well
            vcboSortcode.SelectedIndex = -1
            vlblTaxDistrict.Text = ""
        End If

        ' True means only that no error occurred, found or not.
        PopulateLabelsforTaxDistrict = True

        Exit Function

PopulateLabelsforTaxDistrict_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.PopulateLabelsforTaxDistrict"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    Public Function UpdateBankName(vstrField As String, rlngFKLuBank As Integer) As Boolean
        'Fault 9238 /HACK/TACTICAL FIX - if a bank name for a particular sort code changes all other sort codes with the same name must be changed too
        Dim lblnResult As Boolean
        Dim lclsLUBanks As New VELRERIX.clsLUBanks

        On Error GoTo UpdateBankName_Error

        lblnResult = False

        ' Only the first record returned for this key is changed, and nothing is written when the
        ' name is already equal.
        If gobjVELRERIX.TorteTecSelectEntity("LUBank", rlngFKLuBank, lclsLUBanks) Then
            If lclsLUBanks.Item(1).BankName <> vstrField Then
                lclsLUBanks.Item(1).BankName = vstrField
                gobjVELRERIX.TorteTecUpdateEntity("LUBank", lclsLUBanks.Item(1))
            End If

        End If

        ' Returns True even when no record exists for the key.
        UpdateBankName = True

        Exit Function

UpdateBankName_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.UpdateBankName"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    Public Function UpdateBankBranch(vstrField As String, rlngFKLuBank As Integer) As Boolean
        'Fault 9238 /HACK/TACTICAL FIX - if a bank name for a particular sort code changes all other sort codes with the same name must be changed too
        Dim lblnResult As Boolean
        Dim lclsLUBanks As New VELRERIX.clsLUBanks

        On Error GoTo UpdateBankBranch_Error

        lblnResult = False

        If gobjVELRERIX.TorteTecSelectEntity("LUBank", rlngFKLuBank, lclsLUBanks) Then

            ' Nothing is written when the branch is already equal.
            If lclsLUBanks.Item(1).BankBranch <> vstrField Then
                lclsLUBanks.Item(1).BankBranch = vstrField
                gobjVELRERIX.TorteTecUpdateEntity("LUBank", lclsLUBanks.Item(1))
            End If

        End If

        ' Returns True even when no record exists for the key.
        UpdateBankBranch = True

        Exit Function

UpdateBankBranch_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.UpdateBankBranch"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    Public Function ReturnUserCompany(ByRef robjUserCompany As VELRERIX.clsUserCompany, vlngPKCompanyId As Integer, vlngPKUserId As Integer) As Boolean

        Dim lblnResult As Boolean
        Dim lrecUserCompanys As New VELRERIX.clsUserCompanys
        Dim lobjUserCompany As VELRERIX.clsUserCompany

        lblnResult = False

        On Error GoTo ReturnUserCompany_Error

        ' The first user-company whose FKUser matches wins; with no match robjUserCompany is left
        ' as the caller passed it.
        If gobjVELRERIX.TorteTecSelectUserCompanysForCompany(vlngPKCompanyId, lrecUserCompanys) Then

            For Each lobjUserCompany In lrecUserCompanys.CollectionObj
                If lobjUserCompany.FKUser = vlngPKUserId Then
                    lblnResult = True
                    robjUserCompany = lobjUserCompany
                    Exit For
                End If
            Next

        End If

        ReturnUserCompany = lblnResult

        Exit Function

ReturnUserCompany_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnUserCompany"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    Public Function ReturnListindex(ByRef rcboCombo As ComboBox, vstrSearch As String) As Integer
        'Returns the index of a particular combobox string

        On Error GoTo ReturnListindex_error

        Dim lintCount As Integer

        For lintCount = 0 To rcboCombo.Items.Count - 1
            ' Exact, case-sensitive comparison of the item text; the lowest matching index is
            ' returned, and an empty combo gives -1.
            If GetItemStringNET(rcboCombo, lintCount) = vstrSearch Then
                ReturnListindex = lintCount
                Exit Function
            End If

        Next lintCount

        'String not found - return -1
        ReturnListindex = -1

        Exit Function

ReturnListindex_error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnListindex"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function
    Public Function SetComboSortCode(ByRef rcboCombo As ComboBox, strSortCode As String,
                                     vcolLuBanks As VELRERIX.clsLUBanks) As Boolean
        ' SetComboSortCode -->
        ' Set the combo box according to the sort code
        ' Set the cursor to wait-cursor.
        ' Set the return-flag to false (this will be reset if the sort code is found)
        ' Variables:
        ' plngDesc: the location (index) of the description
        ' strSortCodeShort: string-variable to hold the six-character sort code
        '     Search for a match between this string and the strSortCode parameter
        ' If a match is found then
        '     Set the return-flag to TRUE
        '     Obtain the appropriate index for this sort code
        '     Display the appropriate sort code and set the start and end of the highlighted area
        '     Exit from the loop ('Next' statement)
        ' End If
        ' Reset the cursor to its initial state

        Dim sngSortCode As Single, strSortCodeShort As String, lngDescIndex As Integer
        Dim sngSortCodeShort As Single
        Dim sngDiff As Single
        Dim lngTextLen As Integer

        Dim lblnReturn As Boolean
        Dim lcurOldPointer As Cursor

        Dim lclsLUBank As VELRERIX.clsLUBank

        On Error GoTo SetComboSortCode_Error

        ' The previous cursor is restored only on the normal exit path below.
        lcurOldPointer = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        lblnReturn = False

        With rcboCombo

            lngTextLen = Len(strSortCode)

            For Each lclsLUBank In vcolLuBanks.CollectionObj
                'If searched sortcode is contained in the current sortcode, then
                If Left(lclsLUBank.BankSortCode, Len(strSortCode)) = strSortCode Then
                    'Label as target
                    lngDescIndex = ReturnListindex(rcboCombo, lclsLUBank.BankSortCode)
                    ' A bank whose sort code is not in the combo is skipped and the search goes
                    ' on.
                    If Not lngDescIndex = -1 Then
                        .SelectedIndex = lngDescIndex
                        ' For typed "12" against "123456" the selection starts at 2 with length 4,
                        ' highlighting the untyped part so the next keystroke overwrites it.
                        .SelectionStart = lngTextLen

                        'Highlight the rest
                        .SelectionLength = Len(lclsLUBank.BankSortCode) - lngTextLen
                        lblnReturn = True
                        Exit For
                    End If
                End If

            Next
        End With

        Cursor.Current = lcurOldPointer

        SetComboSortCode = lblnReturn

        Exit Function

SetComboSortCode_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetComboSortCode"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    Public Function SetComboTaxDistrict(ByRef rcboCombo As ComboBox, strTaxDistrict As String,
                                        vcolTaxDistricts As VELRERIX.clsTaxDistricts) As Boolean
        ' SetComboTaxDistrict -->
        ' Set the combo box according to the Tax District
        ' Set the cursor to wait-cursor.
        ' Set the return-flag to false (this will be reset if the Tax District is found)
        ' Variables:
        ' plngDesc: the location (index) of the description
        ' str: string-variable to hold the six-character Tax District
        '     Search for a match between this string and the strTaxDistrict parameter
        ' If a match is found then
        '     Set the return-flag to TRUE
        '     Obtain the appropriate index for this Tax District
        '     Display the appropriate Tax District and set the start and end of the highlighted area
        '     Exit from the loop ('Next' statement)
        ' End If
        ' Reset the cursor to its initial state

        Dim sngTaxDistrict As Single, strTaxDistrictShort As String, lngDescIndex As Integer
        Dim sngTaxDistrictShort As Single
        Dim sngDiff As Single
        Dim lngTextLen As Integer

        Dim lblnReturn As Boolean
        Dim lcurOldPointer As Cursor

        Dim lclsTaxDistrict As VELRERIX.clsTaxDistrict

        On Error GoTo SetComboTaxDistrict_Error

        lcurOldPointer = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        lblnReturn = False

        With rcboCombo

            lngTextLen = Len(strTaxDistrict)


            For Each lclsTaxDistrict In vcolTaxDistricts.CollectionObj

                'If searched TaxDistrict is contained in the current TaxDistrict, then
                If Left(lclsTaxDistrict.TaxDistrict, Len(strTaxDistrict)) = strTaxDistrict Then
                    'Label as target
                    lngDescIndex = ReturnListindex(rcboCombo, lclsTaxDistrict.TaxDistrict)
                    If Not lngDescIndex = -1 Then
                        .SelectedIndex = lngDescIndex
                        ' Typed length marks where the highlighted, untyped remainder begins.
                        .SelectionStart = lngTextLen

                        'Highlight the rest
                        .SelectionLength = Len(lclsTaxDistrict.TaxDistrict) - lngTextLen
                        lblnReturn = True
                        Exit For
                    End If
                End If

            Next


        End With

        Cursor.Current = lcurOldPointer

        SetComboTaxDistrict = lblnReturn

        Exit Function

SetComboTaxDistrict_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetComboTaxDistrict"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    Public Function SetComboCompany(ByRef rcboCombo As ComboBox, vstrCompany As String, vcolCompanys As VELRERIX.clsCompanys) As Boolean

        ' SetComboSortCode -->
        ' Set the combo box according to the sort code
        ' Set the cursor to wait-cursor.
        ' Set the return-flag to false (this will be reset if the sort code is found)
        ' Variables:
        ' plngDesc: the location (index) of the description
        ' strSortCodeShort: string-variable to hold the six-character sort code
        '     Search for a match between this string and the strSortCode parameter
        ' If a match is found then
        '     Set the return-flag to TRUE
        '     Obtain the appropriate index for this sort code
        '     Display the appropriate sort code and set the start and end of the highlighted area
        '     Exit from the loop ('Next' statement)
        ' End If
        ' Reset the cursor to its initial state

        Dim sngSortCode As Single, strSortCodeShort As String, lngDescIndex As Integer
        Dim sngSortCodeShort As Single
        Dim sngDiff As Single
        Dim lngTextLen As Integer

        Dim lblnReturn As Boolean
        Dim lcurOldPointer As Cursor

        Dim lclsCompany As VELRERIX.clsCompany

        On Error GoTo SetComboCompany_Error

        lcurOldPointer = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        lblnReturn = False

        With rcboCombo

            lngTextLen = Len(vstrCompany)

            For Each lclsCompany In vcolCompanys.CollectionObj
                'Fault 8890 - this is case sensitive
                If UCase(Left(lclsCompany.CompanyName, Len(vstrCompany))) = UCase(vstrCompany) Then
                    'Label as target
                    lngDescIndex = ReturnListindex(rcboCombo, lclsCompany.CompanyName)
                    If Not lngDescIndex = -1 Then
                        .SelectedIndex = lngDescIndex
                        .SelectionStart = lngTextLen

                        'Highlight the rest
                        .SelectionLength = Len(lclsCompany.CompanyName) - lngTextLen
                        lblnReturn = True
                        Exit For
                    End If
                End If
            Next
        End With

        Cursor.Current = lcurOldPointer

        SetComboCompany = lblnReturn

        Exit Function

SetComboCompany_Error:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetComboCompany"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    Public Function SetComboCompanyFaster(ByRef rcboCombo As ComboBox,
                                          vstrCompany As String, vrstCompanys As ADODB.Recordset) As Boolean
        ' SetComboSortCode -->
        ' Set the combo box according to the sort code
        ' Set the cursor to wait-cursor.
        ' Set the return-flag to false (this will be reset if the sort code is found)
        ' Variables:
        ' plngDesc: the location (index) of the description
        ' strSortCodeShort: string-variable to hold the six-character sort code
        '     Search for a match between this string and the strSortCode parameter
        ' If a match is found then
        '     Set the return-flag to TRUE
        '     Obtain the appropriate index for this sort code
        '     Display the appropriate sort code and set the start and end of the highlighted area
        '     Exit from the loop ('Next' statement)
        ' End If
        ' Reset the cursor to its initial state

        Dim sngSortCode As Single, strSortCodeShort As String, lngDescIndex As Integer
        Dim sngSortCodeShort As Single
        Dim sngDiff As Single
        Dim lngTextLen As Integer

        Dim lblnReturn As Boolean
        Dim lcurOldPointer As Cursor

        Dim lstrCompanyName As String = ""

        On Error GoTo SetComboCompanyFaster_Error

        lcurOldPointer = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        lblnReturn = False

        With rcboCombo

            lngTextLen = Len(vstrCompany)

            ' BOF and EOF both true means an empty recordset, where MoveFirst would raise.
            If Not (vrstCompanys.BOF And vrstCompanys.EOF) Then
                vrstCompanys.MoveFirst()

                Do Until vrstCompanys.EOF = True

                    ' The name is read per row so the typed prefix can be compared without loading
                    ' company objects.
                    lstrCompanyName = vrstCompanys.Fields("strCompanyName").Value

                    'If searched company is contained in the current company, then
                    'Fault 8890 - this is case sensitive
                    If UCase(Left(lstrCompanyName, Len(vstrCompany))) = UCase(vstrCompany) Then
                        'Label as target
                        lngDescIndex = ReturnListindex(rcboCombo, lstrCompanyName)
                        If Not lngDescIndex = -1 Then
                            .SelectedIndex = lngDescIndex
                            .SelectionStart = lngTextLen

                            'Highlight the rest
                            .SelectionLength = Len(lstrCompanyName) - lngTextLen
                            lblnReturn = True
                            Exit Do
                        End If
                    End If


                    ' The caller's recordset is left on the matched row, or at EOF when nothing
                    ' matched.
                    vrstCompanys.MoveNext()
                Loop
            End If
        End With

        Cursor.Current = lcurOldPointer

        SetComboCompanyFaster = lblnReturn

        Exit Function

SetComboCompanyFaster_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetComboCompany"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function
    Public Function ReindexAndShrinkDatabase() As Boolean

        Dim lblnResult As Boolean
        Dim lstrName As String
        Dim lcolUsers As VELRERIX.clsUsers
        Dim lobjUser As VELRERIX.clsUser
        Dim lstrDatabaseName As String = ""

        On Error GoTo ReindexDatabase_Error

        'user must be on their own
        lcolUsers = New VELRERIX.clsUsers
        ' Any other user marked LoggedOn stops the run before anything is executed.
        gobjVELRERIX.TorteTecSelectEntities("User", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgfColumnSortOrder, lcolUsers)

        For Each lobjUser In lcolUsers.CollectionObj

            If lobjUser.LoggedOn And lobjUser.PKUser <> gobjGlobalData.CurrentUser.PKUser Then
                lstrName = "Log out all other users"
                DisplayWarningMessage(lstrName)
                ' Leaves with the default False, so a blocked run looks the same to the caller as
                ' a failed one.
                Exit Function
            End If

        Next

        GetDatabaseName(lstrDatabaseName)

        ' Replace removes every ".mdf", and only in that exact lower case.
        lstrDatabaseName = Replace(lstrDatabaseName, ".mdf", "")

        ' sp_MSforeachtable replaces each "?" with a table name; DBREINDEX with an empty index
        ' name rebuilds every index on that table at fill factor 80.
        lblnResult = gobjVELRERIX.TorteTecExecuteStoredProcedure("sp_MSforeachtable", "@command1=""print '?' DBCC DBREINDEX ('?', ' ', 80)""")

        ' The shrink runs only after the reindex succeeds, and the returned value is the result of
        ' the last step attempted.
        If lblnResult Then
            ' Single quotes are doubled so the name stays inside the T-SQL N'...' literal.
            lstrName = "DBCC SHRINKDATABASE(N'" & Replace(lstrDatabaseName, "'", "''") & "')"
            lblnResult = gobjVELRERIX.TorteTecExecuteCommand(lstrName)

            If lblnResult Then
                'message confirming successful compact and shrink
                DisplayInformationMessage("Reindex and Shrink Database Complete.")
            Else
                DisplayInformationMessage("Shrink Database Failed.")
            End If
        Else
            DisplayInformationMessage("Reindex Failed.")
        End If

        ReindexAndShrinkDatabase = lblnResult

        Exit Function

ReindexDatabase_Error:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReindexAndShrinkDatabase"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

End Module
