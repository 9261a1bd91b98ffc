' Loads one employee's brought-forward (BF) records and fills the form's BF controls: the
' tax-period combo, the NI-code combos, zeroed figure boxes and three NI tranche columns whose
' boxes are enabled and coloured by each column's NI code letter. PopulateCurrentEmployee is the
' main load path. It resolves an employee ID, fetches the employee, its BF record and its BF NI
' records through gobjVELRERIX, then calls PopulateEmployeeControls, which clears and disables
' everything before PopulateBFFigures refills it. The methods share form state: mobjEmployee,
' mobjEmployeeBF, mcolEmployeeBFNIs, ModificationMode and the Populated and Dirty flags.
' PopulateTaxPeriodCombo reads gobjGlobalData.CurrentEmployee, so that global must already point
' at the intended employee.
Imports VELRERIX

Partial Friend Class frmEmployeeBF
    Inherits System.Windows.Forms.Form

    ' enable/disable BFNI controls
    Private Function EnableBFNIControls(ByVal vblnEnabled As Boolean, ByVal vlngBFNIColumn As qgBFNIColumn) As Boolean
        'enable/disable BFNI controls for a particular tranche column, or all columns

        On Error GoTo ErrLabel

        Dim iColumn As Integer
        Dim lngStartColumn As Integer

        ' With qgBFNIColumnAll the loop starts at index 0 and walks every cboNICode index.
        ' Otherwise it starts at the requested column's own enum value and stops after one pass.
        If vlngBFNIColumn = qgBFNIColumn.qgBFNIColumnAll Then
            lngStartColumn = 0
        Else
            lngStartColumn = vlngBFNIColumn
        End If

        ' Each index is matched against the qgBFNIColumn1/2/3 members, so an index equal to none
        ' of them passes through the Select untouched.
        For iColumn = lngStartColumn To cboNICode.UBound
            Select Case iColumn
                Case qgBFNIColumn.qgBFNIColumn1
                    txtUptoLEL0.Enabled = vblnEnabled
                    txtLELtoPT0.Enabled = vblnEnabled
                    txtPTtoST0.Enabled = vblnEnabled
                    txtSTtoUEL0.Enabled = vblnEnabled
                    txtAboveUEL0.Enabled = vblnEnabled
                    txtTotalNI0.Enabled = vblnEnabled

                    ' The employee NI box first takes vblnEnabled, then the code test below forces
                    ' it off. A blocked code therefore wins even when enabling, while the Else
                    ' branch leaves Enabled as vblnEnabled and only clears ReadOnly.
                    txtEeNI0.Enabled = vblnEnabled
                    ' In the first column, both "C" and "X" block the employee NI box. The second
                    ' and third columns below block it only for "C".
                    If cboNICode0.Text = "C" Or cboNICode0.Text = "X" Then
                        txtEeNI0.Enabled = False
                        txtEeNI0.ReadOnly = True
                        txtEeNI0.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
                    Else
                        txtEeNI0.ReadOnly = False
                        txtEeNI0.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                    End If

                    txtErNI0.Enabled = vblnEnabled
                    ' In the first column, the employer NI box is blocked for "H", "M", "Z" or
                    ' "X". The other two columns check only "H", "M" and "Z".
                    If cboNICode0.Text = "H" Or cboNICode0.Text = "M" Or cboNICode0.Text = "Z" Or cboNICode0.Text = "X" Then
                        txtErNI0.Enabled = False
                        txtErNI0.ReadOnly = True
                        txtErNI0.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
                    Else
                        txtErNI0.ReadOnly = False
                        txtErNI0.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                    End If

                Case qgBFNIColumn.qgBFNIColumn2
                    txtUptoLEL1.Enabled = vblnEnabled
                    txtLELtoPT1.Enabled = vblnEnabled
                    txtPTtoST1.Enabled = vblnEnabled
                    txtSTtoUEL1.Enabled = vblnEnabled
                    txtAboveUEL1.Enabled = vblnEnabled
                    txtTotalNI1.Enabled = vblnEnabled

                    txtEeNI1.Enabled = vblnEnabled
                    If cboNICode1.Text = "C" Then
                        txtEeNI1.Enabled = False
                        txtEeNI1.ReadOnly = True
                        txtEeNI1.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
                    Else
                        txtEeNI1.ReadOnly = False
                        txtEeNI1.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                    End If

                    txtErNI1.Enabled = vblnEnabled
                    If cboNICode1.Text = "H" Or cboNICode1.Text = "M" Or cboNICode1.Text = "Z" Then
                        txtErNI1.Enabled = False
                        txtErNI1.ReadOnly = True
                        txtErNI1.BackColor = System.Drawing.ColorTranslator.FromOle(&HC1FFFF)
                    Else
                        txtErNI1.ReadOnly = False
                        txtErNI1.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                    End If

                Case qgBFNIColumn.qgBFNIColumn3
                    txtUptoLEL2.Enabled = vblnEnabled
                    txtLELtoPT2.Enabled = vblnEnabled
                    txtPTtoST2.Enabled = vblnEnabled
                    txtSTtoUEL2.Enabled = vblnEnabled
                    txtAboveUEL2.Enabled = vblnEnabled
                    txtTotalNI2.Enabled = vblnEnabled

                    txtEeNI2.Enabled = vblnEnabled
                    If cboNICode2.Text = "C" Then
                        txtEeNI2.Enabled = False
                        txtEeNI2.ReadOnly = True
                        txtEeNI2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
                    Else
                        txtEeNI2.ReadOnly = False
                        txtEeNI2.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                    End If

                    txtErNI2.Enabled = vblnEnabled
                    If cboNICode2.Text = "H" Or cboNICode2.Text = "M" Or cboNICode2.Text = "Z" Then
                        txtErNI2.Enabled = False
                        txtErNI2.ReadOnly = True
                        txtErNI2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC2FFFF)
                    Else
                        txtErNI2.ReadOnly = False
                        txtErNI2.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                    End If

            End Select

            ' For a single column this ends the loop after its one pass, so later columns keep
            ' their current state.
            If vlngBFNIColumn <> qgBFNIColumn.qgBFNIColumnAll Then
                Exit For
            End If
        Next iColumn

        EnableBFNIControls = True

        Exit Function

