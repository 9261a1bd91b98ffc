' Keeps the session's section, company and window captions in step, and creates two fixed pay
' items for the current company. SetNewCurrentSection drives a section change: it saves the
' section on the current user, refills frmMain's company combo, makes the first company current
' through SetSectionCompany, then picks a bureau or specialist caption by registration PIN group.
' The caption functions read the user's current section and write the title into gobjGlobalData,
' the variant record and frmMDI. The check functions find the "Already Paid" deduction and the
' "Second Payment" addition by description, and the insert functions create them. Every function
' sends errors to LocalError and raises them again to its caller.
Option Strict Off
Option Explicit On
Imports VELRERIX

Partial Module modMain

    ''' <summary>
    ''' Looks up the contact by key and passes back the company name of the first match through
    ''' rstrDescription. Returns True whenever no error is raised, even when the lookup finds
    ''' nothing; in that case rstrDescription keeps the caller's value.
    ''' </summary>
    Public Function SetContactDescription(ByVal vlngContact As Integer, ByRef rstrDescription As String) As Boolean
        On Error GoTo LocalError
        Dim lobjContacts As New clsContacts

        If gobjVELRERIX.TorteTecSelectEntity("Contact", vlngContact, lobjContacts) Then
            With lobjContacts
                ' Item(1) is the first row, so a lookup that reports success but returns an empty
                ' collection raises here and goes to LocalError.
                rstrDescription = .Item(1).CompanyName
            End With
        End If

        'Success:
        SetContactDescription = True
        Exit Function

' Only a source that still equals the project's default name is replaced with this function's
' name, so a source already set by a deeper handler is kept. Err.Raise then passes the error on,
' so this function never returns False.
LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.SetContactDescription"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Builds the bureau title from the current variant type and adds the user's current section.
    ''' It shows the result on frmMDI and saves the title on the variant record.
    ''' </summary>
    Public Function SetApplicationCaptionForBureau() As Boolean
        Dim blnOK As Boolean
        Dim lstrCompanyString As String = ""
        On Error GoTo LocalError
        Dim lobjSections As New clsSections

        If gobjVELRERIX.TorteTecSelectEntity("Section", gobjGlobalData.CurrentUser.FKCurrentSection, lobjSections) Then
            ' The text starts with a space and is later joined with another space. For example,
            ' section "3" described as "North" gives the title followed by "  Section 3 - North",
            ' with two spaces. The text stays empty if the section lookup fails.
            lstrCompanyString = " Section " & lobjSections.Item(1).Section & " - " & lobjSections.Item(1).Description
        End If

        ' These message boxes appear only when a folder with this name sits beside the executable.
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & "TALMEVIK DEV MSG") Then
            MsgBox("Pin Number check5")
        End If
        ' Any variant type without its own case falls to Case Else, which gives the same title as
        ' the first case. The second case compares against a value from a different enum, which
        ' Option Strict Off allows by numeric value.
        Select Case gobjGlobalData.CurrentVariant.VariantType
            Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                gobjGlobalData.ApplicationTitle = "TALMEVIK Payroll Bureau" & " 2017-2018"
            Case modEnums.qgAppVariantEnum.qgAppVariantDDPay
                gobjGlobalData.ApplicationTitle = "Commercial Payroll" & " 2017-2018"
            Case GalneRen.Payroll.Enums.VariantType.Galralia
                gobjGlobalData.ApplicationTitle = "Galralia Payroll" & " Bureau 2017-2018"
            Case GalneRen.Payroll.Enums.VariantType.Pastel
                gobjGlobalData.ApplicationTitle = "Pastel Payroll" & " Bureau 2017-2018"
            Case Else
                gobjGlobalData.ApplicationTitle = "TALMEVIK Payroll Bureau" & " 2017-2018"
        End Select

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\" & "TALMEVIK DEV MSG") Then
            MsgBox("Pin Number check6")
        End If
        gobjGlobalData.Section = lstrCompanyString

        ' The caption below reads the title from the variant copy, so this assignment must come
        ' before it.
        gobjGlobalData.CurrentVariant.ApplicationTitle = gobjGlobalData.ApplicationTitle
        ' The client number is appended only when a company is current. SetNewCurrentSection
        ' clears CurrentCompany when the company combo is empty.
        If gobjGlobalData.CurrentCompany Is Nothing Then
            frmMDI.Text = gobjGlobalData.CurrentVariant.ApplicationTitle & " " & gobjGlobalData.Section
        Else
            frmMDI.Text = gobjGlobalData.CurrentVariant.ApplicationTitle & " " & gobjGlobalData.Section & " " & gobjGlobalData.CurrentCompany.ClientNumber
        End If
        ' The update result is not checked, and the function still returns True.
        blnOK = gobjVELRERIX.TorteTecUpdateEntity("variant", gobjGlobalData.CurrentVariant)
        'Success:
        SetApplicationCaptionForBureau = True
        Exit Function

LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.SetApplicationCaptionForBureau"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Follows the same steps as SetApplicationCaptionForBureau, but the title is the same for
    ''' every variant type and no diagnostic message boxes are shown.
    ''' </summary>
    Public Function SetApplicationCaptionForSpecialist() As Boolean
        Dim blnOK As Boolean
        Dim lstrCompanyString As String = ""
        On Error GoTo LocalError
        Dim lobjSections As New clsSections

        If gobjVELRERIX.TorteTecSelectEntity("Section", gobjGlobalData.CurrentUser.FKCurrentSection, lobjSections) Then
            lstrCompanyString = " Section " & lobjSections.Item(1).Section & " - " & lobjSections.Item(1).Description
        End If

        Select Case gobjGlobalData.CurrentVariant.VariantType
            Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                gobjGlobalData.ApplicationTitle = "TALMEVIK Payroll Specialist" & " 2017-2018"
            Case Else
                gobjGlobalData.ApplicationTitle = "TALMEVIK Payroll Specialist" & " 2017-2018"
        End Select

        gobjGlobalData.Section = lstrCompanyString

        gobjGlobalData.CurrentVariant.ApplicationTitle = gobjGlobalData.ApplicationTitle
        If gobjGlobalData.CurrentCompany Is Nothing Then
            frmMDI.Text = gobjGlobalData.CurrentVariant.ApplicationTitle & " " & gobjGlobalData.Section
        Else
            frmMDI.Text = gobjGlobalData.CurrentVariant.ApplicationTitle & " " & gobjGlobalData.Section & " " & gobjGlobalData.CurrentCompany.ClientNumber
        End If
        blnOK = gobjVELRERIX.TorteTecUpdateEntity("variant", gobjGlobalData.CurrentVariant)
        'Success:
        SetApplicationCaptionForSpecialist = True
        Exit Function

LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.SetApplicationCaptionForSpecialist"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' When vlngPKSection is -99, nothing changes and the function returns True. Any other value
    ''' switches the user to that section and refreshes the company selection and the caption.
    ''' </summary>
    Public Function SetNewCurrentSection(ByVal vlngPKSection As Integer) As Boolean

        Dim lvntTempCompany As Object
        Dim lcboTempCombo As New ComboBox
        Dim lrecTemp As ADODB.Recordset
        Dim lobjTempItem As DataItem
        Dim llngItemData As Long
        Dim lobjCompanys As VELRERIX.clsCompanys
        On Error GoTo LocalError

        ' frmMain is found among the open forms by name, and every step below works on its
        ' controls.
        With CType(System.Windows.Forms.Application.OpenForms("frmMain"), frmMain)
            If vlngPKSection <> -99 Then
                gobjGlobalData.CurrentUser.FKCurrentSection = vlngPKSection
                ' The update result is ignored, but the in-memory user already holds the new
                ' section, which the caption functions read.
                If gobjVELRERIX.TorteTecUpdateEntity("User", gobjGlobalData.CurrentUser) Then
                    'OK
                End If

                lobjCompanys = New VELRERIX.clsCompanys
                lrecTemp = New ADODB.Recordset

                ' Refills cboCompany for the user's new section. lrecTemp is only passed along.
                Call PopulateCompanyComboFaster(.cboCompany, lrecTemp)

                ' If the combo is empty, CurrentCompany, the company text and the tree are cleared
                ' and SetSectionCompany below is not called.
                If .cboCompany.Items.Count > 0 Then
                    .cboCompany.SelectedIndex = 0
                    lobjCompanys = New VELRERIX.clsCompanys
                    ' Reads the same combo again through the form's control tree (fraSelection,
                    ' then cboCompany). Its selected item is the one set to index 0 just above,
                    ' and that DataItem's ID is the company key.
                    lcboTempCombo = CType(System.Windows.Forms.Application.OpenForms("frmMain").Controls("fraSelection").Controls("cboCompany"), ComboBox)
                    lobjTempItem = CType(lcboTempCombo.Items(lcboTempCombo.SelectedIndex), DataItem)
                    llngItemData = lobjTempItem.ID
                    If gobjVELRERIX.TorteTecSelectEntity("Company", llngItemData, lobjCompanys) Then
                        gobjGlobalData.CurrentCompany = lobjCompanys.Item(1)
                        ' The client number is shown only when the configuration enables client
                        ' codes and the number is not empty; otherwise the company name is shown.
                        ' SetSectionCompany may overwrite this text.
                        If gobjGlobalData.CurrentConfiguration.ClientCodeSet And lobjCompanys.Item(1).ClientNumber.Length > 0 Then
                            .txtCompany.Text = lobjCompanys.Item(1).ClientNumber
                        Else
                            .txtCompany.Text = lobjCompanys.Item(1).CompanyName
                        End If
                    End If
                Else
                    gobjGlobalData.CurrentCompany = Nothing
                    .txtCompany.Text = ""
                    .tvwCompany.Nodes.Clear()
                End If

                ' If the company lookup fails, CurrentCompany keeps whatever it held before, and
                ' that company is passed on.
                If gobjGlobalData.CurrentCompany IsNot Nothing Then
                    Call SetSectionCompany(gobjGlobalData.CurrentCompany)
                End If


                ' The caption is refreshed only for the registration PIN groups in these two
                ' lists. Any other group leaves frmMDI's caption as it was.
                Select Case gobjGlobalData.RegistrationDetails.RegistrationPINGroup3
                    Case "Q778", "L415", "G228", "L501", "Q744", "R339", "S191", "Q787", "L638", "P988", "P989", "P778", "S943", "R382", _
                         "S956", "Q969", _
                         "S969", "S983", "T306", "T829", "R005"
                        Call SetApplicationCaptionForBureau()
                    Case "T001", "T002", "T005", "T010", "T025", "T050", "T100", "T101", "T102"
                        Call SetApplicationCaptionForSpecialist()
                End Select

            End If
        End With
        'Success:
        SetNewCurrentSection = True
        Exit Function

LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.SetNewCurrentSection"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Makes vobjCompany current and refreshes frmMain and frmMDI for it. Its return value is never
    ''' assigned, so it returns False, and SetNewCurrentSection ignores it.
    ''' </summary>
    Private Function SetSectionCompany(ByVal vobjCompany As VELRERIX.clsCompany) As Boolean

        Dim lobjUserCompanys As VELRERIX.clsUserCompanys
        Dim lobjUserCompany As VELRERIX.clsUserCompany
        On Error GoTo LocalError
        With frmMain
            'Set global currentcompany
            gobjGlobalData.CurrentCompany = vobjCompany
            'Set form treeview
            .PopulateTreeView(vobjCompany.CompanyName)
            'Set company combo and displayed number
            If Len(vobjCompany.ClientNumber) > 0 Then
                ' The client number is used whenever it is not empty, with no check of the client
                ' code setting, so it can replace the text SetNewCurrentSection set. Len counts
                ' Nothing as 0.
                .txtCompany.Text = vobjCompany.ClientNumber
            Else
                .txtCompany.Text = vobjCompany.CompanyName
            End If

            lobjUserCompanys = New VELRERIX.clsUserCompanys
            ' Among this company's user links, the first one whose FKUser matches the current user
            ' becomes CurrentUserCompany and enables the menus. If none matches,
            ' CurrentUserCompany keeps its previous value and EnableMenu is not called.
            gobjVELRERIX.TorteTecSelectUserCompanysForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjUserCompanys)
            For Each lobjUserCompany In lobjUserCompanys.CollectionObj
                If lobjUserCompany.FKUser = gobjGlobalData.CurrentUser.PKUser Then
                    gobjGlobalData.CurrentUserCompany = lobjUserCompany
                    Call frmMDI.EnableMenu()
                    Exit For
                End If
            Next lobjUserCompany

            'Set global current payfrequency and displayed paying so menu work
            gobjGlobalData.PayFrequency = ReturnCompanyPayFrequency(gobjGlobalData.CurrentCompany.PKCompany)
            ' Selects the frmMDI combo entry whose item data equals the company's pay frequency,
            ' so the display matches gobjGlobalData.PayFrequency.
            frmMDI.cboPayFrequency.SelectedIndex = GetListIndexFromItemDataCbo(frmMDI.cboPayFrequency, gobjGlobalData.PayFrequency)
            If Not gobjGlobalData.CurrentUser.QPayMode Then
                Call Reset()
            End If
            .Text = "Payroll Processing" & " - " & vobjCompany.CompanyName
            ' The red colour takes priority: a parallel-run company with unaccepted pay periods
            ' shows red in QPayMode. Otherwise parallel-run companies get their own colour, and
            ' all others get the default window colour.
            If gobjGlobalData.CurrentCompany.PayPeriodsAccepted = False And gobjGlobalData.CurrentUser.QPayMode Then
                .cboCompany.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)  'RED
            Else
                If gobjGlobalData.CurrentCompany.ParallelRun Then
                    .cboCompany.BackColor = System.Drawing.ColorTranslator.FromOle(8438015)
                Else
                    'Reset colour
                    .cboCompany.BackColor = System.Drawing.SystemColors.Window
                End If
            End If
        End With
        'Success:
        Exit Function

LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.SetSectionCompany"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Searches the current company's deductions for the first one described as "Already Paid",
    ''' ignoring case, so "ALREADY PAID" also matches. Returns True and passes its key back in
    ''' rlngPKAdditionDeduction.
    ''' </summary>
    Public Function CheckForAlreadyPaidDeduction(ByRef rlngPKAdditionDeduction As Integer) As Boolean

        Dim lblnAlreadyPaid As Boolean = False
        On Error GoTo LocalError
        Dim lobjAdditionDeductions As New clsAdditionDeductions

        ' This is set before the query, so a failed query or no match leaves -1 for the caller.
        rlngPKAdditionDeduction = -1
        ' Requires CurrentCompany to be set; if it is Nothing, the error goes to LocalError.
        If gobjVELRERIX.TorteTecSelectDeductionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjAdditionDeductions) Then
            Dim lobjAdditionDeduction As clsAdditionDeduction
            For Each lobjAdditionDeduction In lobjAdditionDeductions.CollectionObj
                If UCase(lobjAdditionDeduction.Description) = "ALREADY PAID" Then
                    rlngPKAdditionDeduction = lobjAdditionDeduction.PKAdditionDeduction
                    lblnAlreadyPaid = True
                    Exit For
                End If
            Next lobjAdditionDeduction
        End If

        'Success:
        CheckForAlreadyPaidDeduction = lblnAlreadyPaid
        Exit Function

LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.CheckForAlreadyPaidDeduction"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Does the same search as CheckForAlreadyPaidDeduction, but over the company's additions and
    ''' for "Second Payment". It gives -1 and False when nothing is found.
    ''' </summary>
    Public Function CheckForSecondPaymentAddition(ByRef rlngPKAdditionDeduction As Integer) As Boolean

        Dim lblnFound As Boolean = False
        On Error GoTo LocalError
        Dim lobjAdditionDeductions As New clsAdditionDeductions
        rlngPKAdditionDeduction = -1
        If gobjVELRERIX.TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjAdditionDeductions) Then
            Dim lobjAdditionDeduction As clsAdditionDeduction
            For Each lobjAdditionDeduction In lobjAdditionDeductions.CollectionObj
                If UCase(lobjAdditionDeduction.Description) = "SECOND PAYMENT" Then
                    rlngPKAdditionDeduction = lobjAdditionDeduction.PKAdditionDeduction
                    lblnFound = True
                    Exit For
                End If
            Next lobjAdditionDeduction
        End If
        CheckForSecondPaymentAddition = lblnFound
        Exit Function

LocalError:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.CheckForSecondPaymentAddition"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Inserts a deduction described "Already Paid", with short code Q001, for the current company
    ''' and returns the insert result. Nothing here checks for an existing one;
    ''' CheckForAlreadyPaidDeduction looks one up by this same description.
    ''' </summary>
    Public Function InsertAlreadyPaidDeduction() As Boolean

        Dim blnOK As Boolean
        Dim vobjDeduction As New clsAdditionDeduction
        Dim lobjGenerels As clsGeneralLedgers
        Dim llngPKDepartment As Integer
        On Error GoTo LocalError

        With vobjDeduction
            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
            lobjGenerels = New clsGeneralLedgers
            Call SelectGLRecords(lobjGenerels)
            ' llngPKDepartment receives the general ledger key first and is copied to
            ' FKGeneralLedger before the next lookup reuses it for the department key, so these
            ' lines must keep their order.
            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", gobjGlobalData.CurrentCompany.PKCompany, llngPKDepartment)
            .FKGeneralLedger = llngPKDepartment
            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Department", gobjGlobalData.CurrentCompany.PKCompany, llngPKDepartment)
            .FKDepartment = llngPKDepartment
            .Description = "Already Paid"
            .ShortDesc = "Q001"
            ' The deduction counts toward none of tax, NIC, pension or holiday figures. It is not
            ' modifiable and is not displayed.
            .Addition = False
            .Tax = False
            .NIC = False
            .Pension = False
            .HolidayPay = False
            .HolidayCredits = False
            .Holiday = False
            .GrossUp = False
            .Multiplier = 0
            .OptionalRate = 0
            .ReducingBalance = False
            .Modifiable = False
            .Display = False
            .PayslipPriority = 0
            .LockedBy = ""
            ' Unset dates use DateNotDefined(); only CreationDate gets the current time.
            .LockedDate = DateNotDefined()
            .CreationDate = Now
            .ModificationDate = DateNotDefined()

        End With

        'insert section
        blnOK = gobjVELRERIX.TorteTecInsertEntity("additiondeduction", vobjDeduction, -1)


        'Success:
        InsertAlreadyPaidDeduction = blnOK

        Exit Function

LocalError:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.InsertAlreadyPaidDeduction"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Inserts an addition described "Second Payment", with short code Q002, that counts toward
    ''' tax, NIC, pension and qualifying earnings. Its description is the one
    ''' CheckForSecondPaymentAddition searches for.
    ''' </summary>
    Public Function InsertSecondPaymentAddition() As Boolean

        Dim blnOK As Boolean
        Dim vobjDeduction As New clsAdditionDeduction
        Dim lobjGenerels As clsGeneralLedgers
        Dim llngPKDepartment As Integer
        On Error GoTo LocalError

        With vobjDeduction
            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
            lobjGenerels = New clsGeneralLedgers
            Call SelectGLRecords(lobjGenerels)
            ' As in InsertAlreadyPaidDeduction, the shared variable must be copied to
            ' FKGeneralLedger before the department lookup overwrites it.
            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", gobjGlobalData.CurrentCompany.PKCompany, llngPKDepartment)
            .FKGeneralLedger = llngPKDepartment
            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Department", gobjGlobalData.CurrentCompany.PKCompany, llngPKDepartment)
            .FKDepartment = llngPKDepartment
            .Description = "Second Payment"
            .ShortDesc = "Q002"
            .Addition = True
            .Tax = True
            .NIC = True
            .Pension = True
            .QualifyingEarnings = True
            .HolidayPay = False
            .HolidayCredits = False
            .Holiday = False
            .GrossUp = False
            .Multiplier = 0
            .OptionalRate = 0
            .ReducingBalance = False
            .Modifiable = False
            .Display = False
            .PayslipPriority = 0
            .LockedBy = ""
            .LockedDate = DateNotDefined()
            .CreationDate = Now
            .ModificationDate = DateNotDefined()

        End With

        'insert section
        blnOK = gobjVELRERIX.TorteTecInsertEntity("additiondeduction", vobjDeduction, -1)


        'Success:
        InsertSecondPaymentAddition = blnOK

        Exit Function

LocalError:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.InsertSecondPaymentAddition"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Module
