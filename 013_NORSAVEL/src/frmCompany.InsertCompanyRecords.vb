' Saves a new company from this form's controls and collections by building entity objects and
' handing each to the global gobjVELRERIX, which validates and inserts them by entity name.
' InsertBankAccount and InsertBankAccountHMRC hand back new keys through ByRef arguments, and
' InsertCompany stores bank account and contact keys passed to it, so a caller obtains those
' first. InsertCompany then hands back the company key that the period, year-end total, link,
' extension and user-company inserts each take. A failed validation is shown through
' DisplayTorteTec2ValidationErrors, and an Error-level first error moves focus to the control
' whose tag matches its property name. Each method returns False for an ordinary failure and
' re-raises run-time errors to its caller.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    '-----------------------------------
    Public Function InsertBankAccount(ByRef rlngPKBankAccount As Integer) As Boolean
        '******************************************************************************
        'Description: Same code in both monthly and weekly
        '******************************************************************************

        Dim blnOK As Boolean
        Dim objBankAccount As clsBankAccount
        Dim objBankAccounts As clsBankAccounts

        Dim objErrors As New clsTALMEVIKErrors
        Dim lngErrorLineNo As Integer
        ' objErrorControl is passed to GetControlFromTagProperty, and SetFocusByTagDetails acts on
        ' it only when that lookup returns True.
        Dim objErrorControl As New System.Windows.Forms.Control

        ' Any run-time error from here on jumps to the handler at the end, which re-raises it, so
        ' the caller gets either a Boolean result or a raised error.
        On Error GoTo InsertBankAccount_Error

        objBankAccount = New clsBankAccount

        ' CopyControlsToBankAccountObject fills the new object from the form. When it returns
        ' False, no message is shown here and the method returns False without touching
        ' rlngPKBankAccount.
        If CopyControlsToBankAccountObject(objBankAccount) Then
            If gobjVELRERIX.TorteTecValidateBankAccount(objBankAccount, objErrors) Then
                blnOK = True
            Else
                ' blnOK, still False at this point, is passed in. The insert below runs only if
                ' blnOK is True after this call.
                DisplayTorteTec2ValidationErrors(objErrors, "Insert new", blnOK, False)
                ' Only the first error in the collection decides where focus goes, and only when
                ' its importance is Error. Lower-importance first entries leave focus where it is.
                If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                    ' The error's property name is matched against control tags on this form. A
                    ' match yields a control and a line number, which SetFocusByTagDetails uses to
                    ' place focus.
                    If GetControlFromTagProperty(objErrors.Item(1).ErrorPropertyName, Me, objErrorControl, lngErrorLineNo) Then
                        Call SetFocusByTagDetails(objErrorControl, lngErrorLineNo)
                    End If
                End If
            End If
        Else
            blnOK = False
        End If

        If blnOK Then
            ' rlngPKBankAccount is passed on by reference, so any key that TorteTecInsertEntity
            ' writes reaches the caller, who can hand it to InsertCompany as a bank account key.
            InsertBankAccount = gobjVELRERIX.TorteTecInsertEntity("BankAccount", objBankAccount, rlngPKBankAccount)
        Else
            InsertBankAccount = False
        End If

        objBankAccount = Nothing
        objBankAccounts = Nothing
        objErrors = Nothing

        Exit Function

