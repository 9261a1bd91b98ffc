' Holds payroll helpers in two groups. The first group creates or detects a holiday-pay addition
' record for the current company, deletes brought-forward employee records, turns a pay frequency
' into a multiplier, and clears manual record locks. The second group runs a small calculator
' inside a text box. All data access goes through gobjVELRERIX and is scoped by
' gobjGlobalData.CurrentCompany. The calculator keeps its state in mdblFirstPartOfCalc and
' mstrArithmeticSymbol, so an operator key must reach ArithmeticCalcSetup before
' ArithmeticCalculation or CheckForArithmeticCalc can give a result. Each error handler tags the
' error source with its function name; InsertHolidayAddition and CheckForHolidayAddition re-raise
' the error, and the rest display it.
Option Strict Off
Option Explicit On

Imports DORVAVO
Imports VELRERIX
Imports ADODB
Imports BRASAVEL
Imports TelreNia1718
Imports BELDAVO
Imports CrystalDecisions.CrystalReports.Engine
Imports QuataFen
Imports CrystalDecisions.Shared
Imports NorteTor

Partial Module modMain

#Region "QTAC Release 4"

    ''' <summary>
    ''' Builds one addition record for the current company, inserts it, and returns what the insert
    ''' reports. The subcontractor flag only matters when the company's CalculationType is not 2.
    ''' </summary>
    Public Function InsertHolidayAddition(Optional ByVal vblnSubcontractor As Boolean = False) As Boolean
        On Error GoTo ErrLabel

        Dim objAdditionDeduction As New VELRERIX.clsAdditionDeduction
        Dim objGeneralLedger As VELRERIX.clsGeneralLedgers
        Dim lngPK As Integer

        With objAdditionDeduction
            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany

            objGeneralLedger = New VELRERIX.clsGeneralLedgers
            Call SelectGLRecords(objGeneralLedger)
            ' Each lookup fills lngPK, and that value is copied into its foreign key before the
            ' next lookup reuses the variable. Swapping the order of a lookup and its assignment
            ' would store the wrong key.
            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", gobjGlobalData.CurrentCompany.PKCompany, lngPK)
            .FKGeneralLedger = lngPK

            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("BillingRate", gobjGlobalData.CurrentCompany.PKCompany, lngPK)
            .FKBillingRate = lngPK

            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Customer", gobjGlobalData.CurrentCompany.PKCompany, lngPK)
            .FKCustomer = lngPK

            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Department", gobjGlobalData.CurrentCompany.PKCompany, lngPK)
            .FKDepartment = lngPK

            ' CalculationType 2 builds a non-paid accrual. HolidayPay and HolidayCredits are set,
            ' while tax, NIC, pension, qualifying and attachable earnings are all off. The record
            ' is not modifiable, UmbrellaExp is set, and no ShortDesc is given.
            If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
                .Description = "Accrued Holiday Pay"
                .Addition = True
                .Tax = False
                .NIC = False
                .Pension = False
                .QualifyingEarnings = False
                .AttachableEarnings = False
                .HolidayPay = True
                .HolidayCredits = True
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
                .CreationDate = Now()
                .ModificationDate = DateNotDefined()
                .UmbrellaExp = True
            Else
                ' In this branch the addition is always taxed, qualifying, attachable and
                ' modifiable. For example, CalculationType 1 with vblnSubcontractor True gives
                ' "Retention Released" with Tax True and both NIC and Pension False. Without the
                ' flag it gives "Accrued Holiday Paid" with NIC and Pension True.
                If vblnSubcontractor = True Then
                    .Description = "Retention Released"
                Else
                    .Description = "Accrued Holiday Paid"
                End If
                ' ShortDesc is only assigned in this branch, so the CalculationType 2 record keeps
                ' whatever default the class gives it.
                .ShortDesc = "Q004"
                .Addition = True
                .Tax = True
                If vblnSubcontractor = True Then
                    .NIC = False
                Else
                    .NIC = True
                End If
                If vblnSubcontractor = True Then
                    .Pension = False
                Else
                    .Pension = True
                End If
                .QualifyingEarnings = True
                .AttachableEarnings = True
                If gobjGlobalData.CurrentCompany.AllowHolAccRelease = True Then
                    .HolidayPay = False
                Else
                    .HolidayPay = True
                End If
                .HolidayPay = True
                .HolidayCredits = False
                .Holiday = False
                .GrossUp = False
                .Multiplier = 0
                .OptionalRate = 0
                .ReducingBalance = False
                .Modifiable = True
                .Display = False
                .PayslipPriority = 0
                .LockedBy = ""
                .LockedDate = DateNotDefined()
                .CreationDate = Now()
                .ModificationDate = DateNotDefined()
            End If
            ' No message is shown on failure. A False result goes back to the caller, and any
            ' raised error goes to ErrLabel.
            InsertHolidayAddition = gobjVELRERIX.TorteTecInsertEntity("additiondeduction", objAdditionDeduction)
        End With
        objAdditionDeduction = Nothing

