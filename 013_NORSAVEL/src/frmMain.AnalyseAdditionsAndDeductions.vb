Option Strict Off
Option Explicit On

Imports System.Math
Imports VELRERIX
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modGeneric
Imports DORVAVO.Constants
Imports DORVAVO.Datasets
Imports DORVAVO.Datasets.Standard
Imports DORVAVO
Imports BRASAVEL
Imports TelreNia1718

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rescales committed holiday additions on the current pay to the current NoWksPay, then shows
    ''' all additions plus statutory payments in lblAdditions. The pay additions' Amount and
    ''' NumberOfHours are changed in place, and mlngOriginalNoPayWksAdd is updated.
    ''' </summary>
    Private Function ProcessHolidayAdditions() As Boolean

        On Error GoTo Err_Handler

        Dim blnCommittedAddition As Boolean
        Dim blnOK As Boolean
        Dim blnHours As Boolean
        Dim blnOptRate As Boolean
        Dim objForm As frmMDI
        Dim colEmployeeAdd As clsEmployeeAdditionDeductions
        Dim colAdds As clsAdditionDeductions
        Dim objPayAdd As VELRERIX.clsPayAdditionDeduction
        Dim objEmpAdd As VELRERIX.clsEmployeeAdditionDeduction
        Dim dblAmount As Double
        Dim dblAdditions As Double
        Dim lngHolidayFactor As Integer
        Dim lngNoPayWks As Integer
        Dim frmMDIForms As FormCollection = Application.OpenForms
        objForm = frmMDIForms.Item("frmMDI")

        ' Returns True on every path that finishes; errors are raised to the caller instead.
        ProcessHolidayAdditions = True
        colEmployeeAdd = New clsEmployeeAdditionDeductions

        gobjVELRERIX.TorteTecSelectEmployeeAdditions(gobjGlobalData.CurrentEmployee.PKEmployee, colEmployeeAdd)

        ' Read once before the loop, so every committed holiday addition in this pass is divided
        ' by the weeks count from the previous scaling, even though the loop overwrites
        ' mlngOriginalNoPayWksAdd.
        lngNoPayWks = mlngOriginalNoPayWksAdd

        For Each objPayAdd In mcolPayAdditions.CollectionObj
            colAdds = New clsAdditionDeductions
            blnOK = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objPayAdd.FKAdditionDeduction, colAdds)
            Select Case gobjGlobalData.PayFrequency
                Case 3
                    lngHolidayFactor = 2
                Case 4
                    lngHolidayFactor = 4
                Case Else
                    lngHolidayFactor = 1
            End Select
            'Key up the total amounts to what they should be in the** month!   e.g. *4 for weekly *2 for fortnightly
            If colAdds.Item(1).Holiday Then 'Does the addition have holidays associated with it? if so the original addition will have been split down form monthly to weekly i.e monthly/5 for weekly

                blnCommittedAddition = False
                For Each objEmpAdd In colEmployeeAdd.CollectionObj
                    If objEmpAdd.FKAdditionDeduction = objPayAdd.FKAdditionDeduction Then   'This is actually checking whether the addition is an employee_addition i.e. committed addition
                        blnCommittedAddition = True
                    End If
                Next

                If blnCommittedAddition Then
                    If objPayAdd.Hours Then 'Is the pay addition/deduction typed in hours?

                        ' Zero means no scaling has been recorded yet. Treating it as 1 avoids
                        ' dividing by zero and leaves the stored figure undivided before it is
                        ' multiplied up.
                        If lngNoPayWks = 0 Then
                            lngNoPayWks = 1
                        End If

                        ' Divide by the weeks the stored figure was last scaled to, then multiply
                        ' by the current NoWksPay. Running this again with an unchanged NoWksPay
                        ' leaves the figure as it is. E.g. 20 hours stored for 4 weeks with
                        ' NoWksPay 5 gives 20 / 4 * 5 = 25 hours.
                        objPayAdd.NumberOfHours = (objPayAdd.NumberOfHours / lngNoPayWks)

                        mlngOriginalNoPayWksAdd = mObjPay.NoWksPay
                        objPayAdd.NumberOfHours = (objPayAdd.NumberOfHours * mObjPay.NoWksPay) 'What a beautiful line of code!   Key the amount up to what it would be in the month (pay going in the month) 27.01.2005
                        ' Format rounds the rate to four decimals before the multiplication, e.g.
                        ' 25 hours at 9.87654 gives 25 * 9.8765 = 246.9125.
                        objPayAdd.Amount = objPayAdd.NumberOfHours * Format(objPayAdd.Rate, "###################0.0000")
                        'Gran-up the amount in hours
                    Else
                        '19.02.2004 using the figures stored in the addition_deduction table should be used DO NOT ALTER ON MAIN PAY!
                        If lngNoPayWks = 0 Then
                            lngNoPayWks = 1
                        End If

                        ' The same rescaling for amounts, e.g. 400 stored for 4 weeks with
                        ' NoWksPay 5 becomes 400 / 4 * 5 = 500.
                        objPayAdd.Amount = (objPayAdd.Amount / lngNoPayWks)

                        mlngOriginalNoPayWksAdd = mObjPay.NoWksPay
                        dblAmount = objPayAdd.Amount * mObjPay.NoWksPay
                        objPayAdd.Amount = dblAmount

                    End If
                End If
            End If

            If objPayAdd.Hours Then
                blnHours = True
            Else
                blnHours = False
            End If

            If colAdds.Item(1).OptionalRate <> 0 Then
                blnOptRate = True
            Else
                blnOptRate = False
            End If

            If colAdds.Item(1).Var Then 'This indicates that addition amount varies to the employee payrate i.e holidays
                If objPayAdd.Amount <> 0 Then
                    dblAmount = objPayAdd.Amount
                Else
                    dblAmount = 0
                End If
            Else
                If blnHours Then ' This is an employee_addition type of addition
                    If blnOptRate Then   'The Optional rate can be used when calculating overtime pay rate i.e want to take just the normal pay rate and not the bank holiday pay rate into consideration 
                        ' The rate times the multiplier is rounded to four decimals, then the
                        ' product to two. E.g. 7.5 hours at 10.00 with multiplier 1.5 gives 7.5 *
                        ' 15.0000 = 112.50.
                        dblAmount = FormatString(objPayAdd.NumberOfHours * FormatString((colAdds.Item(1).OptionalRate * colAdds.Item(1).Multiplier), "###################0.0000"), mstr_CURRENCY_FORMAT)
                    Else
                        dblAmount = FormatString(objPayAdd.NumberOfHours * FormatString(gobjGlobalData.CurrentEmployee.PayRate * colAdds.Item(1).Multiplier, "###################0.0000"), mstr_CURRENCY_FORMAT)
                    End If
                    'Tricky bit, the payamount in hours identifies the total amount ealrned by the employee regardless of whether his paylength is shorter i.e. weekly.
                    'However, if the amount is not given in hours, it usually means that this is an employee_addition based addition, thus he has to get full amount
                    'e.g. if weekly payrate equals to 200 he will get 200 which is full monthly amount
                    'With hours though, the employee monthly payrate is 1000, he will only get 250 if his pay is weekly.
                Else
                    dblAmount = objPayAdd.Amount
                End If

            End If

            dblAdditions = dblAdditions + dblAmount

        Next

        ' Pre-2011 tax years outside QPayMode use SPP; all others use OSPP. The first four
        ' characters of the tax-year combo text are compared as a number, so they must be a
        ' numeric year or the comparison raises and goes to Err_Handler.
        If Not gobjGlobalData.CurrentEmployee.QPayMode And LeftString(objForm.cboTaxYear.Text, 4) < 2011 Then
            lblAdditions.Text = FormatString(dblAdditions + mObjPay.SSP + mObjPay.SMP + mObjPay.SPP + mObjPay.SAP + mObjPay.SharedPL, mstr_CURRENCY_FORMAT)
        Else
            ' OSPP is set from SPP here as a side effect. AnalyseAdditions reads OSPP under the
            ' same condition, so there it reflects SPP only once this has run.
            mObjPay.OSPP = mObjPay.SPP
            lblAdditions.Text = FormatString(dblAdditions + mObjPay.SSP + mObjPay.SMP + mObjPay.OSPP + mObjPay.SAP + mObjPay.SharedPL, mstr_CURRENCY_FORMAT)
        End If

Exit_Handler:
        Exit Function
Err_Handler:
        With Err()
            ' Errors whose Source is this project are relabelled with the method name before being
            ' raised again; others keep their own source.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ProcessHolidayAdditions"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    Public Function AnalyseBenefitsInKind(ByVal vdtPayBenefitInKind As dstPayBenefitInKind.tblPayBenefitInKindDataTable, ByRef rdblTotalTaxableBenefitForEmployee As Double, ByRef rdblTotalBFTaxableBenefitForEmployee As Double) As Boolean

        'This function is called in order to check the non-cash benefits in kind for the current employee.
        'The addition totals are stored in VB variables for use on the frmMain screen,
        'AutoCalculate chooses these values up to work out the tax and NIC contributions.

        Dim objPayBenefitInKind As dstPayBenefitInKind.tblPayBenefitInKindRow

        ' Refresh the pay's benefits in kind from the employee's, for this pay date and tax week
        ' or month, before anything is counted.
        Call CopyEmployeeBenefitsInKindToPayBenefitsInKind(mObjPay.PayDate, mObjPay.TaxWM)

        If mdtPayBenefitInKind.Rows.Count > 0 Then
            For Each objPayBenefitInKind In vdtPayBenefitInKind.Rows
                ' Added onto the value the caller passed in, so the caller must start it at zero
                ' to get a plain total.
                rdblTotalTaxableBenefitForEmployee = rdblTotalTaxableBenefitForEmployee + objPayBenefitInKind.dblTaxableBenefit
                rdblTotalBFTaxableBenefitForEmployee = rdblTotalBFTaxableBenefitForEmployee + objPayBenefitInKind.dblBFTaxableBenefit
            Next objPayBenefitInKind
        Else
            'Do nothing if no benefits for this employee
        End If

        rdblTotalBFTaxableBenefitForEmployee = mObjPay.BFTaxableBenefit
        rdblTotalBFTaxableBenefitForEmployee = rdblTotalBFTaxableBenefitForEmployee +
                                                          gobjGlobalData.CurrentEmployee.TaxableBenefitsYTD

    End Function

    ''' <summary>
    ''' Sorts the pay's additions and statutory payments into tax/NIC and other totals returned
    ''' ByRef. Returns False, writing no outputs, when gross-up additions appear on a pay that is
    ''' not gross to net.
    ''' </summary>
    Public Function AnalyseAdditions(ByRef rdblAdditions As Double,
                                   ByRef rdblAdditionsPensionable As Double, ByRef rdblAdditionsGrossupable As Double,
                                   ByRef rdblAdditionTaxableYesNICableYes As Double, ByRef rdblAdditionTaxableYesNICableNo As Double,
                                   ByRef rdblAdditionTaxableNoNICableYes As Double, ByRef rdblAdditionTaxableNoNICableNo As Double,
                                   ByRef rdblAdditionHolidayCredits As Double,
                                   ByRef rdblAdditionTaxableNoInclusiveNo As Double, ByRef rdblAdditionTaxableNoInclusiveYes As Double,
                                   ByRef rdblHours As Double, ByRef rdblAdditionsQualifying As Double,
                                   ByRef rdblAdditionHolidayPay As Double) As Boolean
        'Determine the current employees addition values and store them in this
        'Function is called in function AutoCalculate, only if the gross to net
        'Checkbox is unchecked.  This indicates that the employee has plus pay
        'i.e. they earnt more than the pre-existing stored pay pattern.
        'Initially the total amounts for each type of addition were passed to
        'Methods in the Pay Calculations class.  This is no longer the case and
        'the individual addition types are used on the main dialog.   The above
        'variables are used on the main dialog and are calculated in this
        'procedure.   The procedure was copied and modified from the original
        '(old) pay calculations prg.

        On Error GoTo Err_Handler

        Dim blnTax As Boolean
        Dim blnNIC As Boolean
        Dim blnUmbrella As Boolean
        Dim blnPension As Boolean
        Dim blnGrossUp As Boolean
        Dim blnOptRate As Boolean
        Dim blnHours As Boolean
        Dim blnHolidayCredits As Boolean
        Dim blnQualifyingEarnings As Boolean
        Dim blnHolidayPay As Boolean
        Dim blnOK As Boolean
        Dim objForm As frmMDI
        Dim objAdds As clsAdditionDeductions
        Dim objPayAdd As VELRERIX.clsPayAdditionDeduction
        Dim dblHolidayCredits As Double
        Dim dblHolidayPay As Double
        Dim dblAdditions As Double
        Dim dblGrossupAdd As Double
        Dim dblPensionAdd As Double
        Dim dblTaxYesNICYes As Double
        Dim dblTaxYesNICNo As Double
        Dim dblTaxNoNICYes As Double
        Dim dblTaxNoNICNo As Double
        Dim dblNotInclusiveNo As Double
        Dim dblNotInclusiveYes As Double
        Dim dblQualifyingEarnings As Double
        Dim dblAmount As Double
        Dim dblHours As Double
        Dim frmMDIForms As FormCollection = Application.OpenForms
        objForm = frmMDIForms.Item("frmMDI")

        dblAdditions = 0
        dblPensionAdd = 0
        dblGrossupAdd = 0
        dblTaxYesNICYes = 0
        dblTaxYesNICNo = 0
        dblTaxNoNICYes = 0
        dblTaxNoNICNo = 0
        dblHolidayCredits = 0
        dblNotInclusiveNo = 0
        dblNotInclusiveYes = 0
        dblHours = 0
        dblAmount = 0
        dblQualifyingEarnings = 0
        dblHolidayPay = 0
        AnalyseAdditions = True

        ' Statutory payments are counted as taxable and NICable, and in the overall total.
        If mObjPay.SMP <> 0 Then
            dblTaxYesNICYes = mObjPay.SMP
            dblAdditions = mObjPay.SMP
        End If

        If mObjPay.SAP <> 0 Then
            dblTaxYesNICYes = dblTaxYesNICYes + mObjPay.SAP
            dblAdditions = dblAdditions + mObjPay.SAP
        End If

        ' The same tax-year condition as ProcessHolidayAdditions. That branch counts SPP only; the
        ' other counts OSPP and SharedPL.
        If Not gobjGlobalData.CurrentEmployee.QPayMode And LeftString(objForm.cboTaxYear.Text, 4) < 2011 Then
            If mObjPay.SPP <> 0 Then
                dblTaxYesNICYes = dblTaxYesNICYes + mObjPay.SPP
                dblAdditions = dblAdditions + mObjPay.SPP
            End If
        Else
            If mObjPay.OSPP <> 0 Then
                dblTaxYesNICYes = dblTaxYesNICYes + mObjPay.OSPP
                dblAdditions = dblAdditions + mObjPay.OSPP
            End If
            If mObjPay.SharedPL <> 0 Then
                dblTaxYesNICYes = dblTaxYesNICYes + mObjPay.SharedPL
                dblAdditions = dblAdditions + mObjPay.SharedPL
            End If
        End If

        For Each objPayAdd In mcolPayAdditions.CollectionObj
            ' Salary exchange additions are left out of every total, hours included.
            If Not objPayAdd.SalaryExchange Then

                objAdds = New clsAdditionDeductions
                blnOK = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objPayAdd.FKAdditionDeduction, objAdds)

                If blnOK Then 'Should always find something!!
                    If objAdds.Item(1).Tax Then
                        blnTax = True
                    Else
                        blnTax = False
                    End If

                    If objAdds.Item(1).NIC Then
                        blnNIC = True
                    Else
                        blnNIC = False
                    End If

                    ' The flag is inverted: blnUmbrella is True when the addition is not an
                    ' umbrella expense. Below, umbrella expenses go to dblNotInclusiveNo and all
                    ' others to dblNotInclusiveYes.
                    If objAdds.Item(1).UmbrellaExp Then
                        blnUmbrella = False
                    Else
                        blnUmbrella = True
                    End If

                    If objAdds.Item(1).Pension Then
                        blnPension = True
                    Else
                        blnPension = False
                    End If

                    If objAdds.Item(1).GrossUp Then
                        blnGrossUp = True
                    Else
                        blnGrossUp = False
                    End If

                    If objAdds.Item(1).OptionalRate <> 0 Then
                        blnOptRate = True
                    Else
                        blnOptRate = False
                    End If

                    If objPayAdd.Hours Then
                        blnHours = True
                    Else
                        blnHours = False
                    End If

                    If objAdds.Item(1).HolidayCredits Then
                        blnHolidayCredits = True
                    Else
                        blnHolidayCredits = False
                    End If

                    If objAdds.Item(1).QualifyingEarnings Then
                        blnQualifyingEarnings = True
                    Else
                        blnQualifyingEarnings = False
                    End If

                    '*********************************
                    'Holiday Pay
                    '*********************************
                    If objAdds.Item(1).HolidayPay Then
                        blnHolidayPay = True
                    Else
                        blnHolidayPay = False
                    End If
                    '********************************
                End If

                If blnHours Then
                    ' dblHours includes every hours-based addition, whatever its tax treatment.
                    dblHours = dblHours + objPayAdd.NumberOfHours
                    If blnOptRate Then
                        dblAmount = FormatString(objPayAdd.NumberOfHours * FormatString(objAdds.Item(1).OptionalRate * objAdds.Item(1).Multiplier, "###################0.0000"), mstr_CURRENCY_FORMAT)
                    Else
                        dblAmount = FormatString(objPayAdd.NumberOfHours * FormatString(gobjGlobalData.CurrentEmployee.PayRate * objAdds.Item(1).Multiplier, "###################0.0000"), mstr_CURRENCY_FORMAT)
                    End If
                Else
                    dblAmount = objPayAdd.Amount
                End If

                ' This comes after the hours calculation, so a Var addition always uses its stored
                ' Amount, although its hours were still added to dblHours.
                If objAdds.Item(1).Var Then
                    dblAmount = objPayAdd.Amount
                End If

                ' Rounded to 2 places before it is bucketed, so every total below sums two-decimal
                ' amounts.
                dblAmount = RoundDecimalPlaces(dblAmount, 2)

                'Select Case boolean pattern 
                Select Case True
                    Case blnTax And blnNIC And Not blnGrossUp
                        dblTaxYesNICYes = dblTaxYesNICYes + dblAmount
                        dblAdditions = dblAdditions + dblAmount
                    Case blnTax And Not blnNIC
                        dblTaxYesNICNo = dblTaxYesNICNo + dblAmount
                        dblAdditions = dblAdditions + dblAmount
                    Case Not blnTax And blnNIC
                        dblTaxNoNICYes = dblTaxNoNICYes + dblAmount
                        dblAdditions = dblAdditions + dblAmount
                    Case Not blnTax And Not blnNIC
                        dblTaxNoNICNo = dblTaxNoNICNo + dblAmount
                        dblAdditions = dblAdditions + dblAmount
                        If Not blnUmbrella Then
                            dblNotInclusiveNo = dblNotInclusiveNo + dblAmount
                        Else
                            dblNotInclusiveYes = dblNotInclusiveYes + dblAmount
                        End If
                End Select 'End Select addition pattern

                If blnPension Then 'If pension true then increase the global dblAdditions
                    ' Kept at two decimals through the currency format after each addition.
                    dblPensionAdd = FormatString(dblPensionAdd + dblAmount, mstr_CURRENCY_FORMAT)
                End If

                If blnQualifyingEarnings Then
                    dblQualifyingEarnings = dblQualifyingEarnings + dblAmount
                End If

                If blnGrossUp Then
                    dblAdditions = dblAdditions + dblAmount
                    dblGrossupAdd = FormatString(dblGrossupAdd + dblAmount, mstr_CURRENCY_FORMAT)
                    ' Any positive gross-up total on a pay that is not gross to net stops the loop
                    ' and returns False. The ByRef totals are then left as the caller passed them,
                    ' since they are written only when the result is True.
                    If (dblGrossupAdd > 0) And (Not mObjPay.GrossToNet) Then
                        AnalyseAdditions = False
                        Exit For
                        'Exit this function if not gross to net
                    End If
                End If

                If blnHolidayCredits Then
                    dblHolidayCredits = dblHolidayCredits + dblAmount
                End If

                '*********************************************
                'Holiday Pay
                '*********************************************
                If blnHolidayPay Then
                    dblHolidayPay = dblHolidayPay + dblAmount
                End If
                '*********************************************


            End If

        Next objPayAdd

        ' Added once after the loop, and only to the pensionable and qualifying totals, not to
        ' dblAdditions.
        dblPensionAdd = dblPensionAdd + GrossUpablePensions
        dblQualifyingEarnings = dblQualifyingEarnings + GrossUpablePensions

        If AnalyseAdditions = True Then
            rdblAdditions = dblAdditions
            rdblAdditionsPensionable = dblPensionAdd
            rdblAdditionsGrossupable = dblGrossupAdd
            rdblAdditionTaxableYesNICableYes = dblTaxYesNICYes
            rdblAdditionTaxableYesNICableNo = dblTaxYesNICNo
            rdblAdditionTaxableNoNICableYes = dblTaxNoNICYes
            rdblAdditionTaxableNoNICableNo = dblTaxNoNICNo
            rdblAdditionHolidayCredits = dblHolidayCredits
            rdblAdditionTaxableNoInclusiveNo = dblNotInclusiveNo
            rdblAdditionTaxableNoInclusiveYes = dblNotInclusiveYes
            rdblAdditionsQualifying = dblQualifyingEarnings
            rdblHours = dblHours

            '*******************************************************************************
            'Holiday pay
            '*******************************************************************************
            rdblAdditionHolidayPay = dblHolidayPay
        End If