InsertBankAccount_Error:

        With Err
            ' Only a source of NORSAVEL, compared without regard to case, is renamed to this
            ' method. Errors from other sources keep theirs. The re-raise passes the error to the
            ' caller, and the Nothing assignments above are skipped on that path.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.InsertBankAccount"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '----------------------------------------------------------------------------

    Public Function InsertBankAccountHMRC(ByRef rlngPKBankAccount As Integer) As Boolean
        '******************************************************************************
        'Description: Same code in both monthly and weekly
        '******************************************************************************

        Dim blnOK As Boolean
        Dim objBankAccount As clsBankAccount
        Dim objBankAccounts As clsBankAccounts

        Dim objErrors As New clsTALMEVIKErrors
        Dim lngErrorLineNo As Integer
        Dim objErrorControl As New System.Windows.Forms.Control

        On Error GoTo InsertBankAccountHMRC_Error

        objBankAccount = New clsBankAccount

        ' This method differs from InsertBankAccount only in using
        ' CopyControlsToBankAccountHMRCObject. Validation, focus handling and the "BankAccount"
        ' entity name are the same, so a change to one method's flow usually needs the same change
        ' in the other.
        If CopyControlsToBankAccountHMRCObject(objBankAccount) Then
            If gobjVELRERIX.TorteTecValidateBankAccount(objBankAccount, objErrors) Then
                blnOK = True
            Else
                DisplayTorteTec2ValidationErrors(objErrors, "Insert new", blnOK, False)
                If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                    If GetControlFromTagProperty(objErrors.Item(1).ErrorPropertyName, Me, objErrorControl, lngErrorLineNo) Then
                        Call SetFocusByTagDetails(objErrorControl, lngErrorLineNo)
                    End If
                End If
            End If
        Else
            blnOK = False
        End If

        If blnOK Then
            ' Any key written here reaches the caller through rlngPKBankAccount and can be passed
            ' to InsertCompany as vlngFKBankAccountHMRC.
            InsertBankAccountHMRC = gobjVELRERIX.TorteTecInsertEntity("BankAccount", objBankAccount, rlngPKBankAccount)
        Else
            InsertBankAccountHMRC = False
        End If

        objBankAccount = Nothing
        objBankAccounts = Nothing
        objErrors = Nothing

        Exit Function

InsertBankAccountHMRC_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.InsertBankAccountHMRC"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '----------------------------------------------------------------------------

    Public Function InsertCompany(ByVal vlngFKBankAccount As Integer, ByVal vlngPKContact As Integer, ByRef rlngPKCompany As Integer, ByVal vlngFKBankAccountHMRC As Integer) As Boolean
        '******************************************************************************
        'Description: Same code in both monthly and weekly
        '******************************************************************************

        Dim blnOK As Boolean
        Dim objCompany As clsCompany
        Dim objCompanys As clsCompanys

        Dim objErrors As New clsTALMEVIKErrors
        Dim lngErrorLineNo As Integer
        Dim objErrorControl As New System.Windows.Forms.Control

        On Error GoTo InsertCompany_Error

        objCompany = New clsCompany

        ' The three keys and the font size are written after the copy from controls, so they
        ' override anything the copy may have set in those properties.
        If CopyControlsToCompanyObject(objCompany) Then
            'UPDATE THE COMPANY OBJECT WITH BANK AND CONTACT
            With objCompany
                .FKBankAccount = vlngFKBankAccount
                .FKContact = vlngPKContact
                .FKBankAccountHMRC = vlngFKBankAccountHMRC
                ' The font size is fixed at 10 for every new company rather than read from the
                ' form.
                .FontSize = 10
            End With
            'VALIDATE THE OBJECT
            objErrors = New clsTALMEVIKErrors
            ' Validation runs on the object with its keys already set, so the validator sees the
            ' bank account and contact links as well as the form values.
            If gobjVELRERIX.TorteTecValidateCompany(objCompany, objErrors) Then
                blnOK = True
            Else
                DisplayTorteTec2ValidationErrors(objErrors, "Insert new", blnOK, False)
                If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                    If GetControlFromTagProperty(objErrors.Item(1).ErrorPropertyName, Me, objErrorControl, lngErrorLineNo) Then
                        Call SetFocusByTagDetails(objErrorControl, lngErrorLineNo)
                    End If
                End If
            End If
        Else
            blnOK = False
        End If

        If blnOK Then
            InsertCompany = gobjVELRERIX.TorteTecInsertEntity("Company", objCompany, rlngPKCompany)
            If InsertCompany Then
                If InsertCompany Then
                    ' The key is copied onto the object before the object is published, so
                    ' gobjGlobalData.CurrentCompany and the audit entry both carry the new company
                    ' key. On any failure CurrentCompany is left as it was.
                    objCompany.PKCompany = rlngPKCompany
                    gobjGlobalData.CurrentCompany = objCompany
                    ' An audit record with action "INSERT" is written only after a successful
                    ' insert.
                    WriteAuditCompany(objCompany, "INSERT")
                End If
            End If
        Else
            InsertCompany = False
        End If

        objCompany = Nothing
        objCompanys = Nothing
        objErrors = Nothing

        Exit Function

