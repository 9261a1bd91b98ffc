' Builds the comma-separated rows of the pay spreadsheet, one per payroll record, and handles the
' pay-frequency and selection-date controls that choose which periods are exported.
' BuildStringForEachEmployee fetches the pay recordset for one company. For each record it gathers
' addition, deduction, pension, AEO, NI and holiday fragments from helper builders and joins them
' into one row on the caller's accumulating string. Choosing a frequency radio button fills the
' start and end period lists and runs ReturnPayPeriodInterval, which maps a frequency name to an
' interval and checks the matching button. SetPayFrequency starts the same mapping from a pay
' frequency key looked up through gobjVELRERIX.
Option Strict Off
Option Explicit On

Imports VELRERIX
Partial Friend Class frmPaySpreadsheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when every record has been appended; any runtime error is re-raised instead of
    ''' returning False. Rows are appended to rstrPayString and never replace it, so the caller
    ''' chooses whether to clear it between companies.
    ''' </summary>
    Function BuildStringForEachEmployee(ByRef rstrPayString As String, ByRef rcolAdditions As clsAdditionDeductions, ByRef rcolDeductions As clsAdditionDeductions, ByRef rcolPensionfunds As clsPensionFunds, ByVal vstrDeptDivLocTitle As String, ByVal vblnSecondNiCode As Boolean, ByVal vlngPKCompany As Integer, ByVal vblnIncludeHoursOnPaySpreadsheet As Boolean) As Boolean

        '   Description:    Append the data string for the row to be written to the spreadsheet
        '   Parameters:     rstrPayString - string which has been accruing data for writing to the file eventually
        '                   rcolAdditions - clsAdditionDeductions collection
        '                   rcolDeductions - clsAdditionDeductions collection
        '                   rcolPensionFunds - clsPensionFunds class
        '   Returns:        True - success

        On Error GoTo ErrLabel

        ' Filled by BuildrstPay for vlngPKCompany; every column read below must be present in that
        ' recordset.
        Dim rrecPay As New ADODB.Recordset
        Dim rstrClientNumber As String
        Dim rblnLeavers As Boolean
        Dim rcolAdditionsInSpreadsheet As New Collection
        Dim rcolDeductionsInSpreadsheet As New Collection
        Dim rcolPensionfundsInSpreadsheet As New Collection
        Dim rstrPaystringAdditions As String = ""
        Dim rstrPaystringDeductions As String = ""
        Dim rstrPaystringPensions As String = ""
        Dim rstrPaystringAEOs As String = ""
        Dim rstrPaystringNI As String = ""
        Dim rstrPaystringHoliday As String = ""
        Dim rlngProgressCounter As Integer
        Dim rdblAdditionsAmount As Double
        Dim rdblDeductionsAmount As Double
        Dim rdblEmployeePensionRelief As Double
        Dim rdblEmployerPensionRelief As Double
        Dim rdblEmployerPensionRef As Double
        Dim rstrPaystringCompanyDetail As String



        If chkIncLeavers(0).CheckState = System.Windows.Forms.CheckState.Checked Then

            rblnLeavers = True

        Else


            rblnLeavers = False

        End If


        'Build payroll recordset
        BuildrstPay(rrecPay, vlngPKCompany)

        'Build collection of additions available for employee
        BuildAdditionCol(rcolAdditionsInSpreadsheet, rcolAdditions)

        'Build collection of deductions available for employee
        BuildDeductionCol(rcolDeductionsInSpreadsheet, rcolDeductions)

        'Build collection of pension funds available for employee
        BuildPensionCol(rcolPensionfundsInSpreadsheet, rcolPensionfunds)

        ' With no pay records, nothing is appended and the function still returns True.
        If rrecPay.RecordCount > 0 Then

            prgPay.Minimum = 0

            ' In global mode the progress bar is not updated here, so its maximum is set only when
            ' exporting a single company.
            If gobjGlobalData.GlobalSpreadsheet = False Then

                prgPay.Maximum = rrecPay.RecordCount

            End If

            While rrecPay.EOF = False

                rlngProgressCounter = rlngProgressCounter + 1

                ' In one-spreadsheet mode the addition and deduction strings are not reset, but
                ' that branch's row is built from the totals below rather than from these strings.
                If OneSpreadsheet = True Then

                Else

                    rstrPaystringAdditions = ""
                    rstrPaystringDeductions = ""

                End If

                rstrPaystringPensions = ""
                rstrPaystringAEOs = ""
                rstrPaystringNI = ""
                rstrPaystringHoliday = ""

                If OneSpreadsheet = True Then

                    ' Totals are zeroed for each employee because the one-spreadsheet builders add
                    ' into them through ByRef arguments.
                    rdblAdditionsAmount = 0
                    rdblDeductionsAmount = 0
                    rdblEmployeePensionRelief = 0
                    rdblEmployerPensionRelief = 0
                    rdblEmployerPensionRef = 0

                    BuildOneSpreadsheetAdditions(rstrPaystringAdditions, rrecPay.Fields("lngPKPay").Value, rdblAdditionsAmount)
                    BuildOneSpreadsheetDeductions(rstrPaystringDeductions, rrecPay.Fields("lngPKPay").Value, rdblDeductionsAmount)
                    BuildOneSpreadsheetPensions(rstrPaystringPensions, rrecPay.Fields("lngPKPay").Value, rdblEmployeePensionRelief, rdblEmployerPensionRelief, rdblEmployerPensionRef)

                Else

                    ' These builders receive both the full collections and the in-spreadsheet
                    ' collections, so each employee's values are placed in the same column
                    ' positions as the header. Their output is concatenated with no comma added
                    ' here, so each fragment must carry its own separators.
                    BuildAdditions(rstrPaystringAdditions, rrecPay.Fields("lngPKPay").Value, rcolAdditions, rcolAdditionsInSpreadsheet, vblnIncludeHoursOnPaySpreadsheet)

                    BuildDeductions(rstrPaystringDeductions, rrecPay.Fields("lngPKPay").Value, rcolDeductions, rcolDeductionsInSpreadsheet)

                    BuildPensions(rstrPaystringPensions, rrecPay.Fields("lngPKPay").Value, rcolPensionfunds, rcolPensionfundsInSpreadsheet)

                End If

                BuildAEOs(rstrPaystringAEOs, rrecPay.Fields("lngPKPay").Value)

                ' The NI fragment sits between the tax-basis flag and the NI number with no comma
                ' added on either side, so BuildNICode's output must supply the separators.
                BuildNICode(rstrPaystringNI, rrecPay.Fields("lngPKPay").Value, vblnSecondNiCode)

                BuildHoliday(rstrPaystringHoliday, rrecPay.Fields("lngPKPay").Value)

                ''''dept,cost,location - changes
                Dim rstrDeptCostLoc As String = ""

                ' InStr uses a binary, case-sensitive compare here, so the title must contain the
                ' words in upper case. Example: "DEPARTMENT,LOCATION" yields ",Sales,Leeds" for
                ' department Sales and location Leeds, and the division column is left out.
                If InStr(vstrDeptDivLocTitle, UCase("Department")) > 0 Then

                    rstrDeptCostLoc = "," & rrecPay.Fields("strDepartmentName").Value

                End If

                If InStr(vstrDeptDivLocTitle, UCase("Division")) > 0 Then

                    rstrDeptCostLoc = rstrDeptCostLoc & "," & rrecPay.Fields("strDivisionName").Value

                End If

                If InStr(vstrDeptDivLocTitle, UCase("Location")) > 0 Then

                    rstrDeptCostLoc = rstrDeptCostLoc & "," & rrecPay.Fields("strLocationName").Value

                End If

                Dim rstrTC As String = ""

                ' Cumulative tax basis is exported as a Y/N column straight after the tax code.
                If rrecPay.Fields("blnCumulativeTaxBasis").Value = True Then

                    rstrTC = ",Y"

                Else

                    rstrTC = ",N"

                End If

                'Build string
                If OneSpreadsheet = True Then

                    ' One-spreadsheet row: additions, deductions and the three pension figures
                    ' appear as single totals formatted to two decimals, so every employee has the
                    ' same number of columns whatever items they have.
                    rstrPaystringCompanyDetail = rrecPay.Fields("strStaffNo").Value & "," & QuoteCSVField(rrecPay.Fields("strSurname").Value) & "," & QuoteCSVField(rrecPay.Fields("strForenames").Value) & rstrDeptCostLoc & "," & rrecPay.Fields("lngPayWM").Value & "," & rrecPay.Fields("strPayFrequency").Value & "," & rrecPay.Fields("strTaxCode").Value & rstrTC & rstrPaystringNI & rrecPay.Fields("strNINumber").Value & "," & rrecPay.Fields("strIRPRNumber").Value & "," & rrecPay.Fields("dblBasicPay").Value & "," & rrecPay.Fields("dblSSP").Value & "," & rrecPay.Fields("dblSMP").Value & "," & rrecPay.Fields("dblSMPReclaim").Value & "," & rrecPay.Fields("dblSPP").Value & "," & rrecPay.Fields("dblSPPReclaim").Value & "," & rrecPay.Fields("dblSAP").Value & "," & rrecPay.Fields("dblSAPReclaim").Value & "," & rrecPay.Fields("dblBFRound").Value & "," & FormatString(rdblAdditionsAmount, "################0.00") & "," & rrecPay.Fields("dblTax").Value & "," & FormatString(rdblDeductionsAmount, "################0.00") & "," & rrecPay.Fields("dblCFRound").Value & "," & FormatString(rdblEmployeePensionRelief, "################0.00") & "," & FormatString(rdblEmployerPensionRef, "################0.00") & "," & FormatString(rdblEmployerPensionRelief, "################0.00") & "," & rstrPaystringAEOs & "," & rrecPay.Fields("dblSLoanDedn").Value & "," & FormatString(rrecPay.Fields("dblTaxCredits").Value, "0.00") & "," & rrecPay.Fields("dblNetPay").Value & "," & rstrPaystringHoliday & "," & rrecPay.Fields("strPaymentMethod").Value & "," & rrecPay.Fields("strBACSReference").Value

                Else


                    ' Per-column row: the same fixed fields, with the addition, deduction and
                    ' pension fragments placed after the brought-forward rounding, tax and
                    ' carried-forward rounding respectively.
                    rstrPaystringCompanyDetail = rrecPay.Fields("strStaffNo").Value & "," & QuoteCSVField(rrecPay.Fields("strSurname").Value) & "," & QuoteCSVField(rrecPay.Fields("strForenames").Value) & rstrDeptCostLoc & "," & rrecPay.Fields("lngPayWM").Value & "," & rrecPay.Fields("strPayFrequency").Value & "," & rrecPay.Fields("strTaxCode").Value & rstrTC & rstrPaystringNI & rrecPay.Fields("strNINumber").Value & "," & rrecPay.Fields("strIRPRNumber").Value & "," & rrecPay.Fields("dblBasicPay").Value & "," & rrecPay.Fields("dblSSP").Value & "," & rrecPay.Fields("dblSMP").Value & "," & rrecPay.Fields("dblSMPReclaim").Value & "," & rrecPay.Fields("dblSPP").Value & "," & rrecPay.Fields("dblSPPReclaim").Value & "," & rrecPay.Fields("dblSAP").Value & "," & rrecPay.Fields("dblSAPReclaim").Value & "," & rrecPay.Fields("dblBFRound").Value & rstrPaystringAdditions & "," & rrecPay.Fields("dblTax").Value & rstrPaystringDeductions & "," & rrecPay.Fields("dblCFRound").Value & rstrPaystringPensions & "," & rstrPaystringAEOs & "," & rrecPay.Fields("dblSLoanDedn").Value & "," & FormatString(rrecPay.Fields("dblTaxCredits").Value, "0.00") & "," & rrecPay.Fields("dblNetPay").Value & "," & rstrPaystringHoliday & "," & rrecPay.Fields("strPaymentMethod").Value & "," & rrecPay.Fields("strBACSReference").Value

                End If

                rstrClientNumber = rrecPay.Fields("strClientNumber").Value
                ' Commas are removed from the client number because it is written unquoted and
                ' would otherwise shift every later column.
                rstrClientNumber = rstrClientNumber.Replace(",", "")

                ' Global export puts company name and client number in front so rows from several
                ' companies can share one file. In one-spreadsheet mode the tax district and
                ' reference are also appended, joined by a slash.
                If gobjGlobalData.GlobalSpreadsheet = True And OneSpreadsheet = True Then


                    rstrPaystringCompanyDetail = QuoteCSVField(rrecPay.Fields("strCompanyName").Value) & "," & rstrClientNumber & "," & rstrPaystringCompanyDetail & "," & rrecPay.Fields("strTaxDistrict").Value & "/" & rrecPay.Fields("strTaxRef").Value


                ElseIf gobjGlobalData.GlobalSpreadsheet = True And OneSpreadsheet = False Then

                    rstrPaystringCompanyDetail = QuoteCSVField(rrecPay.Fields("strCompanyName").Value) & "," & rstrClientNumber & "," & rstrPaystringCompanyDetail

                Else

                    ' Only in single-company export does the loop yield to the message queue and
                    ' advance the progress bar, so the form stays responsive while rows are built.
                    Application.DoEvents()
                    prgPay.Value = rlngProgressCounter

                End If

                ' Each row ends with a trailing comma, a semicolon and a newline.
                rstrPayString = rstrPayString & rstrPaystringCompanyDetail & "," & ";" & vbNewLine

                rrecPay.MoveNext()

            End While

        End If

        BuildStringForEachEmployee = True

        Exit Function

