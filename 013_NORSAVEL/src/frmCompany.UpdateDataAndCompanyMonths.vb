' Saves the company maintenance form back to the database as one transaction and fills or reads
' the quarter-month date boxes that depend on the pay frequency. UpdateData opens the transaction
' and calls the save routines in a fixed nested order. The HMRC bank account is saved first so
' that its key is on mobjCompany before the company row is written. The first step that fails
' records its own message, and the remaining steps are skipped. The bank account, company and
' month routines each re-read their rows through gobjVELRERIX, copy or validate the form's values,
' write them, and report back only True or False. The month routines share the mecMth3/6/9/12
' boxes and the pay frequency of gobjGlobalData.CurrentCompany.
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the transaction was opened, every save step succeeded and the commit
    ''' succeeded; any other outcome shows mstrError to the user and returns False. The steps are
    ''' nested Ifs, so each step runs only when the one before it succeeded. The company lock is
    ''' released after the steps whatever their outcome, and before the commit or rollback.
    ''' </summary>
    Private Function UpdateData() As Boolean

        Const mcstrRoutine As String = "UpdateData"

        Dim vlngFKContact As Integer
        Dim vlocCompanyLocked As Date
        Dim vlngPKCompany As Integer
        Dim vlngPKLetterTemplate As Integer
        Dim vstrUserName As String
        Dim mstrError As String = ""

        ' True once the HMRC bank account has been inserted or updated; the main bank account save
        ' is gated on it.
        Dim vblnHMRCSaved As Boolean = False
        Dim vblnTransOK As Boolean
        ' Tracks whether a transaction is still open so the error handler knows whether it must
        ' roll back; it is cleared once commit or rollback has been attempted.
        Dim vblnTransOpen As Boolean
        Dim vlngErrNumber As Integer
        Dim vstrErrSource As String
        Dim vstrErrDescription As String

        On Error GoTo ErrLabel

        vblnTransOK = True
        ' If the transaction cannot be opened, none of the saves run and only the "Failed to open
        ' transaction" message is shown.
        vblnTransOK = gobjVELRERIX.TorteTecBeginTransaction
        vblnTransOpen = vblnTransOK

        If vblnTransOK Then


            ' insert or amend the bank account records, if they have been
            'created then reset the masterfile key values

            'HMRC record first
            If mobjBankAccountHMRC Is Nothing Then
                ' Without a loaded HMRC account a new one is inserted, and whatever
                ' vlngPKLetterTemplate holds after a successful insert is put on
                ' mobjCompany.FKBankAccountHMRC, so the company row written later points at it.
                If InsertBankAccountHMRC(vlngPKLetterTemplate) Then
                    mobjCompany.FKBankAccountHMRC = vlngPKLetterTemplate
                    vblnHMRCSaved = True
                End If
            Else
                ' An existing HMRC account is updated in place, and UpdateBankAccountHMRC itself
                ' copies its key onto mobjCompany.
                If UpdateBankAccountHMRC(vlngPKBankAccount:=mobjBankAccountHMRC.PKBankAccount) Then
                    vblnHMRCSaved = True
                End If
            End If


            ' AndAlso skips the main bank account update when the HMRC save failed; both failures
            ' then end with the same "Company Bank Account details" message.
            If vblnHMRCSaved AndAlso UpdateBankAccount(vlngPKBankAccount:=mobjBankAccount.PKBankAccount) Then
                vlngFKContact = mobjCompany.FKContact
                If UpdateContact(vlngFKContact, Me) Then


                    If UpdateCompany(vlngPKCompany:=mobjCompany.PKCompany) Then
                        ' The return value of CreateForiegnTaxDeduction is not checked, so this
                        ' step cannot stop the save or set an error message.
                        CreateForiegnTaxDeduction(mobjCompany.PKCompany)

                        ' insert/update the logo first
                        If UpdateCompanyLogo(mobjCompany.PKCompany, txtLogo.Text) Then

                            If UpdateCompanyMonths(vlngPKCompany:=mobjCompany.PKCompany) Then

                                If UpdateCompanyWeeks(mobjCompany.PKCompany) Then
                                    ' Two-week rows are replaced wholesale: all rows keyed to this
                                    ' company are deleted, then the form's rows are inserted. The
                                    ' result of the delete is not tested; only the insert decides
                                    ' success. Both run inside the open transaction, so they are
                                    ' committed or rolled back with everything else.
                                    gobjVELRERIX.TorteTecDeleteEntityByFK("CompanyTwoweek", "Company", mobjCompany.PKCompany)
                                    If InsertCompanyTwoWeeks(mobjCompany.PKCompany) Then
                                        ' Four-week rows follow the same delete-then-insert
                                        ' pattern as the two-week rows, and only after those have
                                        ' been inserted successfully.
                                        gobjVELRERIX.TorteTecDeleteEntityByFK("CompanyFourweek", "Company", mobjCompany.PKCompany)
                                        If InsertCompanyFourWeeks(mobjCompany.PKCompany) Then
                                            ' The tail of the chain is declarations, then the
                                            ' company extension, then the current configuration
                                            ' held in gobjGlobalData, then the AE letters. A
                                            ' failure in any of them sets its own message, and the
                                            ' later steps do not run.
                                            If UpdateDeclarations(mobjCompany.PKCompany) Then
                                                'all header data entered and validated
                                                If UpdateCompanyExtension(mobjCompany.PKCompany) Then
                                                    'all header and extension data entered and validated

                                                    If gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration) Then

                                                        If UpdateCompanyAELetters(mobjCompany.PKCompany) Then
                                                            vblnTransOK = True
                                                        Else
                                                            ' problem writing to the database
                                                            vblnTransOK = False
                                                            mstrError = "Company AE Letters could not be updated"
                                                        End If
                                                    Else
                                                        ' problem writing to the database
                                                        vblnTransOK = False
                                                        mstrError = "Configuration details could not be updated"
                                                    End If
                                                Else
                                                    ' problem writing to the database
                                                    vblnTransOK = False
                                                    mstrError = "Company Extension details could not be updated"
                                                End If
                                            Else
                                                ' problem writing to the database
                                                vblnTransOK = False
                                                mstrError = "Declarations details could not be updated"
                                            End If

                                        Else
                                            ' problem writing to the database
                                            vblnTransOK = False
                                            mstrError = "Company Four Week details could not be updated"
                                        End If

                                    Else
                                        ' problem writing to the database
                                        vblnTransOK = False
                                        mstrError = "Company Two Week details could not be updated"
                                    End If

                                Else
                                    ' problem writing to the database
                                    vblnTransOK = False
                                    mstrError = "Company Week details could not be updated"
                                End If

                            Else
                                ' problem writing to the database
                                vblnTransOK = False
                                mstrError = "Company Month details could not be updated"
                            End If

                        Else
                            ' problem writing to the database
                            vblnTransOK = False
                            mstrError = "Company Logo details could not be updated"
                        End If

                    Else
                        ' problem writing to the database
                        vblnTransOK = False
                        mstrError = "Company details could not be updated"
                    End If

                Else
                    ' problem writing to the database
                    vblnTransOK = False
                    mstrError = "Company Contact details could not be updated"
                End If

            Else
                ' problem writing to the database
                vblnTransOK = False
                ' This message also covers a failed HMRC bank account save, because vblnHMRCSaved
                ' being False short-circuits the If above.
                mstrError = "Company Bank Account details could not be updated"
            End If

            'check if record is locked by another user
            vstrUserName = gobjGlobalData.CurrentUser.UserName
            vlngPKCompany = mobjCompany.PKCompany
            ' Lock handling runs even when a save step has failed, so the record is released on
            ' both the commit and the rollback paths.
            If mobjCompany.Locked = True Then
                ' On a successful unlock, the in-memory company is cleared to match. If the unlock
                ' fails, a warning built from vstrUserName and vlocCompanyLocked is shown, but
                ' vblnTransOK is left alone, so the save can still commit.
                If LockUnlockCompany(vlngPKCompany, VELRERIX.clsQTACBL.TorteTecRecLockEnum.RecUnLock, vstrUserName, vlocCompanyLocked) Then
                    With mobjCompany
                        .Locked = False
                        .LockedBy = ""
                        ' DateNotDefined() marks the lock date as unset, in step with Locked =
                        ' False and an empty LockedBy.
                        .LockedDate = DateNotDefined()
                    End With
                Else
                    'if company record locked by another user then display a warning message but save changes to the
                    'company that the user is then authorised to amend.
                    DisplayWarningMessage("Company record was locked by " & vstrUserName & " at " & vlocCompanyLocked & ".")
                End If
            End If
            ' from here decide whether to commit or rollback the transaction
            ' according to the value of vblnTransOK

            If vblnTransOK = True Then
                ' A failed commit turns an otherwise successful save into a failure, so the caller
                ' gets False and the commit message is shown.
                If Not gobjVELRERIX.TorteTecCommitTransaction Then
                    ' commit failed
                    mstrError = "Failed to commit transaction"
                    vblnTransOK = False
                End If
            Else
                ' On the rollback path vblnTransOK is already False; a failed rollback only swaps
                ' the message shown for the rollback failure.
                If Not gobjVELRERIX.TorteTecRollbackTransaction Then
                    ' rollback failed
                    mstrError = "Failed to rollback the transaction"
                    vblnTransOK = False
                End If
            End If
            ' Once commit or rollback has been attempted, an error raised after this point does
            ' not try a second rollback in the handler.
            vblnTransOpen = False

        Else
            ' transaction begin failed
            mstrError = "Failed to open transaction"
        End If

        ' The message shown is the last one set: a step failure, a commit or rollback failure, or
        ' a failure to open the transaction.
        If vblnTransOK = False Then
            DisplayInformationMessage(mstrError)
        End If

        UpdateData = vblnTransOK
        Exit Function
