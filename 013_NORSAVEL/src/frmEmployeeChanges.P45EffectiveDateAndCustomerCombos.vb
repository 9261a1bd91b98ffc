' Form logic for the employee changes screen that covers previous-employment P45 figures, the
' effective date of a pay change, and the customer and billing-rate combos. Most methods read or
' write records through the shared gobjVELRERIX data layer. They identify the employee either by a
' passed key or by gobjGlobalData.CurrentEmployee, and they read values straight from form
' controls. SetEffectiveDate either fills the effective-date text box itself or calls
' PopulateEffectiveDate to build the effective-date combo, depending on ModificationMode,
' ModificationModePayRate and the selected pay frequency. Each method traps errors with On Error
' GoTo, relabels errors whose source is NORSAVEL with its own form and method name, and raises
' them again to the caller.
Imports VELRERIX

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Update latest PAYE Record with MP14 details if dirty
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function P45DetailsIntoPayRecord(ByVal vlngFKEmployee As Integer) As Boolean

        Dim lblnResult As Boolean
        Dim lblnOK As Boolean

        Dim lcolPreviousEmployments As New clsPreviousEmployments

        On Error GoTo ErrLabel

        lblnResult = True
        lblnOK = True

        'do not save previous employent details if the p45 info is pre the tax year
        If IsDate(mecPrevLeaveDate.Text) And mecPrevLeaveDate.Text <> DateEmpty() Then
            ' The flag only drops to False when the leave-date box holds a real date other than
            ' the DateEmpty marker and that date lies outside mstrCurrentTaxYear. A blank or
            ' unparseable box keeps it True, so the Pay record is still brought into line.
            If Not IsDateWithinTaxYear(mstrCurrentTaxYear, CDate(mecPrevLeaveDate.Text)) Then lblnOK = False
        End If

        ' Nothing is written unless DirtyP45 is set, and in that case the function returns True.
        If DirtyP45 Then
            If Not lblnOK Then
                ' When the leave date is outside the tax year, only the gross pay and tax on the
                ' first previous-employment record of the current employee are refreshed, and the
                ' Pay record is left alone. CDbl raises on non-numeric text, which sends control
                ' to ErrLabel.
                If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), lcolPreviousEmployments, "") Then
                    lcolPreviousEmployments.Item(1).P45GP = CDbl(txtP45GrossPay.Text)
                    lcolPreviousEmployments.Item(1).P45Tax = CDbl(txtP45TaxPaid.Text)
                    ' This result replaces the initial True, so a failed update makes the function
                    ' return False.
                    lblnResult = gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", lcolPreviousEmployments.Item(1))
                End If
            Else
                'make pay record and previous employment record consistent, this allows the validity of the dates to remain
                If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), lcolPreviousEmployments, "") Then
                    lcolPreviousEmployments.Item(1).P45GP = CDbl(txtP45GrossPay.Text)
                    lcolPreviousEmployments.Item(1).P45Tax = CDbl(txtP45TaxPaid.Text)
                    lblnResult = gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", lcolPreviousEmployments.Item(1))
                End If

                'update pay record to keep it consistent with previous employment record 
                Dim lcolBusinessFunctions As New clsEmployeeBFs
                ' The Pay record is only touched when the employee has at least one EmployeeBF
                ' record and exactly one Pay record. With zero or several pays, the P45 figures
                ' live only on the previous-employment record. This branch keys on vlngFKEmployee,
                ' while the previous-employment lookup above uses the current employee's key.
                If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeBF", "Employee", vlngFKEmployee, lcolBusinessFunctions, "") Then
                    If lcolBusinessFunctions.Count > 0 Then
                        Dim lcolPays As New clsPays
                        If gobjVELRERIX.TorteTecSelectEntityByFK("Pay", "Employee", vlngFKEmployee, lcolPays, "") Then
                            If lcolPays.Count = 1 Then
                                With lcolPays.Item(1)
                                    .P45GP = CDbl(txtP45GrossPay.Text)
                                    .P45Tax = CDbl(txtP45TaxPaid.Text)
                                End With
                                ' A failed Pay update forces False, but a successful one does not
                                ' undo a False already set by the previous-employment update.
                                If Not gobjVELRERIX.TorteTecUpdateEntity("Pay", lcolPays.Item(1)) Then lblnResult = False
                            End If
                        End If
                    End If
                End If
            End If
        End If

        P45DetailsIntoPayRecord = lblnResult

        Exit Function