InsertCompany_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.InsertCompany"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '----------------------------------------------------------------------------

    Public Function InsertCompanyMonths(ByVal vlngFKCompany As Integer) As Boolean
        '******************************************************************************
        'Description: Monthly companies only
        '******************************************************************************

        Dim blnOK As Boolean
        Dim objCompanyMonth As clsCompanyMonth

        Dim objErrors As New clsTALMEVIKErrors
        Dim lngErrorLineNo As Integer
        Dim objErrorControl As New System.Windows.Forms.Control

        On Error GoTo InsertCompanyMonths_Error

        ' This loop walks the months held in the form-level mcolCompanyMonths. It stamps each
        ' month with the company key, validates it and inserts it. The first failure ends the
        ' loop, and earlier months stay inserted.
        For Each objCompanyMonth In mcolCompanyMonths.CollectionObj
            With objCompanyMonth
                .FKCompany = vlngFKCompany
            End With
            If gobjVELRERIX.TorteTecValidateCompanyMonth(objCompanyMonth, objErrors) Then
                blnOK = True
            Else
                DisplayTorteTec2ValidationErrors(objErrors, "Insert new", blnOK, False)
                If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                    If GetControlFromTagProperty(objErrors.Item(1).ErrorPropertyName, Me, objErrorControl, lngErrorLineNo) Then
                        Call SetFocusByTagDetails(objErrorControl, lngErrorLineNo)
                    End If
                End If
            End If
            If blnOK Then
                ' UpdateCompanyMonthsOther runs between validation and insert, so anything it
                ' changes on the month is stored without passing through the validator.
                UpdateCompanyMonthsOther(objCompanyMonth)
                ' No key argument is passed, so the keys of the new month rows are not returned to
                ' the caller.
                InsertCompanyMonths = gobjVELRERIX.TorteTecInsertEntity("CompanyMonth", objCompanyMonth)
            Else
                InsertCompanyMonths = False
            End If
            ' The function result doubles as the loop's stop flag. With an empty collection the
            ' loop never runs and the function returns False, the Boolean default.
            If Not InsertCompanyMonths Then
                Exit For
            End If
        Next

        objCompanyMonth = Nothing
        objErrors = Nothing

        Exit Function

InsertCompanyMonths_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.InsertCompanyMonths"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '----------------------------------------------------------------------------

    Public Function InsertCompanyWeeks(ByVal vlngFKCompany As Integer) As Boolean
        '******************************************************************************
        'Description: Weekly companies only
        '******************************************************************************

        Dim blnOK As Boolean
        Dim objCompanyWeek As clsCompanyWeek

        Dim objErrors As New clsTALMEVIKErrors
        Dim lngErrorLineNo As Integer
        Dim objErrorControl As New System.Windows.Forms.Control

        On Error GoTo InsertCompanyWeeks_Error

        ' This follows the same pattern as InsertCompanyMonths over mcolCompanyWeeks, but without
        ' the UpdateCompanyMonthsOther step before each insert.
        For Each objCompanyWeek In mcolCompanyWeeks.CollectionObj
            With objCompanyWeek
                .FKCompany = vlngFKCompany
            End With

            If gobjVELRERIX.TorteTecValidateCompanyWeek(objCompanyWeek, objErrors) Then
                blnOK = True
            Else
                DisplayTorteTec2ValidationErrors(objErrors, "Insert new", blnOK, False)
                If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                    If GetControlFromTagProperty(objErrors.Item(1).ErrorPropertyName, Me, objErrorControl, lngErrorLineNo) Then
                        Call SetFocusByTagDetails(objErrorControl, lngErrorLineNo)
                    End If
                End If
            End If

            If blnOK Then
                InsertCompanyWeeks = gobjVELRERIX.TorteTecInsertEntity("CompanyWeek", objCompanyWeek)
            Else
                InsertCompanyWeeks = False
            End If
            ' Rows inserted before a failing week stay stored, because nothing here removes them.
            If Not InsertCompanyWeeks Then
                Exit For
            End If
        Next

        objCompanyWeek = Nothing
        objErrors = Nothing

        Exit Function