ErrLabel:

        With Err

            ' The source is replaced with this method's name only when the error was raised inside
            ' this assembly, so errors from other components keep their own source.
            If .Source = My.Application.Info.AssemblyName Then

                .Source = "frmPaySpreadsheet.BuildStringForEachEmployee"

            End If

            .Raise(Err.Number, .Source, .Description)

        End With

    End Function

    Private Sub mecSelectionDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecSelectionDate.Enter

        ' Selects the masked text from the start so typing on entry replaces the whole date.
        Call SelectMaskedEditText(mecSelectionDate, 0)


    End Sub

    Private Sub mecSelectionDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecSelectionDate.Validating

        Dim Cancel As Boolean = eventArgs.Cancel

        ' When the date fails validation, focus stays in the control.
        If ValidateControl("mecSelectionDate") = False Then

            Cancel = True

        End If

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub optPayFrequency_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPayFrequency.CheckedChanged

        ' CheckedChanged fires for the button being cleared as well as the one being set, so only
        ' the newly checked button does the work.
        If eventSender.Checked Then

            Dim Index As Short = optPayFrequency.GetIndex(eventSender)

            On Error GoTo ErrHandler

            Dim lngPayPeriods As Integer
            Dim lstrPayfrequency As String = ""

            ' The second argument is the last period offered for each frequency: 53 weekly, 54
            ' two-weekly, 56 four-weekly, 12 monthly. Only indexes 1 to 4 are handled; any other
            ' index leaves the frequency string empty.
            Select Case Index

                Case 1

                    'weekly
                    Call PopulateStartEndPeriods(1, 53)

                    ' mstrPayFrequency keeps the choice at form level for later use; the local
                    ' copy feeds the calls below.
                    mstrPayFrequency = "Weekly"

                    lstrPayfrequency = "Weekly"

                Case 2

                    'bi-weekly
                    Call PopulateStartEndPeriods(1, 54)

                    mstrPayFrequency = "2-weekly"

                    lstrPayfrequency = "2-weekly"

                Case 3

                    '4 weekly
                    Call PopulateStartEndPeriods(1, 56)

                    mstrPayFrequency = "4-weekly"

                    lstrPayfrequency = "4-weekly"

                Case 4

                    'monthly
                    Call PopulateStartEndPeriods(1, 12)

                    mstrPayFrequency = "Monthly"

                    lstrPayfrequency = "Monthly"

            End Select

            ' Called for its side effect of checking the same radio button again; the interval it
            ' returns is not used in this handler.
            ReturnPayPeriodInterval(lstrPayfrequency, lngPayPeriods)

            ' The period lists must already be filled by PopulateStartEndPeriods before the
            ' default start and end periods are chosen.
            PopulatePayWmCombosByPayFreq(lstrPayfrequency)

            SetFileLocation()

            Exit Sub

