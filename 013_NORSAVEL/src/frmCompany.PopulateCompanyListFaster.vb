Imports NORMEVEX
Imports VELRERIX
Imports TelreNia1718
Imports DORVAVO
Imports BRASAVEL
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form


    Private Sub PopulateCompanyListFaster()
        On Error GoTo ErrLabel
        '--Populates company list
        Dim lngCount As Integer
        Dim lngPKCompany As Integer
        Dim lngCompanyIndexToUse As Integer
        Dim strCompanyClientCodeToUse As String = ""
        Dim strCompanyNameToUse As String = ""
        Dim objBankAccounts As clsBankAccounts
        Dim lngFKBankAccount As Integer
        Dim lngFKBankAccountHMRC As Integer
        Dim objCompanys As clsCompanys
        Dim objListItem As DataItem
        Dim blnOK As Boolean
        Dim objCursor As Cursor


        ' The cursor is saved here and restored on the normal exit.
        objCursor = Cursor.Current
        Cursor.Current = Cursors.AppStarting

        'Get the list of companies the user can view
        'NOTE: This is a static recordset so it doesn't change until the user clicks
        '       OK again (intentionally)
        mrstCompanys = New ADODB.Recordset
        ' If the first lookup fails, the user's company index is reset to 0 and the lookup is
        ' tried once more.
        If ReturnCompaniesUserCanViewFaster(mrstCompanys, False) = False Then
            gobjGlobalData.CurrentUser.CompanyIndex = 0
            blnOK = ReturnCompaniesUserCanViewFaster(mrstCompanys, False)
        End If

        lngCompanyIndexToUse = -1
        lngCount = 0
        With lstCompany                         'ensures that fully qualified object references used
            .Items.Clear()
            If mrstCompanys.BOF And mrstCompanys.EOF Then
                'boring - no code necessary
            Else
                mrstCompanys.MoveFirst()
                lngPKCompany = mrstCompanys.Fields("lngPKCompany").Value

                'Populate the list
                Do While Not mrstCompanys.EOF
                    ' Each row adds exactly one item, so the row count and the list index stay in
                    ' step.
                    strCompanyClientCodeToUse = mrstCompanys.Fields("strClientNumber").Value
                    strCompanyNameToUse = mrstCompanys.Fields("strCompanyName").Value
                    ' With this setting on, the client code is shown alone, and the name is used
                    ' only when the code is empty.
                    If gobjGlobalData.CompanyClientCode Then
                        'Set by config
                        If Len(strCompanyClientCodeToUse) > 0 Then
                            .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strCompanyClientCodeToUse))
                        Else
                            .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strCompanyNameToUse))
                        End If
                    Else
                        ' With this setting on, the code comes first, as "B7 Northern"; otherwise
                        ' the name comes first, as "Northern B7". Either way, an empty first part
                        ' shows the other part alone, with no extra space.
                        If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo Then
                            If Len(strCompanyClientCodeToUse) > 0 Then
                                .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strCompanyClientCodeToUse & " " & strCompanyNameToUse))
                            Else
                                .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strCompanyNameToUse))
                            End If
                        Else
                            If Len(strCompanyNameToUse) > 0 Then
                                .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strCompanyNameToUse & " " & strCompanyClientCodeToUse))
                            Else
                                .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strCompanyClientCodeToUse))
                            End If
                        End If
                    End If
                    ' This remembers the list position of the current company so it can be
                    ' reselected after the rebuild.
                    If mrstCompanys.Fields("lngPKCompany").Value = gobjGlobalData.CurrentCompany.PKCompany Then
                        lngCompanyIndexToUse = lngCount
                    End If
                    mrstCompanys.MoveNext()
                    lngCount = lngCount + 1
                Loop
            End If
            If .Items.Count > 0 Then
                ' If the current company is not in the list, the first entry is selected and its
                ' data is loaded below.
                If lngCompanyIndexToUse = -1 Then
                    .SelectedIndex = 0
                    lngCompanyIndexToUse = 0
                Else
                    .SelectedIndex = lngCompanyIndexToUse
                End If
            End If
        End With

        If mrstCompanys.RecordCount > 0 Then
            'Now get current company information
            '========================================================
            objListItem = lstCompany.Items(lngCompanyIndexToUse)
            lngPKCompany = objListItem.ID
            objCompanys = New clsCompanys
            ' mobjCompany is only replaced when the select succeeds.
            If gobjVELRERIX.TorteTecSelectEntity("Company", lngPKCompany, objCompanys) Then
                mobjCompany = objCompanys.Item(1)
            Else
                Cursor.Current = objCursor
                Exit Sub
            End If
            'mobjBankAccount is a single object and a second one holds the 2nd bank account details
            'mobjBankAccount is used as the 'current' bank account line throughout the screen
            'so there are 2 lots of stuff, mobjBankAccount and mobjBankAccountHMRC
            objBankAccounts = New clsBankAccounts
            lngFKBankAccount = mobjCompany.FKBankAccount
            blnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", lngFKBankAccount, objBankAccounts)
            mobjBankAccount = objBankAccounts.Item(1)

            'Now the clever bit - HMRC Bank details
            lngFKBankAccountHMRC = mobjCompany.FKBankAccountHMRC
            ' The HMRC lookup reuses the same collection as the main account.
            blnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", lngFKBankAccountHMRC, objBankAccounts)
            'The collection wil have 1 line but only if lngFKBankAccountHMRC is a sensible value!!
            If objBankAccounts.Count < 1 Then
            Else
                ' mobjBankAccountHMRC is only set when at least one row comes back, so otherwise
                ' it keeps any earlier value.
                mobjBankAccountHMRC = objBankAccounts.Item(1)
            End If

            'Populate the company pay period stuff
            'Populate the company stuff
            lngPKCompany = mobjCompany.PKCompany

            'Now the monthly company pay periods
            mcolCompanyMonths.Clear()
            ' Each pay period collection is cleared before its select so it holds only this
            ' company's periods.
            blnOK = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(lngPKCompany, mcolCompanyMonths)

            'Now the Weekly company pay periods
            mcolCompanyWeeks.Clear()
            blnOK = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(lngPKCompany, mcolCompanyWeeks)

            'Now the 2 Weekly company pay periods
            mcolCompanyTwoWeeks.Clear()
            blnOK = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(lngPKCompany, mcolCompanyTwoWeeks)

            'Now the 4Weekly company pay periods
            mcolCompanyFourWeeks.Clear()
            blnOK = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(lngPKCompany, mcolCompanyFourWeeks)

        End If 'If mrstCompanys.RecordCount > 0

        Cursor.Current = objCursor
        Exit Sub

ErrLabel:
        With Err()
            ' Errors with source "NORSAVEL" are relabelled with this method's name, while other
            ' sources are kept.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateCompanyListFaster"
            End If
            ' The error is raised again with its original number and description.
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

End Class