InsertCompanyWeeks_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.InsertCompanyWeeks"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    '----------------------------------------------------------------------------

    Public Function InsertCompanyTwoWeeks(ByVal vlngFKCompany As Integer) As Boolean
        '******************************************************************************
        'Description: TwoWeekly companies only
        '******************************************************************************


        Dim blnOK As Boolean
        Dim objCompanyTwoWeek As clsCompanyTwoWeek

        Dim objErrors As New clsTALMEVIKErrors
        Dim lngErrorLineNo As Integer
        Dim objErrorControl As New System.Windows.Forms.Control

        On Error GoTo InsertCompanyTwoWeeks_Error

        ' This uses the same pattern over mcolCompanyTwoWeeks, with its own validator and the
        ' "CompanyTwoWeek" entity name. Because the loop exits on the first False, a True result
        ' means every insert in the collection reported True.
        For Each objCompanyTwoWeek In mcolCompanyTwoWeeks.CollectionObj
            With objCompanyTwoWeek
                .FKCompany = vlngFKCompany
            End With

            If gobjVELRERIX.TorteTecValidateCompanyTwoWeek(objCompanyTwoWeek, objErrors) Then
                blnOK = True
            Else
                DisplayTorteTec2ValidationErrors(objErrors, "Insert new", blnOK, False)
                If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                    If GetControlFromTagProperty(objErrors.Item(1).ErrorPropertyName, Me, objErrorControl, lngErrorLineNo) Then
                        Call SetFocusByTagDetails(objErrorControl, lngErrorLineNo)
                    End If
                End If
            End If

            If blnOK Then
                InsertCompanyTwoWeeks = gobjVELRERIX.TorteTecInsertEntity("CompanyTwoWeek", objCompanyTwoWeek)
            Else
                InsertCompanyTwoWeeks = False
            End If
            If Not InsertCompanyTwoWeeks Then
                Exit For
            End If
        Next

        objCompanyTwoWeek = Nothing
        objErrors = Nothing

        Exit Function

InsertCompanyTwoWeeks_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.InsertCompanyTwoWeeks"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '----------------------------------------------------------------------------

    Public Function InsertCompanyFourWeeks(ByVal vlngFKCompany As Integer) As Boolean
        '******************************************************************************
        'Description: FourWeekly companies only
        '******************************************************************************

        Dim blnOK As Boolean
        Dim objCompanyFourWeek As clsCompanyFourWeek

        Dim objErrors As New clsTALMEVIKErrors
        Dim lngErrorLineNo As Integer
        Dim objErrorControl As New System.Windows.Forms.Control

        On Error GoTo InsertCompanyFourWeeks_Error

        ' This mirrors InsertCompanyTwoWeeks for mcolCompanyFourWeeks. Nothing in these period
        ' methods checks which of the period collections applies to the company.
        For Each objCompanyFourWeek In mcolCompanyFourWeeks.CollectionObj
            With objCompanyFourWeek
                .FKCompany = vlngFKCompany
            End With

            If gobjVELRERIX.TorteTecValidateCompanyFourWeek(objCompanyFourWeek, objErrors) Then
                blnOK = True
            Else
                DisplayTorteTec2ValidationErrors(objErrors, "Insert new", blnOK, False)
                If objErrors.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceError Then
                    If GetControlFromTagProperty(objErrors.Item(1).ErrorPropertyName, Me, objErrorControl, lngErrorLineNo) Then
                        Call SetFocusByTagDetails(objErrorControl, lngErrorLineNo)
                    End If
                End If
            End If

            If blnOK Then
                InsertCompanyFourWeeks = gobjVELRERIX.TorteTecInsertEntity("CompanyFourWeek", objCompanyFourWeek)
            Else
                InsertCompanyFourWeeks = False
            End If
            If Not InsertCompanyFourWeeks Then
                Exit For
            End If
        Next

        objCompanyFourWeek = Nothing
        objErrors = Nothing

        Exit Function

InsertCompanyFourWeeks_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.InsertCompanyFourWeeks"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '----------------------------------------------------------------------------

    Public Function InsertEOYTotals(ByVal vlngFKCompany As Integer) As Boolean

        Dim blnOK As Boolean
        Dim objEOYTotal As clsEOYTotal
        Dim intCount As Integer

        On Error GoTo InsertEOYTotals_Error

        ' One year-end total row is created for each MonthNumber from 1 to 12, with only the
        ' company key and month set and no validation step.
        For intCount = 1 To 12
            objEOYTotal = New clsEOYTotal
            With objEOYTotal
                .FKCompany = vlngFKCompany
                .MonthNumber = intCount
            End With
            ' VB And does not short-circuit, so the insert runs for all 12 months even after a
            ' failure. The (intCount = 1 Or blnOK) term ignores blnOK's starting value on the
            ' first pass and keeps it False once any insert fails. Example: months 1 to 3 succeed
            ' and month 4 fails, so blnOK is False at 4. At 5 it becomes True And (False Or
            ' False), still False, and the function returns False.
            blnOK = gobjVELRERIX.TorteTecInsertEntity("EOYTotal", objEOYTotal) And (intCount = 1 Or blnOK)
        Next

        InsertEOYTotals = blnOK

        objEOYTotal = Nothing

        Exit Function