ErrHandler:

            With Err

                If .Source = My.Application.Info.AssemblyName Then

                    .Source = "frmPaySpreadsheet.optPayFrequency_Click"

                End If

                .Raise(Err.Number, .Source, .Description)

            End With

        End If

    End Sub

    Private Function SetPayFrequency(ByVal vlngFKLUPayFrequency As Integer, ByRef rlngPayPeriods As Integer) As Boolean

        'Purpose:   Sets the pay frequency option according to the
        '           Company then employee then pay frequency

        'Inputs:    Company pay frequency PK

        On Error GoTo ErrHandler

        Dim rcolPayFrequencys As New clsLUPayFrequencys
        Dim rstrPayFrequency As String

        'Fetch current pay frequency
        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, rcolPayFrequencys) = True Then

            rstrPayFrequency = rcolPayFrequencys(1).PayFrequency

            ' Checking a radio button from here can raise optPayFrequency_CheckedChanged, which
            ' repopulates the period lists for the new frequency.
            Call ReturnPayPeriodInterval(rstrPayFrequency, rlngPayPeriods)

        End If

        SetPayFrequency = True

        Exit Function

ErrHandler:

        With Err

            If .Source = My.Application.Info.AssemblyName Then

                .Source = "frmPaySpreadsheet.SetPayFrequency"

            End If

            .Raise(Err.Number, .Source, .Description)

        End With

    End Function

    Private Function ReturnPayPeriodInterval(ByVal vstrPayFrequency As String, ByRef rlngPayPeriods As Integer) As Boolean

        'returns payperiod interval like monthly=12

        On Error GoTo ErrHandler

        ' Names must match exactly, case included. Quarterly, Half-Yearly and Annual all select
        ' the monthly button and differ only in the interval: Quarterly gives 3 and Half-Yearly
        ' gives 6. An unknown name checks nothing and leaves rlngPayPeriods unchanged.
        Select Case vstrPayFrequency

            Case "Weekly"
                'weekly
                Me.optPayFrequency(1).Checked = True

                rlngPayPeriods = 1

            Case "2-weekly"

                'bi-weekly
                Me.optPayFrequency(2).Checked = True

                rlngPayPeriods = 2

            Case "4-weekly"
                '4 weekly
                Me.optPayFrequency(3).Checked = True

                rlngPayPeriods = 4

            Case "Monthly"
                'monthly
                Me.optPayFrequency(4).Checked = True

                rlngPayPeriods = 1

            Case "Quarterly"
                'monthly
                Me.optPayFrequency(4).Checked = True

                rlngPayPeriods = 3

            Case "Half-Yearly"
                'monthly
                Me.optPayFrequency(4).Checked = True

                rlngPayPeriods = 6

            Case "Annual"
                'monthly
                Me.optPayFrequency(4).Checked = True

                rlngPayPeriods = 1

        End Select

        ReturnPayPeriodInterval = True

        Exit Function

