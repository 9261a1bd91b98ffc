' Handles the delete, save and undo actions of the company maintenance form, plus the inserts that
' create a new company. Saving branches on ModificationMode. Insert runs InsertData, which writes
' the bank accounts, contact, company and dependent rows in one transaction and then commits or
' rolls back. Update runs UpdateData and may then set AE postponement dates. Deleting locks the
' company, marks it closed and renames it, updates it and writes a temp sync delete record, while
' undo refills the controls from mobjCompany and mobjBankAccount and releases the update lock. The
' methods share form state such as mobjCompany and mrstCompanys and the global
' gobjGlobalData.CurrentCompany, and each one relabels errors whose source is NORSAVEL with its
' own name and raises them again.
Imports VELRERIX.clsQTACBL
Imports VELRERIX
Imports GalneRen.AutoEnrolment

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    '_____________________________________________________________
    '                     Module Level Data
    '_____________________________________________________________


    'specifies wether or not the payperiods are aligned at the time of loading the form

    '_____________________________________________________________
    '                     Module Level Routines
    '_____________________________________________________________


    Private Function ModificationDeleteData() As Boolean

        Dim strResponse As String
        Dim lngReply As Int32
        Dim strModifyBy As String
        Dim datModifyDate As Date

        ' Stays False unless the hub update and the temp sync write both succeed, so a decline at
        ' either prompt or a failed lock returns False.
        Dim blnOK As Boolean
        Dim colCompanys As clsCompanys

        Dim objEmployees As clsEmployees
        Dim objTempBatchInputs As clsTempBatchInputs

        Dim objTempSync As New BRASAVEL.clsTempSync


        ' NOTE - NEVER actually delete the company record. This will cause any children deletes to be lost to the Hub

        On Error GoTo ErrLabel

        strResponse = "Are you sure you want to delete this company and all it's employees?"
        lngReply = MsgBox(strResponse, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

        ' Any answer other than Yes skips everything and falls through to return the default
        ' False.
        If lngReply = vbYes Then


            objTempBatchInputs = New clsTempBatchInputs
            ' A True result from the lookup by company foreign key leads to a second confirmation,
            ' because those batch rows are deleted before the company is touched.
            If gobjVELRERIX.TorteTecSelectEntityByFK("TempBatchInput", "Company", mobjCompany.PKCompany, objTempBatchInputs) = True Then
                strResponse = "This Company has related Bureau Batch Input data " & vbCrLf _
                            & "which will be lost. " & vbCrLf & vbCrLf _
                            & "Are you sure you want to delete " & mobjCompany.CompanyName & " ?"
                lngReply = MsgBox(strResponse, MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                If lngReply = vbYes Then
                    blnOK = gobjVELRERIX.TorteTecDeleteEntityByFK("TempBatchInput", "Company", mobjCompany.PKCompany)
                    If blnOK = False Then
                        DisplayInformationMessage("Company Bureau Batch Input data could not be deleted")
                        ' Returns the False set by the failed delete, and the company is left
                        ' unchanged.
                        Exit Function
                    End If
                Else
                    ' exit
                    DisplayInformationMessage("Company deletion cancelled by user request")
                    ' blnOK is still False here, so the caller sees the cancellation as an
                    ' unsuccessful delete.
                    Exit Function
                End If

            End If


            'Check company record is not locked by another user
            strModifyBy = gobjGlobalData.CurrentUser.UserName
            ' The company is only changed after the lock succeeds. On failure, the warning at the
            ' end reports strModifyBy and datModifyDate as they stand after this call.
            If LockUnlockCompany(mobjCompany.PKCompany, TorteTecRecLockEnum.qgreLock, strModifyBy, datModifyDate) Then

                ' Setting Closed and clearing VPCompanyRef marks the company as deleted while
                ' keeping the row.
                mobjCompany.Closed = True

                'Remove the external company reference and change the company name to have deleted on the end.
                mobjCompany.VPCompanyRef = ""
                ' Keeps the renamed value within 50 characters. A 45-character name is cut to 42
                ' and gets the 8-character " deleted" suffix, giving 50, and a 42-character name
                ' is not over the limit, so it also ends at 50.
                If mobjCompany.CompanyName.Length > 42 Then
                    mobjCompany.CompanyName = mobjCompany.CompanyName.Substring(0, 42) & " deleted"
                Else
                    mobjCompany.CompanyName = mobjCompany.CompanyName & " deleted"
                End If

                ' update the company so the change is made on the hub
                blnOK = gobjVELRERIX.TorteTecUpdateEntity("Company", mobjCompany)

                'Write a temp sync delete record for the company
                If blnOK Then
                    ' Sends the company's local and hub keys, its portal row status and the
                    ' current company's hub key. If this write fails, the closed and renamed
                    ' record has already been updated, but blnOK turns False, so no audit row is
                    ' written and the failure message is shown instead.
                    If objTempSync.SaveTempSyncDeleteForEntity("Company", mobjCompany.PKCompany, mobjCompany.WPKCompany, mobjCompany.enmPortalRowStatus, gobjGlobalData.CurrentCompany.WPKCompany) = False Then
                        blnOK = False
                    End If
                End If

                If blnOK = True Then
                    WriteAuditCompany(mobjCompany, "DELETE")

                    ' The name already ends in " deleted", so this reads as, for example, "Company
                    ' Acme deleted".
                    strResponse = "Company " & Trim(mobjCompany.CompanyName)
                    DisplayInformationMessage(strResponse)

                    ' Refreshes mrstCompanys along with the list. The empty check below therefore
                    ' counts the companies that remain after the delete.
                    PopulateCompanyListFaster()
                    ' Tells the rest of the form that the company list changed, just as a saved
                    ' name change does.
                    CompanyNameChangedandSaved = True


                    objEmployees = New clsEmployees
                    ' The employee count is reloaded because the employees of the deleted company
                    ' no longer count.
                    gobjGlobalData.EmployeeCount = gobjVELRERIX.TorteTecSelectEmployeeWorkers

                    ' With no companies left, the current company is set to key -1 with a blank
                    ' name, and the form is cleared back to defaults.
                    If mrstCompanys.RecordCount = 0 Then
                        gobjGlobalData.CurrentCompany.PKCompany = -1
                        gobjGlobalData.CurrentCompany.CompanyName = ""
                        ClearControls(Me)
                        SetDefaultValues()
                    End If

                    ' Only when CompanyClientCode is False is the main form's company combo
                    ' rebuilt. It then selects the first entry and builds the tree view from the
                    ' first company, since the collection is indexed from 1. If the select fails,
                    ' the main form is left as it was.
                    If gobjGlobalData.CompanyClientCode = False Then
                        colCompanys = New clsCompanys
                        If gobjVELRERIX.TorteTecSelectCompanies(colCompanys) Then

                           With frmMain
                                PopulateCompanyCombo(.cboCompany)
                                frmMain.cboCompany.SelectedIndex = 0
                                frmMain.PopulateTreeView(colCompanys(1).CompanyName)
                            End With

                        End If
                    End If
                Else
                    ' The name here already carries the " deleted" suffix when the hub update
                    ' itself succeeded and only the sync write failed.
                    strResponse = "Company " & Trim(mobjCompany.CompanyName) & " could not be deleted"
                    DisplayInformationMessage(strResponse)
                End If

            Else

                DisplayWarningMessage("Company record was locked by " & strModifyBy & " at " & datModifyDate & ".")

            End If

        End If


        objEmployees = Nothing
        Return blnOK

' Errors whose source is "NORSAVEL" are relabelled with this method's name and then re-raised. The
' caller sees where the error came from and gets no return value.
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.ModificationDeleteData"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns blnSuccess, which starts True and becomes False only when the insert or update path
    ''' fails. A mode other than insert or update returns True after only the refresh steps at the
    ''' end. Those refresh steps run in every mode, whatever the outcome.
    ''' </summary>
    Public Function ModificationSave() As Boolean

        Dim blnSuccess As Boolean
        Dim blnOK As Boolean

        Dim strMessage As String

        Dim lngPKCompany As Int32
        Dim lngPKContact As Int64
        Dim lngFKLUSender As Integer

        Dim objCompanys As clsCompanys
        Dim objFBIRegistration As clsFBIRegistration
        Dim objFBIRegistrations As clsFBIRegistrations
        Dim objLUSenders As clsLUSenders

        objFBIRegistration = New clsFBIRegistration
        strMessage = ""

        blnSuccess = True

        Select Case Me.ModificationMode
            Case modEnums.qgModificationModeEnum.qgModificationModeInsert
                ' InsertData shows its own failure message, so the insert branch only records the
                ' failure.
                blnOK = Me.InsertData()
                If blnOK = True Then

                    If gobjGlobalData.CompanyClientCode Then
                        ' When CompanyClientCode is set, the main form shows the company name in a
                        ' text box rather than in the combo.
                        frmMain.txtCompany.Text() = gobjGlobalData.CurrentCompany.CompanyName
                    End If
                    'Recordset is the same size and order as the company list
                    'so use it to get the company number
                    Call PopulateCompanyListFaster()

                    ' Exactly one record after the refresh means this is the first company in the
                    ' list. Only then is it loaded, made the current company and given an FBI
                    ' registration.
                    If mrstCompanys.RecordCount = 1 Then

                        mrstCompanys.MoveFirst()
                        ' Reads the key from the first row, which is the only row when the count
                        ' is 1.
                        lngPKCompany = mrstCompanys.Fields("lngPKCompany").Value

                        objCompanys = New clsCompanys

                        blnOK = gobjVELRERIX.TorteTecSelectEntity("Company", lngPKCompany, objCompanys)

                        If blnOK Then
                            ' The collection is indexed from 1, so this takes the single loaded
                            ' company.
                            gobjGlobalData.CurrentCompany = objCompanys(1)
                        End If

                        objFBIRegistrations = New clsFBIRegistrations
                        blnOK = gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", _
                                                                   TorteTecFieldSelectionEnum.qgfs09All, _
                                                                   objFBIRegistrations)
                        ' The registration is built only when the select of all FBIRegistration
                        ' rows returns False, and only when the new company has both a SenderId
                        ' and an AuthenicationValue.
                        If blnOK = False Then

                            If gobjGlobalData.CurrentCompany.SenderId.Length > 0 And gobjGlobalData.CurrentCompany.AuthenicationValue.Length > 0 Then
                                objFBIRegistration.SenderId = gobjGlobalData.CurrentCompany.SenderId
                                objFBIRegistration.AuthenicationValue = gobjGlobalData.CurrentCompany.AuthenicationValue
                                ' Inserts a contact from this form's contact controls and gets its
                                ' new key back through lngPKContact, which becomes the
                                ' registration's FKContact.
                                If Me.InsertContact(lngPKContact, Me) Then
                                    objFBIRegistration.FKContact = lngPKContact

                                    objLUSenders = New clsLUSenders
                                    blnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUSender", _
                                                                                     TorteTecFieldSelectionEnum.qgfs09All, _
                                                                                     objLUSenders)
                                    ' blnSuccess takes the lookup result first. The branch below
                                    ' then overwrites it with the insert result.
                                    blnSuccess = blnOK

                                    ' Finds the "Employer" entry in the sender lookup and writes
                                    ' its key into lngFKLUSender. This runs even when the lookup
                                    ' returned False.
                                    IdentifyLUSenderRecord("Employer", objLUSenders, lngFKLUSender)
                                    objFBIRegistration.FKLUSender = lngFKLUSender

                                    ' The default currency is always set to this fixed value and
                                    ' is not read from the form.
                                    objFBIRegistration.DefaultCurrency = "GBP"

                                    If blnOK = True Then
                                        blnOK = gobjVELRERIX.TorteTecInsertEntity("FBIRegistration" _
                                                                                        , objFBIRegistration)
                                    End If
                                    ' The insert only runs when the sender lookup succeeded, and
                                    ' this result decides blnSuccess.
                                    If blnOK = True Then
                                        blnSuccess = True
                                        gobjGlobalData.FBIRegistered = True
                                    Else
                                        blnSuccess = False
                                        strMessage = "FBIRegistration details could not be inserted"
                                    End If

                                Else
                                    blnSuccess = False
                                    strMessage = "Contact details could not be inserted"
                                End If

                                ' Each failure branch above sets a message, so any failure here is
                                ' reported to the user.
                                If blnSuccess = False Then
                                    If strMessage <> "" Then
                                        DisplayInformationMessage(strMessage)
                                    End If
                                End If

                            End If

                        End If

                    End If

                Else
                    blnSuccess = False
                End If

            Case modEnums.qgModificationModeEnum.qgModificationModeUpdate
                blnOK = Me.UpdateData
                If blnOK = True Then
                    ' The global current company is replaced only when the edited company is that
                    ' company, so other screens then see the saved values.
                    If mobjCompany.PKCompany = gobjGlobalData.CurrentCompany.PKCompany Then
                        gobjGlobalData.CurrentCompany = mobjCompany
                    End If
                    'If AE Processing is turned on, then set the EJ postponement dates.
                    If gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = True Then

                        ' Passes the monthly, weekly, two-weekly and four-weekly EJ differences,
                        ' plus the original and new PRP tax-period alignment and pay period type,
                        ' captured by the form before and after editing.
                        SetAEPostponementDate(mintMonthlyEJDifference, mintWeeklyEJDifference, mintTwoWeeklyEJDifference, mintFourWeeklyEJDifference, mblnPRPAlignTaxPeriodOriginal, mintPayPeriodPRPTypeOriginal, mblnPRPAlignTaxPeriodNew, mintPayPeriodPRPTypeNew)

                    End If
                Else
                    blnSuccess = False
                End If

        End Select

        ' CompanyNameChangedandSaved is raised only when a name change was actually saved, so a
        ' failed save does not mark the name as changed.
        If Me.CompanyNameChanged And blnSuccess = True Then

            CompanyNameChangedandSaved = True

        End If

        ' These refresh steps run after every save, failed or not, so the controls reflect what is
        ' now stored.
        EnableControlsOther()
        EnableEmpAllowance(mobjCompany)
        If Not mobjCompany Is Nothing Then
            PopulateCompanyMonthsOther(mobjCompany.PKCompany)
        End If
        ' Costings are set for the global current company, which may differ from mobjCompany after
        ' an update of another company.
        SetCostings(gobjGlobalData.CurrentCompany.PKCompany)


        Return blnSuccess

    End Function

    ''' <summary>
    ''' Throws away edits by refilling the controls from mobjCompany and mobjBankAccount, the values
    ''' held in memory, and then releases the update lock. The method always returns True, and it
    ''' reports problems only through messages or a raised error.
    ''' </summary>
    Public Function ModificationUndo() As Boolean

        On Error GoTo ErrLabel

        'On cancel replace and unlock the data

        Dim datLockDate As Date
        Dim blnOK As Boolean
        Dim lngPKCompany As Int32
        Dim strUserName As String
        Dim intMonthSetMethod As Int32
        Dim intWeekSetMethod As Int32

        Dim objCompany As clsCompany

        Dim strMessage As String

        ' With no companies in the list there is nothing to restore, so the else branch clears the
        ' form to defaults instead.
        If mrstCompanys.RecordCount > 0 Then
            Me.PopulateCompanyControls(mobjCompany)
            Me.PopulateBankAccountControls(mobjBankAccount)

            'Remember which month was selected from the dropdown then clear and repopulate the combo
            lngPKCompany = mobjCompany.PKCompany

            ' The current selection is kept so the combo can be refilled on the same entry.
            ' SelectedIndex is zero-based, so the first item (index 0) is passed on as 1, and no
            ' selection (-1) is passed as 0.
            intMonthSetMethod = cboTaxMonth.SelectedIndex
            mcolCompanyMonths.Clear()
            ' The select result is not checked, so the combo is refilled from whatever the
            ' collection holds.
            blnOK = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(lngPKCompany, mcolCompanyMonths)
            PopulateCompanyMonthControls(mcolCompanyMonths, intMonthSetMethod + 1)

            ' Uses the same selection-keeping step as the month combo above, here for the tax
            ' week.
            intWeekSetMethod = cboTaxWeek.SelectedIndex
            mcolCompanyWeeks.Clear()
            blnOK = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(lngPKCompany, mcolCompanyWeeks)
            PopulateCompanyWeekControls(mcolCompanyWeeks, intWeekSetMethod + 1)

            strUserName = gobjGlobalData.CurrentUser.UserName
            lngPKCompany = mobjCompany.PKCompany
            ' The lock is released only in update mode. Insert mode has no existing record to
            ' unlock.
            If Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate Then
                If LockUnlockCompany(lngPKCompany, TorteTecRecLockEnum.qgreUnlock, strUserName, datLockDate) = True Then

                    objCompany = mobjCompany
                    ' Resets the lock fields on the in-memory company so they match the released
                    ' lock. DateNotDefined() supplies the value for an unset date.
                    objCompany.Locked = False
                    objCompany.LockedBy = ""
                    objCompany.LockedDate = DateNotDefined()
                    objCompany = Nothing

                Else
                    ' On a failed unlock, the message reports strUserName and datLockDate as they
                    ' stand after the LockUnlockCompany call.
                    strMessage = "Company record was locked by " & strUserName & " at " & datLockDate & "."
                    DisplayWarningMessage(strMessage)
                End If
            End If

        Else
            ClearControls(Me)
            SetDefaultValues()
        End If

        Return True
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.ModificationUndo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    '   _____________________________________________________
    '             SECTION 7 - Data Handling Routines

#Region " 'Interface Functions "

    'INSERTDATA

    Private Function InsertData() As Boolean

        ' Inserts a new company and everything it depends on, in a fixed order inside one
        ' transaction. The bank account, HMRC bank account and contact keys must exist before
        ' InsertCompany, and the new lngPKCompany feeds every later step. The first step that
        ' fails stops the chain and sets its own message, and the transaction is then rolled back.
        ' Failures are shown here, so callers only need the Boolean result.
        Dim lngPKCompany As Int32
        Dim lngFKBankAccount As Int32
        Dim lngFKBankAccountHMRC As Int32
        Dim lngFKContact As Int32
        Dim blnOK As Boolean
        Dim blnSuccess As Boolean
        Dim blnInTransaction As Boolean

        Dim strMessage As String

        strMessage = ""

        On Error GoTo ErrLabel

        blnSuccess = True

        blnSuccess = gobjVELRERIX.TorteTecBeginTransaction()
        ' Records whether a transaction was actually opened, so the error handler rolls back only
        ' when there is one to roll back.
        blnInTransaction = blnSuccess

        If blnSuccess = True Then

            'insert bank account record
            blnOK = Me.InsertBankAccount(lngFKBankAccount)
            If blnOK = True Then

                blnOK = Me.InsertBankAccountHMRC(lngFKBankAccountHMRC)
                If blnOK = True Then

                    blnOK = Me.InsertContact(lngFKContact, Me)
                    If blnOK = True Then

                        ' Argument order is bank account, contact, the new company key returned by
                        ' reference, and then the HMRC bank account.
                        blnOK = Me.InsertCompany(lngFKBankAccount, lngFKContact, lngPKCompany, lngFKBankAccountHMRC)
                        If blnOK = True Then

                            ' Stores the logo named in txtLogo against the new company.
                            blnOK = Me.UpdateCompanyLogo(lngPKCompany, txtLogo.Text)
                            If blnOK = True Then

                                ' Month, week, two-week and four-week period rows are created in
                                ' that order, each for the new company key.
                                blnOK = Me.InsertCompanyMonths(lngPKCompany)
                                If blnOK = True Then
                                    blnOK = Me.InsertCompanyWeeks(lngPKCompany)
                                    If blnOK = True Then
                                        blnOK = Me.InsertCompanyTwoWeeks(lngPKCompany)
                                        If blnOK = True Then
                                            blnOK = Me.InsertCompanyFourWeeks(lngPKCompany)
                                            If blnOK = True Then

                                                ' Adds the "(None)" default rows, so the failure
                                                ' message covers divisions, departments, locations
                                                ' and GL codes together.
                                                blnOK = Me.InsertNoneRecordsForCompany(lngPKCompany)
                                                If blnOK = True Then

                                                    blnOK = Me.InsertUserCompany(lngPKCompany)
                                                    If blnOK = True Then

                                                        blnOK = Me.InsertCompanyLink(lngPKCompany)
                                                        If blnOK = True Then

                                                            blnOK = Me.InsertCompanyExtension(lngPKCompany)
                                                            If blnOK = True Then

                                                                blnOK = Me.UpdateDeclarations(lngPKCompany)
                                                                If blnOK = True Then

                                                                    ' The last three steps (EOY totals, foreign tax
                                                                    ' deduction and AE letters) each set their own
                                                                    ' message. blnSuccess becomes True only when the AE
                                                                    ' letters update succeeds.
                                                                    blnOK = Me.InsertEOYTotals(lngPKCompany)
                                                                    If blnOK = False Then
                                                                        strMessage = "EOY Totals could not be inserted"
                                                                        blnSuccess = False

                                                                    Else

                                                                        blnOK = Me.CreateForiegnTaxDeduction(lngPKCompany)
                                                                        If blnOK = False Then
                                                                            strMessage = "Foreign Tax Deduction could not be inserted"
                                                                            blnSuccess = False

                                                                        Else

                                                                            blnOK = Me.UpdateCompanyAELetters(lngPKCompany)
                                                                            If blnOK = True Then
                                                                                blnSuccess = True
                                                                            Else
                                                                                blnSuccess = False
                                                                                strMessage = "Company AE Letters could not be inserted"
                                                                            End If

                                                                        End If
                                                                    End If
                                                                Else
                                                                    blnSuccess = False
                                                                    strMessage = "Company Declarations could not be inserted"
                                                                End If
                                                            Else
                                                                blnSuccess = False
                                                                strMessage = "Company Extension could not be inserted"
                                                            End If
                                                        Else
                                                            blnSuccess = False
                                                            strMessage = "Company Link could not be inserted"
                                                        End If
                                                    Else
                                                        strMessage = "User Companies could not be inserted"
                                                        blnSuccess = False
                                                    End If
                                                Else
                                                    blnSuccess = False
                                                    strMessage = "Related Division, Department, Location and GL Code details could not be inserted"
                                                End If
                                            Else
                                                blnSuccess = False
                                                strMessage = "Company Four Week details could not be inserted"
                                            End If
                                        Else
                                            blnSuccess = False
                                            strMessage = "Company Two Week details could not be inserted"
                                        End If
                                    Else
                                        blnSuccess = False
                                        strMessage = "Company Week details could not be inserted"
                                    End If
                                Else
                                    blnSuccess = False
                                    strMessage = "Company Month details could not be inserted"
                                End If
                            Else
                                blnSuccess = False
                                strMessage = "Company Logo could not be updated"
                            End If
                        Else
                            blnSuccess = False
                            strMessage = "Company details could not be inserted"
                        End If
                    Else
                        blnSuccess = False
                        strMessage = "FBI Contact details could not be inserted"
                    End If
                Else
                    blnSuccess = False
                    strMessage = "HMRC Bank Account details could not be inserted"
                End If
            Else
                blnSuccess = False
                strMessage = "Company Bank Account details could not be inserted"

            End If

            ' Commits only when every step succeeded, and a failed commit is reported as a
            ' failure. On the rollback path, blnSuccess is already False, so a failed rollback
            ' only replaces the message.
            If blnSuccess = True Then
                blnOK = gobjVELRERIX.TorteTecCommitTransaction()
                If blnOK = False Then
                    strMessage = "Failed to commit transaction"
                    blnSuccess = False
                End If

            Else
                blnOK = gobjVELRERIX.TorteTecRollbackTransaction()
                If blnOK = False Then
                    strMessage = "Failed to rollback the transaction"
                    blnSuccess = False
                End If
            End If
        Else
            ' blnSuccess is already False here because it took the result of
            ' TorteTecBeginTransaction. That means the message below is shown.
            strMessage = "Failed to open transaction"
        End If

        If blnSuccess = False Then
            ' Shows the message of the step that failed, or the commit, rollback or
            ' open-transaction message.
            DisplayInformationMessage(strMessage)
        End If

        Return blnSuccess

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.InsertData"
            End If
            ' The error values are copied before the rollback, because calling another routine may
            ' reset Err and lose the original error.
            Dim lngErrNumber As Int32 = .Number
            Dim strErrSource As String = .Source
            Dim strErrDescription As String = .Description
            ' Rolls back only if a transaction was opened, so a half-built company is not left
            ' behind when an error jumps here.
            If blnInTransaction = True Then
                gobjVELRERIX.TorteTecRollbackTransaction()
            End If
            .Raise(lngErrNumber, strErrSource, strErrDescription)
        End With

    End Function


#End Region

    ' " Data Definition and Manipulation - Insert "

    ' INSERTCONTACT

    Public Function InsertContact(ByRef rlngPKContact As Int32, ByRef rfrmFBI As Form) As Boolean

        ' Builds a new contact from this form's contact controls and inserts it, and the new key
        ' comes back through rlngPKContact. CompanyName and BacsNo are set to empty strings,
        ' because CopyControlsToContactObject does not fill them.
        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim objContacts As clsContacts
        Dim objContact As clsContact

        objContact = New clsContact
        objContact.CompanyName = ""
        objContact.BacsNo = ""

        Me.CopyControlsToContactObject(objContact, rfrmFBI)
        ' The third argument receives the generated key, which both InsertData and
        ' ModificationSave use as a foreign key.
        blnOK = gobjVELRERIX.TorteTecInsertEntity("Contact", objContact, rlngPKContact)

        objContact = Nothing
        objContacts = Nothing

        Return blnOK

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.InsertContact"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ' " Data Handling Routines  "
    ' " Build Data Structures   "

    ' COPYCONTROLSTOOBJECT

    Public Function CopyControlsToContactObject(ByRef robjContact As clsContact, _
                                                ByRef rfrmFBI As Form) As Boolean

        ' Copies the contact controls of this form into robjContact. Text fields are trimmed, and
        ' each check box becomes a Boolean or a type code of 1 when checked and 0 when not (for
        ' example, chkEmailWork checked gives EmailType 1). The method returns True unless an
        ' error is raised, and both the insert and update paths use it.
        On Error GoTo ErrLabel

        Dim dataitemTitle As DataItem

        With robjContact

            .Email = Trim(txtEmail.Text)

            If chkEmailPreferred.Checked = True Then
                .EmailPreferred = True
            Else
                .EmailPreferred = False
            End If

            If chkEmailWork.Checked = True Then
                .EmailType = 1
            Else
                .EmailType = 0
            End If

            If chkFaxMobile.Checked = True Then
                .FaxMobile = True
            Else
                .FaxMobile = False
            End If

            .FaxNumber = Trim(txtFax.Text)
            .FaxExtension = Trim(txtFaxExtension.Text)

            If chkFaxPreferred.Checked = True Then
                .FaxPreferred = True
            Else
                .FaxPreferred = False
            End If
            If chkFaxWork.Checked = True Then
                .FaxType = 1
            Else
                .FaxType = 0
            End If

            If cboTitle.Items.Count <> -1 Then

                ' With no title selected (-1), FKLUTitle is left as it was. An updated contact
                ' therefore keeps its stored title, and a new contact keeps its default.
                If cboTitle.SelectedIndex <> -1 Then
                    ' Combo items are DataItem objects, and the ID of the selected item is the
                    ' title lookup key.
                    dataitemTitle = cboTitle.Items(cboTitle.SelectedIndex)
                    .FKLUTitle = dataitemTitle.ID

                End If

            End If

            .Forename = Trim(txtForename.Text)
            .Surname = Trim(txtSurname.Text)
            .TelephoneExtension = Trim(txtTelephoneExtension.Text)

            If chkTelephoneMobile.Checked = True Then
                .TelephoneMobile = True
            Else
                .TelephoneMobile = False
            End If

            .TelephoneNumber = Trim(txtTelephone.Text)
            If chkTelephonePreferred.Checked = True Then
                .TelephonePreferred = True
            Else
                .TelephonePreferred = False
            End If

            If chkTelephoneWork.Checked = True Then
                .TelephoneType = 1
            Else
                .TelephoneType = 0
            End If


        End With

        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.CopyControlsToContactObject"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ' " Data Definition and Manipulation - Update "
    ' UPDATECONTACT

    Public Function UpdateContact(ByVal vlngPKContact As Integer, ByRef rfrmFBI As Form) As Boolean

        ' Loads the contact with the given key, copies this form's controls into it and saves it.
        ' No match shows a message and returns False, and a failed select shows "Problem reading
        ' data." and returns the False it got.
        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim objContacts As New clsContacts
        Dim objContact As clsContact

        blnOK = gobjVELRERIX.TorteTecSelectEntity("Contact", vlngPKContact, objContacts)

        If blnOK = True Then

            ' A count other than 0 or 1 matches no case, so nothing is updated and the True from
            ' the select is returned.
            Select Case objContacts.Count
                Case 0
                    DisplayInformationMessage("There is no Contact with this ID.")
                    blnOK = False
                Case 1
                    objContact = objContacts(1)
                    ' The update is skipped when the copy reports failure, and False is returned.
                    If Me.CopyControlsToContactObject(objContact, rfrmFBI) Then
                        blnOK = gobjVELRERIX.TorteTecUpdateEntity("Contact", objContact)
                    Else
                        blnOK = False
                    End If
                    objContact = Nothing
            End Select

        Else
            DisplayInformationMessage("Problem reading data.")
        End If

        objContacts = Nothing
        Return blnOK

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.UpdateContact"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ' " Data Definition and Manipulation - Insert "

    ' INSERTNONERECORDSFORCOMPANY

    Public Function InsertNoneRecordsForCompany(ByVal vlngPKCompany As Int32) As Boolean

        ' Creates the default "(None)" rows that a new company needs: AE group, payment source,
        ' department, division, location and a blank general ledger code. lngWPKCompany stays 0 if
        ' the company select fails, so the hub key is set only when it is positive, and only on
        ' the AE group and payment source.
        Dim lngWPKCompany As Int64

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim objCompanys As New clsCompanys
        Dim objAEGroup As clsAEGroup
        Dim objDepartment As clsDepartment
        Dim objDivision As clsDivision
        Dim objGeneralLedger As clsGeneralLedger
        Dim objLocation As clsLocation
        Dim objPaymentSource As clsPaymentSource

        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, objCompanys) Then
            ' The collection is indexed from 1, so this reads the hub key of the single company
            ' loaded by key.
            lngWPKCompany = objCompanys(1).WPKCompany
        End If

        objAEGroup = New clsAEGroup
        With objAEGroup
            .FKCompany = vlngPKCompany
            If lngWPKCompany > 0 Then
                .WFKCompany = lngWPKCompany
            End If
            .AEGroup = "(None)"
            ' This first insert always runs and sets the starting result for the chain below.
            blnOK = gobjVELRERIX.TorteTecInsertEntity("AEGroup", objAEGroup)
        End With

        objPaymentSource = New clsPaymentSource
        With objPaymentSource
            .FKCompany = vlngPKCompany
            .PaymentSource = "(None)"
            If lngWPKCompany > 0 Then
                .WFKCompany = lngWPKCompany
            End If
            ' AndAlso stops the chain at the first failure. If the payment source insert fails,
            ' the department, division, location and general ledger inserts are never tried, and
            ' False is returned.
            blnOK = blnOK AndAlso gobjVELRERIX.TorteTecInsertEntity("PaymentSource", objPaymentSource)
        End With

        objDepartment = New clsDepartment
        With objDepartment
            .FKCompany = vlngPKCompany
            ' Modifiable is False for the department, division, location and ledger defaults.
            .Modifiable = False
            .DepartmentName = "(None)"
            blnOK = blnOK AndAlso gobjVELRERIX.TorteTecInsertEntity("Department", objDepartment)
        End With

        objDivision = New clsDivision
        With objDivision
            .FKCompany = vlngPKCompany
            .Modifiable = False
            .DivisionName = "(None)"
            blnOK = blnOK AndAlso gobjVELRERIX.TorteTecInsertEntity("Division", objDivision)
        End With

        objLocation = New clsLocation
        With objLocation
            .FKCompany = vlngPKCompany
            .Modifiable = False
            .LocationName = "(None)"
            blnOK = blnOK AndAlso gobjVELRERIX.TorteTecInsertEntity("Location", objLocation)
        End With

        objGeneralLedger = New clsGeneralLedger
        With objGeneralLedger
            .FKCompany = vlngPKCompany
            ' The ledger default uses empty strings for code and description, not the "(None)"
            ' text used by the other defaults.
            .GLCode = ""
            .Modifiable = False
            .GLDescription = ""
            blnOK = blnOK AndAlso gobjVELRERIX.TorteTecInsertEntity("GeneralLedger", objGeneralLedger)
        End With

        objDivision = Nothing
        objDepartment = Nothing
        objLocation = Nothing

        ' True only if every insert in the chain succeeded.
        Return blnOK

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.InsertNoneRecordsForCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
