' Helpers for the employee form that check pension entries, remove and delete unwanted pension
' records, and set up the attachment-of-earnings order (AEO) controls. ValidatePensionControls
' checks one pension slot: main at index 0, additional at index 1, or the separate AE controls. It
' also reports, through a ByRef flag, a main or additional slot left entirely at its defaults.
' RemoveNoneEmployeePensions drops pension objects whose slot on the form is "(None)" and collects
' their primary keys in a Collection, which DeletePensions deletes, audits and empties. The AEO
' methods read gobjGlobalData.CurrentEmployee, and all five methods re-raise errors with a
' method-qualified source when the source is NORSAVEL.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the chosen slot passes its checks or is all-default, and False after
    ''' showing exactly one warning. The flags choose the slot: main wins over AE, and AE wins over
    ''' additional.
    ''' </summary>
    Private Function ValidatePensionControls(ByVal vblnMainPensionFund As Boolean,
                                            ByRef rblnNonePension As Boolean,
                                            ByVal vblnAEPension As Boolean) As Boolean

        Dim vintIndex As Integer
        Dim strWarnType As String
        Dim strWarning As String = ""

        On Error GoTo ErrLabel

        ValidatePensionControls = True

        ' Nothing assigned to a Boolean gives False, so the flag ends True only when an
        ' all-default slot is found below.
        rblnNonePension = Nothing

        'If the fund and scheme type are default for an existing record then the record is to be deleted
        'If the fund and scheme type are default for a new record then no record should be created.
        If vblnMainPensionFund = True Then
            vintIndex = 0
            strWarning = "a Main"
            ' A slot is all-default when fund and scheme are blank or "(None)", the reference is
            ' blank, both percentage boxes are unchecked and both values are zero. CDbl on
            ' non-numeric text raises, and ErrLabel re-raises it. The early exit keeps the True
            ' return value.
            If ((cboFundName(vintIndex).Text = "(None)" Or cboFundName(vintIndex).Text = "") And
                txtSchemeReference(vintIndex).Text = "" And
                (cboSchemeType(vintIndex).Text = "(None)" Or cboSchemeType(vintIndex).Text = "") And
                chkEmployeePercentage(vintIndex).CheckState = System.Windows.Forms.CheckState.Unchecked And
                chkEmployerPercentage(vintIndex).CheckState = System.Windows.Forms.CheckState.Unchecked And
                CDbl(txtEmployeeValue(vintIndex).Text) = 0 And
                CDbl(txtEmployerValue(vintIndex).Text) = 0) Then

                rblnNonePension = True
                Exit Function
            End If
        Else
            ' When vblnMainPensionFund is False and vblnAEPension is True, no slot is checked
            ' here, vintIndex stays 0 and strWarning stays empty.
            If vblnAEPension = False Then
                vintIndex = 1
                strWarning = "an Additional"
                If ((cboFundName(vintIndex).Text = "(None)" Or cboFundName(vintIndex).Text = "") And
                    txtSchemeReference(vintIndex).Text = "" And
                    (cboSchemeType(vintIndex).Text = "(None)" Or cboSchemeType(vintIndex).Text = "") And
                    chkEmployeePercentage(vintIndex).CheckState = System.Windows.Forms.CheckState.Unchecked And
                    chkEmployerPercentage(vintIndex).CheckState = System.Windows.Forms.CheckState.Unchecked And
                    CDbl(txtEmployeeValue(vintIndex).Text) = 0 And
                    CDbl(txtEmployerValue(vintIndex).Text) = 0) Then

                    rblnNonePension = True
                    Exit Function
                End If
            End If
        End If

        ' AE checks run in order and stop at the first failure. If main was also requested, they
        ' run only when the main slot was not all-default, because that case has already exited.
        If vblnAEPension = True Then
            ' The amounts are compared as text, so a value such as "0" differs from "0.00" and
            ' counts as an amount.
            If (txtAEEmployeeValue.Text <> "0.00" Or txtAEEmployerValue.Text <> "0.00") And
                cboAEFundName.Text = "(None)" Then
                strWarnType = "You must select a Pension Fund"
                DisplayWarningMessage(strWarnType)
                Return False
            ElseIf (txtAEEmployeeValue.Text = "(None)" And txtAEEmployerValue.Text = "(None)") And
                (cboAEFundName.Text <> "(None)") Then
                strWarnType = "You must enter an Employer or Employee amount"
                DisplayWarningMessage(strWarnType)
                Return False
            ElseIf txtAEEmployeeValue.Text = "(None)" And txtAEEmployerValue.Text = "(None)" And
                txtEmployeeAVCValue.Text = "(None)" And (cboAEFundName.Text <> "(None)") Then
                strWarnType = "You must enter an Employer or Employee amount or a Employee AVC Amount"
                DisplayWarningMessage(strWarnType)
                Return False
            ElseIf (cboAEFundName.Text = cboFundName(0).Text Or
                    cboAEFundName.Text = cboFundName(1).Text) And cboAEFundName.Text <> "(None)" Then
                ' strWarning is "a Main" only when vblnMainPensionFund was True. Otherwise it is
                ' empty here.
                strWarnType = "Pension Fund has already been selected as " & strWarning & " Pension"
                DisplayWarningMessage(strWarnType)
                Return False
            ElseIf chkDBTransitionalPeriod.Checked = True And cboAEFundName.Text = "(None)" Then
                strWarnType = "if Use DB Transitional Period is ticked you must select a pension fund"
                DisplayWarningMessage(strWarnType)
                Return False
            End If
        Else
            ' vintIndex is 0 for the main slot or 1 for the additional slot, as set above.
            If cboFundName(vintIndex).Text = "(None)" Or cboSchemeType(vintIndex).Text = "(None)" Then
                strWarnType = "You must select " & strWarning & " Pension Fund and Scheme"
                DisplayWarningMessage(strWarnType)
                Return False
            ElseIf CDbl(txtEmployeeValue(vintIndex).Text) = 0 And CDbl(txtEmployerValue(vintIndex).Text) = 0 Then
                strWarnType = "You must enter an Employer or Employee amount"
                DisplayWarningMessage(strWarnType)
                Return False
            ElseIf (cboAEFundName.Text = cboFundName(vintIndex).Text And cboFundName(vintIndex).Text <> "(None)") Then
                strWarnType = strWarning & " Pension Fund has already been selected as an AE Pension"
                DisplayWarningMessage(strWarnType)
                Return False
            End If
        End If

        Exit Function

' Errors raised in this project carry the source NORSAVEL, compared case-insensitively. Only those
' get the method name as source before re-raising, and other sources pass through unchanged.
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.MainValidatePensionControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True when the collection held at least one item and False when it was empty. Removed
    ''' items whose key is not -1 are appended to rcolDeletedPensionPK.
    ''' </summary>
    Private Function RemoveNoneEmployeePensions(ByRef rcolEmployeePensionFunds As clsEmployeePensionFunds,
                                                ByRef rcolDeletedPensionPK As Collection) As Boolean

        Dim vblnRemove As Boolean
        Dim vintIndex As Integer
        Dim vintLUPensionNoneKey As Integer
        Dim vblnMainPensionValid As Boolean = True
        Dim vblnAdditionalPensionValid As Boolean = True
        Dim vblnAEPensionValid As Boolean = True

        On Error GoTo ErrLabel

        Dim vblnRC As Boolean = False
        Dim venumLUPensionSchemeTypes As New clsLUPensionSchemeTypes
        Dim venumLUPensionSchemeTypeRules As New clsLUPensionSchemeTypes
        Dim vclsEmployeePensionFund As clsEmployeePensionFund

        ' Loads the pension scheme type lookups and resolves the key of the "(None)" scheme type.
        SelectLUPensionSchemeTypeRecords(venumLUPensionSchemeTypes, venumLUPensionSchemeTypeRules)
        IdentifyLUPensionSchemeRecord("(None)", venumLUPensionSchemeTypes, vintLUPensionNoneKey)

        ' Callers may pass Nothing, so a Collection is created to let the Add calls below succeed.
        If rcolDeletedPensionPK Is Nothing Then
            rcolDeletedPensionPK = New Collection
        End If

        If cboAEFundName.Text = "(None)" Then
            vblnAEPensionValid = False
        End If

        ' Validity comes from the form, not from the objects. The main and additional slots need
        ' both fund and scheme, while the AE slot only needs a fund.
        If cboFundName(0).Text = "(None)" Or cboSchemeType(0).Text = "(None)" Then
            vblnMainPensionValid = False
        End If

        If cboFundName(1).Text = "(None)" Or cboSchemeType(1).Text = "(None)" Then
            vblnAdditionalPensionValid = False
        End If

        ' vintIndex tracks the 1-based position of the current item and is decremented after each
        ' removal. For example, with [Main, AE, Additional] and main invalid, Main sits at 1 and
        ' is removed, so vintIndex drops to 0 and AE is then found at 1.
        For Each vclsEmployeePensionFund In rcolEmployeePensionFunds.CollectionObj
            With vclsEmployeePensionFund
                vintIndex = vintIndex + 1

                ' Each object is judged by its flags: MainPension first, then AEPension, and
                ' otherwise it counts as additional. An object flagged as both main and AE is
                ' judged as main.
                If .MainPension And Not vblnMainPensionValid Then
                    vblnRemove = True
                ElseIf .AEPension And Not vblnAEPensionValid Then
                    vblnRemove = True
                ElseIf Not .AEPension And Not .MainPension And Not vblnAdditionalPensionValid Then
                    vblnRemove = True
                End If

                If vblnRemove And vintIndex <= rcolEmployeePensionFunds.Count Then
                    rcolEmployeePensionFunds.Remove(vintIndex)
                    vintIndex = vintIndex - 1
                    ' A key of -1 is not queued, so only other keys reach DeletePensions.
                    If vclsEmployeePensionFund.PKEmployeePensionFund <> -1 Then
                        rcolDeletedPensionPK.Add(vclsEmployeePensionFund.PKEmployeePensionFund)
                    End If
                End If

                ' The flag is reset each pass so that one removal does not carry over to the next
                ' item.
                vblnRemove = False
                vblnRC = True
            End With
        Next vclsEmployeePensionFund

        vintIndex = 0

        RemoveNoneEmployeePensions = vblnRC
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.RemoveNoneEmployeePensions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' For each queued key, selects the stored record, deletes it and writes a DELETE audit, then
    ''' empties the key collection.
    ''' </summary>
    Private Function DeletePensions(ByRef rcolDeletedPensionPK As Collection) As Boolean

        Dim vblnFound As Boolean
        Dim venuEmployeePensionFunds As New clsEmployeePensionFunds
        Dim vintIndex As Integer
        Dim vintIndex2 As Integer
        Dim vclsDeletePensionFundItem As clsEmployeePensionFund

        On Error GoTo ErrLabel

        'Set enumerator to first element
        vintIndex = 1
        'Loop while enumerator less than select enumerator count
        With rcolDeletedPensionPK
            ' Collection indexes start at 1. Each key selects its record into
            ' venuEmployeePensionFunds, and the first item of the result is used.
            For vintIndex = vintIndex To .Count
                'Assign the enumerator to the colEmployeePensionFunds element
                vintIndex2 = .Item(vintIndex)
                'Select the record

                'Set vblnFound to Tortetec.Select
                vblnFound = gobjVELRERIX.TorteTecSelectEntity("EmployeePensionFund",
                                                       vintIndex2, venuEmployeePensionFunds)

                'If vblnFound then call TorteTec.Delete
                If vblnFound = True Then
                    'tortetec.delete
                    vclsDeletePensionFundItem = venuEmployeePensionFunds.Item(1)
                    ' The key is written back onto the item before the delete. The audit is
                    ' written whenever the select found the record, whatever the delete returns.
                    With vclsDeletePensionFundItem
                        .PKEmployeePensionFund = vintIndex2
                        vblnFound = gobjVELRERIX.TorteTecDeleteEntity("EmployeePensionFund", vclsDeletePensionFundItem)

                        'Call write audit
                        WriteAuditPension(gobjGlobalData.CurrentCompany, mobjEmployee, vclsDeletePensionFundItem, "DELETE")
                    End With
                End If

            Next vintIndex
        End With

        ' Items are removed from the last index down, so each index still exists when removed. The
        ' caller's collection is left empty.
        vintIndex = rcolDeletedPensionPK.Count
        For vintIndex = vintIndex To 1 Step -1
            rcolDeletedPensionPK.Remove(vintIndex)

        Next vintIndex

ExitFunction:
        ' The result reflects only the last key's select or delete, and an empty key list gives
        ' False.
        DeletePensions = vblnFound
        vclsDeletePensionFundItem = Nothing
        venuEmployeePensionFunds = Nothing
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.DeletePensions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Sets each AEO field to display-only or editable from the employee's LastPayStatus, and
    ''' returns True unless an error is re-raised.
    ''' </summary>
    Private Function EnableAEOControlsByPayStatus() As Boolean

        On Error GoTo ErrLabel

        'ALL EXISTING AEOs SHOULD NOT HAVE ANY FIELDS AMENDED

        If (gobjGlobalData.CurrentEmployee.LastPayStatus = 2 Or gobjGlobalData.CurrentEmployee.LastPayStatus = 1) And
            CDbl(txtAEOStartingAmount.Text) > 0 Then

            ' This branch runs when LastPayStatus is 1 or 2 and the starting amount is above zero.
            ' It sets all seven fields to display-only, and any other case makes them editable.
            ShowControlColourTextBox(txtAEOStartingAmount, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtAEOAmount, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtProtectedEarnings, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourcbo(cboOrderType, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(mecAEOStartDate, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(chkApplyAdminCharge, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(mecFinishDate, qgControlTypeEnum.qgControlTypedisplay)
        Else
            ShowControlColourTextBox(txtAEOStartingAmount, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtAEOAmount, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtProtectedEarnings, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourcbo(cboOrderType, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(mecAEOStartDate, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkApplyAdminCharge, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(mecFinishDate, qgControlTypeEnum.qgControlTypeEdit)
        End If

        'Disable the Balance control
        If gobjGlobalData.CurrentEmployee.LastPayStatus = 0 Then
            ' Only LastPayStatus 0 keeps the balance editable.
            ShowControlColourTextBox(txtAEOBalance, qgControlTypeEnum.qgControlTypeEdit)
        Else
            ' This runs after the block above, so the starting amount ends up display-only for any
            ' LastPayStatus other than 0. For example, status 3 with a starting amount of 0 first
            ' makes it editable, and this line then switches it back.
            ShowControlColourTextBox(txtAEOBalance, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtAEOStartingAmount, qgControlTypeEnum.qgControlTypedisplay)
        End If

ExitFunction:
        EnableAEOControlsByPayStatus = True
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableAEOControlsByPayStatus"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' For the listed order types, fills the pay frequency control from the current employee's own
    ''' pay frequency. The result is always True unless an error is re-raised.
    ''' </summary>
    Private Function PopulatePayFrequencybyOrderType(ByVal vstrOrderType As String,
                                                     ByRef vcboPayFrequency As Control) As Boolean

        Dim vcolLUPayFrequencys As clsLUPayFrequencys
        Dim vblnRC As Boolean

        On Error GoTo ErrLabel

        ' The match is on the full display text of the order type, so any other wording falls to
        ' Case Else.
        Select Case vstrOrderType
            Case "CCAEO - Community Charge AEO",
                "CTAEO - Council Tax AEO",
                "SEA - Scottish Earnings Arrestment Order",
                "SCAO - Scottish Conjoined Arrestment Order",
                "SCMA - Scottish Current Maintenance Arrestment Order",
                "FAEO - Magistrates Courts Fines",
                "DEA - Percentage",
                "DEA - Higher Rate Percentage"

                vcolLUPayFrequencys = New clsLUPayFrequencys

                ' Looks up the employee's FKLUPayFrequency and copies the PayFrequency of the
                ' first returned item into the control's Text. A failed lookup leaves the control
                ' unchanged.
                vblnRC = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency",
                                                          gobjGlobalData.CurrentEmployee.FKLUPayFrequency,
                                                          vcolLUPayFrequencys)

                If vblnRC = True Then
                    With vcolLUPayFrequencys
                        vcboPayFrequency.Text = .Item(1).PayFrequency
                    End With
                End If

            ' Other order types leave the pay frequency control as it was.
            Case Else

        End Select

ExitFunction:
        PopulatePayFrequencybyOrderType = True
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulatePayFrequencybyOrderType"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