ErrHandler:

        With Err

            If .Source = My.Application.Info.AssemblyName Then

                .Source = "frmPaySpreadsheet.ReturnPayPeriodInterval"

            End If

            .Raise(Err.Number, .Source, .Description)

        End With

    End Function

    Function PopulatePayWmCombosByPayFreq(ByVal vstrPayFrequency As String) As Boolean

        'Purpose:   Populate start and end pay periods based upon PF selection


        Dim rlngPayPeriods As Integer

        On Error GoTo ErrLabel

        ' SetPayPeriod is called twice, and the end box is first given the start box's text before
        ' taking the value returned by the second call.
        SetPayPeriod(vstrPayFrequency, rlngPayPeriods)

        cboEnd.Text = cboStart.Text


        SetPayPeriod(vstrPayFrequency, rlngPayPeriods)

        ' The integer is converted to text implicitly, which Option Strict Off allows.
        cboEnd.Text = rlngPayPeriods

        ' For report 5, start is moved to the entry just before end, giving a two-period range.
        ' Example: end at index 4 puts start at index 3. When end is at index 1, start is left as
        ' it is.
        If gObjReportValues.ReportId = 5 Then

            If cboEnd.SelectedIndex <> 1 Then

                cboStart.SelectedIndex = cboEnd.SelectedIndex - 1

            End If

        End If

        PopulatePayWmCombosByPayFreq = True

        Exit Function

ErrLabel:

        With Err

            If .Source = My.Application.Info.AssemblyName Then

                .Source = "frmPaySpreadsheet.PopulatePayWmCombosByPayFreq"

            End If

            .Raise(Err.Number, .Source, .Description)

        End With

    End Function


End Class