InsertEOYTotals_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.InsertEOYTotals"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '----------------------------------------------------------------------------

    Public Function InsertCompanyLink(ByVal vlngFKCompany As Integer) As Boolean
        '******************************************************************************
        'Description: Same code in both monthly and weekly
        '******************************************************************************
        Dim objCompanyLink As clsCompanyLink

        On Error GoTo InsertCompanyLink_Error

        ' The company is linked to itself: FKCompany and FKCompanyLinkedTo both get the same key,
        ' and the row is inserted without validation.
        objCompanyLink = New clsCompanyLink
        With objCompanyLink
            .FKCompany = vlngFKCompany
            .FKCompanyLinkedTo = vlngFKCompany
        End With

        InsertCompanyLink = gobjVELRERIX.TorteTecInsertEntity("CompanyLink", objCompanyLink)

        Exit Function

InsertCompanyLink_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.InsertCompanyLink"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '----------------------------------------------------------------------------
    Public Function InsertCompanyExtension(ByVal vlngFKCompany As Integer) As Boolean
        Dim objCoExt As clsCompanyExtension

        On Error GoTo InsertCompanyExtension_Error

        objCoExt = New clsCompanyExtension
        With objCoExt
            .FKCompany = vlngFKCompany
            ' Costings takes the index, 0 to 2, of the first checked optCosting button. If none is
            ' checked, the property keeps whatever value a new clsCompanyExtension starts with.
            If optCosting(0).Checked Then
                .Costings = 0
            ElseIf optCosting(1).Checked Then
                .Costings = 1
            ElseIf optCosting(2).Checked Then
                .Costings = 2
            End If

            ' NextCISDue receives a Double, the OLE Automation form of a fixed date literal,
            ' rather than a Date value.
            .NextCISDue = #1/1/1800#.ToOADate

            ' Each check box maps to True only in the Checked state, so an Indeterminate box
            ' stores False.
            If chkShowRetainedHolidayPay.CheckState = CheckState.Checked Then
                .ShowRetainedHolidayPay = True
            Else
                .ShowRetainedHolidayPay = False
            End If

            If chkBACSListDates.CheckState = CheckState.Checked Then
                .BACSListDates = True
            Else
                .BACSListDates = False
            End If
        End With

        ' The extension is inserted without a validation step, and failures come back only as the
        ' insert's False result.
        InsertCompanyExtension = gobjVELRERIX.TorteTecInsertEntity("Companyextension", objCoExt)

        Exit Function