ExitHere:
        Exit Function
ErrLabel:
        With Err
            ' The source is renamed only when it still carries the generic "NORSAVEL" name, so
            ' errors raised deeper down keep their own source.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.InsertHolidayAddition"
            End If
            ' The error is re-raised with the tagged source instead of being displayed, so the
            ' caller must handle it.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True when at least one of the company's additions has HolidayPay set. The loop
    ''' checks every item without stopping early. If the selection fails or finds nothing, the
    ''' result stays False.
    ''' </summary>
    Public Function CheckForHolidayAddition() As Boolean

        On Error GoTo ErrLabel

        CheckForHolidayAddition = False

        Dim objAdditionDeductions As New VELRERIX.clsAdditionDeductions
        Dim objAdditionDeduction As VELRERIX.clsAdditionDeduction
        With gobjVELRERIX
            If .TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objAdditionDeductions) Then
                For Each objAdditionDeduction In objAdditionDeductions.CollectionObj
                    If objAdditionDeduction.HolidayPay = True Then
                        CheckForHolidayAddition = True
                    End If
                Next objAdditionDeduction
            End If
        End With

ExitHere:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.CheckForHolidayAddition"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Deletes the brought-forward records of every employee the selection returns for the current
    ''' company, then reports this to the user.
    ''' </summary>
    Public Function ClearEmpBFValues() As Boolean
        Dim objEmployees As New VELRERIX.clsEmployeesForCompanys
        Dim objEmployee As VELRERIX.clsEmployeesForCompany

        On Error GoTo ErrLabel
        Dim vstrMessage As String

        'delete the BF records of all employees for the current company
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'select employees to update
        ClearEmpBFValues = gobjVELRERIX.TorteTecSelectEmployeesForCompany _
                 (gobjGlobalData.CurrentCompany.PKCompany, _
                  gobjGlobalData.CurrentUser.QPayMode, _
                objEmployees, 0, VELRERIX.clsQTACBL.TorteTecSortEmployeeField.PayrollNUmber, True, _
                 -1, -1, "")

        ' For each employee, EmployeeBFNI rows are removed before EmployeeBF rows. The delete
        ' results are not checked, so a delete that returns failure without raising does not stop
        ' the loop.
        For Each objEmployee In objEmployees.CollectionObj

            'this wil delete all matching records in the EmployeeBFNI table for this employee
            gobjVELRERIX.TorteTecDeleteEntityByFK("EmployeeBFNI", "Employee", objEmployee.PKEmployee)

            'this wil delete all matching records in the Employee BF table for this employee
            gobjVELRERIX.TorteTecDeleteEntityByFK("EmployeeBF", "Employee", objEmployee.PKEmployee)

        Next objEmployee

        'Most of the employee BF tables have a 1:M relationship with employee so at day 1
        'of the new financial year it will be appropriate to delete the entire record 
        'rather than set all numeric values to zero.

        System.Windows.Forms.Cursor.Current = Cursors.Arrow
        ' One message is shown for the whole company, after all employees have been processed.
        vstrMessage = "All Employee BF records for Company " & gobjGlobalData.CurrentCompany.CompanyName & " have been deleted."
        Call DisplayInformationMessage(vstrMessage)

        ' Reached only if nothing was raised. It replaces the selection's return value assigned
        ' above.
        ClearEmpBFValues = True

ExitHere:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ClearEmpBFValues"
            End If
            ' The error is displayed rather than re-raised, so callers get a return value instead
            ' of an exception.
            Call DisplayErrorMessage(Err)
        End With

    End Function

    Public Function ReturnPayFrequencyMultiplier(ByVal vlngPayFreq As Integer, _
                   ByRef rlngPayFreqMultiplier As Integer) As Boolean

        On Error GoTo ErrLabel

        'This function selects the LUPayFrequency record from the database according to
        'the PK passed through (vlngPayFreq) and then sets the pay frequency multiplier
        'align with the PayFrequency property of that record.

        Dim objLUPayFreq As New VELRERIX.clsLUPayFrequencys
        Dim strPayFrequency As String

        With gobjVELRERIX
            If .TorteTecSelectEntity("LUPayFrequency", vlngPayFreq, objLUPayFreq) Then

                ' Item(1) is the LUPayFrequency record fetched by the key passed in.
                strPayFrequency = objLUPayFreq.Item(1).PayFrequency

                ' Weekly-based frequencies count in weeks and the others count in months. For
                ' example, "4-weekly" gives 4, "Quarterly" gives 3, and "Monthly" gives 1, the
                ' same as "Weekly". Text matching no case leaves rlngPayFreqMultiplier as the
                ' caller passed it.
                Select Case strPayFrequency
                    Case "Weekly" : rlngPayFreqMultiplier = 1
                    Case "2-weekly" : rlngPayFreqMultiplier = 2
                    Case "4-weekly" : rlngPayFreqMultiplier = 4
                    Case "Monthly" : rlngPayFreqMultiplier = 1
                    Case "Quarterly" : rlngPayFreqMultiplier = 3
                    Case "Half-Yearly" : rlngPayFreqMultiplier = 6
                    Case "Annual" : rlngPayFreqMultiplier = 12
                End Select
            End If
        End With

        ' True is returned even when the record was not found or its text matched no case. The
        ' return value therefore does not show whether the multiplier was set.
        ReturnPayFrequencyMultiplier = True

ExitHere:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnPayFrequencyMultiplier"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Function

    Public Function UnlockAllRecords() As Boolean
        On Error GoTo ErrLabel

        'Returns the following:
        'True if the function completes successfully
        'False if the function fails .. or .. other users are logged on to the database

        'Designed to remove all manually locked records from the database. The records will not be locked
        'any more. All users trying to open these records after the completion of this function
        'won't be prompted to leave or commit any changes. Only in the case of records being manually 
        'locked, e.g. company, employee, configuration etc.

        Dim objEmployee As New VELRERIX.clsEmployee
        Dim objEmployees As New VELRERIX.clsEmployees
        Dim objCompany As New VELRERIX.clsCompany
        Dim objCompanys As New VELRERIX.clsCompanys

        Dim objUser As New VELRERIX.clsUser
        Dim objUsers As New VELRERIX.clsUsers

        Dim objConfigurations As VELRERIX.clsConfigurations
        Dim objConfiguration As VELRERIX.clsConfiguration

        Dim lngUsersOnDB As Integer
        Dim frmVP As frmVPProgress
        Dim strMessage As String
        Dim blnResult As Boolean

        lngUsersOnDB = 0

        objConfigurations = New VELRERIX.clsConfigurations
        objConfiguration = New VELRERIX.clsConfiguration

        'Check the user is the only user logged on to the database
        blnResult = gobjVELRERIX.TorteTecSelectEntities("User", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.AllFields, objUsers)

        ' Counts every user row flagged LoggedOn across the whole database, not just the current
        ' company.
        For Each objUser In objUsers.CollectionObj
            With objUser
                'Determine if there are users logged on
                If .LoggedOn = True Then
                    'Increment logged on users counter
                    lngUsersOnDB = lngUsersOnDB + 1
                End If
            End With
        Next objUser

        ' More than one logged-on user stops the routine before any record changes, and it returns
        ' False. A count of zero or one is allowed to continue.
        If lngUsersOnDB > 1 Then
            Call DisplayWarningMessage("Users are logged in, please instruct them to log off and try again")
            Exit Function
        Else

            'Get all the company objects
            blnResult = gobjVELRERIX.TorteTecSelectCompanies(objCompanys)

            'Get all the employee objects
            blnResult = gobjVELRERIX.TorteTecSelectEntities("Employee", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.AllFields, objEmployees)

            ' Display progress bar
            frmVP = New frmVPProgress
            ' The progress bar is hidden, so the form only shows a status label.
            ' Application.DoEvents lets the form paint before the loops below keep the UI thread
            ' busy.
            With frmVP
                .Text = "Unlocking Records"
                .prgVP.Visible = False
                .Label1.Text = "Unlocking Records"
                .Height = TwipsPerPixelYNET(1000)
                .Show()
            End With
            Application.DoEvents()

            ' Only locked employees are touched. Their lock fields are reset to empty and the
            ' fixed date 1800-01-01. A portal status of Sent is moved to SendAndUpdate, and any
            ' other status is left alone. A failed update sets the result False but does not stop
            ' the loop. The audit row is written whether or not the update succeeded.
            For Each objEmployee In objEmployees.CollectionObj
                With objEmployee
                    If .Locked = True Then
                        .Locked = False
                        .LockedBy = ""
                        .LockedDate = #1/1/1800#
                        If objEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then objEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                        If gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee) = False Then
                            blnResult = False
                        End If
                        InsertAuditRecord(-1, .PKEmployee, "Employee Locked", "True", "False", gobjGlobalData.CurrentUser.UserName)
                    End If
                End With
            Next objEmployee

            ' Companies are unlocked the same way, without the portal status step. The audit row
            ' carries the company key with -1 for the employee, the reverse of the employee audit
            ' above.
            For Each objCompany In objCompanys.CollectionObj
                With objCompany
                    If .Locked = True Then
                        .Locked = False
                        .LockedBy = ""
                        .LockedDate = #1/1/1800#
                        If gobjVELRERIX.TorteTecUpdateEntity("Company", objCompany) = False Then
                            blnResult = False
                        End If
                        InsertAuditRecord(.PKCompany, -1, "Company Locked", "True", "False", gobjGlobalData.CurrentUser.UserName)
                    End If
                End With
            Next objCompany

            ' Only the first configuration row is changed. TaxBillInProgress is cleared and
            ' audited even if it was already False, and this update's result is not added into the
            ' return value.
            gobjVELRERIX.TorteTecSelectEntities("Configuration", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.AllFields, objConfigurations)
            objConfiguration = objConfigurations.Item(1)
            With objConfiguration
                .TaxBillInProgress = False
            End With
            gobjVELRERIX.TorteTecUpdateEntity("Configuration", objConfiguration)
            InsertAuditRecord(-1, -1, "Quarterly Tax Bill In Progress", "True", "False", gobjGlobalData.CurrentUser.UserName)
        End If

        'Close the progress form
        frmVP.Close()
        ' The form is closed, and the reference is dropped here.
        frmVP = Nothing

        ' Returns False if the employee selection or any employee or company update reported
        ' failure.
        UnlockAllRecords = blnResult

ExitHere:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.UnlockAllRecords"
            End If
            Call DisplayErrorMessage(Err)
        End With
        ' On the error path the normal close above is skipped, so the progress form is closed here
        ' if it was created.
        If Not frmVP Is Nothing Then
            frmVP.Close()
            frmVP = Nothing
        End If
    End Function

#End Region

#Region "QTAC Release 5"

    ''' <summary>
    ''' Routes a key code to the calculator. The codes 43, 45, 47 and 42 store an operator and
    ''' capture the first operand, and 61 runs the calculation. Any other key changes nothing and
    ''' returns False.
    ''' </summary>
    Public Function ArithmeticCalcSetup(ByRef rtxtTextBox As TextBox, ByVal vlngKeyAscii As Integer, _
                    ByRef rstrTooltip As String) As Boolean
        On Error GoTo ErrLabel

        'This function is called to setup the variables which will enable the function
        'ArithmeticCalculation to carry out the calculation

        Select Case vlngKeyAscii
            Case 43 ' +
                mstrArithmeticSymbol = "+"
                ArithmeticCalcSetup = SetArithmeticDefaults(rtxtTextBox, rstrTooltip)
            Case 45 ' -
                mstrArithmeticSymbol = "-"
                ArithmeticCalcSetup = SetArithmeticDefaults(rtxtTextBox, rstrTooltip)
            Case 47 ' /
                mstrArithmeticSymbol = "/"
                ArithmeticCalcSetup = SetArithmeticDefaults(rtxtTextBox, rstrTooltip)
            Case 42 ' *
                mstrArithmeticSymbol = "*"
                ArithmeticCalcSetup = SetArithmeticDefaults(rtxtTextBox, rstrTooltip)
            Case 61 ' =
                ArithmeticCalcSetup = ArithmeticCalculation(rtxtTextBox, rstrTooltip)
        End Select

