' Writes a company's weekly, two-weekly and four-weekly period records and its extension record
' back through the shared gobjVELRERIX data object. Each period method first reads the stored rows
' for the company only to check that some exist. It then walks the form's own in-memory collection
' (mcolCompanyWeeks and its siblings), validating and updating each item in turn, and stops at the
' first validation or write failure. The extension method copies form controls onto the first
' stored extension row and updates it, or falls back to InsertCompanyExtension when the read
' fails. All four methods rethrow runtime errors to their caller, renaming the source when it is
' NORSAVEL.
Imports VELRERIX

Partial Friend Class frmCompany
	Inherits System.Windows.Forms.Form

    ' ==================================================================================================
    ' database updating
    ' ==================================================================================================

    Private Function UpdateCompanyWeeks(ByVal vlngPKCompany As Integer) As Boolean

        ' purpose : this function updates the TorteTec company weeks record to tblCompanyWeek

        Dim objExistingCompanyWeeks As clsCompanyWeeks

        ' Loop variable; the items come from the form's mcolCompanyWeeks collection, not from the
        ' rows read below.
        Dim objCompanyWeek As clsCompanyWeek
        ' Created once and passed to every validation call in the loop, then released after the
        ' loop ends.
        Dim colErrors As New clsTALMEVIKErrors
        ' Decides whether the current item is written; after a failed validation it is handed to
        ' DisplayTorteTec2ValidationErrors, and only its value afterwards decides the write.
        Dim booValid As Boolean
        ' Filled, together with lngErrorIndex, by GetControlFromTagProperty so the form can move
        ' focus to the control tied to a failing property.
        Dim objErrorControl As New Control

        Dim lngErrorIndex As Integer

        On Error GoTo PROC_ERR

        objExistingCompanyWeeks = New clsCompanyWeeks

        ' The rows read here are never written; the read only confirms the company has stored week
        ' rows. A False return shows a message and leaves the result False.
        If gobjVELRERIX.TorteTecSelectEntity("CompanyWeeksForCompany", vlngPKCompany, objExistingCompanyWeeks) = True Then
            With objExistingCompanyWeeks
                If .Count = 0 Then

                    ' shouldn't occur, but just in case, tell user
                    DisplayInformationMessage("There is no Company week with this ID.")
                    UpdateCompanyWeeks = False

                Else

                    ' An empty collection writes nothing and leaves the result False. The result
                    ' holds the outcome of the last update, and a failed write ends the loop.
                    For Each objCompanyWeek In mcolCompanyWeeks.CollectionObj

                        ' validate the company week
                        If gobjVELRERIX.TorteTecValidateCompanyWeek(objCompanyWeek, colErrors) = True Then
                            booValid = True
                        Else
                            ' Shows the errors and passes booValid along, so the branch below acts
                            ' on whatever value it holds after this call.
                            DisplayTorteTec2ValidationErrors(colErrors, "Update existing", booValid, False, False)

                            ' if any showstopper errors, set focus to the correct control
                            If colErrors(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceHigh Then
                                If GetControlFromTagProperty(colErrors(1).ErrorPropertyName, Me, objErrorControl, lngErrorIndex) = True Then
                                    Call SetFocusByTagDetails(objErrorControl, lngErrorIndex)
                                End If
                            End If

                        End If

                        ' Example: with three items where the second fails validation, the first
                        ' is written, the result becomes False and the third is never reached.
                        If booValid = True Then
                            ' The result is overwritten by each write, so after a full pass it is
                            ' True only because the last write succeeded.
                            UpdateCompanyWeeks = gobjVELRERIX.TorteTecUpdateEntity("CompanyWeek", objCompanyWeek)
                            If UpdateCompanyWeeks = False Then Exit For
                        Else
                            UpdateCompanyWeeks = False
                            Exit For
                        End If

                    Next

                    objCompanyWeek = Nothing
                    colErrors = Nothing

                End If
            End With
        Else
            ' shouldn't occur, but just in case, tell user
            DisplayInformationMessage("Problem reading data.")
        End If

        objExistingCompanyWeeks = Nothing

        Exit Function

PROC_ERR:
        ' Errors whose source is NORSAVEL (compared case-insensitively) get this method's name as
        ' source so the caller can tell where they arose; other sources pass through unchanged.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.UpdateCompanyWeeks"
        End If
        ' Re-raises the same error number and description, so a runtime error never returns a
        ' value from this method.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Same steps as UpdateCompanyWeeks, applied to the two-week rows, mcolCompanyTwoWeeks and the
    ''' CompanyTwoWeek entity.
    ''' </summary>
    Private Function UpdateCompanyTwoWeeks(ByVal vlngPKCompany As Integer) As Boolean

        ' purpose : this function updates the TorteTec company two weeks record to tblCompanyWeek

        Dim objExistingCompanyTwoWeeks As clsCompanyTwoWeeks

        Dim objCompanyTwoWeek As clsCompanyTwoWeek
        Dim colErrors As New clsTALMEVIKErrors
        Dim booValid As Boolean
        Dim objErrorControl As New Control

        Dim lngErrorIndex As Integer

        On Error GoTo PROC_ERR

        objExistingCompanyTwoWeeks = New clsCompanyTwoWeeks

        ' Used only as an existence check; a failed read shows a message and returns False without
        ' writing anything.
        If gobjVELRERIX.TorteTecSelectEntity("CompanyTwoWeeksForCompany", vlngPKCompany, objExistingCompanyTwoWeeks) = True Then
            With objExistingCompanyTwoWeeks
                If .Count = 0 Then

                    ' shouldn't occur, but just in case, tell user
                    DisplayInformationMessage("There is no Company Two Week with this ID.")
                    UpdateCompanyTwoWeeks = False

                Else

                    ' If mcolCompanyTwoWeeks is empty, nothing is written and the result stays
                    ' False.
                    For Each objCompanyTwoWeek In mcolCompanyTwoWeeks.CollectionObj

                        ' validate the company two week
                        If gobjVELRERIX.TorteTecValidateCompanyTwoWeek(objCompanyTwoWeek, colErrors) = True Then
                            booValid = True
                        Else
                            DisplayTorteTec2ValidationErrors(colErrors, "Update existing", booValid, False, False)

                            ' if any showstopper errors, set focus to the correct control
                            If colErrors(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceHigh Then
                                If GetControlFromTagProperty(colErrors(1).ErrorPropertyName, Me, objErrorControl, lngErrorIndex) = True Then
                                    Call SetFocusByTagDetails(objErrorControl, lngErrorIndex)
                                End If
                            End If

                        End If

                        If booValid = True Then
                            ' Each write replaces the result, and a failed write ends the loop,
                            ' leaving later items unsaved.
                            UpdateCompanyTwoWeeks = gobjVELRERIX.TorteTecUpdateEntity("CompanyTwoWeek", objCompanyTwoWeek)
                            If UpdateCompanyTwoWeeks = False Then Exit For
                        Else
                            UpdateCompanyTwoWeeks = False
                            Exit For
                        End If

                    Next

                    objCompanyTwoWeek = Nothing
                    colErrors = Nothing

                End If
            End With
        Else
            ' shouldn't occur, but just in case, tell user
            DisplayInformationMessage("Problem reading data.")
        End If

        objExistingCompanyTwoWeeks = Nothing

        Exit Function

PROC_ERR:
        ' Renames the NORSAVEL source to this method so the caller can locate the failure, then
        ' rethrows.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.UpdateCompanyTwoWeeks"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Unlike the period methods, this one has no access modifier and so is not private; it reads
    ''' the company's extension row by foreign key.
    ''' </summary>
    Function UpdateCompanyExtension(ByVal vlngFKCompany As Integer) As Boolean
        ' purpose : this function updates the company extension record in the database, or adds it if there is none

        On Error GoTo PROC_ERR

        Dim colCompanyExtension As clsCompanyExtensions
        Dim objCompanyExtension As clsCompanyExtension

        colCompanyExtension = New clsCompanyExtensions

        ' A False return from the read, not an empty result, is what sends control to
        ' InsertCompanyExtension; on success only the first row is used and any others are left
        ' alone.
        If gobjVELRERIX.TorteTecSelectEntityByFK("Companyextension", "Company", vlngFKCompany, colCompanyExtension, "") = True Then
            objCompanyExtension = colCompanyExtension.Item(1)
            With objCompanyExtension
                ' An empty box stores 0. Text such as "1234567890" becomes 1234567890, while
                ' non-numeric text makes CDbl raise, which ends up in PROC_ERR and is rethrown.
                If Len(txtContractorUTR.Text) > 0 Then
                    .ContractorUTR = CDbl(txtContractorUTR.Text)
                Else
                    .ContractorUTR = 0
                End If
                ' The three option buttons map to Costings values 0, 1 and 2; if none is checked,
                ' the value read from the database is kept.
                If optCosting(0).Checked = True Then
                    .Costings = 0
                ElseIf optCosting(1).Checked = True Then
                    .Costings = 1
                ElseIf optCosting(2).Checked = True Then
                    .Costings = 2
                End If
                ' Only Checked counts as True; an indeterminate box stores False, as does an
                ' unchecked one.
                If chkShowRetainedHolidayPay.CheckState = System.Windows.Forms.CheckState.Checked Then
                    .ShowRetainedHolidayPay = True
                Else
                    .ShowRetainedHolidayPay = False
                End If
                If chkBACSListDates.CheckState = System.Windows.Forms.CheckState.Checked Then
                    .BACSListDates = True
                Else
                    .BACSListDates = False
                End If
            End With
            ' The result is the outcome of this single write of the edited row.
            UpdateCompanyExtension = gobjVELRERIX.TorteTecUpdateEntity("Companyextension", objCompanyExtension)
            objCompanyExtension = Nothing

        Else

            ' The insert path takes its values from InsertCompanyExtension, not from the
            ' assignments above.
            UpdateCompanyExtension = InsertCompanyExtension(vlngFKCompany)

        End If

        colCompanyExtension = Nothing

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.UpdateCompanyExtension"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Same steps as UpdateCompanyWeeks, applied to the four-week rows, mcolCompanyFourWeeks and
    ''' the CompanyFourWeek entity.
    ''' </summary>
    Private Function UpdateCompanyFourWeeks(ByVal vlngPKCompany As Integer) As Boolean

        ' purpose : this function updates the TorteTec company four weeks record to tblCompanyWeek

        Dim objExistingCompanyFourWeeks As clsCompanyFourWeeks

        Dim objCompanyFourWeek As clsCompanyFourWeek
        Dim colErrors As New clsTALMEVIKErrors
        Dim booValid As Boolean
        Dim objErrorControl As New Control

        Dim lngErrorIndex As Integer

        On Error GoTo PROC_ERR

        objExistingCompanyFourWeeks = New clsCompanyFourWeeks

        ' Existence check only; a failed read shows a message and returns False.
        If gobjVELRERIX.TorteTecSelectEntity("CompanyFourWeeksForCompany", vlngPKCompany, objExistingCompanyFourWeeks) = True Then
            With objExistingCompanyFourWeeks
                If .Count = 0 Then

                    ' shouldn't occur, but just in case, tell user
                    DisplayInformationMessage("There is no Company Four Week with this ID.")
                    UpdateCompanyFourWeeks = False

                Else

                    ' If mcolCompanyFourWeeks is empty, nothing is written and the result stays
                    ' False.
                    For Each objCompanyFourWeek In mcolCompanyFourWeeks.CollectionObj

                        ' validate the company four week
                        If gobjVELRERIX.TorteTecValidateCompanyFourWeek(objCompanyFourWeek, colErrors) = True Then
                            booValid = True
                        Else
                            DisplayTorteTec2ValidationErrors(colErrors, "Update existing", booValid, False, False)

                            ' if any showstopper errors, set focus to the correct control
                            If colErrors(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceHigh Then
                                If GetControlFromTagProperty(colErrors(1).ErrorPropertyName, Me, objErrorControl, lngErrorIndex) = True Then
                                    Call SetFocusByTagDetails(objErrorControl, lngErrorIndex)
                                End If
                            End If

                        End If

                        If booValid = True Then
                            ' The last successful write sets the final result; the first failure
                            ' stops the loop.
                            UpdateCompanyFourWeeks = gobjVELRERIX.TorteTecUpdateEntity("CompanyFourWeek", objCompanyFourWeek)
                            If UpdateCompanyFourWeeks = False Then Exit For
                        Else
                            UpdateCompanyFourWeeks = False
                            Exit For
                        End If

                    Next

                    objCompanyFourWeek = Nothing
                    colErrors = Nothing

                End If
            End With
        Else
            ' shouldn't occur, but just in case, tell user
            DisplayInformationMessage("Problem reading data.")
        End If

        objExistingCompanyFourWeeks = Nothing

        Exit Function

PROC_ERR:
        ' Renames the NORSAVEL source to this method before rethrowing, so errors from here are
        ' told apart from those of the other update methods.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.UpdateCompanyFourWeeks"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Class
