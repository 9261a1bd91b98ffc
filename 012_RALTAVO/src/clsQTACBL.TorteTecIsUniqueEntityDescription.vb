' Decides whether a code-table entry would clash with an existing record of the same kind,
' returning False as soon as a clash is found and True otherwise. The entity-type string picks one
' branch. Each branch loads candidate rows through a select method of this class and then scans
' them with case-insensitive comparisons of the field that must be unique. Pension funds,
' additions, deductions, general ledger codes, divisions, departments and locations are loaded per
' company. Banks, printers and contacts are loaded through the generic entity selector and
' compared without any company test. Runtime errors are re-raised to the caller rather than turned
' into a return value.
Option Strict Off
Option Explicit On

Imports ADODB
Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' vobjEntity is typed as Object, so members such as FKCompany, PensionFundName or BankSortCode
    ''' are resolved late-bound at run time, which Option Strict Off permits. If the object lacks
    ''' the member the chosen branch reads, the call fails and the error handler re-raises it.
    ''' </summary>
    Function TorteTecIsUniqueEntityDescription( _
ByVal vstrEntity As String, _
ByVal vobjEntity As Object) _
As Boolean

        ' Any runtime error jumps to ERROR_HANDLER and is raised again, so the caller sees an
        ' error instead of a misleading True or False. Such errors include a select method that
        ' fails or a property missing from vobjEntity.
        On Error GoTo ERROR_HANDLER
        ' Used only by the error handler, as the Source given to errors raised from inside this
        ' application.
        Const mcNAME As String = "clsQTACBL.TorteTecIsUniqueEntityDescription"

        ' ********************************************************************
        ' Check for unique entity description by searching the table
        ' for an entry matching that specified in vobjEntity.
        ' Description
        ' vstrEntity : Type of code table
        ' vobjEntity : Object containing code table entry
        ' Return Value
        ' Boolean TRUE if unique, FALSE if already exists
        ' ********************************************************************
        Dim blnRecOK As Boolean
        Dim mblnReturn As Boolean
        Dim mcolPensionFunds As clsPensionFunds
        Dim mcolRecords As clsAdditionDeductions
        Dim mcolDeductions As clsAdditionDeductions
        Dim mcolDepartments As clsDepartments
        Dim mcolDivisions As clsDivisions
        Dim mcolGLCodes As clsGeneralLedgers
        Dim mcolLocations As clsLocations
        Dim mcolBanks As clsLUBanks
        Dim mcolPrinters As clsPrinters

        Dim mobjAEContact As clsAEContact
        Dim mobjPensionFund As clsPensionFund
        Dim mobjRecord As clsAdditionDeduction
        Dim mobjDeduction As clsAdditionDeduction
        Dim mobjDepartment As clsDepartment
        Dim mobjDivision As clsDivision
        Dim mobjGLCode As clsGeneralLedger
        Dim mobjLocation As clsLocation
        Dim mobjBank As clsLUBank
        Dim mobjPrinter As clsPrinter
        Dim mcolAEContacts As clsAEContacts


        ' Starts as True, so the result stays True in three cases: an entity string that matches
        ' no Case, a branch whose collection loads empty, or a scan with no match. Only a found
        ' duplicate sets it to False.
        mblnReturn = True

        ' A vstrEntity that matches none of the Case labels skips every branch and returns True
        ' without loading anything.
        Select Case vstrEntity

            Case "PensionFund"

                ' A new collection is made for each call and filled by the select method that
                ' follows, so no rows carry over between checks.
                mcolPensionFunds = New clsPensionFunds

                ' Only pension funds of the candidate's own company are loaded, so the same name
                ' under another company never counts as a duplicate.
                blnRecOK = Me.TorteTecSelectPensionFundsForCompany( _
                    vobjEntity.FKCompany, _
                    mcolPensionFunds)

                ' When the loader returns nothing, the loop is skipped and the result stays True.
                If mcolPensionFunds.Count > 0 Then
                    For Each mobjPensionFund In mcolPensionFunds.CollectionObj

                        With mobjPensionFund
                            ' For a loaded row whose key is not -1, a match is ignored when that
                            ' row has the candidate's own key, so a record being edited does not
                            ' clash with itself. Example: editing fund 7 named "Main" against row
                            ' 7 "MAIN" in the same company gives equal keys, so it is not a
                            ' duplicate. Row 9 named "main" would return False.
                            If .PKPensionFund <> -1 Then
                                ' check for unique code
                                If (UCase(.PensionFundName) = UCase(vobjEntity.PensionFundName)) And _
                                    (.FKCompany = vobjEntity.FKCompany) And _
                                    (.PKPensionFund <> vobjEntity.PKPensionFund) Then
                                    ' The first duplicate settles the answer, so the scan stops
                                    ' there.
                                    mblnReturn = False
                                    Exit For
                                End If
                            Else
                                ' check for unique code
                                If (UCase(.PensionFundName) = UCase(vobjEntity.PensionFundName)) And _
                                    (.FKCompany = vobjEntity.FKCompany) Then
                                    ' For a loaded row whose key is -1 there is no key test, so a
                                    ' name and company match alone marks a duplicate.
                                    mblnReturn = False
                                    Exit For
                                End If
                            End If
                        End With
                    Next
                End If

            ' Additions and deductions share the same collection and item classes and compare
            ' Description. Each has its own loader, so an addition is checked only against
            ' additions.
            Case "Addition"

                mcolRecords = New clsAdditionDeductions

                ' Uses the company of the candidate, so descriptions only need to be unique within
                ' that company's additions.
                blnRecOK = Me.TorteTecSelectAdditionsForCompany( _
                    vobjEntity.FKCompany, _
                    mcolRecords)

                If mcolRecords.Count > 0 Then
                    For Each mobjRecord In mcolRecords.CollectionObj

                        With mobjRecord
                            ' The same key rule applies as for pension funds: a row holding the
                            ' candidate's own PKAdditionDeduction is skipped.
                            If .PKAdditionDeduction <> -1 Then
                                ' check for unique code
                                If (UCase(.Description) = UCase(vobjEntity.Description)) And _
                                    (.FKCompany = vobjEntity.FKCompany) And _
                                    (.PKAdditionDeduction <> vobjEntity.PKAdditionDeduction) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            Else
                                ' check for unique code
                                If (UCase(.Description) = UCase(vobjEntity.Description)) And _
                                    (.FKCompany = vobjEntity.FKCompany) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            End If
                        End With
                    Next
                End If

            Case "Deduction"

                mcolDeductions = New clsAdditionDeductions

                ' Loads deductions rather than additions. An addition and a deduction with the
                ' same description therefore never clash here.
                blnRecOK = Me.TorteTecSelectDeductionsForCompany( _
                    vobjEntity.FKCompany, _
                    mcolDeductions)

                If mcolDeductions.Count > 0 Then
                    For Each mobjDeduction In mcolDeductions.CollectionObj

                        With mobjDeduction
                            ' Example: renaming deduction 12 to "Union Fee" while deduction 15 is
                            ' "UNION FEE" in the same company sets the result to False.
                            If .PKAdditionDeduction <> -1 Then
                                ' check for unique code
                                If (UCase(.Description) = UCase(vobjEntity.Description)) And _
                                    (.FKCompany = vobjEntity.FKCompany) And _
                                    (.PKAdditionDeduction <> vobjEntity.PKAdditionDeduction) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            Else
                                ' check for unique code
                                If (UCase(.Description) = UCase(vobjEntity.Description)) And _
                                    (.FKCompany = vobjEntity.FKCompany) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            End If
                        End With
                    Next
                End If

            ' General ledger entries are compared on GLCode instead of a descriptive name, still
            ' within the candidate's company.
            Case "GeneralLedger"

                mcolGLCodes = New clsGeneralLedgers

                blnRecOK = Me.TorteTecSelectGLCodesForCompany( _
                    vobjEntity.FKCompany, _
                    mcolGLCodes)

                If mcolGLCodes.Count > 0 Then
                    For Each mobjGLCode In mcolGLCodes.CollectionObj

                        With mobjGLCode
                            ' The key test excludes the candidate's own ledger row, so saving it
                            ' with an unchanged code still returns True.
                            If .PKGeneralLedger <> -1 Then
                                ' check for unique code
                                If (UCase(.GLCode) = UCase(vobjEntity.GLCode)) And _
                                    (.FKCompany = vobjEntity.FKCompany) And _
                                    (.PKGeneralLedger <> vobjEntity.PKGeneralLedger) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            Else
                                ' check for unique code
                                If (UCase(.GLCode) = UCase(vobjEntity.GLCode)) And _
                                    (.FKCompany = vobjEntity.FKCompany) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            End If
                        End With
                    Next
                End If


            ' Divisions are compared on DivisionName within the candidate's company.
            Case "Division"

                mcolDivisions = New clsDivisions

                blnRecOK = Me.TorteTecSelectDivisionsForCompany( _
                    vobjEntity.FKCompany, _
                    mcolDivisions)

                If mcolDivisions.Count > 0 Then
                    For Each mobjDivision In mcolDivisions.CollectionObj

                        With mobjDivision
                            ' The comparison ignores case. "North" and "NORTH" in one company
                            ' count as the same division unless they have the same key.
                            If .PKDivision <> -1 Then
                                ' check for unique code
                                If (UCase(.DivisionName) = UCase(vobjEntity.DivisionName)) And _
                                    (.FKCompany = vobjEntity.FKCompany) And _
                                    (.PKDivision <> vobjEntity.PKDivision) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            Else
                                ' check for unique code
                                If (UCase(.DivisionName) = UCase(vobjEntity.DivisionName)) And _
                                    (.FKCompany = vobjEntity.FKCompany) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            End If
                        End With
                    Next
                End If

            ' Departments are compared on DepartmentName within the candidate's company, with the
            ' same key exclusion as the other branches.
            Case "Department"

                mcolDepartments = New clsDepartments

                blnRecOK = Me.TorteTecSelectDepartmentsForCompany( _
                    vobjEntity.FKCompany, _
                    mcolDepartments)

                If mcolDepartments.Count > 0 Then
                    For Each mobjDepartment In mcolDepartments.CollectionObj

                        With mobjDepartment
                            If .PKDepartment <> -1 Then
                                ' check for unique code
                                If (UCase(.DepartmentName) = UCase(vobjEntity.DepartmentName)) And _
                                    (.FKCompany = vobjEntity.FKCompany) And _
                                    (.PKDepartment <> vobjEntity.PKDepartment) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            Else
                                ' check for unique code
                                If (UCase(.DepartmentName) = UCase(vobjEntity.DepartmentName)) And _
                                    (.FKCompany = vobjEntity.FKCompany) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            End If
                        End With
                    Next
                End If

            ' Locations are compared on LocationName within the candidate's company.
            Case "Location"

                mcolLocations = New clsLocations

                blnRecOK = Me.TorteTecSelectLocationsForCompany( _
                    vobjEntity.FKCompany, _
                    mcolLocations)

                If mcolLocations.Count > 0 Then
                    For Each mobjLocation In mcolLocations.CollectionObj

                        With mobjLocation
                            If .PKLocation <> -1 Then
                                ' check for unique code
                                If (UCase(.LocationName) = UCase(vobjEntity.LocationName)) And _
                                    (.FKCompany = vobjEntity.FKCompany) And _
                                    (.PKLocation <> vobjEntity.PKLocation) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            Else
                                ' check for unique code
                                If (UCase(.LocationName) = UCase(vobjEntity.LocationName)) And _
                                    (.FKCompany = vobjEntity.FKCompany) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            End If
                        End With
                    Next
                End If

            ' Banks are loaded through the generic selector, and the comparison has no FKCompany
            ' test. A sort code therefore clashes with any loaded bank, whatever its company.
            Case "LUBank"

                mcolBanks = New clsLUBanks

                ' Rows are requested in ascending order. Because the scan stops at the first
                ' match, the order only decides which duplicate ends it, not the result.
                blnRecOK = Me.TorteTecSelectEntities( _
                    "LUBank", _
                    TorteTecFieldSelectionEnum.qgFSlugGoldCode, _
                    mcolBanks, _
                    Nothing, _
                    TorteTecSortOrderEnum.qgAscending)

                If mcolBanks.Count > 0 Then
                    For Each mobjBank In mcolBanks.CollectionObj

                        With mobjBank
                            ' Example: a new bank with sort code "ab-12" against a loaded row with
                            ' key 3 and code "AB-12" has a different key, so the result is False.
                            If .PKLUBank <> -1 Then
                                ' check for unique code
                                If (UCase(.BankSortCode) = UCase(vobjEntity.BankSortCode)) And _
                                    (.PKLUBank <> vobjEntity.PKLUBank) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            Else
                                ' check for unique code
                                If (UCase(.BankSortCode) = UCase(vobjEntity.BankSortCode)) Then
                                    ' A loaded bank row whose key is -1 clashes on the sort code
                                    ' alone.
                                    mblnReturn = False
                                    Exit For
                                End If
                            End If
                        End With
                    Next
                End If

            ' Printers are also loaded through the generic selector and compared on DeviceName
            ' only, with no company test.
            Case "Printer"

                mcolPrinters = New clsPrinters

                blnRecOK = Me.TorteTecSelectEntities( _
                    "Printer", _
                    TorteTecFieldSelectionEnum.qgFSlugGoldCode, _
                    mcolPrinters, _
                    Nothing, _
                    TorteTecSortOrderEnum.qgAscending)

                If mcolPrinters.Count > 0 Then
                    For Each mobjPrinter In mcolPrinters.CollectionObj

                        With mobjPrinter
                            ' A printer that keeps its own device name on edit is skipped by the
                            ' key test, so it does not clash with itself.
                            If .PKPrinter <> -1 Then
                                ' check for unique code
                                If (UCase(.DeviceName) = UCase(vobjEntity.DeviceName)) And _
                                    (.PKPrinter <> vobjEntity.PKPrinter) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            Else
                                ' check for unique code
                                If (UCase(.DeviceName) = UCase(vobjEntity.DeviceName)) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            End If
                        End With
                    Next
                End If

            ' Contacts are loaded through the generic selector. A clash needs all three of
            ' surname, forename and email to match, each ignoring case.
            Case "AEContact"

                mcolAEContacts = New clsAEContacts

                blnRecOK = Me.TorteTecSelectEntities( _
                    "AEContact", _
                    TorteTecFieldSelectionEnum.qgFSlugGoldCode, _
                    mcolAEContacts, _
                    Nothing, _
                    TorteTecSortOrderEnum.qgAscending)

                If mcolAEContacts.Count > 0 Then
                    For Each mobjAEContact In mcolAEContacts.CollectionObj

                        With mobjAEContact
                            ' Example: "Smith", "Ann", "a@x" against a loaded "SMITH", "ann",
                            ' "b@x" differs in email, so it is not a duplicate. Matching all three
                            ' under a different key returns False.
                            If .PKAEContact <> -1 Then
                                ' check for unique code
                                If (UCase(.Surname) = UCase(vobjEntity.Surname)) And _
                                    (UCase(.Forename) = UCase(vobjEntity.Forename)) And _
                                    (UCase(.Email) = UCase(vobjEntity.Email)) And _
                                    (.PKAEContact <> vobjEntity.PKAEContact) Then
                                    mblnReturn = False
                                    Exit For
                                End If
                            Else
                                ' check for unique code
                                If (UCase(.Surname) = UCase(vobjEntity.Surname)) And _
                                    (UCase(.Forename) = UCase(vobjEntity.Forename)) And _
                                    (UCase(.Email) = UCase(vobjEntity.Email)) Then
                                    ' For a loaded row whose key is -1, all three fields matching
                                    ' marks a duplicate with no key test.
                                    mblnReturn = False
                                    Exit For
                                End If
                            End If
                        End With
                    Next
                End If
        End Select

        ' return function data
        TorteTecIsUniqueEntityDescription = mblnReturn

        ' Leaves before the handler label, so normal completion never runs the re-raise code.
        Exit Function

' Reached only through the On Error statement. The function's value is never assigned on this path
' because the error is raised again.
ERROR_HANDLER:

        With Err
            ' When the error's Source is the application title, it is replaced with mcNAME so the
            ' caller can tell which routine failed. Errors from other sources keep the Source they
            ' arrived with.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = mcNAME
            End If
            ' Raises the error again with its original number and description, passing it to the
            ' caller's own error handling.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
