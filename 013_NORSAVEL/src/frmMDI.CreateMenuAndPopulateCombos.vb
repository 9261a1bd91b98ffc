' Builds parts of the main MDI window: it refreshes the per-client pension export menu entries,
' fills the tax year, pay frequency, NI method and calculation method combo boxes, and opens the
' employee, absence, display preference and back processing dialogs. CreateMenu and RemoveMenu
' share mlngLastPensionExportMenuCount, the number of fixed items in the Pension Exports
' drop-down, so the entries added earlier can be stripped from the end before new ones go on.
' EmployeeMaintenance sets gobjGlobalData.PayFrequency in insert mode, and
' PopulatePayFrequencyCombo reads that value to pick its selected entry. Most methods trap errors,
' rename a source of NORSAVEL to their own name and raise the error again to the caller.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBRUN = Microsoft.VisualBasic.Compatibility.VB6
Imports VELRERIX
Imports NORSAVELDAL
Imports TelreNia1718
Imports BRASAVEL
Imports NORMEVEX
Imports QTACR = EvlaLio
Imports BELDAVO
Imports QTACP = NorteTor
Partial Friend Class frmMDI
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Removes items from the end of the Pension Exports drop-down until its count equals
    ''' mlngLastPensionExportMenuCount, so only entries appended by CreateMenu go. For example, with
    ''' 3 fixed items and 2 beneficiary entries the loop runs twice and stops at 3. Always returns
    ''' True.
    ''' </summary>
    Public Function RemoveMenu()

        Dim mnuToolStripItem As System.Windows.Forms.ToolStripItem

        While PensionExportsToolStripMenuItem.DropDown.Items.Count <> mlngLastPensionExportMenuCount

            'munu items are added after the Import Company code menu, so start removing at the end.
            PensionExportsToolStripMenuItem.DropDown.Items.RemoveAt(PensionExportsToolStripMenuItem.DropDown.Items.Count - 1)
        End While

        Return True

    End Function

    Public Function CreateMenu()


        Dim blnBeneficiaryAlreadyAdded As Boolean

        Dim mnu As System.Windows.Forms.ToolStripMenuItem

        'Remove Menu for any previously added clients
        'But if there weren;t any companies selected, then don;t bother calling this method
        If mlngLastPensionExportMenuCount <> 0 Then
            Call RemoveMenu()
        End If

        'number of reports excluding those for clients added to the bottom of this sub
        mlngLastPensionExportMenuCount = PensionExportsToolStripMenuItem.DropDown.Items.Count

        'I need to ensure that a beneficiary is only added once.
        Dim lobjPensionFunds As clsPensionFunds
        lobjPensionFunds = New clsPensionFunds

        Dim lobjBeneficiarys As clsBeneficiarys
        lobjBeneficiarys = New clsBeneficiarys

        Dim lobjBeneficiarysForChecking As clsBeneficiarys

        Dim lobjPensionFund As VELRERIX.clsPensionFund
        Dim lobjBeneficiary As VELRERIX.clsBeneficiary

        ' Loads the pension funds of the current company; if this lookup fails no export entries
        ' are added and the method still returns True.
        If gobjVELRERIX.TorteTecSelectPensionFundsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjPensionFunds) Then


            'Create list of distinct beneficiarys


            For Each lobjPensionFund In lobjPensionFunds.CollectionObj

                ' Only funds flagged for PAPDIS format get an export entry; each one's beneficiary
                ' is looked up by FKBeneficiary into a fresh collection.
                If lobjPensionFund.PapdisFormat = True Then

                    lobjBeneficiarysForChecking = New clsBeneficiarys

                    If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", lobjPensionFund.FKBeneficiary, lobjBeneficiarysForChecking) Then

                        ' A lookup that returns anything other than exactly one beneficiary is
                        ' skipped.
                        If lobjBeneficiarysForChecking.Count = 1 Then


                            ' Compares by the Beneficiary value, not the key, against those
                            ' already gathered; the flag ends True on the first match and False
                            ' after a full pass with no match. Before the first add the list is
                            ' empty, the loop does not run and the flag is still at its initial
                            ' False.
                            For Each lobjBeneficiary In lobjBeneficiarys.CollectionObj

                                If lobjBeneficiary.Beneficiary = lobjBeneficiarysForChecking(1).Beneficiary Then
                                    blnBeneficiaryAlreadyAdded = True
                                    Exit For
                                Else
                                    blnBeneficiaryAlreadyAdded = False
                                End If

                            Next

                            If blnBeneficiaryAlreadyAdded = False Then


                                lobjBeneficiarys.CollectionObj.Add(lobjBeneficiarysForChecking(1))

                            End If

                        End If
                    End If


                End If

            Next

            ' One menu item per distinct beneficiary, in the order first met among the funds. Tag
            ' carries PKBeneficiary and every entry shares the ExportPAPDISFile_Click handler; the
            ' item name is mnu followed by the trimmed Beneficiary text.
            For Each lobjBeneficiary In lobjBeneficiarys.CollectionObj

                mnu = New System.Windows.Forms.ToolStripMenuItem

                mnu.Name = "mnu" & Trim(lobjBeneficiary.Beneficiary.ToString)
                mnu.Text = "Export " & lobjBeneficiary.Beneficiary.ToString & " file"
                mnu.Tag = lobjBeneficiary.PKBeneficiary
                AddHandler mnu.Click, AddressOf ExportPAPDISFile_Click


                PensionExportsToolStripMenuItem.DropDown.Items.Add(mnu)

            Next


        End If


        Return True

    End Function


    ''' <summary>
    ''' Fills the four combo boxes in turn; the pay frequency list is built with vblnP45Check False,
    ''' so every recognised frequency is offered. When a folder named TALMEVIK DEV MSG exists beside
    ''' the executable, message boxes mark the start and end.
    ''' </summary>
    Private Sub PopulateForm()

        On Error GoTo ErrLabel

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("frmMDI.PopulateForm - Start")
        End If

        'Populate Tax year combo box
        PopulateTaxYearCombo()

        'Populate pay frequency combo box
        'Last parameter of --> false
        PopulatePayFrequencyCombo(False)

        PopulateNIMethodCombo()

        PopulateCalculationMethodCombo()

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("frmMDI.PopulateForm - End")
        End If

        Exit Sub

' Errors from any step land here; a Source of NORSAVEL in any letter case is replaced by this
' method's name and the same number and description are raised to the caller, so the combos after
' the failing step are not filled.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMDI.PopulateForm"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Sub

    ''' <summary>
    ''' Reloads cboTaxYear from the LUTaxYear table, each item pairing PKLUTaxYear with the TaxYear
    ''' text, and selects the first item kept. The wait cursor is shown during the lookup and the
    ''' saved cursor is put back on the normal exit.
    ''' </summary>
    Public Sub PopulateTaxYearCombo()

        On Error GoTo ErrLabel

        Dim objLUTaxYears As clsLUTaxYears
        Dim objLUTaxYear As VELRERIX.clsLUTaxYear
        Dim ValueCollection As Microsoft.VisualBasic.Collection
        Dim cmbTaxYear As System.Windows.Forms.ComboBox


        Dim objCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ValueCollection = New Microsoft.VisualBasic.Collection

        'restrict the records returned to those
        'based on a specific field
        ValueCollection.Add("lngSortOrder")

        objLUTaxYear = New VELRERIX.clsLUTaxYear
        objLUTaxYears = New clsLUTaxYears


        ' The collection holding lngSortOrder is passed along with the exact field selection mode
        ' and an unknown sort order. If the lookup fails the combo keeps its old items and a
        ' message is shown.
        If gobjVELRERIX.TorteTecSelectEntities("LUTaxYear", clsQTACBL.TorteTecFieldSelectionEnum.qgGoldFieldExact, objLUTaxYears, ValueCollection, clsQTACBL.TorteTecSortOrderEnum.qgGoldSortOrderUnknown) Then

            cmbTaxYear = cboTaxYear
            cmbTaxYear.Items.Clear()

            For Each objLUTaxYear In objLUTaxYears.CollectionObj

                ' Bureau and Specialist users, or a registration whose RegistrationPINGroup3 has
                ' 802 in characters 2 to 4, see every tax year; with Option Strict Off the
                ' three-character text is compared with the number 802. Anyone else sees only
                ' years whose first four characters equal the year of the fixed date literal. A
                ' TaxYear shorter than four characters makes Substring raise an error, which the
                ' handler passes on.
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Or Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 3) = 802 Then
                    cmbTaxYear.Items.Add(New DataItem(objLUTaxYear.PKLUTaxYear, objLUTaxYear.TaxYear))

                ElseIf objLUTaxYear.TaxYear.Substring(0, 4) = Year(CDate("06/04/2017")) Then
                    cmbTaxYear.Items.Add(New DataItem(objLUTaxYear.PKLUTaxYear, objLUTaxYear.TaxYear))
                End If

            Next

            ' If no year passed the filter the combo stays empty with nothing selected.
            If cboTaxYear.Items.Count > 0 Then
                cmbTaxYear.SelectedIndex = 0
            End If

        Else
            DisplayInformationMessage("Couldn't obtain list of Tax years")
        End If

        System.Windows.Forms.Cursor.Current = objCursor

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMDI.PopulateTaxYearCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Sub

    ''' <summary>
    ''' Reloads cboPayFrequency from LUPayFrequency. Item ids are fixed codes 1 to 7 chosen by the
    ''' frequency text in any letter case, not the table keys. With vblnP45Check True only Monthly
    ''' and Weekly are added. Any unrecognised text adds a blank item with id 0, which still takes
    ''' up a position in the list.
    ''' </summary>
    Public Function PopulatePayFrequencyCombo(Optional ByVal vblnP45Check As Boolean = False) As Boolean

        On Error GoTo ErrLabel

        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objLUPayFrequency As VELRERIX.clsLUPayFrequency
        Dim ValueCollection As Microsoft.VisualBasic.Collection
        Dim cmbPayFrequency As System.Windows.Forms.ComboBox

        Dim objCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ValueCollection = New Microsoft.VisualBasic.Collection

        'restrict the records returned to those
        'based on a specific field
        ValueCollection.Add("lngSortOrder")

        objLUPayFrequency = New VELRERIX.clsLUPayFrequency
        objLUPayFrequencys = New clsLUPayFrequencys

        If gobjVELRERIX.TorteTecSelectEntities("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgGoldFieldExact, objLUPayFrequencys, ValueCollection, clsQTACBL.TorteTecSortOrderEnum.qgGoldSortOrderUnknown) Then

            cmbPayFrequency = cboPayFrequency
            cmbPayFrequency.Items.Clear()

            For Each objLUPayFrequency In objLUPayFrequencys.CollectionObj

                Select Case UCase(objLUPayFrequency.PayFrequency)

                    Case UCase("Monthly")  '1
                        cmbPayFrequency.Items.Add(New DataItem(1, objLUPayFrequency.PayFrequency))

                    Case UCase("Weekly")  '2
                        cmbPayFrequency.Items.Add(New DataItem(2, objLUPayFrequency.PayFrequency))

                    Case UCase("2-Weekly") '3
                        If Not vblnP45Check Then cmbPayFrequency.Items.Add(New DataItem(3, objLUPayFrequency.PayFrequency))

                    Case UCase("4-Weekly") '4
                        If Not vblnP45Check Then cmbPayFrequency.Items.Add(New DataItem(4, objLUPayFrequency.PayFrequency))

                    Case UCase("Quarterly") '5
                        If Not vblnP45Check Then cmbPayFrequency.Items.Add(New DataItem(5, objLUPayFrequency.PayFrequency))

                    Case UCase("Half-Yearly") '6
                        If Not vblnP45Check Then cmbPayFrequency.Items.Add(New DataItem(6, objLUPayFrequency.PayFrequency))

                    Case UCase("Annual") '7
                        If Not vblnP45Check Then cmbPayFrequency.Items.Add(New DataItem(7, objLUPayFrequency.PayFrequency))

                    Case Else
                        cmbPayFrequency.Items.Add(New DataItem(0, ""))

                End Select

            Next

            ' The stored gobjGlobalData.PayFrequency less one is used as a list position: a stored
            ' 2 with seven items selects index 1. When the value is the None member, or its
            ' position lies past the end, as a stored 5 against the two items of a P45 check list
            ' (4 >= 2), the first item is chosen instead.
            If cmbPayFrequency.Items.Count > 0 Then
                If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyNone OrElse gobjGlobalData.PayFrequency - 1 >= cmbPayFrequency.Items.Count Then
                    cmbPayFrequency.SelectedIndex = 0
                Else
                    cmbPayFrequency.SelectedIndex = gobjGlobalData.PayFrequency - 1
                End If
            End If

        Else
            DisplayInformationMessage("Couldn't obtain list of Pay Frequencies")
        End If

        System.Windows.Forms.Cursor.Current = objCursor

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMDI.PopulatePayFrequencyCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Fills cboNICalc with a fixed pair, Exact with id 0 and Table with id 1, and selects Exact;
    ''' nothing is read from the database.
    ''' </summary>
    Private Sub PopulateNIMethodCombo()

        On Error GoTo ErrLabel

        Dim cmbNICalc As System.Windows.Forms.ComboBox

        Dim objCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim ListItemCount As Integer

        cmbNICalc = cboNICalc
        cmbNICalc.Items.Clear()

        'The numers used here match ther table entries as shown in the USP file
        cmbNICalc.Items.Add(New DataItem(0, "Exact"))
        cmbNICalc.Items.Add(New DataItem(1, "Table"))

        'default to the first entry
        If cmbNICalc.Items.Count > 0 Then
            cmbNICalc.SelectedIndex = 0
        End If


        System.Windows.Forms.Cursor.Current = objCursor

        Exit Sub


ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMDI.PopulateNIMethodCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds cboCalcType from the current company's CalculationType and the optCyneTec option,
    ''' each item carrying the enum member as its integer id.
    ''' </summary>
    Public Sub PopulateCalculationMethodCombo()

        On Error GoTo ErrLabel

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("frmMDI.PopulateCalculationMethodCombo - Start")
        End If

        Dim cmbCalcType As System.Windows.Forms.ComboBox
        Dim objCursor As System.Windows.Forms.Cursor
        Dim CalcType As Integer

        objCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        cmbCalcType = cboCalcType
        cmbCalcType.Items.Clear()

        ' With no current company CalcType stays 0, so the non-umbrella list is built unless the
        ' Umbrella member itself is 0.
        If Not gobjGlobalData.CurrentCompany Is Nothing Then
            CalcType = CInt(gobjGlobalData.CurrentCompany.CalculationType)
        End If


        ' The first item added becomes the default, so order matters. Umbrella companies default
        ' to Umbrella and others to Gross to Net. P45 Check is offered only when optCyneTec is
        ' checked.
        If CalcType = qgCalculationTypeEnum.qgCalculationTypeUmbrella Then


            ' For example an umbrella company with optCyneTec unchecked gets a single Umbrella
            ' entry; with it checked it gets all four, with Umbrella first.
            If Me.optCyneTec.Checked Then

                cmbCalcType.Items.Add(New DataItem(CInt(qgCalculationTypeEnum.qgCalculationTypeUmbrella), "Umbrella"))
                cmbCalcType.Items.Add(New DataItem(CInt(qgCalculationTypeEnum.qgCalculationTypeGrossToNet), "Gross to Net"))
                cmbCalcType.Items.Add(New DataItem(CInt(qgCalculationTypeEnum.qgCalculationTypeNetToGross), "Net to Gross"))
                cmbCalcType.Items.Add(New DataItem(CInt(qgCalculationTypeEnum.qgCalculationTypeP45Check), "P45 Check"))

            Else

                cmbCalcType.Items.Add(New DataItem(CInt(qgCalculationTypeEnum.qgCalculationTypeUmbrella), "Umbrella"))

            End If

        Else

            cmbCalcType.Items.Add(New DataItem(CInt(qgCalculationTypeEnum.qgCalculationTypeGrossToNet), "Gross to Net"))
            cmbCalcType.Items.Add(New DataItem(CInt(qgCalculationTypeEnum.qgCalculationTypeNetToGross), "Net to Gross"))
            If Me.optCyneTec.Checked Then
                cmbCalcType.Items.Add(New DataItem(CInt(qgCalculationTypeEnum.qgCalculationTypeP45Check), "P45 Check"))
            End If

        End If

        'default to the first entry

        If cmbCalcType.Items.Count > 0 Then
            cmbCalcType.SelectedIndex = 0

        End If

        System.Windows.Forms.Cursor.Current = objCursor

        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("frmMDI.PopulateCalculationMethodCombo - End")
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMDI.PopulateCalculationMethodCombo"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Sub


    ''' <summary>
    ''' Opens the employee changes dialog modally, but only when TorteTecSelectEntityCount finds at
    ''' least one Company for the current user's QPayMode; otherwise a message explains that a
    ''' company must exist first. Returns True when no error is raised.
    ''' </summary>
    Public Function EmployeeMaintenance(ByVal vlngStartMode As qgModificationModeEnum) As Boolean

        Dim objLUPayFrequencys As clsLUPayFrequencys
        objLUPayFrequencys = New clsLUPayFrequencys

        Dim objLUPayFrequency As VELRERIX.clsLUPayFrequency
        Dim ValueCollection As Microsoft.VisualBasic.Collection

        Dim lngFKLUPaymentMethod As Integer
        Dim lngFKBankAccount As Integer

        On Error GoTo ErrLabel

        Dim objLUPaymentMethods As VELRERIX.clsLUPaymentMethods


        Dim lngCount As Long

        lngCount = gobjVELRERIX.TorteTecSelectEntityCount("Company", gobjGlobalData.CurrentUser.QPayMode)

        If lngCount > 0 Then

            'Show Employee Form
            Dim frmEmployee As frmEmployeeChanges
            Dim objMainForm As frmMain
            frmEmployee = New frmEmployeeChanges

            With frmEmployee

                ' The dialog starts on no employee (-1) when none is current or when vlngStartMode
                ' is Insert; otherwise it starts on the current employee's key.
                If gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then
                    .StartPKEmployee = -1
                Else
                    If vlngStartMode = qgModificationModeEnum.qgModificationModeInsert Then
                        .StartPKEmployee = -1
                    Else
                        .StartPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                    End If
                End If

                .StartMode = vlngStartMode

                ' Insert mode seeds the globals the new record will use: the payment method keyed
                ' to the N/A record, a blank bank account key, and the pay frequency of the
                ' current company.
                If .StartMode = qgModificationModeEnum.qgModificationModeInsert Then

                    objLUPaymentMethods = New clsLUPaymentMethods
                    Call NORSAVEL.SelectLUPaymentMethodRecords(objLUPaymentMethods)
                    Call NORSAVEL.IdentifyLUPaymentMethodRecord("N/A", objLUPaymentMethods, lngFKLUPaymentMethod)
                    gobjGlobalData.FKLUPaymentMethod = lngFKLUPaymentMethod

                    Call ReturnBlankFKBankAccount(lngFKBankAccount)
                    gobjGlobalData.FKBankAccount = lngFKBankAccount

                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentCompany.FKLUPayFrequency, objLUPayFrequencys) Then

                        ' The lookup text is mapped to the matching enum member in any letter
                        ' case, and text matching none sets None. PopulatePayFrequencyCombo later
                        ' uses this value to choose its selection. If the lookup fails the
                        ' previous global value is left as it was.
                        Select Case UCase(objLUPayFrequencys(1).PayFrequency)
                            Case UCase("Monthly")
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
                            Case UCase("Weekly")
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                            Case UCase("2-Weekly")
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly
                            Case UCase("4-Weekly")
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly
                            Case UCase("Quarterly")
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly
                            Case UCase("Half-Yearly")
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                            Case UCase("Annual")
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually
                            Case Else
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyNone
                        End Select

                    End If

                End If

                ' ShowDialog blocks until the dialog closes, so the checks below see its final
                ' state.
                .ShowDialog()


                With System.Windows.Forms.Application.OpenForms

                    ' The main form is found among the open forms by the name frmMain. After a
                    ' saved change its tree is rebuilt for the current company; otherwise
                    ' UpdateCurrentEmployee is called instead.
                    objMainForm = CType(.Item("frmMain"), frmMain)

                    If frmEmployee.EmployeeChangedandSaved Then

                        objMainForm.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)

                    Else

                        Call UpdateCurrentEmployee()

                    End If

                End With

            End With
            frmEmployee = Nothing
            objMainForm = Nothing
        Else
            DisplayInformationMessage("No Companies have been defined" & vbCrLf & vbCrLf _
                                    & "Employee Details can only be entered once a Company has been defined")
        End If

        Return True

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMDI.EmployeeMaintenance"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Opens the absence recording dialog when the current user can view at least one company. Only
    ''' the count left in objCompanys decides; the flag returned by ReturnCompaniesUserCanView plays
    ''' no part.
    ''' </summary>
    Public Function AbsenceMaintenance() As Boolean


        On Error GoTo ErrLabel

        Dim objCompanys As VELRERIX.clsCompanys
        objCompanys = New VELRERIX.clsCompanys

        Dim bln As Boolean

        bln = ReturnCompaniesUserCanView(objCompanys)

        If objCompanys.Count > 0 Then

            Dim frmAbsence As frmAbsenceRecording
            frmAbsence = New frmAbsenceRecording

            With frmAbsence

                If gobjGlobalData.CurrentEmployee.PKEmployee = -1 Then
                    .StartPKEmployee = -1
                Else
                    .StartPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                End If

                ' An employee whose JoinDate equals DateNotDefined gets a warning and the dialog
                ' is not opened at all, so the date must first be entered in employee maintenance.
                If gobjGlobalData.CurrentEmployee.JoinDate = DateNotDefined() Then
                    DisplayWarningMessage("Warning: " & vbCrLf & vbCrLf & "This employee does not have a joined date. " & _
                                          "A joined date is compulsory in order to claim statuory absence " & _
                                          "payments (SAP, SMP, SPP). Please enter a joined date in the Employee Maintenance screen.")
                Else

                    .ShowDialog()
                End If

            End With
            frmAbsence = Nothing

        Else
            DisplayInformationMessage("No Companies have been defined" & vbCrLf & vbCrLf _
                                    & "Employee Details can only be entered once a Company has been defined")
        End If

        objCompanys = Nothing

        Return True

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMDI.AbsenceMaintainence"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Opens the display preferences dialog when the recordset filled by
    ''' ReturnCompaniesUserCanViewFaster has any rows, starting it on the current company's key, or
    ''' -1 when there is no current company.
    ''' </summary>
    Public Function DisplayPreferences() As Boolean


        On Error GoTo ErrLabel


        Dim bln As Boolean
        Dim objCompanys As VELRERIX.clsCompanys
        Dim rsCompanysYouCanView As New ADODB.Recordset

        'Get the record details of the companies you have permission to view
        bln = ReturnCompaniesUserCanViewFaster(rsCompanysYouCanView, False)

        If rsCompanysYouCanView.RecordCount > 0 Then

            'Show DisplayPreferences Form
            Dim frmDisplayPref As frmDisplayPreferences
            frmDisplayPref = New frmDisplayPreferences

            With frmDisplayPref

                If Not gobjGlobalData.CurrentCompany Is Nothing Then
                    .StartPKCompany = gobjGlobalData.CurrentCompany.PKCompany
                Else
                    .StartPKCompany = -1
                End If

                .ShowDialog()

            End With
            frmDisplayPref = Nothing

        Else
            DisplayInformationMessage("No Companies have been defined" & vbCrLf & vbCrLf _
                                    & "Display Preferences can only be entered once a Company has been defined")
        End If

        objCompanys = Nothing

        Return True

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMDI.DisplayPreferences"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' The warning about decrementing balances and benefits in kind is shown on every call, before
    ''' the company check, so it appears even when no company is defined. vblnBackProcessCompany is
    ''' handed to the dialog as BackProcessCompany.
    ''' </summary>
    Public Function BackProcess(ByVal vblnBackProcessCompany As Boolean) As Boolean

        Dim objCompanys As clsCompanys
        objCompanys = New clsCompanys
        Dim bln As Boolean

        On Error GoTo ErrLabel

        'Show Back Process Employee
        Dim frmBackProcess As frmBackProcessing
        Dim frmMain As frmMain

        ' frmMain is looked up by name among the open forms before the dialog so its tree can be
        ' rebuilt afterwards.
        With System.Windows.Forms.Application.OpenForms
            frmMain = CType(.Item("frmMain"), frmMain)
        End With

        DisplayWarningMessage("Any Decrementing Balances or Benefits in Kind should be checked.")

        bln = ReturnCompaniesUserCanView(objCompanys)


        If objCompanys.Count > 0 Then

            frmBackProcess = New frmBackProcessing

            With frmBackProcess

                .BackProcessCompany = vblnBackProcessCompany

                .ShowDialog()

                ' The tree is rebuilt whatever the dialog did, when there is a current company.
                If Not gobjGlobalData.CurrentCompany Is Nothing Then
                    frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                End If

            End With
            frmBackProcess = Nothing
        Else
            DisplayInformationMessage("No Companies have been defined" & vbCrLf & vbCrLf _
                                    & "Employee Back Processing can only be performed once a Company and Employee have been defined")
        End If

        objCompanys = Nothing
        ' Returns True on the normal path; errors go to the handler below and are raised again
        ' under the name frmMDI.BackProcess when their source was NORSAVEL.
        BackProcess = True
        frmMain = Nothing
        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMDI.BackProcess"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function


End Class