ErrLabel:
        With Err()
            ' Errors whose Source is NORSAVEL, in any letter case, get this method's qualified
            ' name so the caller can tell where they arose; errors from other sources keep their
            ' own. Raise passes the error on to the caller instead of returning a result.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.P45DetailsIntoPayRecord"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Function to see if any Pay records are attached to a PayTaxCredit . if there are NO then delete is OK
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function DoPayRecordsExistForTaxCredit(ByVal vlngPKTaxCredit As Integer) As Boolean

        On Error GoTo ErrLabel

        DoPayRecordsExistForTaxCredit = False

        Dim lcolPayTaxCredits As New clsPayTaxCredits
        If gobjVELRERIX.TorteTecSelectEntityByFK("PayTaxCredit", "TaxCredit", vlngPKTaxCredit, lcolPayTaxCredits, "") Then
            ' The result is True as soon as one PayTaxCredit row references the tax credit. False
            ' means no row refers to it, or the select failed.
            If lcolPayTaxCredits.Count > 0 Then DoPayRecordsExistForTaxCredit = True
        End If

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.DoPayRecordsExistForTaxCredit"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    Private Function EfileP453() As Boolean

        On Error GoTo ErrLabel

        Dim lblnOK As Boolean
        lblnOK = True

        Dim lstrMessage As String
        lstrMessage = ""

        ' Need to check there is a p45 record to process his return
        Dim lcolPreviousEmployments As New clsPreviousEmployments

        ' Only the first previous-employment record of the current employee is checked.
        If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), lcolPreviousEmployments, "") Then

            With lcolPreviousEmployments.Item(1)

                ' Every check runs even after one fails. Each failure clears lblnOK, and the
                ' message shown comes from the last check that wrote lstrMessage.
                If Len(.TaxRef) = 0 Then
                    lstrMessage = "You must enter a Tax Reference"
                    lblnOK = False
                End If

                ' A LastPayPeriod of 0 or -1 is filled from cboLastPayPeriod and saved at once,
                ' even if a later check fails. CInt raises if the combo text is not a number.
                If lcolPreviousEmployments.Item(1).LastPayPeriod = 0 Or _
                    lcolPreviousEmployments.Item(1).LastPayPeriod = -1 Then
                    lcolPreviousEmployments.Item(1).LastPayPeriod = CInt(cboLastPayPeriod.Text)
                    ' update the record with the last pay period
                    If Not gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", lcolPreviousEmployments.Item(1)) Then lblnOK = False
                End If

                ' check valid taxrefficenumstring
                ' get the tax district
                Dim lcolTaxDistricts As New clsTaxDistricts
                ' The office number is validated against the TaxDistrict record named by
                ' FKTaxDistrict. If that record cannot be selected, the check is skipped.
                If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", lcolPreviousEmployments.Item(1).FKTaxDistrict, lcolTaxDistricts) Then
                    If gobjVELRERIX.ValidateTaxRefOfficeNumber(lcolTaxDistricts.Item(1).TaxDistrict, _
                                                                 lstrMessage) = False Then lblnOK = False
                End If
                ' Date left not entered on last screen maybe the data has not been updated or user changed P45 record to salaried and db trigger did not work 
                If .DateLeft = DateNotDefined() Then
                    lstrMessage = "You must enter a date left previous employment."
                    lblnOK = False
                End If

            End With

            If lblnOK Then
                ' FBIType is set on the shared global data before frmEFile is shown. The dialog is
                ' modal, so this method waits until it closes.
                gobjGlobalData.FBIType = qgFBIType.qgFBIP453
                Dim lfrm As New frmEFile
                lfrm.ShowDialog()
                lfrm = Nothing
            Else
                DisplayInformationMessage(lstrMessage)
            End If
        Else
            DisplayInformationMessage("There is no previous employment data for this employee.")
        End If

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                ' Errors from this method carry the source frmEmployeeChanges.Efile rather than
                ' the method's own name.
                .Source = "frmEmployeeChanges.Efile"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Enable p45 and p46 frame controls if there are no pay records attached
    ''' Setting done in SetButtonedFormStyle
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function EnableP45P46() As Boolean

        On Error GoTo ErrLabel

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.EnableP45P46"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' show the pro rata button for a monthly variable rate employe that has not yet been paid and whose joining date is not within the current tax year
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function ShowProRataControls() As Boolean

        On Error GoTo ErrLabel

        Dim lblnVisible As Boolean
        Dim lstrPayFreq As String

        Dim lcolLUPayFrequencys As New clsLUPayFrequencys
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(gobjGlobalData.CurrentEmployee.FKLUPayFrequency), lcolLUPayFrequencys) Then
            lstrPayFreq = lcolLUPayFrequencys.Item(1).PayFrequency
        End If

        ' The button is only considered for a salaried employee with Monthly chosen in the combo;
        ' in every other case it is hidden.
        If cboPayFrequency.Text = "Monthly" And gobjGlobalData.CurrentEmployee.Salaried = True Then
            ' The button becomes visible when the join date is unparseable, falls within
            ' mstrCurrentTaxYear, or equals the text of the fixed date formatted dd/MM/yyyy. The
            ' DateNotDefined check after this block also shows it.
            If IsDate(gobjGlobalData.CurrentEmployee.JoinDate) = False Then
                lblnVisible = True
            Else
                If IsDateWithinTaxYear(mstrCurrentTaxYear, gobjGlobalData.CurrentEmployee.JoinDate) = True Then
                    lblnVisible = True
                Else
                    If gobjGlobalData.CurrentEmployee.JoinDate = FormatString(#1/1/1800#, "dd/MM/yyyy") Then
                        lblnVisible = True
                    Else
                        lblnVisible = False
                    End If
                End If
            End If

            If gobjGlobalData.CurrentEmployee.JoinDate = DateNotDefined() Then 'A new employee
                lblnVisible = True
            End If

            ' Paid is tested last, so it always hides the button. For example, a salaried monthly
            ' employee who joined this tax year sees the button until Paid becomes True, while one
            ' who joined in an earlier tax year does not see it.
            If gobjGlobalData.CurrentEmployee.Paid Then lblnVisible = False

            If lblnVisible Then
                cmdProRata.Visible = True
            Else
                cmdProRata.Visible = False
            End If
        Else
            cmdProRata.Visible = False
        End If

        ' The function returns True whenever no error is raised.
        ShowProRataControls = True

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ShowProRataControls"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Return the latest pay period processed 
    ''' </summary>
    ''' <param name="rlngCurrentPeriod">Pay period Number</param>
    ''' <returns>Boolean</returns>
    Private Function ReturnLatestPayPeriod(ByRef rlngCurrentPeriod As Integer, ByRef rlngFKLUPayFrequency As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim lcolPays As New clsPays
        Dim lobjPay As clsPay

        ' rlngCurrentPeriod is both input and output, and the caller's value acts as the floor.
        If gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), lcolPays) Then
            For Each lobjPay In lcolPays.CollectionObj
                ' Only pays with PayStatus 3 count. A strictly larger TaxWM replaces the current
                ' best and brings its pay frequency with it. For example, starting from 0,
                ' status-3 pays with TaxWM 4, 9 and 9 give 9 and the frequency of the first pay
                ' with 9. If no pay beats the floor, both ByRef values are left untouched.
                If lobjPay.PayStatus = 3 Then
                    If lobjPay.TaxWM > rlngCurrentPeriod Then
                        rlngCurrentPeriod = CInt(lobjPay.TaxWM)
                        rlngFKLUPayFrequency = CInt(lobjPay.FKLUPayFrequency)
                    End If
                End If
            Next
        End If

        ReturnLatestPayPeriod = True

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.ReturnLatestPayPeriod"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Set effective date to next pay date available 
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function SetEffectiveDate() As Boolean
        Dim lintNOT As Integer
        On Error GoTo ErrLabel

        ' An unselected frequency combo is forced to its first item so the cast below has an item
        ' to read. An empty combo raises here.
        If cboPayFrequency.SelectedIndex = -1 Then cboPayFrequency.SelectedIndex = 0

        Dim ldi As DataItem
        ldi = CType(cboPayFrequency.Items(cboPayFrequency.SelectedIndex), DataItem)

        Dim lintCompanyOpt As Long

        ' The combo-build path is taken only when the chosen frequency's ID differs from the
        ' employee's stored FKLUPayFrequency while a new pay rate is being added to an existing
        ' employee. Every other case falls to the Else, including the same modes with an unchanged
        ' frequency.
        If CDbl(ldi.ID) <> gobjGlobalData.CurrentEmployee.FKLUPayFrequency And _
            ModificationModePayRate = qgModificationModeEnum.qgModificationModeInsert And _
            ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then 'Pay frequencies have changed
            EffectiveDateCbo = True
            PopulateEffectiveDate()
        Else
            ' For a new employee, the company's EffectiveDateOption decides how the date is
            ' filled. A value outside 0 to 2 leaves the text box as it is.
            If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
                lintCompanyOpt = gobjGlobalData.CurrentCompany.EffectiveDateOption

                If lintCompanyOpt >= 0 And lintCompanyOpt <= 2 Then

                    Select Case lintCompanyOpt

                        Case 2

                            '*** 30/09/98 this case the effective date can be the day before the first of the next pay

                            Select Case cboPayFrequency.Text.ToUpper
                                ' lintNOT is passed with the upper-cased frequency to
                                ' ReturnStartOfPayPeriod. It is 2 for 2-WEEKLY, 4 for 4-WEEKLY and
                                ' 1 for the other listed frequencies; frequency text not in the
                                ' list leaves it at 0.
                                Case "WEEKLY"
                                    lintNOT = 1
                                Case "2-WEEKLY"
                                    lintNOT = 2
                                Case "4-WEEKLY"
                                    lintNOT = 4
                                Case "MONTHLY"
                                    lintNOT = 1
                                Case "QUARTERLY"
                                    lintNOT = 1
                                Case "HALF-YEARLY"
                                    lintNOT = 1
                                Case "ANNUAL"
                                    lintNOT = 1
                            End Select

                            mecEffectiveDate.Text = FormatString(ReturnStartOfPayPeriod(cboPayFrequency.Text.ToUpper, lintNOT), DateFormat)

                        Case 1

                            With gobjGlobalData.CurrentEmployee
                                ' A join date earlier than the fixed cutoff gives an effective
                                ' date 31 days before a fixed date. Otherwise the text of the
                                ' date-joined box is reformatted and used.
                                If CDate2Julian(.JoinDate) < CDate2Julian(#1/1/1901#) Then
                                    'Bug (Ticket) 1825
                                    mecEffectiveDate.Text = FormatString(DateAdd(DateInterval.Day, -31, CDate("06/04/2017")), DateFormat)
                                Else
                                    mecEffectiveDate.Text = FormatString(mecDateJoined.Text, DateFormat)
                                End If
                            End With


                        Case 0 ' 10-11-98

                            mecEffectiveDate.Text = FormatString(ReturnDayBeforeFirstPayPeriod(cboPayFrequency.Text), DateFormat)

                    End Select

                End If

            Else

                ' An existing employee without a pay-frequency change gets the date from
                ' ReturnEffectiveDate. The combo flag is then cleared and the pay history controls
                ' are enabled for editing.
                mecEffectiveDate.Text = FormatString(ReturnEffectiveDate(cboPayFrequency.Text), DateFormat)

                EffectiveDateCbo = False
                EnablePayHistoryControls(qgFormStateEnum.qgFormStateModification)

            End If
        End If

        SetEffectiveDate = True

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.SetEffectiveDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Populate the prodAutoEffectiveDate Combo
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <history>
    '''     07/09/1999 :      Calls functions to setup effective date combo box.
    ''' </history>
    Private Function PopulateEffectiveDate() As Boolean

        On Error GoTo ErrLabel

        Dim lstrCurPayF As String
        Dim lstrSelPayF As String

        lstrCurPayF = ""
        lstrSelPayF = ""

        ' The pay history controls are enabled before the combo is built.
        EnablePayHistoryControls(qgFormStateEnum.qgFormStateModification)

        Dim lcolLUPayFrequencys As New clsLUPayFrequencys
        Dim ldi As DataItem

        ' lstrCurPayF comes from the frequency selected in the combo, and lstrSelPayF from the
        ' employee's stored frequency. SelectedIndex must already be valid here; SetEffectiveDate
        ' ensures this before its call.
        ldi = CType(cboPayFrequency.Items(cboPayFrequency.SelectedIndex), DataItem)
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(ldi.ID), lcolLUPayFrequencys) Then
            lstrCurPayF = lcolLUPayFrequencys.Item(1).PayFrequency
        End If

        'Retrieve the curr pay frequency
        lcolLUPayFrequencys = New clsLUPayFrequencys
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(gobjGlobalData.CurrentEmployee.FKLUPayFrequency), lcolLUPayFrequencys) Then
            lstrSelPayF = lcolLUPayFrequencys.Item(1).PayFrequency
        End If

        ' If either frequency is Monthly or longer, the Monthly layout is used. Otherwise the
        ' longest of 4-weekly, 2-weekly and Weekly found in either one wins; for example, combo
        ' Weekly with employee 2-weekly gives 2-weekly. Only the exact strings shown match, so a
        ' frequency matching none of them builds nothing.
        If lstrCurPayF = "Annual" Or lstrSelPayF = "Annual" Or _
            lstrCurPayF = "Half-Yearly" Or lstrSelPayF = "Half-Yearly" Or _
            lstrCurPayF = "Quarterly" Or lstrSelPayF = "Quarterly" Or _
            lstrCurPayF = "Monthly" Or lstrSelPayF = "Monthly" Then

            PopEffectivedateCbo("Monthly")

        ElseIf lstrCurPayF = "4-weekly" Or lstrSelPayF = "4-weekly" Then

            PopEffectivedateCbo("4-weekly")

        ElseIf lstrCurPayF = "2-weekly" Or lstrSelPayF = "2-weekly" Then

            PopEffectivedateCbo("2-weekly")

        ElseIf lstrCurPayF = "Weekly" Or lstrSelPayF = "Weekly" Then

            PopEffectivedateCbo("Weekly")

        End If

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateEffectiveDate"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Populates the CustomerCode combo from the DB records.
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function PopulateCustomerCombo() As Boolean

        On Error GoTo ErrLabel

        Dim llngSaveCursor As System.Windows.Forms.Cursor
        Dim lblnResultCustomer As Boolean
        Dim lcolCustomers As clsCustomers
        Dim lobjCustomer As clsCustomer

        ' The current cursor is saved and a wait cursor is shown during the load. The saved cursor
        ' is put back after the combo is filled.
        llngSaveCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lcolCustomers = New clsCustomers
        lblnResultCustomer = gobjVELRERIX.TorteTecSelectEntities("Customer", clsQTACBL.TorteTecFieldSelectionEnum.qgLngAllFields, lcolCustomers, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgSortOrderNone)

        'Bug Id 13710
        If lcolCustomers.Count > 0 Then
            With cboCustomerCode
                .Items.Clear()
                For Each lobjCustomer In lcolCustomers.CollectionObj
                    .Items.Add(New DataItem(CStr(lobjCustomer.PKCustomer), lobjCustomer.CustomerCode))
                Next
                .SelectedIndex = 0
            End With
        Else
            cboCustomerCode.Items.Clear()
            DisplayInformationMessage("Couldn't obtain list of Customer Codes")
        End If

        System.Windows.Forms.Cursor.Current = llngSaveCursor

        lobjCustomer = Nothing
        lcolCustomers = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateCustomerCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Populates the BillingRateCode combo based on the Customer.
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function PopulateBillingRateCode(ByVal vlngPKCustomer As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim llngSaveCursor As System.Windows.Forms.Cursor
        Dim lblnResultCustomer As Boolean
        Dim lcolBillingRates As clsBillingRates
        Dim lobjBillingRate As clsBillingRate

        llngSaveCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lcolBillingRates = New clsBillingRates
        ' Only billing rates linked by foreign key to vlngPKCustomer are loaded, so the list
        ' reflects one customer at a time.
        lblnResultCustomer = gobjVELRERIX.TorteTecSelectEntityByFK("BillingRate", "Customer", vlngPKCustomer, lcolBillingRates, "")

        'Bug Id 13710
        If lcolBillingRates.Count > 0 Then
            With cboBillingRateCode
                .Items.Clear()
                For Each lobjBillingRate In lcolBillingRates.CollectionObj
                    .Items.Add(New DataItem(CStr(lobjBillingRate.PKBillingRate), lobjBillingRate.RateCode))
                Next
                .SelectedIndex = 0
            End With
        Else
            cboBillingRateCode.Items.Clear()
            DisplayInformationMessage("Couldn't obtain list of BillingRate Codes")
        End If

        System.Windows.Forms.Cursor.Current = llngSaveCursor

        lobjBillingRate = Nothing
        lcolBillingRates = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateBillingRateCode"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function PopulateCurrentCustomerCode(ByVal vlngPKCustomer As Integer) As String
        Dim lblnResultCustomer As Boolean
        Dim lcolCustomers As clsCustomers
        Dim lobjCustomer As clsCustomer
        Dim lstrRetVal As String = ""

        On Error GoTo ErrLabel

        lcolCustomers = New clsCustomers

        ' The code is found by loading every customer and scanning for the matching key, stopping
        ' at the first match. An unknown key or a failed select returns an empty string.
        If gobjVELRERIX.TorteTecSelectEntities("Customer", clsQTACBL.TorteTecFieldSelectionEnum.qgLngAllFields, lcolCustomers, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgSortOrderNone) Then
            For Each lobjCustomer In lcolCustomers.CollectionObj
                If lobjCustomer.PKCustomer = vlngPKCustomer Then lstrRetVal = lobjCustomer.CustomerCode : Exit For
            Next
        End If
        lobjCustomer = Nothing

        lblnResultCustomer = True
        Return lstrRetVal

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateCurrentCustomerCode"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