ErrLabel:
        ' The error details are copied before the rollback and unlock calls, because those calls
        ' run other routines whose own error handling can reset Err.
        vlngErrNumber = Err.Number
        vstrErrSource = Err.Source
        vstrErrDescription = Err.Description
        ' An error that arrives while the transaction is open rolls the transaction back and
        ' releases the company lock before the error is raised again.
        If vblnTransOpen Then
            If gobjVELRERIX.TorteTecRollbackTransaction Then vblnTransOpen = False
            If mobjCompany.Locked = True Then LockUnlockCompany(mobjCompany.PKCompany, VELRERIX.clsQTACBL.TorteTecRecLockEnum.RecUnLock, gobjGlobalData.CurrentUser.UserName, vlocCompanyLocked)
        End If
        With Err
            ' Errors raised in this project get the form and routine name as their source, then
            ' are raised again to the caller.
            If UCase(vstrErrSource) = "NORSAVEL" Then vstrErrSource = "frmCompany." & mcstrRoutine
            .Raise(vlngErrNumber, vstrErrSource, vstrErrDescription)
        End With
    End Function

    ''' <summary>
    ''' Re-reads the main bank account by its key and requires exactly one row. It copies the form
    ''' controls into that row, validates it, and writes it only if validation passed. Zero rows,
    ''' more than one row, a failed read, a failed copy or failed validation all return False. Only
    ''' the read failure and the row-count cases show a message here.
    ''' </summary>
    Private Function UpdateBankAccount(ByVal vlngPKBankAccount As Integer) As Boolean

        Const mcstrRoutine As String = "UpdateBankAccount"

        Dim vblnValidationOK As Boolean
        Dim vblnOK As Boolean
        Dim mintNumToFix As Short
        Dim vobjTALMEVIKErrors As New VELRERIX.clsTALMEVIKErrors
        Dim vobjBankAccounts As VELRERIX.clsBankAccounts
        Dim vobjBankAccount As VELRERIX.clsBankAccount
        Dim vobjErrorControl As New Control
        Dim vintControlTag As Integer

        On Error GoTo ErrLabel

        ' read existing records so that the record is exclusively locked
        ' and check the number of records returned is not 0 or > 1
        ' the user should not be presented with more than 1 record

        vobjBankAccounts = New VELRERIX.clsBankAccounts

        ' call the method to validate and update the record
        ' validation at database level
        vblnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", vlngPKBankAccount, vobjBankAccounts)

        If vblnOK Then

            ' Count decides the path: 0 shows "no Bank account", 1 proceeds, and any other count,
            ' for example 2, is treated as an ambiguous key and refused.
            Select Case vobjBankAccounts.Count

                Case 0
                    DisplayInformationMessage("There is no Bank account with this ID.")
                    vblnOK = False

                Case 1

                    ' The collection is indexed from 1, so Item(1) is the single row just read;
                    ' the form values are written onto this database copy rather than onto
                    ' mobjBankAccount.
                    vobjBankAccount = vobjBankAccounts.Item(1)

                    '' amend details
                    If CopyControlsToBankAccountObject(vobjBankAccount) Then
                        If gobjVELRERIX.TorteTecValidateBankAccount(vobjBankAccount, vobjTALMEVIKErrors) Then
                            vblnValidationOK = True
                        Else
                            DisplayTorteTec2ValidationErrors(vobjTALMEVIKErrors, "Update existing", vblnValidationOK, False, False)
                            ' Only the first validation error is checked. When it is of qgeError
                            ' importance, focus moves to the control whose Tag names the failing
                            ' property, so the user lands on the field to correct.
                            If vobjTALMEVIKErrors.Item(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgeError Then

                                If GetControlFromTagProperty(vobjTALMEVIKErrors.Item(1).ErrorPropertyName, Me, vobjErrorControl, vintControlTag) Then
                                    SetFocusByTagDetails(vobjErrorControl, vintControlTag)
                                End If

                            End If
                        End If
                    Else
                        vblnValidationOK = False
                    End If

                    ' Validation decides whether the row is written. vblnValidationOK is passed to
                    ' DisplayTorteTec2ValidationErrors on the failure path before it is tested here.
                    If vblnValidationOK Then
                        vblnOK = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", vobjBankAccount)
                    Else
                        vblnOK = False
                    End If
                    ' mobjBankAccount is replaced by the re-read row even when validation or the
                    ' write failed, so the form keeps the values the user entered.
                    mobjBankAccount = vobjBankAccount
                    vobjBankAccount = Nothing
                    vobjTALMEVIKErrors = Nothing

                Case Else
                    DisplayInformationMessage("There is more than one Bank account with this ID.")
                    vblnOK = False

            End Select

        Else
            DisplayInformationMessage("Problem reading data.")
        End If

        vobjBankAccounts = Nothing

        UpdateBankAccount = vblnOK
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany." & mcstrRoutine
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Does the same as UpdateBankAccount for the HMRC bank account. It copies through
    ''' CopyControlsToBankAccountHMRCObject and validates with the same bank account validation. In
    ''' addition, it stores the account key on the company object.
    ''' </summary>
    Private Function UpdateBankAccountHMRC(ByVal vlngPKBankAccount As Integer) As Boolean

        Const mcstrRoutine As String = "UpdateBankAccountHMRC"

        Dim vblnValidationOK As Boolean
        Dim vblnOK As Boolean
        Dim mintNumToFix As Short
        Dim vobjTALMEVIKErrors As New VELRERIX.clsTALMEVIKErrors
        Dim vobjBankAccounts As VELRERIX.clsBankAccounts
        Dim vobjBankAccount As VELRERIX.clsBankAccount
        Dim vobjErrorControl As New Control
        Dim vintControlTag As Integer

        On Error GoTo ErrLabel

        ' read existing records so that the record is exclusively locked
        ' and check the number of records returned is not 0 or > 1
        ' the user should not be presented with more than 1 record

        vobjBankAccounts = New VELRERIX.clsBankAccounts

        ' call the method to validate and update the record
        ' validation at database level
        vblnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", vlngPKBankAccount, vobjBankAccounts)

        If vblnOK Then

            Select Case vobjBankAccounts.Count

                Case 0
                    DisplayInformationMessage("There is no Bank account with this ID.")
                    vblnOK = False

                Case 1

                    vobjBankAccount = vobjBankAccounts.Item(1)

                    '' amend details
                    If CopyControlsToBankAccountHMRCObject(vobjBankAccount) Then
                        If gobjVELRERIX.TorteTecValidateBankAccount(vobjBankAccount, vobjTALMEVIKErrors) Then
                            vblnValidationOK = True
                        Else
                            DisplayTorteTec2ValidationErrors(vobjTALMEVIKErrors, "Update existing", vblnValidationOK, False, False)
                            If vobjTALMEVIKErrors.Item(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgeError Then

                                If GetControlFromTagProperty(vobjTALMEVIKErrors.Item(1).ErrorPropertyName, Me, vobjErrorControl, vintControlTag) Then
                                    SetFocusByTagDetails(vobjErrorControl, vintControlTag)
                                End If

                            End If
                        End If
                    Else
                        vblnValidationOK = False
                    End If

                    If vblnValidationOK Then
                        vblnOK = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", vobjBankAccount)
                    Else
                        vblnOK = False
                    End If

                    mobjBankAccountHMRC = vobjBankAccount
                    ' The company's HMRC foreign key is set from the re-read row whether or not
                    ' the write succeeded; UpdateData only goes on to save the company when this
                    ' routine returned True.
                    mobjCompany.FKBankAccountHMRC = vobjBankAccount.PKBankAccount
                    vobjBankAccount = Nothing
                    vobjTALMEVIKErrors = Nothing

                Case Else
                    DisplayInformationMessage("There is more than one Bank account with this ID.")
                    vblnOK = False

            End Select

        Else
            DisplayInformationMessage("Problem reading data.")
        End If

        vobjBankAccounts = Nothing

        UpdateBankAccountHMRC = vblnOK
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany." & mcstrRoutine
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Checks that exactly one company row exists for the key, then copies the form into
    ''' mobjCompany, validates it, writes an audit entry and updates the row. The count rules match
    ''' the bank account routines: 0 and more than 1 are both refused with a message.
    ''' </summary>
    Private Function UpdateCompany(ByVal vlngPKCompany As Integer) As Boolean

        Const mcstrRoutine As String = "UpdateCompany"

        Dim vblnValidationOK As Boolean
        Dim vblnOK As Boolean
        Dim mintNumToFix As Short
        Dim vobjCompanys As VELRERIX.clsCompanys
        Dim vobjCompany As VELRERIX.clsCompany
        Dim vobjTALMEVIKErrors As VELRERIX.clsTALMEVIKErrors
        Dim vobjErrorControl As New Control
        Dim vintControlTag As Integer

        On Error GoTo ErrLabel

        ' read existing records so that the record is exclusively locked
        ' and check the number of records returned is not 0 or > 1
        ' the user should not be presented with more than 1 record

        vobjCompanys = New VELRERIX.clsCompanys

        ' call the method to validate and update the record
        ' validation at database level
        vblnOK = gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, vobjCompanys)

        If vblnOK Then

            With vobjCompanys

                Select Case .Count

                    Case 0
                        DisplayInformationMessage("There is no Company with this ID.")
                        vblnOK = False

                    Case 1

                        ' The edit works on mobjCompany rather than on the row just read, so the
                        ' read serves only to confirm that exactly one row exists for the key.
                        vobjCompany = mobjCompany

                        '' amend details
                        If CopyControlsToCompanyObject(vobjCompany) Then
                            vobjTALMEVIKErrors = New VELRERIX.clsTALMEVIKErrors
                            If gobjVELRERIX.TorteTecValidateCompany(vobjCompany, vobjTALMEVIKErrors) Then
                                vblnValidationOK = True
                            Else
                                DisplayTorteTec2ValidationErrors(vobjTALMEVIKErrors, "Update existing", vblnValidationOK, False, False)
                                If vobjTALMEVIKErrors.Item(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgeError Then

                                    If GetControlFromTagProperty(vobjTALMEVIKErrors.Item(1).ErrorPropertyName, Me, vobjErrorControl, vintControlTag) Then
                                        SetFocusByTagDetails(vobjErrorControl, vintControlTag)
                                    End If

                                End If
                            End If
                        Else
                            vblnValidationOK = False
                        End If

                        If vblnValidationOK Then
                            ' The audit entry is written before the update is attempted, so it is
                            ' recorded even if TorteTecUpdateEntity then returns False.
                            WriteAuditCompany(vobjCompany, "UPDATE")
                            vblnOK = gobjVELRERIX.TorteTecUpdateEntity("Company", vobjCompany)
                        Else
                            vblnOK = False
                        End If

                        ' refresh mobjCompany value, only accept changes to object if they validate
                        If vblnValidationOK = True Then mobjCompany = vobjCompany
                        vobjCompany = Nothing
                        vobjTALMEVIKErrors = Nothing

                    Case Else
                        DisplayInformationMessage("There is more than one Company with this ID.")
                        vblnOK = False

                End Select

            End With

        Else
            DisplayInformationMessage("Problem reading data.")
        End If

        vobjCompanys = Nothing

        UpdateCompany = vblnOK
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany." & mcstrRoutine
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Sets the month-end and pay dates on one company month from the quarter boxes, but only for
    ''' the months shown for the current pay frequency. For example, with "QUARTERLY" and
    ''' MonthNumber 6 it reads mecMth6PayPeriodEnd and mecMth6PayslipDate, while MonthNumber 5 is
    ''' left unchanged. Returns whether the pay-frequency lookup succeeded.
    ''' </summary>
    Private Function UpdateCompanyMonthsOther(ByRef robjCompanyMonth As VELRERIX.clsCompanyMonth) As Boolean
        Const mcstrRoutine As String = "UpdateCompanyMonthsOther"

        On Error GoTo ErrLabel

        Dim vobjLUPayFrequencys As New VELRERIX.clsLUPayFrequencys
        Dim vstrPayFrequency As String
        Dim vdatPayDate As Date

        ' The frequency comes from gobjGlobalData.CurrentCompany, not from mobjCompany, and is
        ' looked up again for every month this routine is called for.
        UpdateCompanyMonthsOther = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentCompany.FKLUPayFrequency, vobjLUPayFrequencys)

        If UpdateCompanyMonthsOther Then

            ' UCase makes the frequency match case-insensitive; Item(1) is the first row the
            ' lookup returned.
            vstrPayFrequency = UCase(vobjLUPayFrequencys.Item(1).PayFrequency)

            Select Case vstrPayFrequency

                Case "QUARTERLY"
                    ' A box still showing modGeneric.DateEmpty leaves that date on the month
                    ' unchanged. A filled box is converted implicitly from the mask text to the
                    ' Date property, and text that does not convert raises an error to the caller.
                    If robjCompanyMonth.MonthNumber = 3 Then
                        If Me.mecMth3PayPeriodEnd.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.MonthEndDate = Me.mecMth3PayPeriodEnd.Text
                        End If
                        If Me.mecMth3PayslipDate.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.PayDate = Me.mecMth3PayslipDate.Text
                        End If
                    End If
                    If robjCompanyMonth.MonthNumber = 6 Then
                        If Me.mecMth6PayPeriodEnd.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.MonthEndDate = Me.mecMth6PayPeriodEnd.Text
                        End If
                        If Me.mecMth6PayslipDate.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.PayDate = Me.mecMth6PayslipDate.Text
                        End If
                    End If
                    If robjCompanyMonth.MonthNumber = 9 Then
                        If Me.mecMth9PayPeriodEnd.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.MonthEndDate = Me.mecMth9PayPeriodEnd.Text
                        End If
                        If Me.mecMth9PayslipDate.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.PayDate = Me.mecMth9PayslipDate.Text
                        End If
                    End If
                    If robjCompanyMonth.MonthNumber = 12 Then
                        If Me.mecMth12PayPeriodEnd.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.MonthEndDate = Me.mecMth12PayPeriodEnd.Text
                        End If
                        If Me.mecMth12PayslipDate.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.PayDate = Me.mecMth12PayslipDate.Text
                        End If
                    End If

                ' Half-yearly frequencies take dates only for months 6 and 12; the month 3 and 9
                ' boxes are ignored even if they hold dates.
                Case "HALF-YEARLY"
                    If robjCompanyMonth.MonthNumber = 6 Then
                        If Me.mecMth6PayPeriodEnd.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.MonthEndDate = Me.mecMth6PayPeriodEnd.Text
                        End If
                        If Me.mecMth6PayslipDate.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.PayDate = Me.mecMth6PayslipDate.Text
                        End If
                    End If
                    If robjCompanyMonth.MonthNumber = 12 Then
                        If Me.mecMth12PayPeriodEnd.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.MonthEndDate = Me.mecMth12PayPeriodEnd.Text
                        End If
                        If Me.mecMth12PayslipDate.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.PayDate = Me.mecMth12PayslipDate.Text
                        End If
                    End If

                ' Annual frequencies take dates only for month 12.
                Case "ANNUAL"
                    If robjCompanyMonth.MonthNumber = 12 Then
                        If Me.mecMth12PayPeriodEnd.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.MonthEndDate = Me.mecMth12PayPeriodEnd.Text
                        End If
                        If Me.mecMth12PayslipDate.Text <> modGeneric.DateEmpty Then
                            robjCompanyMonth.PayDate = Me.mecMth12PayslipDate.Text
                        End If
                    End If

                ' Any other frequency text leaves the month untouched while the routine still
                ' returns True.
                Case Else
                    'ignore
            End Select

        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany." & mcstrRoutine
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Fills the quarter-month date boxes from the company's stored months, for the months the pay
    ''' frequency uses. All eight boxes are blanked first. Returns False, with the boxes left blank,
    ''' when either read fails or fewer than 12 months come back.
    ''' </summary>
    Private Function PopulateCompanyMonthsOther(ByVal vlngPKCompany As Long) As Boolean
        Const mcstrRoutine As String = "UpdateCompanyMonthsOther"

        On Error GoTo ErrLabel

        Dim vobjCompanyMonths As New VELRERIX.clsCompanyMonths
        Dim vobjLUPayFrequencys As New VELRERIX.clsLUPayFrequencys
        Dim vstrPayFrequency As String

        ' Blanking every box first means months not used by the frequency always show DateEmpty.
        ' With "HALF-YEARLY", for example, the month 3 and 9 boxes stay empty and only months 6
        ' and 12 are filled.
        Me.mecMth3PayPeriodEnd.Text = DateEmpty()
        Me.mecMth3PayslipDate.Text = DateEmpty()
        Me.mecMth6PayPeriodEnd.Text = DateEmpty()
        Me.mecMth6PayslipDate.Text = DateEmpty()
        Me.mecMth9PayPeriodEnd.Text = DateEmpty()
        Me.mecMth9PayslipDate.Text = DateEmpty()
        Me.mecMth12PayPeriodEnd.Text = DateEmpty()
        Me.mecMth12PayslipDate.Text = DateEmpty()

        ' The Count >= 12 check guarantees that Item(12), the highest index used below, exists.
        ' AndAlso means the pay-frequency lookup on the next line is not run once this check has
        ' failed.
        PopulateCompanyMonthsOther = gobjVELRERIX.TorteTecSelectEntity("CompanyMonthsForCompany", vlngPKCompany, vobjCompanyMonths) AndAlso vobjCompanyMonths.Count >= 12

        PopulateCompanyMonthsOther = PopulateCompanyMonthsOther AndAlso gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentCompany.FKLUPayFrequency, vobjLUPayFrequencys)

        ' Both the month read, which must return every month indexed below, and the pay-frequency
        ' lookup must succeed.
        If PopulateCompanyMonthsOther Then

            ' Matching is case-insensitive through UCase, as in UpdateCompanyMonthsOther, so both
            ' routines pick the same months for the same frequency.
            vstrPayFrequency = UCase(vobjLUPayFrequencys.Item(1).PayFrequency)

            Select Case vstrPayFrequency
                Case "QUARTERLY"
                    ' The collection is indexed by position, so Item(3) is the third row returned;
                    ' the months must come back ordered by month for positions 3, 6, 9 and 12 to
                    ' be those months.
                    Me.mecMth3PayPeriodEnd.Text = vobjCompanyMonths.Item(3).MonthEndDate
                    Me.mecMth3PayslipDate.Text = vobjCompanyMonths.Item(3).PayDate
                    Me.mecMth6PayPeriodEnd.Text = vobjCompanyMonths.Item(6).MonthEndDate
                    Me.mecMth6PayslipDate.Text = vobjCompanyMonths.Item(6).PayDate
                    Me.mecMth9PayPeriodEnd.Text = vobjCompanyMonths.Item(9).MonthEndDate
                    Me.mecMth9PayslipDate.Text = vobjCompanyMonths.Item(9).PayDate
                    Me.mecMth12PayPeriodEnd.Text = vobjCompanyMonths.Item(12).MonthEndDate
                    Me.mecMth12PayslipDate.Text = vobjCompanyMonths.Item(12).PayDate

                Case "HALF-YEARLY"
                    Me.mecMth6PayPeriodEnd.Text = vobjCompanyMonths.Item(6).MonthEndDate
                    Me.mecMth6PayslipDate.Text = vobjCompanyMonths.Item(6).PayDate
                    Me.mecMth12PayPeriodEnd.Text = vobjCompanyMonths.Item(12).MonthEndDate
                    Me.mecMth12PayslipDate.Text = vobjCompanyMonths.Item(12).PayDate

                Case "ANNUAL"
                    Me.mecMth12PayPeriodEnd.Text = vobjCompanyMonths.Item(12).MonthEndDate
                    Me.mecMth12PayslipDate.Text = vobjCompanyMonths.Item(12).PayDate

                ' An unrecognised frequency leaves all eight boxes blank and still returns True.
                Case Else
                    'ignore
            End Select

        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany." & mcstrRoutine
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    ''' <summary>
    ''' Confirms that the company has at least one month row, then validates and writes each month
    ''' held in mcolCompanyMonths, stopping at the first failure. Before each write, the
    ''' quarter-month dates from the form are applied to the month.
    ''' </summary>
    Private Function UpdateCompanyMonths(ByVal vlngPKCompany As Integer) As Boolean

        Const mcstrRoutine As String = "UpdateCompanyMonths"

        Dim vblnValidationOK As Boolean
        Dim vblnOK As Boolean
        Dim mintNumToFix As Short
        Dim vobjTALMEVIKErrors As New VELRERIX.clsTALMEVIKErrors
        Dim vobjCompanyMonths As VELRERIX.clsCompanyMonths
        Dim vobjCompanyMonth As VELRERIX.clsCompanyMonth
        Dim vobjErrorControl As New Control
        Dim vintControlTag As Integer

        On Error GoTo ErrLabel

        ' read existing records so that the record is exclusively locked
        ' and check the number of records returned is not 0 or > 1
        ' the user should not be presented with more than 1 record

        vobjCompanyMonths = New VELRERIX.clsCompanyMonths

        ' call the method to validate and update the record
        ' validation at database level
        vblnOK = gobjVELRERIX.TorteTecSelectEntity("CompanyMonthsForCompany", vlngPKCompany, vobjCompanyMonths)

        If vblnOK Then

            ' Only a count of 0 is refused; any count of 1 or more goes on to the update loop.
            Select Case vobjCompanyMonths.Count

                Case 0
                    DisplayInformationMessage("There is no Company Month with this ID.")
                    vblnOK = False

                Case Else

                    ' The loop works on the form's own month collection mcolCompanyMonths, not on
                    ' the rows just read, so the read only confirms that month rows exist.
                    For Each vobjCompanyMonth In mcolCompanyMonths.CollectionObj

                        If gobjVELRERIX.TorteTecValidateCompanyMonth(vobjCompanyMonth, vobjTALMEVIKErrors) Then
                            vblnValidationOK = True
                        Else
                            DisplayTorteTec2ValidationErrors(vobjTALMEVIKErrors, "Update existing", vblnValidationOK, False, False)
                            If vobjTALMEVIKErrors.Item(1).ErrorImportance = VELRERIX.clsTALMEVIKError.qgErrorImportanceEnum.qgeError Then

                                If GetControlFromTagProperty(vobjTALMEVIKErrors.Item(1).ErrorPropertyName, Me, vobjErrorControl, vintControlTag) Then
                                    SetFocusByTagDetails(vobjErrorControl, vintControlTag)
                                End If

                            End If
                        End If

                        If vblnValidationOK = True Then

                            ' The quarter-month dates from the masked boxes are applied after
                            ' validation. They therefore reach the update without passing
                            ' TorteTecValidateCompanyMonth.
                            UpdateCompanyMonthsOther(vobjCompanyMonth)

                            vblnOK = gobjVELRERIX.TorteTecUpdateEntity("CompanyMonth", vobjCompanyMonth)
                            ' A failed write ends the loop at once, leaving the remaining months
                            ' unwritten; months written before it stay in the open transaction
                            ' until UpdateData commits or rolls back.
                            If Not vblnOK Then Exit For

                        Else
                            vblnOK = False
                            ' A month that fails validation also ends the loop, so the user sees
                            ' the errors for that month only.
                            Exit For
                        End If
                    Next vobjCompanyMonth

                    ' With vblnOK holding the result of the last validation or write, the routine
                    ' succeeds only when every month in the collection was validated and written.
                    vobjCompanyMonth = Nothing
                    vobjTALMEVIKErrors = Nothing

            End Select

        Else
            DisplayInformationMessage("Problem reading data.")
        End If

        vobjCompanyMonths = Nothing

        UpdateCompanyMonths = vblnOK
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany." & mcstrRoutine
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