ExitHere:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ArithmeticCalcSetup"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Function

    Private Function SetArithmeticDefaults(ByRef rtxtTextBox As TextBox, ByRef rstrTooltip As String) As Boolean
        On Error GoTo ErrLabel

        'This function sets the arithmetic variables and is triggered as the user presses
        'an arithmetic key, e.g. '+', '-', '/' or '*'

        If IsNumericNet(rtxtTextBox.Text) = True Then
            mdblFirstPartOfCalc = CDbl(rtxtTextBox.Text)
        End If

        ' For example, typing 12 then "+" sets the tooltip to "12 +" and empties the box for the
        ' second operand.
        rstrTooltip = mdblFirstPartOfCalc & " " & mstrArithmeticSymbol
        rtxtTextBox.Text = ""

        SetArithmeticDefaults = True

ExitHere:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetArithmeticDefaults"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Function

    Public Function ArithmeticCalculation(ByRef rtxtTextBox As TextBox, _
                ByRef rstrTooltip As String) As Boolean
        On Error GoTo ErrLabel

        'This function carries out the arithmetic calculation on the value entered for
        'the textbox that has rhe focus on the employee screen. There are four possible
        'options for the calculation; '+', '-', '/' and '*'

        Dim dblAnswer As Double
        ' If the second operand is not numeric, no result is produced and False is returned. The
        ' pending state is still reset below.
        If IsNumericNet(rtxtTextBox.Text) = True Then
            Select Case mstrArithmeticSymbol
                Case "+"
                    dblAnswer = mdblFirstPartOfCalc + CDbl(rtxtTextBox.Text)
                    ' Continuing the example, typing 5 then "=" gives 17. The tooltip becomes "12
                    ' + 5 equals 17" and the box shows 17.
                    rstrTooltip = mdblFirstPartOfCalc & " + " & rtxtTextBox.Text & " equals " & dblAnswer
                    rtxtTextBox.Text = dblAnswer
                    ArithmeticCalculation = True

                Case "-"
                    dblAnswer = mdblFirstPartOfCalc - CDbl(rtxtTextBox.Text)
                    rstrTooltip = mdblFirstPartOfCalc & " - " & rtxtTextBox.Text & " equals " & dblAnswer
                    rtxtTextBox.Text = dblAnswer
                    ArithmeticCalculation = True

                Case "/"
                    ' The divisor must be positive. For example, 10 / 4 gives 2.5, while a divisor
                    ' of 0 or -2 leaves the box unchanged and returns False.
                    If CDbl(rtxtTextBox.Text) > 0 Then
                        dblAnswer = mdblFirstPartOfCalc / CDbl(rtxtTextBox.Text)
                        rstrTooltip = mdblFirstPartOfCalc & " / " & rtxtTextBox.Text & " equals " & dblAnswer
                        rtxtTextBox.Text = dblAnswer
                        ArithmeticCalculation = True
                    End If

                Case "*"
                    dblAnswer = mdblFirstPartOfCalc * CDbl(rtxtTextBox.Text)
                    rstrTooltip = mdblFirstPartOfCalc & " * " & rtxtTextBox.Text & " equals " & dblAnswer
                    rtxtTextBox.Text = dblAnswer
                    ArithmeticCalculation = True
                ' Reached when no operator is pending, for example when "=" is pressed without a
                ' prior operator key.
                Case Else
                    ArithmeticCalculation = False
            End Select
        End If

        ' The reset runs on every path that gets here, including a failed calculation, so the
        ' pending operator is always lost afterwards.
        mdblFirstPartOfCalc = 0
        mstrArithmeticSymbol = ""