InsertCompanyExtension_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.InsertCompanyExtension"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '-------------------------------------------------------------------------------
    Public Function InsertUserCompany(ByVal vlngFKCompany As Integer) As Boolean
        '******************************************************************************
        'Description: Same code in both monthly and weekly
        ' Creates the user company from the default user management, view only or full security
        ' No such privilege will be set on UI
        '******************************************************************************

        Dim blnOK As Boolean
        Dim objUserCompany As clsUserCompany
        Dim objUsers As clsUsers
        Dim objUser As clsUser
        Dim objUserCompanys As clsUserCompanys
        Dim objDefUsr As clsDefaultUserManagements

        On Error GoTo InsertUserCompany_Error

        ' Every User entity is loaded, then one user-company row is inserted per user for the new
        ' company, with rights chosen by the rules below.
        objUsers = New clsUsers

        ' With no users loaded, the loop body never runs and the function returns False, the
        ' Boolean default of blnOK.
        Call gobjVELRERIX.TorteTecSelectEntities("User", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, objUsers)

        For Each objUser In objUsers.CollectionObj
            objUserCompany = New clsUserCompany
            With objUserCompany
                .FKCompany = vlngFKCompany
                .FKUser = objUser.PKUser

                ' Supervisors and the current user get full rights. The exception is a user whose
                ' UserName equals "VIEWONLY" under the default binary, case-sensitive comparison;
                ' that user gets only view rights on company and employees.
                If objUser.Supervisor Or objUser.PKUser = gobjGlobalData.CurrentUser.PKUser Then

                    'set objUserCompany to match these values
                    With objUserCompany
                        If objUser.UserName = "VIEWONLY" Then
                            .CompanyEdit = False
                            .CompanyView = True
                            .EmployeeBackProcess = False
                            .EmployeeDelete = False
                            .EmployeeEdit = False
                            .EmployeeView = True
                        Else
                            .CompanyEdit = True
                            .CompanyView = True
                            .EmployeeBackProcess = True
                            .EmployeeDelete = True
                            .EmployeeEdit = True
                            .EmployeeView = True
                        End If
                    End With
                Else

                    ' For other users, the DefaultUserManagement entities are read again on each
                    ' pass. If that select returns False, none of the six rights is set here, so
                    ' they keep the values a new clsUserCompany starts with.
                    objDefUsr = New clsDefaultUserManagements

                    If gobjVELRERIX.TorteTecSelectEntities("DefaultUserManagement", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, objDefUsr) Then
                        'set objUserCompany to match these values
                        With objUserCompany
                            If objUser.UserName = "VIEWONLY" Then
                                .CompanyEdit = False
                                .CompanyView = True
                                .EmployeeBackProcess = False
                                .EmployeeDelete = False
                                .EmployeeEdit = False
                                .EmployeeView = True
                            Else
                                objUserCompanys = New clsUserCompanys
                                'IF USERCOMPANY EXISTS, UPDATE THE OBJUSERCOMPANY
                                If gobjVELRERIX.TorteTecSelectEntityByFK("UserCompany", "USER", objUser.PKUser, objUserCompanys, "") Then
                                    .CompanyEdit = objUserCompanys.Item(1).CompanyEdit
                                    .CompanyView = objUserCompanys.Item(1).CompanyView
                                    .EmployeeBackProcess = objUserCompanys.Item(1).EmployeeBackProcess
                                    .EmployeeDelete = objUserCompanys.Item(1).EmployeeDelete
                                    .EmployeeEdit = objUserCompanys.Item(1).EmployeeEdit
                                    .EmployeeView = objUserCompanys.Item(1).EmployeeView
                                Else
                                    ' Only when no earlier user-company row exists does the first
                                    ' DefaultUserManagement entry fill the rights. Its Change,
                                    ' View, Delete and BackProcess fields map onto the Edit, View,
                                    ' Delete and BackProcess properties.
                                    .CompanyEdit = objDefUsr.Item(1).ChangeCompany
                                    .CompanyView = objDefUsr.Item(1).ViewCompany
                                    .EmployeeBackProcess = objDefUsr.Item(1).BackProcessEmployee
                                    .EmployeeDelete = objDefUsr.Item(1).DeleteEmployee
                                    .EmployeeEdit = objDefUsr.Item(1).ChangeEmployee
                                    .EmployeeView = objDefUsr.Item(1).ViewEmployee
                                End If
                            End If
                        End With
                    End If
                End If

                ' Added 15/07/2014
                If gobjGlobalData.CompanyClientCode = True Then
                    ' When the global CompanyClientCode flag is True, all six rights are set after
                    ' every earlier rule. This overrides the view-only and default cases for every
                    ' user.
                    With objUserCompany
                        .CompanyEdit = True
                        .CompanyView = True
                        .EmployeeBackProcess = True
                        .EmployeeDelete = True
                        .EmployeeEdit = True
                        .EmployeeView = True
                    End With
                End If
                ' End of added 15/07/2014

                blnOK = gobjVELRERIX.TorteTecInsertEntity("UserCompany", objUserCompany)
                ' The first failed insert stops the loop and the function returns False. Rows
                ' already inserted for earlier users remain.
                If Not blnOK Then
                    Exit For
                End If

            End With
        Next

        objUser = Nothing
        objUsers = Nothing

        ' A True result means the last row inserted succeeded, which, given the early exit, means
        ' every loaded user got a row.
        InsertUserCompany = blnOK

        Exit Function

InsertUserCompany_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCompany.InsertUserCompany"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