ErrLabel:
        ' A Source of "NORSAVEL" is replaced with this method's name before re-raising, so the
        ' error shows where it happened. Any other Source is passed on unchanged.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.EnableBFNIControls"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ' set background colour of BFNI controls to indicate whether groups is same as EB or not
    Private Function SetBackgroundBFNIControls(ByVal vblnYellow As Boolean, ByVal vlngBFNIColumn As qgBFNIColumn) As Boolean
        'set background colour of BFNI controls
        'for particular tranche column, or all columns

        Dim lngBackGroundColour As Integer
        Dim lngStartColumn As Integer
        Dim iColumn As Integer

        ' This colour applies to the six band and total boxes in each column. The employee and
        ' employer NI boxes have it overwritten by the code tests that follow.
        If vblnYellow = True Then
            lngBackGroundColour = &HC0FFFF
        Else
            lngBackGroundColour = glng_COLOUR_ENABLED_BACKGROUND
        End If

        If vlngBFNIColumn = qgBFNIColumn.qgBFNIColumnAll Then
            lngStartColumn = 0
        Else
            lngStartColumn = vlngBFNIColumn
        End If

        ' The column walk matches EnableBFNIControls, but this method has no error handler, so a
        ' failure reaches the caller without its Source being renamed.
        For iColumn = lngStartColumn To cboNICode.UBound
            Select Case iColumn
                Case qgBFNIColumn.qgBFNIColumn1
                    txtUptoLEL0.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtLELtoPT0.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtPTtoST0.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtSTtoUEL0.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtAboveUEL0.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtTotalNI0.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)

                    txtEeNI0.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    ' Unlike EnableBFNIControls, all three columns here block the employee box for
                    ' "C" or "X". A blocked box gets "0.00" and is disabled. Otherwise it is
                    ' re-enabled outright, whatever an earlier EnableBFNIControls call set.
                    If cboNICode0.Text = "C" Or cboNICode0.Text = "X" Then
                        txtEeNI0.Enabled = False
                        txtEeNI0.Text = "0.00"
                        txtEeNI0.ReadOnly = True
                        txtEeNI0.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
                    Else
                        txtEeNI0.Enabled = True
                        txtEeNI0.ReadOnly = False
                        txtEeNI0.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                    End If

                    txtErNI0.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    ' Blocked employer codes here include "X" in every column. Example: code "M"
                    ' in column one leaves txtErNI0 disabled, read-only and showing "0.00", while
                    ' txtEeNI0 stays editable.
                    If cboNICode0.Text = "H" Or cboNICode0.Text = "M" Or cboNICode0.Text = "Z" Or cboNICode0.Text = "X" Then
                        txtErNI0.Enabled = False
                        txtErNI0.Text = "0.00"
                        txtErNI0.ReadOnly = True
                        txtErNI0.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
                    Else
                        txtErNI0.Enabled = True
                        txtErNI0.ReadOnly = False
                        txtErNI0.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                    End If
                Case qgBFNIColumn.qgBFNIColumn2
                    txtUptoLEL1.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtLELtoPT1.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtPTtoST1.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtSTtoUEL1.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtAboveUEL1.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtTotalNI1.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)

                    txtEeNI1.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    If cboNICode1.Text = "C" Or cboNICode1.Text = "X" Then
                        txtEeNI1.Enabled = False
                        txtEeNI1.Text = "0.00"
                        txtEeNI1.ReadOnly = True
                        txtEeNI1.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
                    Else
                        txtEeNI1.Enabled = True
                        txtEeNI1.ReadOnly = False
                        txtEeNI1.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                    End If

                    txtErNI1.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    If cboNICode1.Text = "H" Or cboNICode1.Text = "M" Or cboNICode1.Text = "Z" Or cboNICode1.Text = "X" Then
                        txtErNI1.Enabled = False
                        txtErNI1.Text = "0.00"
                        txtErNI1.ReadOnly = True
                        txtErNI1.BackColor = System.Drawing.ColorTranslator.FromOle(&HC1FFFF)
                    Else
                        txtErNI1.Enabled = True
                        txtErNI1.ReadOnly = False
                        txtErNI1.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                    End If
                Case qgBFNIColumn.qgBFNIColumn3
                    txtUptoLEL2.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtLELtoPT2.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtPTtoST2.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtSTtoUEL2.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtAboveUEL2.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    txtTotalNI2.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)

                    txtEeNI2.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    If cboNICode2.Text = "C" Or cboNICode2.Text = "X" Then
                        txtEeNI2.Enabled = False
                        txtEeNI2.Text = "0.00"
                        txtEeNI2.ReadOnly = True
                        txtEeNI2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
                    Else
                        txtEeNI2.Enabled = True
                        txtEeNI2.ReadOnly = False
                        txtEeNI2.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                    End If

                    txtErNI2.BackColor = System.Drawing.ColorTranslator.FromOle(lngBackGroundColour)
                    If cboNICode2.Text = "H" Or cboNICode2.Text = "M" Or cboNICode2.Text = "Z" Or cboNICode2.Text = "X" Then
                        txtErNI2.Enabled = False
                        txtErNI2.Text = "0.00"
                        txtErNI2.ReadOnly = True
                        txtErNI2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC2FFFF)
                    Else
                        txtErNI2.Enabled = True
                        txtErNI2.ReadOnly = False
                        txtErNI2.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                    End If
            End Select
            ' The early exit tests the literal 3 rather than qgBFNIColumnAll. The walk continues
            ' past the first processed index only when vlngBFNIColumn is 3 or more.
            If vlngBFNIColumn < 3 Then
                Exit For
            End If
        Next iColumn
        SetBackgroundBFNIControls = True

    End Function

    ''' <summary>
    ''' Rebuilds the tax-period list from the pay frequency of gobjGlobalData.CurrentEmployee. Each
    ''' list entry is a period number as text, starting at 0.
    ''' </summary>
    Private Function PopulateTaxPeriodCombo()

        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objOldCursor As Cursor

        Dim intMaxPeriods As Integer
        Dim i As Integer

        Dim iPeriodAdd As Integer

        On Error GoTo ErrLabel

        objOldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        objLUPayFrequencys = New clsLUPayFrequencys
        ' The lookup fills a collection keyed from 1. Only its first entry's PayFrequency text is
        ' used below.
        gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CType(gobjGlobalData.CurrentEmployee.FKLUPayFrequency, Integer), objLUPayFrequencys)
        With cboTaxPeriod
            .Items.Clear()

            If objLUPayFrequencys(1).PayFrequency = "Weekly" Then
                intMaxPeriods = 53
            Else
                intMaxPeriods = 12
            End If

            ' The step and upper bound together give the list. Weekly lists 0 to 53 (54 entries).
            ' "2-weekly" lists 0, 2 … 54 (28 entries). "4-weekly" lists 0, 4 … 56 (15 entries).
            ' Any other frequency lists 0 to 12 (13 entries).
            Select Case objLUPayFrequencys(1).PayFrequency
                Case "2-weekly"
                    iPeriodAdd = 2
                    intMaxPeriods = 54
                Case "4-weekly"
                    iPeriodAdd = 4
                    intMaxPeriods = 56
                Case Else
                    iPeriodAdd = 1
            End Select

            For i = 0 To intMaxPeriods Step iPeriodAdd
                .Items.Add(CStr(i))
            Next i
        End With
        ' The cursor is put back only on the success path.
        System.Windows.Forms.Cursor.Current = objOldCursor

        PopulateTaxPeriodCombo = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.PopulateTaxPeriodCombo"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Private Function SetDefaultValues() As Boolean

        On Error GoTo ErrLabel

        ' The tax-period combo is built from gobjGlobalData.CurrentEmployee, so that global must
        ' be set before this runs.
        PopulateTaxPeriodCombo()

        txtGrossPay.Text = "0.00"
        txtTaxGrs.Text = "0.00"
        txtTaxableBenefits.Text = "0.00"
        txtTaxPaid.Text = "0.00"
        txtNetPay.Text = "0.00"
        txtFreePay.Text = "0.00"

        txtSMPPaid.Text = "0.00"
        txtSAPPaid.Text = "0.00"
        txtOSPP.Text = "0.00"
        txtShPP.Text = "0.00"
        txtStudentLoan.Text = "0.00"
        txtRounding.Text = "0.00"

        txtHolCreditsTaken.Text = "0.00"
        txtHolCreditsAccrued.Text = "0.00"
        ' After the summary boxes are zeroed, the BF controls are disabled and both the BF and all
        ' NI tranche fields are cleared.
        EnableBFControls(False)
        ClearBF()
        ClearBFNI(qgBFNIColumn.qgBFNIColumnAll, False)

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.SetDefaultValues"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Fills rctlCombo from a lookup table. Only qgLookupNICode is handled. Any other value leaves
    ''' bSuccess False, so the failure message below is shown with an empty list name and the combo
    ''' is not touched.
    ''' </summary>
    Private Function PopulateLookupCombos(ByVal vlngLUEntity As qgLookupsEnum, ByRef rctlCombo As ComboBox, Optional ByVal vblnMainPension As Boolean = False, Optional ByVal vblnAdditionalPension As Boolean = False)

        Dim objLUEntity As clsLUNICodes
        Dim objLUNICode As clsLUNICode
        Dim objItem As DataItem
        Dim zfrmMDI As frmMDI
        Dim objOldCursor As Cursor

        Dim bSuccess As Boolean
        Dim strListName As String

        On Error GoTo ErrLabel

        Const LEFT_LENGTH As Integer = 1

        Dim forms As FormCollection = System.Windows.Forms.Application.OpenForms
        ' The open MDI parent is found by its form name so its tax-year combo can filter the NI
        ' codes.
        zfrmMDI = CType(forms("frmMDI"), frmMDI)

        strListName = ""

        objOldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        objLUEntity = New clsLUNICodes()

        Select Case vlngLUEntity
            Case qgLookupsEnum.qgLookupNICode
                strListName = "NI Codes"

                objLUEntity = New clsLUNICodes()
                bSuccess = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUNICode", clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionFull, objLUEntity, False, False)
            Case Else
        End Select

        If bSuccess Then
            With rctlCombo
                .Items.Clear()

                Select Case vlngLUEntity
                    Case qgLookupsEnum.qgLookupNICode
                        ' A "(None)" entry with ID -1 is always placed first in the NI-code case.
                        .Items.Add(New DataItem(-1, "(None)"))

                        For Each objLUNICode In objLUEntity.CollectionObj
                            Dim strNICode As String
                            ' Only the first character of each lookup's NICode text is kept and
                            ' shown in the combo, paired with that row's primary key.
                            strNICode = modGeneric.LeftString(objLUNICode.NICode, LEFT_LENGTH)
                            ' This one lookup row is skipped by exact text match before any
                            ' tax-year test.
                            If objLUNICode.NICode = "c - (COSR) C/out Employer Only Rate" Then
                                Continue For
                            End If
                            ' Codes not valid for the tax year showing in the MDI parent's
                            ' cboTaxYear are left out.
                            If modGeneric.ValidNICodeForTaxYear(strNICode, zfrmMDI.cboTaxYear.Text, "") Then
                                ' Code "B" is listed only when the current employee's Gender
                                ' equals 1. Every other valid code is listed regardless of gender.
                                If strNICode = "B" Then
                                    If gobjGlobalData.CurrentEmployee.Gender = 1 Then
                                        .Items.Add(New DataItem(objLUNICode.PKLUNICode, modGeneric.LeftString(objLUNICode.NICode, LEFT_LENGTH)))
                                    End If
                                Else
                                    .Items.Add(New DataItem(objLUNICode.PKLUNICode, modGeneric.LeftString(objLUNICode.NICode, LEFT_LENGTH)))
                                End If
                            End If
                        Next
                    Case Else
                End Select
            End With
        Else
            Call DisplayInformationMessage("Couldn't obtain a list of " & strListName)
        End If

        objLUEntity = Nothing
        objLUNICode = Nothing

        System.Windows.Forms.Cursor.Current = objOldCursor

        ' Returns the lookup's success flag, so False covers both a failed fetch and an unhandled
        ' lookup type.
        PopulateLookupCombos = bSuccess

        zfrmMDI = Nothing

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.PopulateLookupCombos"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Resets the BF display for the employee selected in cboEmployee, sets the tax week/month
    ''' caption from that employee's pay frequency, and refills figures when a BF record is loaded.
    ''' </summary>
    Private Function PopulateEmployeeControls()

        Dim objItem As DataItem
        Dim i As Integer

        Dim lngPKEmployee As Long
        Dim strPayFreq As String = CStr(-1)

        On Error GoTo ErrLabel

        If cboEmployee.SelectedIndex >= 0 Then
            objItem = cboEmployee.Items(cboEmployee.SelectedIndex)
            lngPKEmployee = objItem.ID
            ' ReturnPayFrequency is converted to an integer, then to text, so it can be compared
            ' with the string forms of 2, 3 and 4.
            strPayFreq = CStr(CInt(ReturnPayFrequency(lngPKEmployee, "")))
        Else
            strPayFreq = CStr(-1)
        End If

        ' Pay frequency 2, 3 or 4 gives the "Tax Week" caption. Anything else, including -1 when
        ' no employee is selected, gives "Tax Month".
        If strPayFreq = CStr(2) Or strPayFreq = CStr(3) Or strPayFreq = CStr(4) Then
            lblBFTaxWM.Text = "As at end Tax Week"
        Else
            lblBFTaxWM.Text = "As at end Tax Month"
        End If

        'reset display controls
        ClearBFNI(qgBFNIColumn.qgBFNIColumnAll, False)
        ClearBF()
        EnableBFControls(False)
        EnableBFNIControls(False, qgBFNIColumn.qgBFNIColumnAll)
        ' mobjEmployeeBF is Nothing when PopulateCurrentEmployee found no BF record. The controls
        ' then stay cleared and disabled.
        If Not mobjEmployeeBF Is Nothing Then
            PopulateBFFigures()
        End If

        'disable last tranche controls
        cmdLELtoPTEarnAvail.Enabled = False
        For i = 0 To cboNICode.UBound
            If cboNICode(i).Text <> "(None)" And cboNICode(i).Text <> "X" Then
            End If
        Next i

        PopulateEmployeeControls = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.PopulateEmployeeControls"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the chosen employee and its BF data into the form's member state, then redraws the
    ''' controls. It also sets ModificationMode to update or insert depending on whether a BF record
    ''' exists.
    ''' </summary>
    Private Sub PopulateCurrentEmployee()

        Dim bSuccess As Boolean
        Dim lngPKEmployee As Integer

        Dim objEmployeeLookup As Object
        Dim objItem As DataItem

        Dim colBankAccounts As clsBankAccounts
        Dim colEmployees As clsEmployees
        Dim colEmployeeBFs As clsEmployeeBFs

        Dim bPopulated As Boolean

        On Error GoTo ErrLabel

        ' set up heading stuff
        bPopulated = Populated
        ' Populated is held False while loading, then restored to its earlier value rather than
        ' forced True.
        Populated = False

        ' set PK
        If StartPKEmployee >= 0 And cboEmployee.SelectedIndex >= 0 Then
            ' The combo selection is used only when StartPKEmployee is 0 or more. Otherwise the
            ' fallbacks below choose the ID.
            objItem = cboEmployee.Items(cboEmployee.SelectedIndex)
            lngPKEmployee = objItem.ID
        End If

        ' Fallback order: the combo selection, then the global current employee, then the combo's
        ' selected item, or its first item when none is selected.
        If lngPKEmployee <= 0 Then
            lngPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
            If lngPKEmployee <= 0 Then
                If cboEmployee.Items.Count > 0 Then
                    objItem = cboEmployee.Items(Math.Max(cboEmployee.SelectedIndex, 0))
                    lngPKEmployee = objItem.ID
                End If
            End If
        End If

        colEmployees = New clsEmployees()
        bSuccess = gobjVELRERIX.TorteTecSelectEntity("Employee", lngPKEmployee, colEmployees)
        ' Takes the first employee in the returned collection as the form's current employee.
        mobjEmployee = colEmployees(1)

        'get employee bf data
        colEmployeeBFs = New clsEmployeeBFs()
        bSuccess = gobjVELRERIX.TorteTecSelectEmployeeBFs(lngPKEmployee, colEmployeeBFs)

        ' A successful BF fetch switches the form to update mode with the first record. A failed
        ' fetch leaves mobjEmployeeBF as Nothing and switches to insert mode.
        If bSuccess Then
            mobjEmployeeBF = colEmployeeBFs(1)
            ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
        Else
            mobjEmployeeBF = Nothing
            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
        End If

        ' The member collection is emptied before the fetch, so records from a previous employee
        ' cannot remain. The fetch result itself is not checked.
        mcolEmployeeBFNIs.Clear()
        bSuccess = gobjVELRERIX.TorteTecSelectEmployeeBFNIs(lngPKEmployee, mcolEmployeeBFNIs)

        ' The controls are refreshed before the global current employee is replaced on the next
        ' line.
        PopulateEmployeeControls()

        gobjGlobalData.CurrentEmployee = mobjEmployee

        Populated = bPopulated

        ' All three dirty flags are cleared after the controls are filled, so the freshly loaded
        ' state starts as unmodified.
        Dirty = False
        DirtyEmpBF = False
        DirtyEmpBFNI = False

        colEmployees = Nothing
        colEmployeeBFs = Nothing
        colBankAccounts = Nothing

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeBF.PopulateCurrentEmployee"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

End Class