ExitHere:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ArithmeticCalculation"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Function

    Public Function ClearArithmeticText(ByRef rtxtTextBox As TextBox) As Boolean
        On Error GoTo ErrLabel

        'This function checks if the value entered in the textbox on the point of exit is an
        'arithmetic symbol. If so, the value is cleared from the textbox. This OK if an arithmetic
        'calculatio has already beem carried out.

        Select Case rtxtTextBox.Text
            ' A box holding only an operator or "=" is emptied, and the function returns True.
            Case "+", "-", "*", "/", "="
                rtxtTextBox.Text = ""
                ClearArithmeticText = True
        End Select

        ' A leading "=" is removed and the rest is kept; for example, "=25" becomes "25". The
        ' return value stays False in this case. After the clear above the text is empty, so this
        ' check does nothing.
        If Left(rtxtTextBox.Text, 1) = "=" Then
            rtxtTextBox.Text = Right(rtxtTextBox.Text, Len(rtxtTextBox.Text) - 1)
        End If

ExitHere:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ClearArithmeticText"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Function

    Public Function CheckForArithmeticCalc(ByRef rtxtTextBox As TextBox, _
                ByRef rstrTooltip As String) As Boolean
        On Error GoTo ErrLabel

        'This function just checks whether there is an existing arithmetic calculation outstanding
        'before calling the ArithmeticCalculation function. No calculations are carried out in this function

        If mdblFirstPartOfCalc > 0 And Len(mstrArithmeticSymbol) > 0 And IsNumericNet(rtxtTextBox.Text) = True Then
            If CDbl(rtxtTextBox.Text) > 0 Then
                CheckForArithmeticCalc = ArithmeticCalculation(rtxtTextBox, rstrTooltip)
            End If
        End If

ExitHere:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.CheckForArithmeticCalc"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Function

    Public Function SetGlobalPrinterSettings() As Boolean

        On Error GoTo ErrLabel

ExitHere:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetGlobalPrinterSettings"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Function

    Public Function SavePrinterSettings(ByVal vstrPrinterName As String, _
                    ByVal vlngPaperBin As Integer, _
                    ByVal vlngDuplex As Integer, _
                    ByVal vlngPaperSize As Integer) As Boolean

        On Error GoTo ErrLabel

ExitHere:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SavePrinterSettings"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Function

    Public Function ResetGlobalPrinter() As Boolean

        On Error GoTo ErrLabel

ExitHere:
        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ResetGlobalPrinter"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Function

#End Region

End Module
