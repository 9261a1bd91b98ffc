Option Explicit On

Imports VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum
Imports VELRERIX.TALMEVIKConnectionClass
Imports VELRERIX.clsPay
Imports VELRERIX.QPayEnums
Imports GalneRen.Payroll.Enums

Friend Class frmBackProcessing
    Inherits System.Windows.Forms.Form
    Const mstr_MODULE_NAME As String = "frmBackProcessing"
    Const mbln_DEBUG_MODE As Boolean = False

    ' Outcome of the search for the period to back-process to.
    Private Enum qgBackProcessStatus
        ''' <summary>
        ''' Each employee in the company loop starts at this value, and a value still at qgNone
        ''' after the pay scan means no usable pay was seen, so the employee is only counted as not
        ''' back-processed.
        ''' </summary>
        qgNone = 0
        ''' <summary>
        ''' The scan reached a same-frequency pay at or below the target period; that pay becomes
        ''' the back-process point.
        ''' </summary>
        qgPeriodFound = 1
        ''' <summary>
        ''' The scan met a pay on another frequency before finding a usable one, so the employee is
        ''' skipped and written to the anomaly report.
        ''' </summary>
        qgPayFrequencyChanged = 2
        ''' <summary>
        ''' Only same-frequency pays later than the target exist; the earliest of them is used and
        ''' the employee is handled as a first-period back-process.
        ''' </summary>
        qgBackProcessToBeforeSelectedPeriod = 3
    End Enum

    ''' <summary>
    ''' Pays for the employee being worked on. PopulateCombo, BackProcess and BackProcessLeaveClosed
    ''' each replace it with a fresh load instead of reusing what an earlier call left.
    ''' </summary>
    Private mcolPays As VELRERIX.clsPays
    ''' <summary>
    ''' Frequency key of the pay examined in the current PopulateCombo iteration; it only has
    ''' meaning inside that loop.
    ''' </summary>
    Private mlngLastPayFreq As Integer
    ''' <summary>
    ''' One-letter W or M prefix of the frequency of the last pay in the collection, set by
    ''' PopulateCombo. ModificationSave compares it with the prefix of the chosen row to detect a
    ''' frequency change. Company mode never sets it and never compares it.
    ''' </summary>
    Private mstrCurrentPayFreq As String
    ''' <summary>
    ''' Stays False while Initialise fills the combos, so the index change made during setup does
    ''' not trigger cboPayFreq_SelectedIndexChanged to rebuild the period list a second time.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Chooses company-wide or single-employee processing. Initialise, ModificationSave,
    ''' UpdateEmployeeObject and the pay-frequency handler all read it, so the caller must set it
    ''' before the form loads.
    ''' </summary>
    Private mblnBackProcessCompany As Boolean

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    Public Property BackProcessCompany() As Boolean
        Get
            BackProcessCompany = mblnBackProcessCompany
        End Get
        Set(ByVal Value As Boolean)
            mblnBackProcessCompany = Value
        End Set
    End Property


    ''' <summary>
    ''' Any change of selection enables OK, including the row-0 selection the populate routines
    ''' make, so OK becomes usable as soon as a non-empty period list has been built.
    ''' </summary>
    Private Sub cboBackTaxWM_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBackTaxWM.SelectedIndexChanged
        cmdOK.Enabled = True
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' An empty combo text means no period could be listed, for example when an employee has no
        ' created pays. Nothing is processed in that case, and the form closes either way.
        If cboBackTaxWM.Text <> "" Then
            ModificationSave()
        End If
        Me.Close()
    End Sub

    Private Sub frmBackProcessing_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then ShowHelp(Me)
    End Sub

    ''' <summary>
    ''' Load only calls Initialise. Any error that Initialise re-raises ends up here and is shown to
    ''' the user, not passed on, so the form still opens with whatever was filled in before the
    ''' error.
    ''' </summary>
    Private Sub frmBackProcessing_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        Initialise()

        GoTo ExitLabel

ErrLabel:
        With Err()
            ' Errors that still carry the default NORSAVEL source are re-tagged with the routine
            ' name so the message shows where the error happened. Errors already tagged further
            ' down keep their source. Every handler in this form follows the same pattern.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.Form_Load"
            End If
            DisplayErrorMessage(Err)
        End With
ExitLabel:
    End Sub

    ''' <summary>
    ''' Prepares the dialog for the current mode. Populated is forced to False at the start and set
    ''' to True only at the end, so the pay-frequency combo handler cannot rebuild the period list
    ''' part-way through setup. In company mode, the company's most common pay frequency is chosen
    ''' as the default and its periods are listed.
    ''' </summary>
    Private Function Initialise() As Boolean
        Dim strFirstPayWM As String
        Dim strMostPopularPayFrequency As String
        Dim lngPayFreqPKForCompany As Integer

        On Error GoTo ErrLabel

        strFirstPayWM = ""
        strMostPopularPayFrequency = ""

        DisplayFormIcon(Me)

        Me.Populated = False

        ' The Leave Closed box starts from the saved configuration. ModificationSave and
        ' BackProcessEmployeesForCompany read its state at the moment OK is pressed, so the user
        ' can still override it.
        If gobjGlobalData.CurrentConfiguration.LeaveClosed Then
            chkLeaveClosed.CheckState = CheckState.Checked
        Else
            chkLeaveClosed.CheckState = CheckState.Unchecked
        End If

        If Me.BackProcessCompany Then
            txtEmployeeDetails.Text = "Back process all employees in company " & gobjGlobalData.CurrentCompany.CompanyName
        Else
            ' strFirstPayWM is only a text buffer here; it holds the employee's surname and
            ' forenames for the read-only details box.
            strFirstPayWM = "Employee: " & gobjGlobalData.CurrentEmployee.Surname & ", " & gobjGlobalData.CurrentEmployee.Forenames
            ' StaffNo can be Nothing, so it is tested before Trim is called. A blank staff number
            ' adds no second line to the details.
            If gobjGlobalData.CurrentEmployee.StaffNo IsNot Nothing Then
                If gobjGlobalData.CurrentEmployee.StaffNo.Trim <> "" Then
                    strFirstPayWM &= vbNewLine & " Staff No. " & gobjGlobalData.CurrentEmployee.StaffNo.Trim
                End If
            End If
            txtEmployeeDetails.Text = strFirstPayWM
        End If


        If Me.BackProcessCompany Then
            PopulateLUPayFrequencyCombo()
            ' Returns the frequency name, and its lookup key through the ByRef argument. The key
            ' selects the default combo row and sets the period count, and the name gives the W or
            ' M prefix.
            strMostPopularPayFrequency = GetMostPopularPayFrequencyForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), lngPayFreqPKForCompany)
            ' Setting SelectedIndex raises cboPayFreq_SelectedIndexChanged, which does nothing yet
            ' because Populated is still False. The period combo is filled explicitly two lines
            ' below instead.
            cboPayFreq.SelectedIndex = CInt(GetListIndexFromItemDataCbo(cboPayFreq, lngPayFreqPKForCompany))
            lblPayfrequency.Visible = True
            PopulateComboForCompany(lngPayFreqPKForCompany, strMostPopularPayFrequency)
        Else
            PopulateCombo()
        End If
        Me.Populated = True

        GoTo ExitLabel

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.Initialise"
            End If
            ' Re-raised so that frmBackProcessing_Load catches the error and shows it.
            .Raise(Err.Number, .Source, Err.Description)
        End With
ExitLabel:
    End Function

    ''' <summary>
    ''' Loads every pay-frequency lookup row into cboPayFreq, with the key as the item ID and the
    ''' name as the text, and shows the wait cursor while the query runs.
    ''' </summary>
    Private Sub PopulateLUPayFrequencyCombo()
        On Error GoTo ErrLabel
        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim objLUPayFrequency As VELRERIX.clsLUPayFrequency
        Dim vCursor As System.Windows.Forms.Cursor

        vCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
        ' The lookup is requested with all fields selected; only the key and the PayFrequency name
        ' are used to build each item.
        If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionAll, objLUPayFrequencys, False, False) Then
            With cboPayFreq
                .Items.Clear()
                For Each objLUPayFrequency In objLUPayFrequencys.CollectionObj
                    .Items.Add(New DataItem(CStr(objLUPayFrequency.PKLUPayFrequency), objLUPayFrequency.PayFrequency))
                Next
            End With
        Else
            ' If the lookup fails, the existing items are left in place and only a message is
            ' shown. The combo is still made visible on the next step.
            DisplayInformationMessage("Couldn't obtain list of Pay Frequencies")
        End If

        cboPayFreq.Visible = True

        System.Windows.Forms.Cursor.Current = vCursor

        GoTo ExitLabel

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.PopulatePayFrequencyCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
ExitLabel:
    End Sub

    ''' <summary>
    ''' Builds the company period list for one frequency. The frequency name is reduced to a W or M
    ''' prefix, and the highest tax period the company has recorded on that frequency sets how many
    ''' rows there are. Item IDs are plain period numbers rather than pay keys, so
    ''' BackProcessEmployeesForCompany has to search each employee's pays for the matching pay
    ''' itself.
    ''' </summary>
    Private Function PopulateComboForCompany(ByVal vlngFKLUPayFrequency As Integer, ByVal vstrPayFrequency As String) As Boolean
        Dim intItem As Integer
        Dim lngTotalItems As Integer
        Dim strMsg As String
        Dim strFirstChar As String

        On Error GoTo ErrLabel

        ' An empty frequency name makes Substring throw; the handler below tags the error and
        ' re-raises it.
        strFirstChar = UCase(vstrPayFrequency.Substring(0, 1))

        ' Names starting Q, H or A are listed with the monthly prefix M, and names starting 2 or 4
        ' with the weekly prefix W. Any other first character shows a warning and returns with the
        ' combo untouched.
        Select Case strFirstChar
            Case "W", "M"
            Case "Q", "H", "A"
                strFirstChar = "M"
            Case "2", "4"
                strFirstChar = "W"
            Case Else
                strMsg = "The current employee does not have a pay Frequency"
                DisplayWarningMessage(strMsg)
                Exit Function
        End Select

        ' A result of zero or less adds no rows, so nothing gets selected and OK stays as it was.
        lngTotalItems = gobjVELRERIX.TorteTecSelectHighestTaxPeriodForPayFrequency(CInt(gobjGlobalData.CurrentCompany.PKCompany), vlngFKLUPayFrequency)

        cboBackTaxWM.Items.Clear()

        ' Periods are listed highest first, so row 0 is the latest. For 3 on the weekly prefix,
        ' the rows are W3, W2 and W1, with IDs 3, 2 and 1. ReturnPreviousPeriodParams depends on
        ' this descending order to find the preceding period one row down.
        For intItem = lngTotalItems To 1 Step -1
            With cboBackTaxWM
                .Items.Add(New DataItem(CStr(intItem), strFirstChar & intItem))
            End With
        Next


        If cboBackTaxWM.Items.Count > 0 Then
            ' Selecting the top row also enables OK through cboBackTaxWM_SelectedIndexChanged.
            cboBackTaxWM.SelectedIndex = 0
        End If
        GoTo ExitLabel

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.PopulateComboForCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
ExitLabel:
    End Function

    ''' <summary>
    ''' Builds the single-employee period list from the employee's own pays. Each row's ID is the
    ''' pay key, and its text is the W or M prefix followed by the pay's TaxWM, for example M7 for a
    ''' monthly pay at tax month 7.
    ''' </summary>
    Private Function PopulateCombo() As Boolean
        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim objPay As VELRERIX.clsPay
        Dim intItem As Integer
        Dim strMsg As String
        Dim strFirstChar As String
        strFirstChar = ""

        On Error GoTo ErrLabel

        mcolPays = New VELRERIX.clsPays
        ' The pay load decides everything: if it fails, the combo is left empty and OK stays
        ' disabled unless something else enabled it.
        If gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), mcolPays) Then
            ' The collection is filtered before any index is read, so Count, the objPay lookup and
            ' the loop bounds all refer to the pays that remain.
            RemoveColPayItemsByPayFreq(mcolPays)
            objPay = mcolPays.Item(mcolPays.Count)
            ' Walks backwards so the combo is in reverse collection order, matching the descending
            ' layout of the company list that ReturnPreviousPeriodParams expects.
            For intItem = mcolPays.Count To 1 Step -1
                With cboBackTaxWM
                    mlngLastPayFreq = CInt(mcolPays.Item(intItem).FKLUPayFrequency)
                    objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
                    ' The frequency is looked up for each pay, so pays made on different
                    ' frequencies get different prefixes. If a lookup fails, the prefix from the
                    ' previous iteration is reused. On the first iteration the prefix is still
                    ' empty, which leads to the warning below.
                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", mlngLastPayFreq, objLUPayFrequencys) Then
                        strFirstChar = UCase(LeftString(objLUPayFrequencys.Item(1).PayFrequency, 1))
                    End If

                    Select Case strFirstChar
                        Case "W", "M"
                        Case "Q", "H", "A"
                            strFirstChar = "M"
                        Case "2", "4"
                            strFirstChar = "W"
                        Case Else
                            strMsg = "The current employee does not have a pay Frequency"
                            DisplayWarningMessage(strMsg)
                            ' Exiting here keeps any rows already added but skips the row-0
                            ' selection at the end of the routine.
                            Exit Function
                    End Select

                    ' Only the first iteration, which handles the last pay in the collection, sets
                    ' the current-frequency prefix that ModificationSave compares against.
                    If intItem = mcolPays.Count Then
                        mstrCurrentPayFreq = strFirstChar
                    End If

                    ' Pays already marked not created are left out, so they can never be chosen as
                    ' a back-process point.
                    If mcolPays.Item(intItem).PayStatus <> qgPayStatus.qgPayStatusNotcreated Then
                        .Items.Add(New DataItem(CStr(mcolPays.Item(intItem).PKPay), strFirstChar & mcolPays.Item(intItem).TaxWM))
                    End If
                End With
            Next

            If cboBackTaxWM.Items.Count > 0 Then
                cboBackTaxWM.SelectedIndex = 0
            End If
        End If

        GoTo ExitLabel

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.PopulateCombo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
ExitLabel:
    End Function

    ''' <summary>
    ''' Rolls one employee back while keeping the pay vlngPKPay closed. The employee's period
    ''' counters are set to that pay's TaxWM, or to 0 when vblnFirstPeriod is set, and every later
    ''' pay is marked not created. Loan, AEO, holiday and pension balances are rewound to their
    ''' state after the kept pay. Unlike BackProcess, nothing is inserted. vintPayPeriod is used
    ''' only to find the monthly CIS return for subcontractors.
    ''' </summary>
    Public Function BackProcessLeaveClosed(ByVal vlngPKPay As Integer, ByVal vlngPKEmployee As Integer, ByVal vblnFirstPeriod As Boolean, ByVal vblnPayFreqChanged As Boolean, ByRef robjEmployee As VELRERIX.clsEmployee, ByVal vintPayPeriod As Integer)
        Dim objPay As VELRERIX.clsPay
        Dim objEmployeeAEO As VELRERIX.clsEmployeeAEO
        Dim objEmployeeAdjustments As VELRERIX.clsEmployeeAEOs
        Dim objPayAEO As VELRERIX.clsPayAEO
        Dim objPayAEOs As VELRERIX.clsPayAEOs
        Dim objEmployeeBFs As VELRERIX.clsEmployeeBFs
        Dim objEmployeeEOYTotals As VELRERIX.clsEoytotals
        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim objPayHolidays As VELRERIX.clsPayHolidays
        Dim lngHighestTaxWm As Integer
        Dim lngHighestTaxWmPayPk As Integer
        Dim intLoop As Integer
        Dim lngTaxWM As Long
        Dim lngCISMR As Integer
        Dim lngPayStatus As qgPayStatus
        Dim blnFPSSubmitted As Boolean = False
        Dim lngInsertPKPay As Long
        Dim lngFirstPKPay As Long
        Dim lngLowestSupercededTaxWM As Integer
        Dim lngLowestSupercededTaxWmPayPk As Integer
        Dim enm_OptInStatus As qgOptInStatus
        Dim objPay1 As VELRERIX.clsPay
        Dim strEEErrorMessage As String = ""
        Dim blnEOY As Boolean
        Dim objTempSync As BRASAVEL.clsTempSync
        Dim blnProcessed As Boolean
        Dim blnAEONotInPay As Boolean
        Dim dteRBStartDate As Date
        Dim dtePayslipDate As Date

        objTempSync = New BRASAVEL.clsTempSync
        ' blnProcessed starts True and is overwritten by each later database step, so it ends up
        ' holding the outcome of whichever step ran last.
        blnProcessed = True

        objPay1 = New VELRERIX.clsPay

        'retrieve all pays for this employee
        mcolPays = New VELRERIX.clsPays
        ' Everything that touches pays depends on this load. If it fails, the AEO, deduction,
        ' holiday and pension steps further down still run against the employee.
        If gobjVELRERIX.TorteTecSelectPayForEmployee(vlngPKEmployee, mcolPays) Then
            'subcontractors - find CIS monthly tax period corresponding to first period of company monthly tax year
            If robjEmployee.Subcontractor Then
                ' For subcontractors, the company's end-of-year totals are indexed by month
                ' number. A warning is shown when the monthly CIS return for the period already
                ' has status S.
                objEmployeeEOYTotals = New VELRERIX.clsEoytotals
                If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), objEmployeeEOYTotals, "") Then
                    'Get pay frequency for pay period
                    objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
                    ' Monthly-type frequencies use the period number as the month directly.
                    ' Weekly-type ones convert it through GetMonthFromWeek, which returns the
                    ' month in lngCISMR.
                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(robjEmployee.FKLUPayFrequency), objLUPayFrequencys) Then
                        Select Case objLUPayFrequencys.Item(1).PayFrequency
                            Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                                lngCISMR = vintPayPeriod
                            Case "Weekly", "2-weekly", "4-weekly"
                                GetMonthFromWeek(vintPayPeriod, lngCISMR)
                        End Select

                        If objEmployeeEOYTotals.Item(lngCISMR).CISMRStatus = "S" Then
                            DisplayWarningMessage("A new monthly CIS return should be submitted.")
                        End If
                    End If
                End If
            End If

            'This is the lowest tax week month or period (or none) to be used in backprocessing
            'get pay record for back-process start pay period and update employee record
            For Each objPay In mcolPays.CollectionObj
                ' Only the pay being kept is used here. objPay1 takes a copy of it, and its
                ' PayDate, CFHolsTaken, HolAllowance and PayWM feed the AEO, holiday and pension
                ' steps further down.
                If objPay.PKPay = vlngPKPay Then
                    objPay1 = New VELRERIX.clsPay
                    CopyPAYObjectDetails(objPay, objPay1)

                    objPay1.PayStatus = qgPayStatus.qgPayStatusClosed
                    ' With a first-period back-process nothing in the year stays processed, so the
                    ' employee goes back to period 0 with no pay status. Otherwise the employee
                    ' continues from after this closed pay.
                    If vblnFirstPeriod Then
                        lngTaxWM = 0
                        lngPayStatus = qgPayStatus.qgPayStatusNone
                    Else
                        lngPayStatus = qgPayStatus.qgPayStatusClosed
                        lngTaxWM = objPay.TaxWM
                    End If

                    ' A non-zero FKRTILog on the kept pay sets the employee's FPSSubmitted flag.
                    ' Without one, the flag is cleared.
                    If objPay.FKRTILog > 0 Then
                        blnFPSSubmitted = True
                    End If
                    ' UpdateEmployeeObject saves the employee straight away.
                    ' SetPayRateFromPayHistory then changes only the in-memory copy, including
                    ' FKLUPayFrequency, which is why the frequency comparison on the next lines
                    ' comes after it.
                    UpdateEmployeeObject(CInt(lngTaxWM), CInt(robjEmployee.PKEmployee), lngPayStatus, vblnPayFreqChanged, blnFPSSubmitted, robjEmployee)
                    SetPayRateFromPayHistory(CInt(lngTaxWM), CInt(robjEmployee.PKEmployee), robjEmployee, True)

                    'Employee and Pay should have same Pay Frequency, update employee here (not pays yet)
                    If robjEmployee.FKLUPayFrequency <> objPay1.FKLUPayFrequency Then
                        ' The employee takes the kept pay's frequency whenever the two differ.
                        ' This check does not depend on vblnPayFreqChanged, which only decides
                        ' whether UpdateEmployeeObject zeroes the pay rate.
                        robjEmployee.FKLUPayFrequency = objPay1.FKLUPayFrequency
                        ' A row already marked Sent is switched to SendAndUpdate so the changed
                        ' employee is sent again. The same rule is applied before every employee
                        ' save in this form.
                        If robjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            robjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If

                        blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("Employee", robjEmployee)
                        ' Keeps the global pay frequency in step with the employee record just
                        ' saved.
                        gobjGlobalData.PayFrequency = CType(robjEmployee.FKLUPayFrequency, qgPayFrequencyEnum)
                    End If

                    Exit For
                End If
            Next

            'Create not created pays for this employee for remainder of year (following the actual back process period)
            lngLowestSupercededTaxWM = 56
            ' Pays are sorted into two groups. Superseded pays are marked not created and the
            ' earliest of them is tracked. Pays that stay are searched for the highest created
            ' TaxWM. lngLowestSupercededTaxWM starts at 56 only as a ceiling, so the first
            ' superseded pay with a smaller TaxWM replaces it.
            For intLoop = 1 To mcolPays.Count
                objPay = mcolPays(intLoop)

                If lngFirstPKPay = 0 Then
                    lngFirstPKPay = mcolPays(intLoop).PKPay
                End If

                ' Pay keys are treated as chronological. Every pay with a larger key than the kept
                ' one is superseded, or every pay when vblnFirstPeriod is set. Example: with pays
                ' keyed 101, 102 and 103 and vlngPKPay 101, pays 102 and 103 are marked not
                ' created and 101 stays closed.
                If objPay.PKPay > vlngPKPay Or vblnFirstPeriod Then
                    objPay.PayStatus = qgPayStatus.qgPayStatusNotcreated

                    blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("Pay", mcolPays(intLoop))

                    ' In this path the temp-sync record is written only after the pay update
                    ' succeeds. A failed sync save makes the method report failure but does not
                    ' undo the update.
                    If blnProcessed Then
                        If Not objTempSync.SaveTempSyncBackProcessForEntity("Pay", CInt(objPay.PKPay), objPay.WPKPay, CInt(objPay.enmPortalRowStatus), CInt(gobjGlobalData.CurrentCompany.WPKCompany)) Then
                            blnProcessed = False
                        End If
                    End If

                    ' The earliest superseded pay's key is what BackProcessToYearStart falls back
                    ' to when rebuilding loan balances.
                    If objPay.TaxWM < lngLowestSupercededTaxWM Then
                        lngLowestSupercededTaxWM = CInt(objPay.TaxWM)
                        lngLowestSupercededTaxWmPayPk = CInt(objPay.PKPay)
                    End If
                Else
                    ' Among the pays that stay, the created pay with the highest TaxWM is found.
                    ' Its key tells BackprocessEmpDeductions which pay holds the addition and
                    ' deduction balances to restore.
                    If objPay.TaxWM > lngHighestTaxWm And Not objPay.PayStatus = qgPayStatus.qgPayStatusNotcreated Then
                        lngHighestTaxWm = CInt(objPay.TaxWM)
                        lngHighestTaxWmPayPk = CInt(objPay.PKPay)
                    End If
                End If
                objPay = Nothing
            Next
        End If

        'Update AEO objects with adjustments as recorded in Pay AEO object for this pay record.
        objPayAEOs = New VELRERIX.clsPayAEOs
        ' The kept pay's AEO rows supply the employee AEOs' brought-forward loan figures. Each AEO
        ' key is appended to a comma-separated list, such as 12,15, which the reset step below
        ' uses.
        If gobjVELRERIX.TorteTecSelectEntityByFK("PayAEO", "Pay", vlngPKPay, objPayAEOs, "") Then
            For Each objPayAEO In objPayAEOs.CollectionObj
                objPayAEO.FKPay = lngInsertPKPay
                UpdateEmployeeAEO(CInt(objPayAEO.FKEmployeeAEO), objPayAEO.BFLoanAmount, objPayAEO.BFLoanDeduction, objPay1.PayDate)

                'Records that pay aeo write backs have been saved for this pay
                strEEErrorMessage = strEEErrorMessage & objPayAEO.FKEmployeeAEO & ","
            Next
        End If

        'Reset AEO values for those AEOs with no pay entry
        objEmployeeAdjustments = New VELRERIX.clsEmployeeAEOs
        ' The employee's AEOs are then checked against that list to find the ones the kept pay did
        ' not touch.
        If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", CInt(robjEmployee.PKEmployee), objEmployeeAdjustments, "") Then
            For Each objEmployeeAEO In objEmployeeAdjustments.CollectionObj
                ' An AEO counts as present when its key followed by a comma appears anywhere in
                ' the list.
                blnAEONotInPay = Not strEEErrorMessage.Contains(objEmployeeAEO.PKEmployeeAEO & ",")
                dteRBStartDate = objEmployeeAEO.RBStartDate
                dtePayslipDate = BRASAVEL.clsPay.GetPayslipDateByPKPay(vlngPKPay)
                ' An AEO with no row on the kept pay whose RBStartDate is after that pay's payslip
                ' date is restored to its full LoanAmount, with no deduction brought forward and
                ' payments reopened.
                If blnAEONotInPay And dteRBStartDate.Date > dtePayslipDate.Date Then
                    objEmployeeAEO.BFLoanAmount = objEmployeeAEO.LoanAmount
                    objEmployeeAEO.BFLoanDeduction = 0
                    objEmployeeAEO.PaymentsFinished = False
                    blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAEO", objEmployeeAEO)
                End If
            Next
        End If

        'Rewrite Employee Deduction objects (AdditionsDeductions)
        BackprocessEmpDeductions(lngHighestTaxWmPayPk, vlngPKEmployee, lngLowestSupercededTaxWmPayPk)

        objPayHolidays = New VELRERIX.clsPayHolidays
        ' The kept pay's holiday row, when there is one, supplies the employee's holiday credit
        ' balances below.
        If gobjVELRERIX.TorteTecSelectEntityByFK("PayHoliday", "Pay", vlngPKPay, objPayHolidays, "") Then

        End If


        With robjEmployee
            ' HolsTaken takes the kept pay's carried-forward figure, because that pay stays
            ' processed.
            .HolsTaken = objPay1.CFHolsTaken
            If objPayHolidays.Count > 0 Then
                'ensure that the employee holiday credits balances are those that start after backprocess period
                If vblnFirstPeriod Then
                    ' With vblnFirstPeriod, nothing from this pay counts, so carried-forward
                    ' equals the pay's brought-forward figures. Otherwise this period's taken,
                    ' accrued and adjustment amounts are added. Example: brought-forward taken 2
                    ' plus 1 taken this period gives 3.
                    .CFHolidayCreditsTaken = objPayHolidays(1).BFHolidayPayCreditsTaken
                    .CFHolidayCreditsAccrued = objPayHolidays(1).BFHolidayPayCreditsAccrued
                    .CFHolidayCreditsAdjustment = objPayHolidays(1).BFHolCreditsAdjustment
                Else
                    .CFHolidayCreditsTaken = objPayHolidays(1).BFHolidayPayCreditsTaken + objPayHolidays(1).HolidayPayCreditsTaken
                    .CFHolidayCreditsAccrued = objPayHolidays(1).BFHolidayPayCreditsAccrued + objPayHolidays(1).HolidayPayCreditsAccruedThisPeriod
                    .CFHolidayCreditsAdjustment = objPayHolidays(1).BFHolCreditsAdjustment + objPayHolidays(1).HolidayCreditsAdjustment
                End If
                ' Brought-forward is set equal to carried-forward, so the next period opens from
                ' the balance left after the kept pay, 3 in the example above.
                .BFHolidayCreditsTaken = .CFHolidayCreditsTaken
                .BFHolidayCreditsAccrued = .CFHolidayCreditsAccrued
                .BFHolidayCreditsAdjustment = .CFHolidayCreditsAdjustment
                .HolidayGPPer = objPayHolidays(1).HolidayGPPer
                .HolsAllowance = objPay1.HolAllowance
            Else
                objEmployeeBFs = New VELRERIX.clsEmployeeBFs
                ' Without a holiday row, the employee's brought-forward record supplies the
                ' balances, but only when the kept pay's TaxWM is at or before that record's
                ' TaxWM. Otherwise the current balances are left as they are.
                If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeBF", "Employee", CInt(robjEmployee.PKEmployee), objEmployeeBFs, "") Then
                    If objPay1.TaxWM <= objEmployeeBFs.Item(1).TaxWM Then
                        .BFHolidayCreditsTaken = objEmployeeBFs.Item(1).HolidayCredits
                        .CFHolidayCreditsTaken = objEmployeeBFs.Item(1).HolidayCredits
                        .BFHolidayCreditsAccrued = objEmployeeBFs.Item(1).HolidayAccrued
                        .CFHolidayCreditsAccrued = objEmployeeBFs.Item(1).HolidayAccrued
                    End If
                End If
            End If

        End With


        If robjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
            robjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
        End If

        ' Final save of the employee with the holiday and portal changes. Earlier saves happened
        ' inside UpdateEmployeeObject and in the frequency alignment.
        blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("Employee", robjEmployee)
        ' Pension back-processing runs against the kept pay, with 0 as the inserted-pay key
        ' because no pay is inserted in this mode. The leave-closed flag is True and lngTaxWM is
        ' the kept period, or 0 for a first-period back-process.
        BackProcessAEPension(vlngPKPay, 0, robjEmployee.PKEmployee, robjEmployee, True, blnEOY, enm_OptInStatus, lngTaxWM, True)
        ' Employer pension contributions tied to absence are rewound using the kept pay's PayWM
        ' and frequency.
        BackProcessERPensionContributionFromEmployeeAbsence(vlngPKPay, robjEmployee.PKEmployee, objPay1.PayWM, objPay1.FKLUPayFrequency)

        objEmployeeAEO = Nothing
        objEmployeeAdjustments = Nothing
        objPayAEO = Nothing
        objPayAEOs = Nothing

        ' The result is whatever the most recent database step stored in blnProcessed.
        Return blnProcessed

    End Function

    'Return BackProcess: True - successful, False - failed
    Public Function BackProcess(ByVal vlngPKEmployee As Integer, ByVal vlngPKPay As Integer, ByVal vblnPayFreqChanged As Boolean, ByRef robjEmployee As VELRERIX.clsEmployee, ByVal vlngPKPayForAEO As Integer)
        Dim objEmployeeAdditionDeduction As VELRERIX.clsEmployeeAdditionDeduction
        Dim objEmployeeAdditionDeductions As VELRERIX.clsEmployeeAdditionDeductions
        Dim objAdditionDeductions As VELRERIX.clsAdditionDeductions
        Dim objPay As VELRERIX.clsPay
        Dim objPayAdditionDeduction As VELRERIX.clsPayAdditionDeduction
        Dim objPayAdditionDeductions As VELRERIX.clsPayAdditionDeductions
        Dim objPayAEO As VELRERIX.clsPayAEO
        Dim objPayAEOs As VELRERIX.clsPayAEOs
        Dim objEmployeeBFs As VELRERIX.clsEmployeeBFs
        Dim objEmployeeEOYTotals As VELRERIX.clsEoytotals
        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim objPayHoliday As VELRERIX.clsPayHoliday
        Dim objPayHolidays As VELRERIX.clsPayHolidays
        Dim objPayNI As VELRERIX.clsPayNI
        Dim objPayNIs As VELRERIX.clsPayNIs
        Dim objPayPensionFund As VELRERIX.clsPayPensionFund
        Dim objCreditValues As VELRERIX.clsPayTaxCredit
        Dim objPayTaxCredits As VELRERIX.clsPayTaxCredits
        Dim objPayPensionFunds As VELRERIX.clsPayPensionFunds
        Dim objPaySSP As VELRERIX.clsPaySAP
        Dim objPaySSPs As VELRERIX.clsPaySAPs
        Dim objPaySick As VELRERIX.clsPaySick
        Dim objPaySicks As VELRERIX.clsPaySicks
        Dim objPaySMP As VELRERIX.clsPaySMP
        Dim objPaySMPs As VELRERIX.clsPaySMPs
        Dim objPaySPP As VELRERIX.clsPaySPP
        Dim objPaySPPs As VELRERIX.clsPaySPPs
        Dim objPays As VELRERIX.clsPays
        Dim lngHighestTaxWm As Integer
        Dim lngHighestTaxWmPayPk As Integer
        Dim intLoop As Integer
        Dim lngTaxWM As Long
        Dim lngInsertPKPay As Integer
        Dim lngLowestSupercededTaxWM As Integer
        Dim lngLowestSupercededTaxWmPayPk As Integer
        Dim enm_OptInStatus As qgOptInStatus
        Dim objPay1 As VELRERIX.clsPay
        Dim blnStudentLoanDeduction As Boolean
        Dim strEEErrorMessage As String = ""
        Dim blnEOY As Boolean
        Dim blnLeaveClosed As Boolean
        Dim lngCISMR As Integer
        Dim lngBackTaxWM As Integer
        Dim objTempSync As BRASAVEL.clsTempSync
        Dim blnProcessed As Boolean

        objTempSync = New BRASAVEL.clsTempSync
        blnProcessed = True
        strEEErrorMessage = ""
        objPay1 = New VELRERIX.clsPay

        'retrieve all pays for this employee
        mcolPays = New VELRERIX.clsPays
        ' All of the steps below, including the audit record, depend on the employee's pays
        ' loading.
        If gobjVELRERIX.TorteTecSelectPayForEmployee(vlngPKEmployee, mcolPays) Then

            If robjEmployee.Subcontractor Then
                objEmployeeEOYTotals = New VELRERIX.clsEoytotals
                If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), objEmployeeEOYTotals, "") Then
                    ' The period number is read from the combo text after its one-letter prefix,
                    ' so W12 gives 12. In company mode this is the chosen period rather than a
                    ' period taken from the employee's own pays.
                    lngBackTaxWM = CInt(RightString(Me.cboBackTaxWM.Text, Len(Me.cboBackTaxWM.Text) - 1))
                    'Get pay frequency for pay period
                    objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(robjEmployee.FKLUPayFrequency), objLUPayFrequencys) Then
                        Select Case objLUPayFrequencys.Item(1).PayFrequency
                            Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                                lngCISMR = lngBackTaxWM
                            Case "Weekly", "2-weekly", "4-weekly"
                                GetMonthFromWeek(lngBackTaxWM, lngCISMR)
                        End Select

                        ' The end-of-year totals are indexed by the month number worked out just
                        ' above.
                        If objEmployeeEOYTotals.Item(lngCISMR).CISMRStatus = "S" Then
                            DisplayWarningMessage("A new monthly CIS return should be submitted.")
                        End If
                    End If
                End If
            End If

            'This is the lowest tax week month or period (or none) to be used in backprocessing
            'get pay record for back-process start pay period and update employee record
            For Each objPay In mcolPays.CollectionObj
                ' objPay1 becomes the open replacement for the selected pay. Because
                ' CopyPAYObjectDetails sets its PKPay to -1, the insert below creates a new row.
                If objPay.PKPay = vlngPKPay Then
                    objPay1 = New VELRERIX.clsPay
                    CopyPAYObjectDetails(objPay, objPay1)

                    objPay1.PayStatus = qgPayStatus.qgPayStatusOpen
                    lngTaxWM = objPay.TaxWM
                    ' FPSSubmitted is always cleared here, unlike the leave-closed path, which
                    ' takes it from the kept pay.
                    UpdateEmployeeObject(CInt(lngTaxWM), CInt(robjEmployee.PKEmployee), qgPayStatus.qgPayStatusOpenedandBackProcessed, vblnPayFreqChanged, False, robjEmployee)
                    ' SetPayRateFromPayHistory only changes the in-memory employee. The changes
                    ' are saved at the end of the method, but only if the insert succeeds.
                    SetPayRateFromPayHistory(CInt(lngTaxWM), vlngPKEmployee, robjEmployee, True)

                    'Employee and Pay should have same Pay Frequency, update employee here (not pays yet)
                    If vblnPayFreqChanged Then
                        ' The employee takes the pay's frequency only when the caller reports a
                        ' frequency change. Company mode always passes False.
                        robjEmployee.FKLUPayFrequency = objPay1.FKLUPayFrequency
                        If robjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                            robjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        End If
                        blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("Employee", robjEmployee)
                        gobjGlobalData.PayFrequency = CType(robjEmployee.FKLUPayFrequency, qgPayFrequencyEnum)
                    End If

                    Exit For
                End If
            Next


            'Create not created pays for this employee for remainder of year (following the actual back process period)
            lngLowestSupercededTaxWM = 56
            ' Unlike the leave-closed path, the selected pay itself is superseded too, because the
            ' inserted copy replaces it.
            For intLoop = 1 To mcolPays.Count
                objPay = mcolPays(intLoop)
                ' Example: with pays keyed 101, 102 and 103 and vlngPKPay 102, pays 102 and 103
                ' are marked not created and 101 is left as it is.
                If objPay.PKPay >= vlngPKPay Then
                    objPay.PayStatus = qgPayStatus.qgPayStatusNotcreated
                    ' The sync record is written before the pay update and is skipped once an
                    ' earlier step has failed. The update's result then overwrites blnProcessed.
                    If blnProcessed Then
                        If Not objTempSync.SaveTempSyncBackProcessForEntity("Pay", CInt(objPay.PKPay), objPay.WPKPay, CInt(objPay.enmPortalRowStatus), CInt(gobjGlobalData.CurrentCompany.WPKCompany)) Then
                            blnProcessed = False
                        End If
                    End If

                    blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("Pay", mcolPays(intLoop))
                    If objPay.TaxWM < lngLowestSupercededTaxWM Then
                        lngLowestSupercededTaxWM = CInt(objPay.TaxWM)
                        lngLowestSupercededTaxWmPayPk = CInt(objPay.PKPay)
                    End If
                Else
                    If objPay.TaxWM > lngHighestTaxWm And Not objPay.PayStatus = qgPayStatus.qgPayStatusNotcreated Then
                        lngHighestTaxWm = CInt(objPay.TaxWM)
                        lngHighestTaxWmPayPk = CInt(objPay.PKPay)
                    End If
                End If
                objPay = Nothing
            Next

            'copy pay record supplied in reverse sort order
            'include back-processed pay information in new Pay object
            If gobjVELRERIX.TorteTecInsertEntity("Pay", objPay1, lngInsertPKPay) Then

                'Copy NI objects supplied to new NI object
                objPayNIs = New VELRERIX.clsPayNIs
                ' Child rows are read from the original pay and inserted again with only FKPay
                ' changed to the new key. The original pay keeps its own rows.
                If gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", vlngPKPay, objPayNIs, "") Then
                    For Each objPayNI In objPayNIs.CollectionObj
                        objPayNI.FKPay = lngInsertPKPay
                        blnProcessed = gobjVELRERIX.TorteTecInsertEntity("PayNI", objPayNI, -1)
                    Next
                End If


                'Copy AdditionsDeductions objects supplied to new AdditionsDeductions object
                objPayAdditionDeductions = New VELRERIX.clsPayAdditionDeductions
                ' Addition and deduction rows are copied the same way, but each one is filtered by
                ' its type first.
                If gobjVELRERIX.TorteTecSelectEntityByFK("PayAdditionDeduction", "Pay", vlngPKPay, objPayAdditionDeductions, "") Then
                    For Each objPayAdditionDeduction In objPayAdditionDeductions.CollectionObj
                        objAdditionDeductions = New VELRERIX.clsAdditionDeductions
                        ' Every addition or deduction except the one described as Accrued Holiday
                        ' Paid is carried over. If the type lookup fails, the flag keeps its value
                        ' from the previous row, and it starts as False.
                        If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", CInt(objPayAdditionDeduction.FKAdditionDeduction), objAdditionDeductions) Then
                            If objAdditionDeductions.Item(1).Description = "Accrued Holiday Paid" Then
                                blnStudentLoanDeduction = False
                            Else
                                blnStudentLoanDeduction = True
                            End If

                        End If

                        If blnStudentLoanDeduction Then
                            'Update pay record for new PayAdditionDeduction
                            objPayAdditionDeduction.FKPay = lngInsertPKPay
                            blnProcessed = gobjVELRERIX.TorteTecInsertEntity("PayAdditionDeduction", objPayAdditionDeduction, -1)
                            'Write back Loan amount to employee record
                            objEmployeeAdditionDeductions = New VELRERIX.clsEmployeeAdditionDeductions
                            ' The employee's addition or deduction of the same type with a
                            ' positive LoanAmount is rewound to the figures recorded on the pay.
                            ' Only the first match is changed.
                            blnProcessed = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAdditionDeduction", "Employee", vlngPKEmployee, objEmployeeAdditionDeductions, "")
                            If blnProcessed Then
                                For Each objEmployeeAdditionDeduction In objEmployeeAdditionDeductions.CollectionObj
                                    If objEmployeeAdditionDeduction.FKAdditionDeduction = objPayAdditionDeduction.FKAdditionDeduction And objEmployeeAdditionDeduction.LoanAmount > 0 Then
                                        With objEmployeeAdditionDeduction
                                            .Hours = False
                                            .Value = objPayAdditionDeduction.Amount
                                            ' Example: BFLoanAmount 300 and BFLoanDeduction 200 on
                                            ' the pay give LoanAmount 500 and BFLoanAmount 300,
                                            ' and LoanDeduction and Value both take the pay's
                                            ' Amount.
                                            .LoanAmount = objPayAdditionDeduction.BFLoanAmount + objPayAdditionDeduction.BFLoanDeduction
                                            .BFLoanAmount = objPayAdditionDeduction.BFLoanAmount
                                            .LoanDeduction = objPayAdditionDeduction.Amount
                                            .BFLoanDeduction = objPayAdditionDeduction.BFLoanDeduction
                                            .RBStartDate = #1/1/1800#
                                            blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("employeeAdditionDeduction", objEmployeeAdditionDeduction)
                                        End With
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If

                'Copy pension objects supplied to new Pension object
                objPayPensionFunds = New VELRERIX.clsPayPensionFunds
                ' Pension fund rows are copied unchanged apart from their FKPay.
                If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", vlngPKPay, objPayPensionFunds, "") Then
                    For Each objPayPensionFund In objPayPensionFunds.CollectionObj
                        objPayPensionFund.FKPay = lngInsertPKPay
                        blnProcessed = gobjVELRERIX.TorteTecInsertEntity("PayPensionFund", objPayPensionFund, -1)
                    Next
                End If

                ' The pension step reads the Leave Closed box directly, so it sees the box's state
                ' at the moment of saving. The absence step uses the selected TaxWM as its period.
                blnLeaveClosed = chkLeaveClosed.Checked
                BackProcessAEPension(vlngPKPay, lngInsertPKPay, vlngPKEmployee, robjEmployee, True, blnEOY, enm_OptInStatus, lngTaxWM, blnLeaveClosed)
                BackProcessERPensionContributionFromEmployeeAbsence(vlngPKPay, robjEmployee.PKEmployee, lngTaxWM, objPay1.FKLUPayFrequency)

                'Copy CreditValues objects supplied to new CreditValues object
                objPayTaxCredits = New VELRERIX.clsPayTaxCredits
                ' Tax credit rows are copied in the same way.
                If gobjVELRERIX.TorteTecSelectEntityByFK("PayTaxCredit", "Pay", vlngPKPay, objPayTaxCredits, "") Then
                    For Each objCreditValues In objPayTaxCredits.CollectionObj
                        objCreditValues.FKPay = lngInsertPKPay
                        blnProcessed = gobjVELRERIX.TorteTecInsertEntity("PayTaxCredit", objCreditValues, -1)
                    Next
                End If

                'Copy AEO supplied to new AEOs
                objPayAEOs = New VELRERIX.clsPayAEOs
                ' AEO rows are copied from vlngPKPayForAEO rather than the selected pay. Each
                ' copied AEO's brought-forward figures are written back to the employee AEO, and
                ' its key is collected for ResetEmployeeAEOValues.
                If gobjVELRERIX.TorteTecSelectEntityByFK("PayAEO", "Pay", vlngPKPayForAEO, objPayAEOs, "") Then
                    For Each objPayAEO In objPayAEOs.CollectionObj
                        objPayAEO.FKPay = lngInsertPKPay
                        blnProcessed = gobjVELRERIX.TorteTecInsertEntity("PayAEO", objPayAEO, -1)
                        'Update EmployeeAEO objects to include BF amounts included in this pay
                        UpdateEmployeeAEO(CInt(objPayAEO.FKEmployeeAEO), objPayAEO.BFLoanAmount, objPayAEO.BFLoanDeduction, objPay1.PayDate)
                        ' The list ends in a comma after every key, for example 12,15, which is
                        ' the format ResetEmployeeAEOValues looks for.
                        strEEErrorMessage = strEEErrorMessage & objPayAEO.FKEmployeeAEO & ","
                    Next
                End If

                'Reset AEO values for those AEOs with no pay entry
                ResetEmployeeAEOValues(strEEErrorMessage, vlngPKEmployee)

                objPayHolidays = New VELRERIX.clsPayHolidays
                ' Holiday rows are copied too, and the same collection then supplies the employee
                ' balances below.
                If gobjVELRERIX.TorteTecSelectEntityByFK("PayHoliday", "Pay", vlngPKPay, objPayHolidays, "") Then
                    For Each objPayHoliday In objPayHolidays.CollectionObj
                        objPayHoliday.FKPay = lngInsertPKPay
                        blnProcessed = gobjVELRERIX.TorteTecInsertEntity("PayHoliday", objPayHoliday, -1)
                    Next
                End If

                'Copy Pay other info objects supplied to new Pay other info object
                objPaySMPs = New VELRERIX.clsPaySMPs
                ' Statutory payment and sickness rows, SMP, SPP, sick and SAP, are each copied in
                ' turn under the new key.
                If gobjVELRERIX.TorteTecSelectEntityByFK("PaySMP", "Pay", vlngPKPay, objPaySMPs, "") Then
                    For Each objPaySMP In objPaySMPs.CollectionObj
                        objPaySMP.FKPay = lngInsertPKPay
                        blnProcessed = gobjVELRERIX.TorteTecInsertEntity("PaySMP", objPaySMP, -1)
                    Next
                End If

                objPaySPPs = New VELRERIX.clsPaySPPs
                If gobjVELRERIX.TorteTecSelectEntityByFK("PaySPP", "Pay", vlngPKPay, objPaySPPs, "") Then
                    For Each objPaySPP In objPaySPPs.CollectionObj
                        objPaySPP.FKPay = lngInsertPKPay
                        blnProcessed = gobjVELRERIX.TorteTecInsertEntity("PaySPP", objPaySPP, -1)
                    Next
                End If

                objPaySicks = New VELRERIX.clsPaySicks
                If gobjVELRERIX.TorteTecSelectEntityByFK("PaySick", "Pay", vlngPKPay, objPaySicks, "") Then
                    For Each objPaySick In objPaySicks.CollectionObj
                        objPaySick.FKPay = lngInsertPKPay
                        blnProcessed = gobjVELRERIX.TorteTecInsertEntity("PaySick", objPaySick, -1)
                    Next
                End If

                objPaySSPs = New VELRERIX.clsPaySAPs
                If gobjVELRERIX.TorteTecSelectEntityByFK("PaySAP", "Pay", vlngPKPay, objPaySSPs, "") Then
                    For Each objPaySSP In objPaySSPs.CollectionObj
                        objPaySSP.FKPay = lngInsertPKPay
                        blnProcessed = gobjVELRERIX.TorteTecInsertEntity("PaySAP", objPaySSP, -1)
                    Next
                End If

                With robjEmployee
                    ' HolsTaken takes the reopened pay's brought-forward figure, because that pay
                    ' will be processed again.
                    .HolsTaken = objPay1.BFHolsTaken
                    'ensure that the employee holiday credits balances are those that start after backprocess period
                    If objPayHolidays.Count > 0 Then
                        ' lngTaxWM holds the pay's TaxWM, so this branch runs when TaxWM equals
                        ' PayWM, and carried-forward then equals brought-forward. Otherwise this
                        ' period's own amounts are added. Example: TaxWM 5 and PayWM 5 give
                        ' carried-forward equal to brought-forward.
                        If lngTaxWM = objPay1.PayWM Then
                            .CFHolidayCreditsTaken = objPayHolidays.Item(1).BFHolidayPayCreditsTaken
                            .CFHolidayCreditsAccrued = objPayHolidays.Item(1).BFHolidayPayCreditsAccrued
                            .CFHolidayCreditsAdjustment = objPayHolidays.Item(1).BFHolCreditsAdjustment
                        Else
                            .CFHolidayCreditsTaken = objPayHolidays.Item(1).BFHolidayPayCreditsTaken + objPayHolidays.Item(1).HolidayPayCreditsTaken
                            .CFHolidayCreditsAccrued = objPayHolidays.Item(1).BFHolidayPayCreditsAccrued + objPayHolidays.Item(1).HolidayPayCreditsAccruedThisPeriod
                            .CFHolidayCreditsAdjustment = objPayHolidays.Item(1).BFHolCreditsAdjustment + objPayHolidays.Item(1).HolidayCreditsAdjustment

                        End If

                        ' Unlike the leave-closed path, brought-forward here is always the pay's
                        ' brought-forward figure, not the carried-forward total.
                        .BFHolidayCreditsTaken = objPayHolidays.Item(1).BFHolidayPayCreditsTaken
                        .BFHolidayCreditsAccrued = objPayHolidays.Item(1).BFHolidayPayCreditsAccrued
                        .BFHolidayCreditsAdjustment = objPayHolidays.Item(1).BFHolCreditsAdjustment
                        .HolidayGPPer = objPayHolidays.Item(1).HolidayGPPer
                        .HolsAllowance = objPay1.HolAllowance
                    Else
                        objEmployeeBFs = New VELRERIX.clsEmployeeBFs
                        ' Without a holiday row, the employee's brought-forward record is used
                        ' under the same TaxWM condition as in the leave-closed path.
                        If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeBF", "Employee", vlngPKEmployee, objEmployeeBFs, "") Then
                            If objPay1.TaxWM <= objEmployeeBFs.Item(1).TaxWM Then
                                .BFHolidayCreditsTaken = objEmployeeBFs.Item(1).HolidayCredits
                                .CFHolidayCreditsTaken = objEmployeeBFs.Item(1).HolidayCredits
                                .BFHolidayCreditsAccrued = objEmployeeBFs.Item(1).HolidayAccrued
                                .CFHolidayCreditsAccrued = objEmployeeBFs.Item(1).HolidayAccrued
                            End If
                        End If
                    End If
                End With


                If robjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                    robjEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                End If

                ' This save only happens when the insert succeeded, so the pay-rate and holiday
                ' changes made in memory are lost if it failed.
                blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("Employee", robjEmployee)
            End If

            ' The audit record is written whenever the pays loaded, even if the insert failed. It
            ' names the period from the combo text.
            blnProcessed = InsertAuditRecord(CInt(gobjGlobalData.CurrentCompany.PKCompany), vlngPKEmployee, "*** Backprocess for " & gobjGlobalData.CurrentCompany.CompanyName & " - Employee: " & robjEmployee.Forenames & " " & robjEmployee.Surname & " - to PayPeriod: " & cboBackTaxWM.Text, "", "", gobjGlobalData.CurrentUser.UserName, False)
        End If

        objPay1 = Nothing
        objPays = Nothing
        objPay = Nothing
        objPayNIs = Nothing
        objPayNI = Nothing
        objPayAdditionDeductions = Nothing
        objPayPensionFund = Nothing
        objPayPensionFunds = Nothing
        objCreditValues = Nothing
        objPayAEO = Nothing
        objPayAEOs = Nothing

        Return blnProcessed

    End Function


    ''' <summary>
    ''' Runs the back-process selected on the form. Company mode offers a backup and then processes
    ''' every matching employee. Single-employee mode reloads the employee selected in the main
    ''' form's tree, then calls BackProcessLeaveClosed or BackProcess depending on Leave Closed.
    ''' </summary>
    Public Function ModificationSave()
        Dim intListIndex As Integer
        Dim objPayFrequency As DataItem
        Dim lngPayFrequency As Integer
        Dim lngPayPeriodFirstTaxWm As Integer
        Dim lngPKPayForAEO As Integer
        Dim objEmployees As VELRERIX.clsEmployees
        Dim lngPKEmployee As Long
        Dim lngPKPay As Integer
        Dim lngPreviousPayPeriod As Integer
        Dim blnFirstPeriod As Boolean
        Dim blnPayFreqChanged As Boolean
        Dim WOB_obj As frmMain
        Dim blnProcessed As Boolean

        ' The main form is found by name among the open forms, and its selected tree node
        ' identifies the employee.
        WOB_obj = CType(Application.OpenForms.Item("frmMain"), frmMain)
        blnProcessed = True

        If Me.BackProcessCompany Then
            ' The backup answer does not affect what follows. Processing starts whether or not a
            ' backup was taken.
            Backup()
            ' In company mode the chosen pay-frequency key, not the period row, decides which
            ' employees are processed.
            objPayFrequency = CType(cboPayFreq.Items.Item(cboPayFreq.SelectedIndex), DataItem)
            lngPayFrequency = CInt(objPayFrequency.ID)
            BackProcessEmployeesForCompany(lngPayFrequency)
        Else
            ' A node key such as Emp123 gives employee key 123. Any other node leaves the current
            ' employee unchanged.
            If WOB_obj.SelectedTreeViewNode.Substring(0, 3) = "Emp" Then
                lngPKEmployee = CLng(WOB_obj.SelectedTreeViewNode.Substring(3))
                'Populate Employee class for employee selected
                objEmployees = New VELRERIX.clsEmployees
                ' The reloaded employee becomes the global current employee only if the select
                ' returned at least one row.
                blnProcessed = gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(lngPKEmployee), objEmployees)
                If objEmployees.Count > 0 Then
                    gobjGlobalData.CurrentEmployee = objEmployees.Item(1)
                End If
            End If

            If chkLeaveClosed.CheckState = CheckState.Checked Then
                ' Leave Closed works from the row below the selection. lngPKPay is the preceding
                ' pay's key and lngPreviousPayPeriod is the chosen period number. Choosing the
                ' last row sets blnFirstPeriod and leaves lngPKPay on that same pay.
                If ReturnPreviousPeriodParams(lngPKPay, lngPayPeriodFirstTaxWm, blnFirstPeriod, lngPreviousPayPeriod) Then
                    ' Row 0 is never checked. Only older rows are compared with
                    ' mstrCurrentPayFreq, and a difference sets the flag that makes
                    ' UpdateEmployeeObject zero the pay rate.
                    If cboBackTaxWM.SelectedIndex > 0 Then
                        intListIndex = cboBackTaxWM.SelectedIndex
                        If LeftString(cboBackTaxWM.Items.Item(intListIndex).ToString, 1) <> mstrCurrentPayFreq Then
                            blnPayFreqChanged = True
                            DisplayWarningMessage("The starting tax period used a different pay frequency" & vbNewLine & "from the current pay frequency - check pay rates" & vbNewLine & "and payments before starting the back processing" & vbNewLine & "for this employee")
                        End If
                    End If
                    BackProcessLeaveClosed(lngPKPay, CInt(gobjGlobalData.CurrentEmployee.PKEmployee), blnFirstPeriod, blnPayFreqChanged, gobjGlobalData.CurrentEmployee, lngPreviousPayPeriod)
                    ' CurTaxPeriodWM has already been set by BackProcessLeaveClosed, so the audit
                    ' text names the period the employee now stands at rather than the chosen row.
                    blnProcessed = InsertAuditRecord(CInt(gobjGlobalData.CurrentCompany.PKCompany), CInt(gobjGlobalData.CurrentEmployee.PKEmployee), "*** Backprocess for " & gobjGlobalData.CurrentCompany.CompanyName & " - Employee: " & gobjGlobalData.CurrentEmployee.Forenames & " " & gobjGlobalData.CurrentEmployee.Surname & " - to PayPeriod: " & gobjGlobalData.CurrentEmployee.CurTaxPeriodWM.ToString, "", "", gobjGlobalData.CurrentUser.UserName, False)
                End If
            Else
                ' In reopen mode the chosen row's pay key is the pay to reopen.
                objPayFrequency = CType(Me.cboBackTaxWM.Items.Item(cboBackTaxWM.SelectedIndex), DataItem)
                lngPKPay = CInt(objPayFrequency.ID)
                'get pay record for pay period selected
                If cboBackTaxWM.SelectedIndex + 1 < cboBackTaxWM.Items.Count Then
                    ' AEO rows come from the row below, which is the preceding pay. On the last
                    ' row there is none, so the chosen pay is used for both.
                    objPayFrequency = CType(Me.cboBackTaxWM.Items.Item(cboBackTaxWM.SelectedIndex + 1), DataItem)
                    lngPKPayForAEO = CInt(objPayFrequency.ID)
                Else
                    lngPKPayForAEO = lngPKPay
                End If
                blnPayFreqChanged = False
                ' The same prefix comparison as the leave-closed branch, this time using the combo
                ' text of the chosen row.
                If cboBackTaxWM.SelectedIndex > 0 Then
                    If LeftString(cboBackTaxWM.Text, 1) <> mstrCurrentPayFreq Then
                        blnPayFreqChanged = True
                        DisplayWarningMessage("The starting tax period used a different pay frequency" & vbNewLine & "from the current pay frequency - check pay rates" & vbNewLine & "and payments before starting the back processing" & vbNewLine & "for this employee")
                    End If
                End If
                BackProcess(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), lngPKPay, blnPayFreqChanged, gobjGlobalData.CurrentEmployee, lngPKPayForAEO)
            End If
        End If

        ModificationSave = blnProcessed
    End Function

    ''' <summary>
    ''' Back-processes each active or due-to-leave employee of the company who is on the chosen pay
    ''' frequency. For each one it decides which pay to go back to and whether to reopen it or leave
    ''' it closed. Employees skipped for frequency reasons are written as anomaly rows and counted.
    ''' The counts are summarised in a message, and the anomaly report opens when any anomalies were
    ''' found.
    ''' </summary>
    Private Function BackProcessEmployeesForCompany(ByVal vlngFKLUPayFrequency As Integer) As Boolean
        Dim enmPayFrequency As GalneRen.Payroll.Enums.PayFrequency
        Dim lngNumberOfWeeksInPeriodForPayFrequency As Integer
        Dim intCurrentNumberOfRecords As Integer
        Dim intTotalNumberOfRecords As Integer
        Dim intNumberOfEmployeesUpdated As Integer
        Dim intNumberOfEmployeesNotProcessed As Integer
        Dim intNumberOfPayFrequencyChanges As Integer
        Dim intNumberNotBackprocessed As Integer
        Dim lngPayPK As Integer
        Dim lngPayStatusPK As Integer
        Dim lngPayStatusLeavePK As Integer
        Dim lngPayPerLastPeriod As Integer
        Dim lngPayPerPrevPeriod As Integer
        Dim lngPurgeResult As Long
        Dim intItem As Integer
        Dim objEmployees As VELRERIX.clsEmployees
        Dim objEmployee As VELRERIX.clsEmployee
        Dim objLUPayrollStatuss As VELRERIX.clsLUPayrollStatuss
        Dim objPays As VELRERIX.clsPays
        Dim objPayFrequencyBL As BRASAVEL.clsLUPayFrequency
        Dim objReportValues As clsReportValues
        Dim blnFirstPeriod As Boolean
        Dim blnPayFreqHasChanged As Boolean
        Dim blnBackProcessFirstPeriod As Boolean
        Dim strInfoMsg As String = ""
        Dim blnProcessed As Boolean
        Dim objPayPrev As VELRERIX.clsPay
        Dim blnPrevPayFound As Boolean
        Dim enmBackProcessedStatus As qgBackProcessStatus
        Dim lngLastPeriod As Integer
        Dim blnLeaveClosed As Boolean
        Dim lngPayPrevPeriodPK As Long

        blnProcessed = True
        objPays = New VELRERIX.clsPays
        objEmployees = New VELRERIX.clsEmployees

        blnFirstPeriod = False
        blnPayFreqHasChanged = False
        objPayPrev = New VELRERIX.clsPay
        blnBackProcessFirstPeriod = False
        blnLeaveClosed = False
        blnPrevPayFound = False
        objPayFrequencyBL = New BRASAVEL.clsLUPayFrequency

        On Error GoTo ErrLabel

        ' Leave Closed decides both the target period and which routine each employee goes
        ' through.
        If chkLeaveClosed.CheckState = CheckState.Checked Then
            blnLeaveClosed = True
        End If

        objEmployees = New VELRERIX.clsEmployees
        If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), objEmployees, "") Then
            ' Processing only starts once the employee load and the anomaly purge both succeed.
            If gobjVELRERIX.TorteTecPurgeAnomalies(CInt(gobjGlobalData.CurrentUser.PKUser), lngPurgeResult) Then
                ' Read once for the whole run. lngPayPerLastPeriod is the chosen period,
                ' lngPayPerPrevPeriod is the one in the row below, and blnFirstPeriod is set when
                ' the last row was chosen. Example: with rows W10 down to W1 and W5 chosen, these
                ' are 5 and 4.
                ReturnPreviousPeriodParams(lngPayPK, lngPayPerPrevPeriod, blnFirstPeriod, lngPayPerLastPeriod)

                ' With Leave Closed, the target is the period below the chosen one, which stays
                ' closed. Otherwise the target is the chosen period itself.
                If blnLeaveClosed Then
                    lngLastPeriod = lngPayPerPrevPeriod
                Else
                    lngLastPeriod = lngPayPerLastPeriod
                End If

                ' The total counts every company employee, while the progress counter only counts
                ' eligible ones, so the label can finish below the total.
                intTotalNumberOfRecords = objEmployees.Count
                objLUPayrollStatuss = New VELRERIX.clsLUPayrollStatuss
                'get pk's for these statuses
                If SelectLUPayrollStatusRecords(objLUPayrollStatuss) Then
                    IdentifyLUPayrollStatusRecord("Active", objLUPayrollStatuss, lngPayStatusPK)
                End If
                objLUPayrollStatuss = New VELRERIX.clsLUPayrollStatuss
                If SelectLUPayrollStatusRecords(objLUPayrollStatuss) Then
                    IdentifyLUPayrollStatusRecord("Due to Leave", objLUPayrollStatuss, lngPayStatusLeavePK)
                End If

                'Backprocess each employee of appropriate category (active and / or due to leave)
                For Each objEmployee In objEmployees.CollectionObj
                    ' Only employees in one of those two payroll statuses are considered. Everyone
                    ' else is counted as not back-processed, with no anomaly row.
                    If objEmployee.FKLUPayrollStatus = lngPayStatusPK Or objEmployee.FKLUPayrollStatus = lngPayStatusLeavePK Then
                        'Reset for each employee
                        enmBackProcessedStatus = qgBackProcessStatus.qgNone
                        blnBackProcessFirstPeriod = False
                        blnPrevPayFound = False
                        intCurrentNumberOfRecords = intCurrentNumberOfRecords + 1
                        lblInfo.Text = "Processing " & intCurrentNumberOfRecords & " out of " & intTotalNumberOfRecords

                        If objEmployee.StaffNo = "5752" Then
                            System.Windows.Forms.Application.DoEvents()
                        End If

                        ' Employees whose current frequency differs from the chosen one are not
                        ' searched. They become anomaly rows at the end of this block.
                        If objEmployee.FKLUPayFrequency = vlngFKLUPayFrequency Then
                            'search for correct tax period for employee's pay
                            If gobjVELRERIX.TorteTecSelectPayForEmployee(CInt(objEmployee.PKEmployee), objPays) Then
                                'Identify if pay frequency has changed
                                If objPayFrequencyBL.GetEnumFromPK(enmPayFrequency, vlngFKLUPayFrequency) Then
                                    ' lngNumberOfWeeksInPeriodForPayFrequency receives the number
                                    ' of weeks per period for the frequency, which sets how far
                                    ' back the preceding pay lies.
                                    Select Case enmPayFrequency
                                        Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly, GalneRen.Payroll.Enums.PayFrequency.PayFrequencyQuarterly, GalneRen.Payroll.Enums.PayFrequency.PayFrequencyHalfYearly
                                            Call objPayFrequencyBL.GetNumberOfWeeksFromEnum(enmPayFrequency, lngNumberOfWeeksInPeriodForPayFrequency)
                                        Case Else
                                            Call objPayFrequencyBL.GetNumberOfWeeksFromEnum(enmPayFrequency, lngNumberOfWeeksInPeriodForPayFrequency)
                                    End Select
                                End If

                                'Loop round the pay recrods for the employee until back process period appears.
                                For intItem = objPays.Count To 1 Step -1
                                    ' Finds the pay one period before the chosen one by its PayWM.
                                    ' If n weeks per period were returned, chosen period 10 looks
                                    ' for PayWM 10 minus n. That pay's key is passed to
                                    ' BackProcess as the AEO source, and stays 0 if nothing
                                    ' matches.
                                    If objPays(intItem).PayWM = (lngPayPerLastPeriod - lngNumberOfWeeksInPeriodForPayFrequency) Then
                                        lngPayPrevPeriodPK = objPays(intItem).PKPay
                                    End If
                                Next

                                'Verify that period exists for BackProcess
                                For intItem = objPays.Count To 1 Step -1
                                    ' Scans from the last pay backwards. A pay at the target, or
                                    ' the first one below it, ends the search. A pay on another
                                    ' frequency ends it as a frequency change. Same-frequency pays
                                    ' above the target are remembered, so the earliest of them is
                                    ' used if nothing lower exists. Example: with target 4 and
                                    ' same-frequency pays at 6, 5 and 3, the scan stops at 3 with
                                    ' blnPrevPayFound True.
                                    If objPays(intItem).PayWM = lngLastPeriod Then
                                        If objPays(intItem).FKLUPayFrequency = vlngFKLUPayFrequency Then
                                            lngPayPK = CInt(objPays(intItem).PKPay)
                                            ' lngPayPerLastPeriod is overwritten with the period
                                            ' actually found, and that value is passed on as
                                            ' vintPayPeriod.
                                            lngPayPerLastPeriod = CInt(objPays(intItem).PayWM)
                                            enmBackProcessedStatus = qgBackProcessStatus.qgPeriodFound
                                            ' If preiod is found and Pay Frequency has changed do not BackProcess
                                        Else
                                            ' Each frequency mismatch met during the scan adds to
                                            ' the frequency-change count and writes an anomaly row
                                            ' straight away.
                                            intNumberOfPayFrequencyChanges = intNumberOfPayFrequencyChanges + 1
                                            blnProcessed = InsertReportPayAnomalyRecord(objEmployee.Surname & " , " & objEmployee.Forenames, objEmployee.StaffNo, "The starting tax period used a different pay frequency from the current pay frequency - check pay rates and payments before starting the back processing", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                            enmBackProcessedStatus = qgBackProcessStatus.qgPayFrequencyChanged
                                        End If
                                        Exit For
                                    ElseIf objPays(intItem).PayWM < lngLastPeriod Then
                                        ' Dropping below the target means the exact period is not
                                        ' on file, so the nearest earlier same-frequency pay is
                                        ' used and blnPrevPayFound sends the employee down the
                                        ' leave-closed path.
                                        If objPays(intItem).FKLUPayFrequency = vlngFKLUPayFrequency Then
                                            lngPayPK = CInt(objPays(intItem).PKPay)
                                            lngPayPerLastPeriod = CInt(objPays(intItem).PayWM)
                                            enmBackProcessedStatus = qgBackProcessStatus.qgPeriodFound
                                            blnPrevPayFound = True
                                            ' if period is not found, but Pay Frequency has not changed
                                            ' and period is not found, BackProcess period prior to the lowest available one
                                        Else
                                            intNumberOfPayFrequencyChanges = intNumberOfPayFrequencyChanges + 1
                                            blnProcessed = InsertReportPayAnomalyRecord(objEmployee.Surname & " , " & objEmployee.Forenames, objEmployee.StaffNo, "The starting tax period used a different pay frequency from the current pay frequency - check pay rates and payments before starting the back processing", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                            enmBackProcessedStatus = qgBackProcessStatus.qgPayFrequencyChanged
                                        End If
                                        Exit For
                                        'if pay freq has changed, do not BackProcess
                                    ElseIf Not objPays(intItem).FKLUPayFrequency = vlngFKLUPayFrequency Then
                                        intNumberOfPayFrequencyChanges = intNumberOfPayFrequencyChanges + 1
                                        blnProcessed = InsertReportPayAnomalyRecord(objEmployee.Surname & " , " & objEmployee.Forenames, objEmployee.StaffNo, "The starting tax period used a different pay frequency from the current pay frequency - check pay rates and payments before starting the back processing", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                        enmBackProcessedStatus = qgBackProcessStatus.qgPayFrequencyChanged
                                        Exit For
                                        'if pay frequency is unchanged and period is after the BackProcess period
                                    ElseIf objPays(intItem).PayWM > lngLastPeriod Then
                                        'use period
                                        lngPayPK = CInt(objPays(intItem).PKPay)
                                        ' Overwritten on each later step of the scan, so the key
                                        ' left at the end is the earliest same-frequency pay above
                                        ' the target.
                                        enmBackProcessedStatus = qgBackProcessStatus.qgBackProcessToBeforeSelectedPeriod
                                    End If
                                Next
                            End If

                            If blnLeaveClosed Then
                                ' With Leave Closed, every usable pay goes to
                                ' BackProcessLeaveClosed.
                                blnPrevPayFound = True
                            End If

                            If enmBackProcessedStatus = qgBackProcessStatus.qgPeriodFound Or enmBackProcessedStatus = qgBackProcessStatus.qgBackProcessToBeforeSelectedPeriod Then
                                ' A pay found exactly at the target in reopen mode goes to
                                ' BackProcess. A pay found below the target, any Leave Closed run,
                                ' and the earliest-later-pay case all go to
                                ' BackProcessLeaveClosed.
                                If blnPrevPayFound Or enmBackProcessedStatus = qgBackProcessStatus.qgBackProcessToBeforeSelectedPeriod Then
                                    ' The earliest-later-pay case, or choosing the last combo row,
                                    ' makes this a first-period back-process, which supersedes
                                    ' every pay and resets the employee to period 0.
                                    If enmBackProcessedStatus = qgBackProcessStatus.qgBackProcessToBeforeSelectedPeriod Or blnFirstPeriod Then
                                        blnBackProcessFirstPeriod = True
                                    End If
                                    ' blnPayFreqHasChanged is never set to True in this method, so
                                    ' UpdateEmployeeObject never zeroes pay rates on this path.
                                    BackProcessLeaveClosed(lngPayPK, CInt(objEmployee.PKEmployee), blnBackProcessFirstPeriod, blnPayFreqHasChanged, objEmployee, lngPayPerLastPeriod)
                                Else
                                    ' lngPayPrevPeriodPK, the preceding pay found by PayWM above,
                                    ' is passed as the source of the AEO rows.
                                    BackProcess(CInt(objEmployee.PKEmployee), lngPayPK, blnPayFreqHasChanged, objEmployee, CInt(lngPayPrevPeriodPK))
                                End If
                                ' The updated count goes up whichever routine ran, whatever result
                                ' it returned.
                                intNumberOfEmployeesUpdated = intNumberOfEmployeesUpdated + 1
                                blnProcessed = InsertAuditRecord(CInt(gobjGlobalData.CurrentCompany.PKCompany), CInt(objEmployee.PKEmployee), "*** Backprocess for " & gobjGlobalData.CurrentCompany.CompanyName & " - Employee: " & objEmployee.Forenames & " " & objEmployee.Surname & " - to PayPeriod: " & objEmployee.CurTaxPeriodWM.ToString, "", "", gobjGlobalData.CurrentUser.UserName, False)
                            Else
                                'if pay frequency has changed, notify
                                If enmBackProcessedStatus = qgBackProcessStatus.qgPayFrequencyChanged Then
                                    ' Such an employee is counted both here and in
                                    ' intNumberOfPayFrequencyChanges during the scan, and gets a
                                    ' second anomaly row with this wording.
                                    intNumberOfEmployeesNotProcessed = intNumberOfEmployeesNotProcessed + 1
                                    blnProcessed = InsertReportPayAnomalyRecord(objEmployee.Surname & " , " & objEmployee.Forenames, objEmployee.StaffNo, "Employee pay record is of a different pay frequency to the selected pay frequency.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                Else
                                    'Flag employees who do not qualify for backprocess
                                    intNumberNotBackprocessed = intNumberNotBackprocessed + 1
                                End If
                            End If
                        Else
                            ' An employee whose current frequency differs is counted as not
                            ' processed and gets an anomaly row, without any pays being read.
                            intNumberOfEmployeesNotProcessed = intNumberOfEmployeesNotProcessed + 1
                            blnProcessed = InsertReportPayAnomalyRecord(objEmployee.Surname & " , " & objEmployee.Forenames, objEmployee.StaffNo, "Employee is of a different pay frequency to the selected pay frequency.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                        End If
                    Else
                        intNumberNotBackprocessed = intNumberNotBackprocessed + 1
                    End If
                Next
            End If
        Else
            DisplayWarningMessage("Failed to clear anomaly table.")
        End If

        ' The summary and the report with ID 50 appear only when a frequency change or mismatch
        ' was counted. A run with neither shows no summary.
        If ReturnProcessingMessage(strInfoMsg, intNumberOfPayFrequencyChanges, intNumberOfEmployeesUpdated, intNumberOfEmployeesNotProcessed, intNumberNotBackprocessed) Then
            If intNumberOfPayFrequencyChanges > 0 Or intNumberOfEmployeesNotProcessed > 0 Then
                DisplayInformationMessage(strInfoMsg)

                ' display report as a result of anomalies.
                objReportValues = New clsReportValues
                objReportValues.ReportId = 50
                InitReport(objReportValues, Nothing)
                objReportValues = Nothing
            End If
        End If

        ' Returns the outcome of the last audit or anomaly insert.
        BackProcessEmployeesForCompany = blnProcessed

        GoTo ExitLabel

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.BackProcessEmployeesForCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

ExitLabel:
    End Function


    ''' <summary>
    ''' Builds the summary shown after a company run by appending one line for each non-zero count
    ''' to rstrMsg, which the caller passes in empty. vintPayFrequencyDifferent receives the
    ''' caller's count of employees not processed. Returns True unless an error is raised.
    ''' </summary>
    Private Function ReturnProcessingMessage(ByRef rstrMsg As String, ByVal vintPayFrequencyChanged As Integer, ByVal vintUpdated As Integer, ByVal vintPayFrequencyDifferent As Integer, ByVal vintNotBackProcessed As Integer) As Boolean
        ReturnProcessingMessage = True

        On Error GoTo ErrLabel
        ' Example: 2 different, 1 changed, 5 updated and 3 not back-processed give four lines: 2
        ' Employees are of a different pay frequency, 1 Employee has had a pay frequency change, 5
        ' Employees back processed and 3 Employees NOT back processed.
        If vintPayFrequencyDifferent = 1 Then
            rstrMsg = vintPayFrequencyDifferent & " Employee is of a different pay frequency." & vbNewLine
        ElseIf vintPayFrequencyDifferent > 1 Then
            rstrMsg = vintPayFrequencyDifferent & " Employees are of a different pay frequency." & vbNewLine
        End If

        ' Singular or plural wording is chosen by comparing each count with 1.
        If vintPayFrequencyChanged = 1 Then
            rstrMsg = rstrMsg & vintPayFrequencyChanged & " Employee has had a pay frequency change." & vbNewLine
        ElseIf vintPayFrequencyChanged > 1 Then
            rstrMsg = rstrMsg & vintPayFrequencyChanged & " Employees have had a pay frequency change." & vbNewLine
        End If

        If vintUpdated = 1 Then
            rstrMsg = rstrMsg & vintUpdated & " Employee back processed." & vbNewLine
        ElseIf vintUpdated > 1 Then
            rstrMsg = rstrMsg & vintUpdated & " Employees back processed." & vbNewLine
        End If

        ' When nothing was updated, the last line is No Employees back processed and the
        ' not-back-processed count is left out, even if it is non-zero.
        If vintUpdated = 0 Then
            rstrMsg = rstrMsg & "No Employees back processed."
        ElseIf vintNotBackProcessed = 1 Then
            rstrMsg = rstrMsg & vintNotBackProcessed & " Employee NOT back processed."
        ElseIf vintNotBackProcessed > 1 Then
            rstrMsg = rstrMsg & vintNotBackProcessed & " Employees NOT back processed."
        End If

        GoTo ExitLabel

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.ReturnProcessingMessage"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
ExitLabel:
    End Function

    ''' <summary>
    ''' Reads the chosen row and the row below it from cboBackTaxWM, relying on the list being in
    ''' descending order. rintPayPeriod is the chosen period number, rintPreviousTaxWM and rlngPKPay
    ''' come from the row below, and rblnFirstPeriod is set when the last row is chosen.
    ''' </summary>
    Private Function ReturnPreviousPeriodParams(ByRef rlngPKPay As Integer, ByRef rintPreviousTaxWM As Integer, _
                                                ByRef rblnFirstPeriod As Boolean, ByRef rintPayPeriod As Integer) As Boolean
        Dim objPay As DataItem
        Dim intItemNext As Integer

        ReturnPreviousPeriodParams = True

        On Error GoTo ErrLabel

        ' rblnFirstPeriod is only ever set True here, never False, so callers must start it as
        ' False.
        If Me.cboBackTaxWM.SelectedIndex = cboBackTaxWM.Items.Count - 1 Then
            rblnFirstPeriod = True
        End If

        intItemNext = Me.cboBackTaxWM.SelectedIndex
        ' On the last row there is no row below, so the chosen row is used for both. With rows W3,
        ' W2 and W1 and W1 chosen, this gives previous period 1, chosen period 1 and the ID of W1
        ' itself.
        If intItemNext + 1 <= cboBackTaxWM.Items.Count - 1 Then
            intItemNext = intItemNext + 1
        End If

        objPay = CType(Me.cboBackTaxWM.Items.Item(intItemNext), DataItem)

        ' Period numbers are taken from the row's string form after its first character, so W12
        ' gives 12. The ID is a pay key in employee mode and a period number in company mode.
        rintPreviousTaxWM = CInt(RightString(Me.cboBackTaxWM.Items.Item(intItemNext).ToString, Len(Me.cboBackTaxWM.Items.Item(intItemNext).ToString) - 1))
        rlngPKPay = CInt(objPay.ID)
        rintPayPeriod = CInt(RightString(Me.cboBackTaxWM.Items.Item(cboBackTaxWM.SelectedIndex).ToString, Len(Me.cboBackTaxWM.Items.Item(cboBackTaxWM.SelectedIndex).ToString) - 1))

        GoTo ExitLabel

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.ReturnPreviousPeriodParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
ExitLabel:
    End Function

    ''' <summary>
    ''' Asks whether to back up first. Yes opens the backup dialog with restore disabled and returns
    ''' True only if the dialog reports a backup was taken. No and Cancel both return False.
    ''' </summary>
    Private Function Backup() As Boolean
        Dim intAnswer As Integer
        Dim objBackupForm As frmBackup
        Dim strMsg As String

        On Error GoTo ErrLabel

        strMsg = "Would you like to take a backup before performing this operation ?"
        intAnswer = MsgBox(strMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, gobjGlobalData.ApplicationTitle)

        Select Case intAnswer
            Case MsgBoxResult.Yes
                objBackupForm = New frmBackup
                With objBackupForm
                    .cmdRestore.Enabled = False
                    .ShowDialog()
                    ' Closing the dialog without taking a backup also returns False.
                    If .BackupTaken Then
                        Backup = True
                    End If
                End With
                objBackupForm = Nothing
            Case Else
        End Select

        GoTo ExitLabel

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.Backup"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
ExitLabel:
    End Function

    ''' <summary>
    ''' Sets the employee's current-tax, current-period, last-pay and last-tax period fields all to
    ''' vlngTaxWM and saves the employee straight away. Period 0 stores LastPayStatus -1 in place of
    ''' the given status. A frequency change zeroes PayRate, and SetPayRateFromPayHistory, which
    ''' callers run next, restores a rate from history.
    ''' </summary>
    Private Function UpdateEmployeeObject(ByVal vlngTaxWM As Integer, ByVal vlngPKEmployee As Integer, ByVal lngPayStatus As qgPayStatus, _
    ByVal vblnPayFrequencyChanged As Boolean, ByVal vblnFPSSubmitted As Boolean, ByRef robjEmployee As VELRERIX.clsEmployee) As Boolean
        Dim blnProcessed As Boolean

        On Error GoTo ErrLabel

        With robjEmployee
            .CurTaxAtWM = vlngTaxWM
            .CurTaxPeriodWM = vlngTaxWM
            .LastPayWM = vlngTaxWM
            .LastTaxWM = vlngTaxWM
            If vlngTaxWM = 0 Then
                .LastPayStatus = -1
            Else
                .LastPayStatus = lngPayStatus
            End If

            If vblnPayFrequencyChanged Then
                .PayRate = 0
            End If

            ' The FPS flag is always written, so passing False clears any earlier submission flag.
            .FPSSubmitted = vblnFPSSubmitted

            If .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                .enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
            End If
        End With

        blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("Employee", robjEmployee)

        ' In company mode the global current employee is not replaced by each employee the loop
        ' processes.
        If blnProcessed And Me.BackProcessCompany = False Then
            gobjGlobalData.CurrentEmployee = robjEmployee
        End If

        ' Returns the save result, so a failed save is reported even though the in-memory employee
        ' has already been changed.
        UpdateEmployeeObject = blnProcessed

        GoTo ExitLabel

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.UpdateEmployeeObject"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
ExitLabel:


    End Function

    ''' <summary>
    ''' Restores brought-forward loan figures on the employee's additions and deductions after a
    ''' leave-closed back-process. Each deduction with a positive BFLoanDeduction takes its
    ''' brought-forward amounts from the matching row on the highest remaining pay.
    ''' BackProcessToYearStart works from the earliest superseded pay instead when there is no match
    ''' there, or when that pay has no rows at all and a superseded pay exists.
    ''' </summary>
    Private Function BackprocessEmpDeductions(ByVal lngHighestTaxWmPayPk As Integer, ByVal vintPKEmployee As Integer, ByVal vlngLowestSupercededTaxWmPayPk As Integer) As Boolean
        Dim objEmployeeAdditionDeductionss As VELRERIX.clsEmployeeAdditionDeductions
        Dim objEmployeeAdditionDeduction As VELRERIX.clsEmployeeAdditionDeduction
        Dim objPayAdditionDeductions As VELRERIX.clsPayAdditionDeductions
        Dim objPayAdditionDeduction As VELRERIX.clsPayAdditionDeduction
        Dim objPayDedn As VELRERIX.clsPayAdditionDeduction
        Dim blnProcessed As Boolean
        Dim blnPayDeductionsFound As Boolean
        Dim blnRestartLoanDeduction As Boolean
        Dim blnAmountUpdated As Boolean

        On Error GoTo ErrLabel

        objEmployeeAdditionDeductionss = New VELRERIX.clsEmployeeAdditionDeductions
        If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAdditionDeduction", "Employee", vintPKEmployee, objEmployeeAdditionDeductionss, "") Then

            objPayAdditionDeductions = New VELRERIX.clsPayAdditionDeductions
            ' blnPayDeductionsFound records whether the highest remaining pay had any addition or
            ' deduction rows, and feeds the fallback test below.
            blnPayDeductionsFound = gobjVELRERIX.TorteTecSelectEntityByFK("PayAdditionDeduction", "Pay", lngHighestTaxWmPayPk, objPayAdditionDeductions, "")
            For Each objEmployeeAdditionDeduction In objEmployeeAdditionDeductionss.CollectionObj
                blnAmountUpdated = False
                blnRestartLoanDeduction = False
                ' Only deductions with a positive BFLoanDeduction are matched against the pay's
                ' rows. The others can only reach the year-start fallback.
                If objEmployeeAdditionDeduction.BFLoanDeduction > 0 Then
                    blnRestartLoanDeduction = True
                    For Each objPayAdditionDeduction In objPayAdditionDeductions.CollectionObj
                        objPayDedn = objPayAdditionDeduction
                        ' Rows are matched on the addition or deduction type. Every matching row
                        ' is written, so with several rows of one type the last one wins.
                        If objPayDedn.FKAdditionDeduction = objEmployeeAdditionDeduction.FKAdditionDeduction Then
                            blnAmountUpdated = True
                            objEmployeeAdditionDeduction.BFLoanAmount = objPayDedn.BFLoanAmount
                            objEmployeeAdditionDeduction.BFLoanDeduction = objPayDedn.BFLoanDeduction
                            blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAdditionDeduction", objEmployeeAdditionDeduction)
                        End If
                        objPayDedn = Nothing
                    Next
                End If
                ' Example: a loan with BFLoanDeduction 40 and no matching row on the highest
                ' remaining pay goes to BackProcessToYearStart. A deduction with BFLoanDeduction 0
                ' goes there only when the highest pay had no rows and
                ' vlngLowestSupercededTaxWmPayPk is above 0.
                If (blnRestartLoanDeduction And Not blnAmountUpdated) Or (Not blnPayDeductionsFound And vlngLowestSupercededTaxWmPayPk > 0) Then
                    'look for deduction details that appear in the payperiod prior to that for which an adjustment amount appears on the current pay record
                    BackProcessToYearStart(objEmployeeAdditionDeduction, vlngLowestSupercededTaxWmPayPk)
                End If
            Next
        End If

        ' Returns the last update result, or False if no update was made.
        BackprocessEmpDeductions = blnProcessed

        GoTo ExitLabel

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.BackprocessEmpDeductions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
ExitLabel:
    End Function

    ''' <summary>
    ''' Rebuilds one deduction's brought-forward loan figures from the earliest superseded pay. If
    ''' that pay is dated before the deduction's RBStartDate, both brought-forward values are
    ''' zeroed. Otherwise the pay's matching row is reversed: its Amount is added back to
    ''' BFLoanAmount and taken off BFLoanDeduction.
    ''' </summary>
    Private Function BackProcessToYearStart(ByVal vobjEmployeeDeduction As VELRERIX.clsEmployeeAdditionDeduction, ByVal vlngLowestSupercededTaxWmPayPk As Integer) As Boolean
        Dim objPayAdditionDeductions As VELRERIX.clsPayAdditionDeductions
        Dim objPays As VELRERIX.clsPays
        Dim objPayAdditionDeduction As VELRERIX.clsPayAdditionDeduction
        Dim objEmployeeAdditionDeduction As VELRERIX.clsEmployeeAdditionDeduction
        Dim blnProcessed As Boolean

        On Error GoTo ErrLabel

        objPays = New VELRERIX.clsPays
        blnProcessed = gobjVELRERIX.TorteTecSelectEntity("pay", vlngLowestSupercededTaxWmPayPk, objPays)
        'if the superceded pay record is from the previous year, exit with loan amounts held as zero
        If objPays(1).PayDate < vobjEmployeeDeduction.RBStartDate Then
            vobjEmployeeDeduction.BFLoanAmount = 0
            vobjEmployeeDeduction.BFLoanDeduction = 0
            blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAdditionDeduction", vobjEmployeeDeduction)
        Else

            objPayAdditionDeductions = New VELRERIX.clsPayAdditionDeductions
            If gobjVELRERIX.TorteTecSelectEntityByFK("PayAdditionDeduction", "Pay", CInt(objPays.Item(1).PKPay), objPayAdditionDeductions, "") Then
                For Each objPayAdditionDeduction In objPayAdditionDeductions.CollectionObj
                    objEmployeeAdditionDeduction = vobjEmployeeDeduction
                    If objPayAdditionDeduction.FKAdditionDeduction = objEmployeeAdditionDeduction.FKAdditionDeduction Then
                        ' Example: BFLoanAmount 400, BFLoanDeduction 150 and Amount 50 give 450
                        ' and 100. If LoanAmount is 450, the whole loan is outstanding again and
                        ' BFLoanAmount is stored as 0.
                        objEmployeeAdditionDeduction.BFLoanAmount = objPayAdditionDeduction.BFLoanAmount + objPayAdditionDeduction.Amount
                        objEmployeeAdditionDeduction.BFLoanDeduction = objPayAdditionDeduction.BFLoanDeduction - objPayAdditionDeduction.Amount
                        If objEmployeeAdditionDeduction.BFLoanAmount = objEmployeeAdditionDeduction.LoanAmount Then
                            objEmployeeAdditionDeduction.BFLoanAmount = 0
                        End If
                        blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAdditionDeduction", vobjEmployeeDeduction)
                    End If

                    objEmployeeAdditionDeduction = Nothing
                Next
            End If
        End If

        BackProcessToYearStart = blnProcessed

        GoTo ExitLabel

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.BackProcessToYearStart"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
ExitLabel:
    End Function

    ''' <summary>
    ''' Only when rlngPreviousTaxWM comes in as 0, it finds the created pay with the highest key
    ''' below vlngSelectedPayPK and returns that pay's TaxWM through rlngPreviousTaxWM. Any other
    ''' starting value is left unchanged. The function result is never assigned, so it is always
    ''' False, and the answer travels only through the ByRef argument.
    ''' </summary>
    Private Function GetPreviousTaxWm(ByRef rlngPreviousTaxWM As Integer, ByVal vcolPays As VELRERIX.clsPays, ByVal vlngSelectedPayPK As Integer) As Boolean
        Dim objPay As VELRERIX.clsPay
        Dim lngPayPK As Integer

        On Error GoTo ErrLabel

        If rlngPreviousTaxWM = 0 Then
            For Each objPay In vcolPays.CollectionObj
                With objPay
                    ' Not-created pays are ignored, so a pay already superseded by an earlier
                    ' back-process cannot be picked as the previous one.
                    If Not .PayStatus = qgPayStatus.qgPayStatusNotcreated And .PKPay < vlngSelectedPayPK Then
                        If .PKPay > lngPayPK Then
                            lngPayPK = CInt(.PKPay)
                            rlngPreviousTaxWM = CInt(.TaxWM)
                        End If
                    End If
                End With
            Next
        End If

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.GetPreviousTaxWm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' PKPay is set to -1 so that inserting the copy creates a new pay row instead of overwriting
    ''' the source. Properties not assigned here, such as FKRTILog, WPKPay and enmPortalRowStatus,
    ''' are not copied and keep the target's own values. Returns True unless an assignment raises an
    ''' error.
    ''' </summary>
    Public Function CopyPAYObjectDetails(ByRef robjPAYFrom As VELRERIX.clsPay, ByRef robjPAYTo As VELRERIX.clsPay) As Boolean
        ' Copies from one PAY object to another...

        On Error GoTo ErrLabel

        With robjPAYTo
            .PKPay = -1  ' do not copy
            .FKEmployee = robjPAYFrom.FKEmployee
            .FKDivision = robjPAYFrom.FKDivision
            .FKDepartment = robjPAYFrom.FKDepartment
            .FKLocation = robjPAYFrom.FKLocation
            .FKLUTaxYear = robjPAYFrom.FKLUTaxYear
            .FKLUPayFrequency = robjPAYFrom.FKLUPayFrequency
            .FKLUNICode = robjPAYFrom.FKLUNICode
            .FKLUPaymentMethod = robjPAYFrom.FKLUPaymentMethod
            .QPayMode = robjPAYFrom.QPayMode
            .TaxWM = robjPAYFrom.TaxWM
            .PayWM = robjPAYFrom.PayWM
            .PayDate = robjPAYFrom.PayDate
            .TaxCode = robjPAYFrom.TaxCode
            .CumulativeTaxBasis = robjPAYFrom.CumulativeTaxBasis
            .Director = robjPAYFrom.Director
            .DirectorDate = robjPAYFrom.DirectorDate
            .BFNIEarnings = robjPAYFrom.BFNIEarnings
            .BFNIGrs = robjPAYFrom.BFNIGrs
            .BFSSP = robjPAYFrom.BFSSP
            .BFSMP = robjPAYFrom.BFSMP
            .BFSPP = robjPAYFrom.BFSPP
            .BFSAP = robjPAYFrom.BFSAP
            .BFSLoan = robjPAYFrom.BFSLoan
            .BFWFTC = robjPAYFrom.BFWFTC
            .P45GP = robjPAYFrom.P45GP
            .P45Tax = robjPAYFrom.P45Tax
            .BFGP = robjPAYFrom.BFGP
            .BFTaxGrs = robjPAYFrom.BFTaxGrs
            .BFTax = robjPAYFrom.BFTax
            .BFKTax = robjPAYFrom.BFKTax
            .BFRound = robjPAYFrom.BFRound
            .BFHolsTaken = robjPAYFrom.BFHolsTaken
            .BasicHrs = robjPAYFrom.BasicHrs
            .BasicRate = robjPAYFrom.BasicRate
            .BasicPay = robjPAYFrom.BasicPay
            .ProRataDaysWorked = robjPAYFrom.ProRataDaysWorked
            .ProRataDaysInPeriod = robjPAYFrom.ProRataDaysInPeriod
            .SSPDays = robjPAYFrom.SSPDays
            .SSPAmount = robjPAYFrom.SSPAmount
            .SSPStdDays = robjPAYFrom.SSPStdDays
            .SSPBasicAdj = robjPAYFrom.SSPBasicAdj
            .SSP = robjPAYFrom.SSP
            .SMP = robjPAYFrom.SMP
            .SPP = robjPAYFrom.SPP
            .SAP = robjPAYFrom.SAP
            .SMPReclaim = robjPAYFrom.SMPReclaim
            .SPPReclaim = robjPAYFrom.SPPReclaim
            .SAPReclaim = robjPAYFrom.SAPReclaim
            .HolDays = robjPAYFrom.HolDays
            .CalculateStudentLoan = robjPAYFrom.CalculateStudentLoan
            .SLoanDedn = robjPAYFrom.SLoanDedn
            .NICars = robjPAYFrom.NICars
            .TaxGrs = robjPAYFrom.TaxGrs
            .NIEE = robjPAYFrom.NIEE
            .NIER = robjPAYFrom.NIER
            .NITotal = robjPAYFrom.NITotal
            .NIEeRebate = robjPAYFrom.NIEeRebate
            .NIErRebate = robjPAYFrom.NIErRebate
            .Tax = robjPAYFrom.Tax
            .NIEeRefund = robjPAYFrom.NIEeRefund
            .NIErRefund = robjPAYFrom.NIErRefund
            .NIRefundNICode = robjPAYFrom.NIRefundNICode
            .NetPay = robjPAYFrom.NetPay
            .PayForPeriod = robjPAYFrom.PayForPeriod
            .PayCF = robjPAYFrom.PayCF
            .CFPeriods = robjPAYFrom.CFPeriods
            .KTaxUnpaid = robjPAYFrom.KTaxUnpaid
            .GrossPay = robjPAYFrom.GrossPay
            .TaxCredits = robjPAYFrom.TaxCredits
            .OtherDeductions = robjPAYFrom.OtherDeductions
            .CFRound = robjPAYFrom.CFRound
            .NoWksPay = robjPAYFrom.NoWksPay
            .GrossToNet = robjPAYFrom.GrossToNet
            .ExactNICMethod = robjPAYFrom.ExactNICMethod
            .PayStatus = robjPAYFrom.PayStatus
            .FKPayBackProcessFirst = robjPAYFrom.FKPayBackProcessFirst
            .FKPayBackProcessPrevious = robjPAYFrom.FKPayBackProcessPrevious
            .FKPayBackProcessNext = robjPAYFrom.FKPayBackProcessNext
            .CreationDate = robjPAYFrom.CreationDate
            .CFHolsTaken = robjPAYFrom.CFHolsTaken
            .HolidayPayCredits = robjPAYFrom.HolidayPayCredits
            .HolAllowance = robjPAYFrom.HolAllowance
            .HolidayHours = robjPAYFrom.HolidayHours
            .ReportsIgnore = robjPAYFrom.ReportsIgnore
            .PrintAssistantRecord = robjPAYFrom.PrintAssistantRecord
        End With

        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.CopyPAYObjectDetails"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
ExitLabel:
    End Function

    ''' <summary>
    ''' Loads one employee AEO by key, writes the given brought-forward loan amount and deduction,
    ''' and saves it. Payments are reopened when an amount is still outstanding or the finish date
    ''' is before the pay date. PaymentsFinished is never set to True here. Returns the save result,
    ''' or False when the AEO is not found.
    ''' </summary>
    Private Function UpdateEmployeeAEO(ByVal vlngFKEmployeeAEO As Integer, ByVal vdblBFLoanAmount As Double, ByVal vdblBFLoanDeduction As Double, ByVal vdatPayDate As Date) As Boolean
        Dim objEmployeeAEOs As VELRERIX.clsEmployeeAEOs

        On Error GoTo ErrLabel
        objEmployeeAEOs = New VELRERIX.clsEmployeeAEOs
        If gobjVELRERIX.TorteTecSelectEntity("EmployeeAEO", vlngFKEmployeeAEO, objEmployeeAEOs) Then
            With objEmployeeAEOs.Item(1)
                .BFLoanAmount = vdblBFLoanAmount
                .BFLoanDeduction = vdblBFLoanDeduction
                ' Example: a brought-forward amount of 0 with a finish date after the pay date
                ' leaves PaymentsFinished as it was.
                If .BFLoanAmount > 0 Or objEmployeeAEOs.Item(1).FinishDate < vdatPayDate Then
                    .PaymentsFinished = False
                End If
            End With
            UpdateEmployeeAEO = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAEO", objEmployeeAEOs.Item(1))
        End If

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.UpdateEmployeeAEO"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' vstrStoredPKEmployeeAEO is the comma-terminated key list built by BackProcess, for example
    ''' 12,15,. Each of the employee's AEOs that is absent from it and still has unfinished payments
    ''' gets its brought-forward loan amount and deduction set to zero. Finished AEOs are left
    ''' alone. Returns the last save result, or False if nothing was saved.
    ''' </summary>
    Private Function ResetEmployeeAEOValues(ByVal vstrStoredPKEmployeeAEO As String, ByVal vlngPKEmployee As Integer) As Boolean
        'Reset employeeAEO values for those with no pay record
        Dim objEmployeeAEOs As VELRERIX.clsEmployeeAEOs
        Dim objEmployeeAEO As VELRERIX.clsEmployeeAEO
        Dim objEE As VELRERIX.clsEmployeeAEO
        Dim blnProcessed As Boolean

        On Error GoTo ErrLabel
        objEmployeeAEOs = New VELRERIX.clsEmployeeAEOs

        If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", vlngPKEmployee, objEmployeeAEOs, "") Then
            For Each objEmployeeAEO In objEmployeeAEOs.CollectionObj
                objEE = objEmployeeAEO
                ' InStr returns 0 when the key followed by a comma does not occur in the list.
                If InStr(vstrStoredPKEmployeeAEO, objEE.PKEmployeeAEO & ",") = 0 Then
                    If objEE.PaymentsFinished = False Then
                        objEE.BFLoanAmount = 0
                        objEE.BFLoanDeduction = 0
                        blnProcessed = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAEO", objEmployeeAEO)
                    End If
                End If
                objEE = Nothing
            Next
        End If

        ResetEmployeeAEOValues = blnProcessed

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.ResetEmployeeAEoValues"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Applies to the in-memory employee the pay history entry in force at the start of the given
    ''' tax period. The entry with the latest StartDate on or before the period start supplies the
    ''' pay rate, salaried flag, salary, standard hours and pay frequency. Nothing is saved here, so
    ''' callers must save the employee afterwards. Returns True unless an error is raised.
    ''' </summary>
    Private Function SetPayRateFromPayHistory(ByVal vlngTaxWM As Integer, ByVal vlngPKEmployee As Integer, ByRef robjEmployee As VELRERIX.clsEmployee, _
                                              Optional ByVal vblnSuppressPayRateMsg As Boolean = False) As Boolean
        Dim objPayHistorys As New VELRERIX.clsPayHistorys
        Dim lngIndex As Integer
        Dim strMsg As String
        Dim dtePreviousPayPeriodStart As Date
        Dim dtePreviousPayPeriodEnd As Date
        Dim blnPayRatePreviouslyUpdatedInPeriod As Boolean
        Dim dtePayRateStart As Date
        Dim objEmployee As New VELRERIX.clsEmployee
        Dim objPayHistory As VELRERIX.clsPayHistory


        On Error GoTo ErrLabel

        objPayHistorys = New VELRERIX.clsPayHistorys
        If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(objPayHistorys, vlngPKEmployee) Then
            ' Only the period start is used, although ReturnPayPeriodStartAndEnd fills both dates
            ' for vlngTaxWM.
            Call ReturnPayPeriodStartAndEnd(vlngTaxWM, vlngPKEmployee, dtePreviousPayPeriodStart, dtePreviousPayPeriodEnd, 0, CType(1, GalneRen.AutoEnrolment.Enums.PayPeriodPRPType))

            For lngIndex = 1 To objPayHistorys.Count
                objPayHistory = objPayHistorys.Item(lngIndex)
                If objPayHistory.StartDate <= dtePreviousPayPeriodStart Then
                    ' Comparing with CDate of a bare midnight time detects a date that has not
                    ' been assigned yet, so the first qualifying entry sets dtePayRateStart.
                    If dtePayRateStart = CDate("00:00:00") Then
                        dtePayRateStart = objPayHistory.StartDate
                    End If
                    ' Each entry is compared with the latest start taken so far, so list order
                    ' only matters between entries with the same start, where the later entry
                    ' wins. Example: entries starting in weeks 1, 4 and 9, with the period
                    ' starting in week 6, leave the week-4 entry in force.
                    If objPayHistory.StartDate >= dtePayRateStart Then
                        dtePayRateStart = objPayHistory.StartDate
                        blnPayRatePreviouslyUpdatedInPeriod = True
                        robjEmployee.PayRate = objPayHistory.PayRate
                        robjEmployee.Salaried = objPayHistory.Salaried
                        robjEmployee.Salary = objPayHistory.Salary
                        robjEmployee.StdHours = objPayHistory.StdHours
                        ' The history entry's frequency overwrites the employee's, which is why
                        ' BackProcessLeaveClosed checks the frequency against the pay only after
                        ' this call.
                        robjEmployee.FKLUPayFrequency = objPayHistory.FKPayFrequency
                    End If
                End If
                objPayHistory = Nothing
            Next


            ' The flag is set whenever any entry starts on or before the period start, not only
            ' when a rate changes inside the period. Every call in this form passes True, so the
            ' message is never shown from here.
            If blnPayRatePreviouslyUpdatedInPeriod Then
                If vblnSuppressPayRateMsg = False Then
                    strMsg = "Employee Pay Rate changes within pay period. This will not be a Pro-Rata Rate change."
                    DisplayInformationMessage(strMsg)
                End If
            End If
        End If

        Return True

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.SetPayRateFromPayHistory"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
ExitLabel:
    End Function

    Private Sub cboPayFreq_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPayFreq.SelectedIndexChanged
        'Re-populate combo if pay freq changes
        Dim objListItem As DataItem
        Dim lngPayFreq As Integer
        Dim strPayFreq As String = ""

        On Error GoTo ErrLabel


        ' Acts only after Initialise has finished and only in company mode. The frequency name in
        ' the combo text sets the W or M prefix, and its key sets the number of periods listed.
        If Me.Populated Then
            If BackProcessCompany Then
                objListItem = CType(cboPayFreq.Items.Item(cboPayFreq.SelectedIndex), DataItem)
                lngPayFreq = CInt(objListItem.ID)
                strPayFreq = cboPayFreq.Text 'Get pay freq name
                Call PopulateComboForCompany(lngPayFreq, strPayFreq)
            End If
        End If

        GoTo ExitLabel

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBackProcessing.cboPayFreq_SelectedIndexChanged"
            End If
            ' Shown here rather than re-raised, because this is an event handler with no caller in
            ' this form to pass the error to.
            DisplayErrorMessage(Err)
        End With
ExitLabel:
    End Sub
End Class