Exit_Handler:
        objPayAdd = Nothing
        objAdds = Nothing
        Exit Function
Err_Handler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.AnalyseAdditions"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    ''' <summary>
    ''' Totals the pay's deductions by tax/NIC allowability, pension and qualifying earnings.
    ''' Deductions tied to an employee loan are capped at the loan still owed.
    ''' </summary>
    Public Function AnalyseDeductions(ByRef rdblDeductions As Double, ByRef rdblDeductionsPensionable As Double,
                                      ByRef rdblDeductionTaxAllowableYesNICAllowableYes As Double, ByRef rdblDeductionTaxAllowableYesNICAllowableNo As Double,
                                      ByRef rdblDeductionTaxAllowableNoNICAllowableYes As Double, ByRef rdblDeductionTaxAllowableNoNICAllowableNo As Double,
                                      ByRef rdblForeignTaxDeduction As Double, ByRef rdblDeductionsQualifying As Double) As Boolean

        'Determine the current employees deduction values and store them in this
        'Function is called in function AutoCalculate, only if the gross to net
        'Checkbox is unchecked.  This indicates that the employee has plus pay
        'i.e. they earnt more than the pre-existing stored pay pattern.
        'Initially the total amounts for each type of addition were passed to
        'Methods in the Pay Calculations class.  This is no longer the case and
        'the individual addition types are used on the main dialog.   The above
        'variables are used on the main dialog and are calculated in this
        'procedure.   The procedure was copied and modified from the original
        '(old) pay calculations prg.

        On Error GoTo Err_Handler

        Dim blnTax As Boolean
        Dim blnNIC As Boolean
        Dim blnPension As Boolean
        Dim blnHours As Boolean
        Dim blnQualifyingEarnings As Boolean
        Dim blnLoanDeduction As Boolean
        Dim blnOK As Boolean
        Dim objAdds As clsAdditionDeductions
        Dim dblAmount As Double
        Dim dblDeductionBF As Double
        Dim objEmpAdd As VELRERIX.clsEmployeeAdditionDeduction
        Dim dblTaxAllowableNICAllowable As Double
        Dim dblTaxAllowableNoNICAllowable As Double
        Dim objPayAdd As VELRERIX.clsPayAdditionDeduction
        Dim dblTaxAllowableYesNICAllowableYes As Double
        Dim dblTaxAllowableYesNICAllowableNo As Double
        Dim dblTaxAllowableNoNICAllowableYes As Double
        Dim dblTaxAllowableNoNICAllowableNo As Double
        Dim dblPensionDeduction As Double
        Dim dblQualifyingEarnings As Double
        Dim dblDeductionsTotal As Double
        Dim dblTargetLoanAmount As Double
        Dim dblLoanDifference As Double
        Dim dblDeductionLeftOver As Double
        Dim dblDeductionAmount As Double
        Dim dblNumberOfHours As Double

        dblDeductionsTotal = 0
        dblPensionDeduction = 0
        dblTaxAllowableYesNICAllowableYes = 0
        dblTaxAllowableYesNICAllowableNo = 0
        dblTaxAllowableNoNICAllowableYes = 0
        dblTaxAllowableNoNICAllowableNo = 0
        dblDeductionAmount = 0
        dblQualifyingEarnings = 0
        blnLoanDeduction = False

        ' For last pay statuses 1, 2, 5 and 8, the employee and pay deduction collections go
        ' through AdjustEmpAddDed first. The loop below totals whatever it leaves in them.
        If (gobjGlobalData.CurrentEmployee.LastPayStatus = 2) Or (gobjGlobalData.CurrentEmployee.LastPayStatus = 1) Or (gobjGlobalData.CurrentEmployee.LastPayStatus = 8) Or (gobjGlobalData.CurrentEmployee.LastPayStatus = 5) Then
            AdjustEmpAddDed(mObjPay.PKPay, mcolEmployeeDeductions, mcolPayDeductions)
        End If

        For Each objPayAdd In mcolPayDeductions.CollectionObj

            dblDeductionAmount = 0

            objAdds = New clsAdditionDeductions
            blnOK = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objPayAdd.FKAdditionDeduction, objAdds)

            If blnOK Then 'There should always be a record
                If objAdds.Item(1).Tax Then
                    blnTax = True
                Else
                    blnTax = False
                End If

                If objAdds.Item(1).NIC Then
                    blnNIC = True
                Else
                    blnNIC = False
                End If

                If objAdds.Item(1).Pension Then
                    blnPension = True
                Else
                    blnPension = False
                End If

                If objPayAdd.Hours Then
                    blnHours = True
                Else
                    blnHours = False
                End If

                If objAdds.Item(1).QualifyingEarnings Then
                    blnQualifyingEarnings = True
                Else
                    blnQualifyingEarnings = False
                End If

                ' The description must match exactly and the deduction must not be modifiable. The
                ' last such deduction sets the value, which keeps the caller's value when none
                ' matches. The amount still counts in the totals below.
                If objAdds.Item(1).Description = "Foreign Tax" And objAdds.Item(1).Modifiable = False Then
                    rdblForeignTaxDeduction = objPayAdd.Amount
                End If

            End If

            ' Hours-based deductions skip the loan logic. Format rounds the rate to four decimals
            ' before multiplying, e.g. 3 hours at 10.12346 gives 3 * 10.1235 = 30.3705.
            If blnHours Then

                'Multiply the number of hours by the hourly rate
                dblDeductionAmount = objPayAdd.NumberOfHours * Format(objPayAdd.Rate, "###################0.0000")
            Else
                If mcolEmployeeDeductions.Count > 0 Then
                    For Each objEmpAdd In mcolEmployeeDeductions.CollectionObj
                        If mcolEmployeeDeductions.Count > 0 Then
                            If objEmpAdd.FKAdditionDeduction = objPayAdd.FKAdditionDeduction Then


                                ' Compared at currency precision, so sub-penny differences do not
                                ' trigger a write. When they differ, the employee record takes the
                                ' pay's brought-forward loan figures and is saved, so this
                                ' totalling also updates stored data.
                                If FormatString(objEmpAdd.BFLoanAmount, mstr_CURRENCY_FORMAT) <> FormatString(objPayAdd.BFLoanAmount, mstr_CURRENCY_FORMAT) Then
                                    objEmpAdd.BFLoanAmount = FormatString(objPayAdd.BFLoanAmount, mstr_CURRENCY_FORMAT)
                                    objEmpAdd.BFLoanDeduction = FormatString(objPayAdd.BFLoanDeduction, mstr_CURRENCY_FORMAT)
                                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAdditionDeduction", objEmpAdd)
                                End If

                                blnLoanDeduction = True
                                If objEmpAdd.LoanAmount > 0 Then
                                    '******************************************************
                                    dblDeductionLeftOver = objPayAdd.Amount
                                    dblTargetLoanAmount = FormatString(objPayAdd.BFLoanAmount, mstr_CURRENCY_FORMAT)
                                    ' When both brought-forward figures are zero, this is taken as
                                    ' the first pay for the loan, so the whole LoanAmount is the
                                    ' target.
                                    If dblTargetLoanAmount = 0 And objPayAdd.BFLoanDeduction = 0 Then 'if first ever pay for this loan then target loan amount envitably 0
                                        dblTargetLoanAmount = objEmpAdd.LoanAmount
                                    End If
                                    ' Cap the deduction at what is left of the loan. E.g. a target
                                    ' of 150 with a pay amount of 200 deducts 150, while a pay
                                    ' amount of 100 deducts 100.
                                    dblLoanDifference = dblTargetLoanAmount - dblDeductionLeftOver
                                    If dblLoanDifference < 0 Then
                                        dblDeductionLeftOver = dblTargetLoanAmount
                                    End If

                                    '******************************************************
                                Else
                                    ' A negative LoanAmount sets nothing here, so such a deduction
                                    ' counts as zero.
                                    If objEmpAdd.LoanAmount = 0 Then 'this is for miscellaneous employee_addition based deductions
                                        dblDeductionLeftOver = objPayAdd.Amount
                                    End If

                                End If

                            End If
                        End If
                    Next

                    ' If several employee deductions share this FKAdditionDeduction, the last one
                    ' wins.
                    dblDeductionAmount = dblDeductionLeftOver

                Else
                    dblDeductionAmount = objPayAdd.Amount
                End If
                ' No matching employee deduction was found, so the pay's own amount is used
                ' instead of the zero left in dblDeductionLeftOver.
                If Not blnLoanDeduction Then
                    dblDeductionAmount = objPayAdd.Amount
                End If
            End If


            ' The four cases cover every Tax/NIC pair, so each deduction lands in exactly one
            ' bucket and in the total.
            Select Case True
                Case blnTax And blnNIC
                    dblTaxAllowableYesNICAllowableYes = dblTaxAllowableYesNICAllowableYes + dblDeductionAmount
                    dblDeductionsTotal = dblDeductionsTotal + dblDeductionAmount
                Case blnTax And Not blnNIC
                    dblTaxAllowableYesNICAllowableNo = dblTaxAllowableYesNICAllowableNo + dblDeductionAmount
                    dblDeductionsTotal = dblDeductionsTotal + dblDeductionAmount
                Case Not blnTax And blnNIC
                    dblTaxAllowableNoNICAllowableYes = dblTaxAllowableNoNICAllowableYes + dblDeductionAmount
                    dblDeductionsTotal = dblDeductionsTotal + dblDeductionAmount
                Case Not blnTax And Not blnNIC
                    dblTaxAllowableNoNICAllowableNo = dblTaxAllowableNoNICAllowableNo + dblDeductionAmount
                    dblDeductionsTotal = dblDeductionsTotal + dblDeductionAmount
            End Select

            If blnPension Then
                dblPensionDeduction = dblPensionDeduction + dblDeductionAmount
                ' Rounded to 2 places after each addition; Math.Round rounds midpoints to even.
                dblPensionDeduction = Round(dblPensionDeduction, 2)
            End If

            If blnQualifyingEarnings Then
                dblQualifyingEarnings = dblQualifyingEarnings + dblDeductionAmount
            End If

            ' Reset here because both are read after the inner loop of the next deduction.
            dblDeductionLeftOver = 0
            blnLoanDeduction = False

        Next objPayAdd

        objPayAdd = Nothing
        objAdds = Nothing
        objEmpAdd = Nothing
        ' These outputs are always overwritten, unlike rdblForeignTaxDeduction.
        rdblDeductions = dblDeductionsTotal
        rdblDeductionsPensionable = dblPensionDeduction
        rdblDeductionTaxAllowableYesNICAllowableYes = dblTaxAllowableYesNICAllowableYes
        rdblDeductionTaxAllowableYesNICAllowableNo = dblTaxAllowableYesNICAllowableNo
        rdblDeductionTaxAllowableNoNICAllowableYes = dblTaxAllowableNoNICAllowableYes
        rdblDeductionTaxAllowableNoNICAllowableNo = dblTaxAllowableNoNICAllowableNo

        rdblDeductionsQualifying = dblQualifyingEarnings

        AnalyseDeductions = True

Exit_Handler:
        Exit Function
Err_Handler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.AnalyseDeductions"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

End Class
