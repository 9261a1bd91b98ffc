' Builds the current employee's benefit-in-kind pay rows for one pay date, spreads each annual
' taxable amount over the periods left in the tax year, saves such rows against a pay key, sets
' bureau statutory pay amounts on a pay object, and totals salary-exchange pension refunds.
' CopyEmployeeBenefitsInKindToPayBenefitsInKind empties and refills the form-level tables
' mdtPayBenefitInKind and mdtPayCarBenefitInKind, giving general rows a pay key of -1 and car rows
' 0. The two save methods then write every row of a given table with a real pay key.
' CalculateTaxableBenefitThisPeriod does the periodising for both general and car amounts. Each
' method's handler re-raises errors, renaming a source of "NORSAVEL" to the method's qualified
' name.
Option Strict Off
Option Explicit On

Imports GalneRen.Generic.Constants
Imports GalneRen.Payroll.Enums
Imports DORVAVO.Datasets.Standard
Imports DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind
Imports DORVAVO.Datasets.Standard.dstPayBenefitInKind
Imports DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind
Imports DORVAVO.Datasets.Standard.dstPayCarBenefitInKind
Imports BRASAVEL

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' vdtmPayDate decides which car records and free-fuel dates are in force. vintTaxWM is the tax
    ''' week or month number, which is passed on for periodising. Rows are built fully in memory and
    ''' added to the form tables. The only write made here is the save of each in-force employee car
    ''' record.
    ''' </summary>
    Public Function CopyEmployeeBenefitsInKindToPayBenefitsInKind(ByVal vdtmPayDate As Date, ByVal vintTaxWM As Integer) As Boolean
        On Error GoTo PROC_ERR

        Dim objEmployeeBenefitInKind As New BRASAVEL.clsEmployeeBenefitInKind
        Dim rdtEmployeeBenefitInKind As New dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable
        Dim rrowEmployeeBenefitInKind As tblEmployeeBenefitInKindRow
        Dim rrowPayBenefitInKind As dstPayBenefitInKind.tblPayBenefitInKindRow
        Dim rrowExistingPayBenefitInKind As dstPayBenefitInKind.tblPayBenefitInKindRow
        Dim rrowPayCarBenefitInKind As dstPayCarBenefitInKind.tblPayCarBenefitInKindRow
        Dim rrowExistingPayCarBenefitInKind As dstPayCarBenefitInKind.tblPayCarBenefitInKindRow
        Dim rdtEmployeeCarBenefitInKind As New dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable
        Dim rrowEmployeeCarBenefitInKind As dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow
        ' Starts at 1. GetNumberOfPeriodsFromEnum below is given it to fill. It is later
        ' subtracted from vintTaxWM when counting the periods remaining.
        Dim lngPayPeriodIncrement As Integer = 1
        Dim objEmployeeCarBenefitInKind As New BRASAVEL.clsEmployeeCarBenefitInKind
        Dim objPayBenefitInKind As BRASAVEL.clsPayBenefitInKind = New BRASAVEL.clsPayBenefitInKind
        Dim dtExistingPayBenefitInKind As dstPayBenefitInKind.tblPayBenefitInKindDataTable = New dstPayBenefitInKind.tblPayBenefitInKindDataTable
        ' Running total of car plus fuel amounts for one car-type benefit row. It is reset at the
        ' start of each such row and becomes that row's taxable benefit.
        Dim dblCashEquivalent As Double = 0
        Dim dtmAvailableTo As Date
        Dim dblcashequivempofcar As Double
        Dim dblcashequivempforfuel As Double
        Dim dblcashequivvalue As Double
        Dim enmPayFrequency As GalneRen.Payroll.Enums.PayFrequency = GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly
        Dim intPeriodsInTaxYear As Integer
        Dim lngFKLUPayFrequency As Integer
        Dim objEmployeeCar As New BRASAVEL.clsPayCarBenefitInKind
        Dim dtExistingPayCarBenefitInKind As New dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable
        Dim objLUPayFrequency As New BRASAVEL.clsLUPayFrequency
        Dim rBLLMessages As New List(Of clsBLLMessage)
        Dim vintReturnValue As Integer

        'Added code to allow benefits in kind to be allocated
        'for monthly and weekly payments. The employees benefit is divided
        'by 12 for monthly and 52 for weekly as Annual Taxable benefit has to
        'be divided firstly by number of times employee is paid in a year as
        'each section (weekly, monthly etc is based on a year. (ie employee is
        'paid weekly 52 times in a year)

        'Add lines to the pay benefit in kind table for each benefit in kind for
        'for the employee

        dblcashequivempofcar = 0
        dblcashequivempforfuel = 0
        dblcashequivvalue = 0


        lngFKLUPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
        ' Total periods in the tax year for the employee's pay frequency key. This is the
        ' denominator base for every periodised amount below.
        objLUPayFrequency.GetNumberOfAnnualPeriodsFromPK(lngFKLUPayFrequency, intPeriodsInTaxYear)

        'get the pay frequency for the employee
        objLUPayFrequency.GetEnumFromPK(enmPayFrequency, gobjGlobalData.CurrentEmployee.FKLUPayFrequency)

        'get number of pay periods related to the frequncey ie. weekly = 52, monthly = 12 per annum.
        objLUPayFrequency.GetNumberOfPeriodsFromEnum(enmPayFrequency, lngPayPeriodIncrement)

        'get rows for benefit in kind for the employee
        objEmployeeBenefitInKind.GetRowsByFKEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, rdtEmployeeBenefitInKind)

        'clear the table
        mdtPayBenefitInKind.Clear()
        ' Both tables are cleared, so each call replaces the previous result instead of appending
        ' to it.
        mdtPayCarBenefitInKind.Clear()

        'create a record for each employee benefit in kind
        For Each rrowEmployeeBenefitInKind In rdtEmployeeBenefitInKind.Rows
            ' The row is only added to the table at the end of the loop body, after every field,
            ' including the brought-forward totals, has been set.
            rrowPayBenefitInKind = mdtPayBenefitInKind.NewtblPayBenefitInKindRow
            With rrowPayBenefitInKind
                'copy data from employee benefit table to pay benefit table
                .lngFKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                .lngenmBenefitInKindType = rrowEmployeeBenefitInKind.lngenmBenefitInKindType
                .dblValue1 = rrowEmployeeBenefitInKind.dblValue1
                .dblValue2 = rrowEmployeeBenefitInKind.dblValue2
                .dblAmountMadeGood = 0
                .dblCashEquivalent = 0
                .lngFKEmployeeBenefitInKind = rrowEmployeeBenefitInKind.lngPKEmployeeBenefitInKind
                ' For the cars-and-fuel type, the taxable benefit is the sum of the per-car
                ' amounts worked out here. The annual-figure periodising further down is skipped
                ' for this type.
                If rrowEmployeeBenefitInKind.lngenmBenefitInKindType = GalneRen.Payroll.Enums.BenefitsInKindType.F_CarsAndCarFuel Then
                    dblCashEquivalent = 0
                    rdtEmployeeCarBenefitInKind.Clear()
                    ' All of the employee's car records are reloaded for each car-type benefit
                    ' row. Every in-force car is therefore counted under each such row.
                    objEmployeeCarBenefitInKind.GetRowsByFKEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, rdtEmployeeCarBenefitInKind)

                    For Each rrowEmployeeCarBenefitInKind In rdtEmployeeCarBenefitInKind.Rows
                        ' A default "available to" date means the car has no end date.
                        ' Substituting a far-future date lets the range check below pass for any
                        ' pay date on or after the start.
                        If rrowEmployeeCarBenefitInKind.dtmAvailableTo = clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                            dtmAvailableTo = CDate("01/01/3000")
                        Else
                            dtmAvailableTo = rrowEmployeeCarBenefitInKind.dtmAvailableTo
                        End If

                        ' Both ends are inclusive, so a pay date equal to the start or end date
                        ' qualifies. Cars outside the range add no pay car row and nothing to the
                        ' total.
                        If vdtmPayDate >= rrowEmployeeCarBenefitInKind.dtmAvailableFrom And vdtmPayDate <= dtmAvailableTo Then
                            rrowPayCarBenefitInKind = mdtPayCarBenefitInKind.NewtblPayCarBenefitInKindRow
                            With rrowPayCarBenefitInKind
                                dtExistingPayCarBenefitInKind.Clear()
                                ' Brought-forward values come from the latest saved pay car row
                                ' for the same employee and registration number.
                                objEmployeeCar.GetPayCarBenefitInKindLatestRowForEmployeeAndRegistrationNumber(rrowEmployeeBenefitInKind.lngFKEmployee, rrowEmployeeCarBenefitInKind.strRegistrationNumber, dtExistingPayCarBenefitInKind)
                                If dtExistingPayCarBenefitInKind.Rows.Count > 0 Then
                                    rrowExistingPayCarBenefitInKind = CType(dtExistingPayCarBenefitInKind.Rows(0), dstPayCarBenefitInKind.tblPayCarBenefitInKindRow)
                                    ' The new brought-forward amount is the previous
                                    ' brought-forward plus the previous period's amount, giving a
                                    ' running total to date. For example, 200 brought forward plus
                                    ' 100 last period gives 300.
                                    .dblBFCashEquivalent = rrowExistingPayCarBenefitInKind.dblBFCashEquivalent + rrowExistingPayCarBenefitInKind.dblCashEquivalent
                                    .dblBFFuelCashEquivalent = rrowExistingPayCarBenefitInKind.dblBFFuelCashEquivalent + rrowExistingPayCarBenefitInKind.dblFuelCashEquivalent
                                Else
                                    ' With no earlier row this is treated as the first period for
                                    ' this car, so nothing is brought forward.
                                    .dblBFCashEquivalent = 0
                                    .dblBFFuelCashEquivalent = 0
                                End If

                                .lngFKEmployee = rrowEmployeeCarBenefitInKind.lngFKEmployee
                                .strMakeAndModel = rrowEmployeeCarBenefitInKind.strMakeAndModel
                                .strRegistrationNumber = rrowEmployeeCarBenefitInKind.strRegistrationNumber
                                .dtmRegistrationDate = rrowEmployeeCarBenefitInKind.dtmRegistrationDate
                                .dblCO2Emissions = rrowEmployeeCarBenefitInKind.dblCO2Emissions
                                .blnNoApprovedCO2EmissionsFigure = rrowEmployeeCarBenefitInKind.blnNoApprovedCO2EmissionsFigure
                                .lngEngineSize = rrowEmployeeCarBenefitInKind.lngEngineSize
                                .lngenmFuelOrPowerType = rrowEmployeeCarBenefitInKind.lngenmFuelOrPowerType
                                .dtmAvailableFrom = rrowEmployeeCarBenefitInKind.dtmAvailableFrom
                                ' The original "to" date is copied, including a default value, not
                                ' the far-future date used for the range check.
                                .dtmAvailableTo = rrowEmployeeCarBenefitInKind.dtmAvailableTo
                                .dblListPrice = rrowEmployeeCarBenefitInKind.dblListPrice
                                .dblAccessoriesPrice = rrowEmployeeCarBenefitInKind.dblAccessoriesPrice
                                .dblCapitalContributions = rrowEmployeeCarBenefitInKind.dblCapitalContributions
                                .dblAmountPaidForPrivateUse = rrowEmployeeCarBenefitInKind.dblAmountPaidForPrivateUse
                                .lngenmFreeFuelStatus = rrowEmployeeCarBenefitInKind.lngenmFreeFuelStatus
                                .dtmDateFreeFuelProvided = rrowEmployeeCarBenefitInKind.dtmDateFreeFuelProvided
                                .dtmDateFreeFuelWithdrawn = rrowEmployeeCarBenefitInKind.dtmDateFreeFuelWithdrawn
                                .strCheckSum = rrowEmployeeCarBenefitInKind.strCheckSum
                                .dtmCreated = Now
                                .dtmModified = Now

                                ' Example: a car cash equivalent of 1200 a year with 200 brought
                                ' forward, 12 periods, tax month 3 and increment 1 gives (1200 -
                                ' 200) / 10 = 100.
                                .dblCashEquivalent = CalculateTaxableBenefitThisPeriod(intPeriodsInTaxYear, lngPayPeriodIncrement, rrowEmployeeCarBenefitInKind.dblCashEquivalentOfCar, .dblBFCashEquivalent, vintTaxWM)
                                .lngFKPay = 0
                                ' Fuel is only charged when a provided date is set and the pay
                                ' date is on or after it. The nested check below zeroes it again
                                ' once the pay date reaches a set withdrawn date.
                                If rrowPayCarBenefitInKind.dtmDateFreeFuelProvided > clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                                    If vdtmPayDate >= rrowEmployeeCarBenefitInKind.dtmDateFreeFuelProvided Then
                                        .dblFuelCashEquivalent = CalculateTaxableBenefitThisPeriod(intPeriodsInTaxYear, lngPayPeriodIncrement, rrowEmployeeCarBenefitInKind.dblCashEquivalentOfFuel, .dblBFFuelCashEquivalent, vintTaxWM)
                                    Else
                                        .dblFuelCashEquivalent = 0
                                    End If
                                    If rrowPayCarBenefitInKind.dtmDateFreeFuelWithdrawn > clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                                        If vdtmPayDate >= rrowEmployeeCarBenefitInKind.dtmDateFreeFuelWithdrawn Then
                                            .dblFuelCashEquivalent = 0
                                        End If
                                    End If
                                Else
                                    .dblFuelCashEquivalent = 0
                                End If

                                .lngFKEmployeeCarBenefitInKind = rrowEmployeeCarBenefitInKind.lngPKEmployeeCarBenefitInKind
                            End With
                            mdtPayCarBenefitInKind.Rows.Add(rrowPayCarBenefitInKind)
                            ' The RTI flag on the employee car record is cleared and the record is
                            ' saved straight away. The save's return value and messages are not
                            ' examined here.
                            rrowEmployeeCarBenefitInKind.blnRTIFieldsUpdated = False
                            objEmployeeCarBenefitInKind.SaveRow(rrowEmployeeCarBenefitInKind, vintReturnValue, rBLLMessages)
                            ' Both the car amount and the fuel amount for this period count
                            ' towards the benefit row's taxable total.
                            dblCashEquivalent = dblCashEquivalent + rrowPayCarBenefitInKind.dblCashEquivalent + rrowPayCarBenefitInKind.dblFuelCashEquivalent

                        Else
                            'Past or future dated car record
                        End If
                    Next
                    ' The total is zero when no car is in force on the pay date.
                    rrowPayBenefitInKind.dblTaxableBenefit = dblCashEquivalent
                Else
                End If

                .dtmCreated = Now
                .dtmModified = #1/1/1800#
                'Periodise the benefit to get current periods benefit
                'append to cashequivalent (previously other benefits in kind)
                'get brought forward cash equivalent and taxable amounts
                dtExistingPayBenefitInKind.Clear()
                ' Looks up the latest saved pay row for this employee benefit key and type. Its
                ' totals become the new row's brought-forward values.
                objPayBenefitInKind.GetLatestPayBenefitInKindRowForEmployeeAndBenefitInKindType(rrowEmployeeBenefitInKind.lngPKEmployeeBenefitInKind, rrowPayBenefitInKind.lngenmBenefitInKindType, dtExistingPayBenefitInKind)
                .dblBFAmountMadeGood = 0
                .dblBFCashEquivalent = 0
                .dblBFTaxableBenefit = 0
                If dtExistingPayBenefitInKind.Rows.Count > 0 Then
                    rrowExistingPayBenefitInKind = CType(dtExistingPayBenefitInKind.Rows(0), dstPayBenefitInKind.tblPayBenefitInKindRow)
                    ' Each brought-forward figure is the previous brought-forward plus the
                    ' previous period's figure. These running totals let the periodising spread
                    ' only what remains.
                    .dblBFAmountMadeGood = rrowExistingPayBenefitInKind.dblBFAmountMadeGood + rrowExistingPayBenefitInKind.dblAmountMadeGood
                    .dblBFCashEquivalent = rrowExistingPayBenefitInKind.dblBFCashEquivalent + rrowExistingPayBenefitInKind.dblCashEquivalent
                    .dblBFTaxableBenefit = rrowExistingPayBenefitInKind.dblBFTaxableBenefit + rrowExistingPayBenefitInKind.dblTaxableBenefit
                Else
                    .dblBFAmountMadeGood = 0
                    .dblBFCashEquivalent = 0
                    .dblBFTaxableBenefit = 0
                End If

                If rrowEmployeeBenefitInKind.lngenmBenefitInKindType <> GalneRen.Payroll.Enums.BenefitsInKindType.F_CarsAndCarFuel Then
                    ' Example: an annual benefit of 1200 with 200 already taxed, 12 periods, tax
                    ' month 3 and increment 1 gives 1000 / 10 = 100 this period.
                    .dblTaxableBenefit = CalculateTaxableBenefitThisPeriod(intPeriodsInTaxYear, lngPayPeriodIncrement, rrowEmployeeBenefitInKind.dblAnnualTaxableBenefit, .dblBFTaxableBenefit, vintTaxWM)
                End If

                ' -1 marks the row as not yet tied to a pay. SavePayBenefitsInKind overwrites it
                ' with the real pay key.
                .lngFKPay = -1
                ' The annual figure used for this period is stored alongside the row.
                .dblCurrentAnnualTaxableBenefit = rrowEmployeeBenefitInKind.dblAnnualTaxableBenefit
                mdtPayBenefitInKind.Rows.Add(rrowPayBenefitInKind)
            End With
        Next

        Exit Function


' Re-raises the current error. A source equal to the project name is replaced with this method's
' name so callers can see where the failure happened.
PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmMain.CopyEmployeeBenefitsInKindToPayBenefitsInKind"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
        Exit Function


    End Function

    ''' <summary>
    ''' Spreads whatever is still untaxed evenly over the remaining periods, counting the current
    ''' one, and rounds to 2 decimals. Because later calls see the updated brought-forward amount,
    ''' rounding differences fall into the final period. For example, 1000 a year monthly gives
    ''' 83.33 for eleven months and 83.37 in month 12. If the brought-forward amount exceeds the
    ''' annual amount, the result is negative.
    ''' </summary>
    Private Function CalculateTaxableBenefitThisPeriod(ByVal vintPeriodsInTaxYear As Integer, ByVal vintPayPeriodIncrement As Integer, ByVal vdblAnnualTaxableBenefit As Double, ByVal vdblBFTaxableBenefit As Double, ByVal vintTaxWM As Integer) As Double
        ' Calculate all periods taxable and periodise
        On Error GoTo PROC_ERR
        Dim dblRemainingTaxableBenefit As Double
        Dim dblTaxableBenefitThisPeriod As Double = 0
        Dim intPeriodsRemaining As Integer

        'calculate taxable benefit for whole year
        dblRemainingTaxableBenefit = vdblAnnualTaxableBenefit - vdblBFTaxableBenefit

        'peridoise
        intPeriodsRemaining = vintPeriodsInTaxYear - (vintTaxWM - vintPayPeriodIncrement)
        ' Zero or fewer remaining periods, for example a tax period number past the end of the
        ' year, give 0 and avoid dividing by zero.
        If intPeriodsRemaining > 0 Then
            dblTaxableBenefitThisPeriod = Math.Round(dblRemainingTaxableBenefit / intPeriodsRemaining, 2)
        End If

        CalculateTaxableBenefitThisPeriod = dblTaxableBenefitThisPeriod

        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmMain.CalculateTaxableBenefitThisPeriod"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' Stamps every row with vlngFKPay and saves it. The result is the outcome of the last row's
    ''' save only, and it stays False for an empty table.
    ''' </summary>
    Private Function SavePayBenefitsInKind(ByRef rdtPayBenefitInKind As DORVAVO.Datasets.Standard.dstPayBenefitInKind.tblPayBenefitInKindDataTable, ByVal vlngFKPay As Integer) As Boolean

        On Error GoTo PROC_ERR

        Dim rrowPayBenefitInKind As dstPayBenefitInKind.tblPayBenefitInKindRow
        Dim objPayBenefitInKind As New BRASAVEL.clsPayBenefitInKind
        Dim rdtEmployeeBenefitInKind As New dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable
        Dim vintReturnValue As Integer
        Dim rBLLMessages As New List(Of clsBLLMessage)

        'save all entries
        For Each rrowPayBenefitInKind In rdtPayBenefitInKind.Rows
            With rrowPayBenefitInKind
                .lngFKPay = vlngFKPay
                ' Each save overwrites the result, so an earlier failed save is not reflected in
                ' the return value if a later one succeeds.
                SavePayBenefitsInKind = objPayBenefitInKind.SaveRow(rrowPayBenefitInKind, vintReturnValue, rBLLMessages)
            End With
        Next

        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmMain.SavePayBenefitsInKind"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
        Exit Function

    End Function

    Private Function SavePayCarBenefitsInKind(ByRef rdtPayCarBenefitInKind As DORVAVO.Datasets.Standard.dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable, ByVal vlngFKPay As Integer) As Boolean

        On Error GoTo PROC_ERR

        ' Declared without a type, so under Option Strict Off the property set and SaveRow call on
        ' it are late-bound.
        Dim rrowPayCarBenefitInKind
        Dim objPayCarBenefitInKind As New BRASAVEL.clsPayCarBenefitInKind
        Dim vintReturnValue As Integer
        Dim rBLLMessages As New List(Of clsBLLMessage)

        For Each rrowPayCarBenefitInKind In rdtPayCarBenefitInKind.Rows
            rrowPayCarBenefitInKind.lngFKPay = vlngFKPay
            ' As in SavePayBenefitsInKind, only the last row's save result is returned, and an
            ' empty table returns False.
            SavePayCarBenefitsInKind = objPayCarBenefitInKind.SaveRow(rrowPayCarBenefitInKind, vintReturnValue, rBLLMessages)
        Next
        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmMain.SavePayCarBenefitsInKind"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
        Exit Function

    End Function

    ''' <summary>
    ''' Copies the five form-level bureau statutory pay amounts onto the pay object. It returns True
    ''' unless an assignment raises, in which case the error is re-raised.
    ''' </summary>
    Private Function SetBureauPayments(ByRef robjPay As VELRERIX.clsPay) As Boolean

        On Error GoTo PROC_ERR

        SetBureauPayments = True

        'Set the robjPay properties for bureau SSP,SAP,SMP,SPP
        robjPay.SSP = BureauSSP
        robjPay.SAP = BureauSAP
        robjPay.SPP = BureauSPP
        robjPay.SMP = BureauSMP
        robjPay.SharedPL = BureauSharedPL

        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmMain.SetBureauPayments"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
        Exit Function

    End Function

    ''' <summary>
    ''' Totals employee and AVC salary-exchange contributions and employer NIC saving and
    ''' reinvestment amounts from pays dated after the auto-enrolment restart date. This year's pays
    ''' are checked, excluding the current pay mObjPay, along with last year's pay records. Totals
    ''' go back through the ByRef arguments. The result is the outcome of the pay lookup, switched
    ''' to True when any salary-exchange line matches or either contribution total is non-zero.
    ''' </summary>
    Private Function RefundSalaryExchangePension(ByRef rdblEESalSacRefund As Double, ByRef rdblEmpAVCSalSacRefund As Double, ByRef rdblErNICSavingRefund As Double, ByRef rdblErNICReinvestmentRefund As Double, ByRef rstrPensionName As String) As Boolean
        On Error GoTo PROC_ERR

        Dim objAdditionDeductions As VELRERIX.clsAdditionDeductions
        Dim objLastYearPays As VELRERIX.clsLastYearPays
        Dim objPayAdditionDeductions As VELRERIX.clsPayAdditionDeductions
        Dim colPaysForYear As VELRERIX.clsPays
        Dim objAutoEnrol As New BRASAVEL.clsAutoEnrolHistory
        Dim dtmDateAmendedSalSacStarted As Date
        Dim blnRefundAmountCalculated As Boolean
        Dim blnConditionsMet As Boolean
        Dim dblEmployeeContribution As Double = 0.0
        Dim dblAVCContribution As Double = 0.0
        Dim dblErNICSavingRefund As Double = 0.0
        Dim dblErNICReinvestmentRefund As Double = 0.0

        blnRefundAmountCalculated = True

        blnConditionsMet = True

        ' Only pays strictly after this date count. Dates are compared through
        ' modGeneric.CDate2Julian.
        dtmDateAmendedSalSacStarted = objAutoEnrol.GetDateAEPensionRestartedByFKEmployee(gobjGlobalData.CurrentEmployee.PKEmployee)

        colPaysForYear = New VELRERIX.clsPays

        'get all pays for the year
        blnConditionsMet = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, colPaysForYear)
        For Each objPay As VELRERIX.clsPay In colPaysForYear.CollectionObj
            With objPay
                'only refund employee salsac and employer NIC savings for pays since date auto enrolled employee started salsac if they are OC
                If modGeneric.CDate2Julian(.PayDate) > modGeneric.CDate2Julian(dtmDateAmendedSalSacStarted) Then
                    'check that this pay has non-zero values for the EESalSacContribution instead - otherwise an employee who has ended salary exchange will be refunded
                    'salary exchange (even though the salary exchange has been refunded
                    objPayAdditionDeductions = New VELRERIX.clsPayAdditionDeductions

                    'check pay addition deductions to see if there are any salary exchanges for the pay
                    If gobjVELRERIX.TorteTecSelectEntityByFK("PayAdditionDeduction", "Pay", .PKPay, objPayAdditionDeductions, "") = True Then
                        For Each objPayAdditionDeduction As VELRERIX.clsPayAdditionDeduction In objPayAdditionDeductions.CollectionObj
                            'note val(objPayAdditionDeduction.FKPay) = objPay.PKPay will be true only for the pay where salary sacrifice has been applied and we want to exclude this
                            'amount only we company is refunding the NIC saving for months where salary exchange has been applied
                            If objPayAdditionDeduction.SalaryExchange = True And objPayAdditionDeduction.FKPay <> mObjPay.PKPay Then
                                objAdditionDeductions = New VELRERIX.clsAdditionDeductions
                                If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objPayAdditionDeduction.FKAdditionDeduction, objAdditionDeductions) = True Then
                                    ' Only the first addition/deduction returned is consulted. A
                                    ' description containing "AVC" (case-sensitive) sends the
                                    ' amount to the AVC total, and anything else goes to the
                                    ' employee total. The pension name ends up as the description
                                    ' of the last matching line; it is left unchanged if no line
                                    ' matches.
                                    If objAdditionDeductions(1).Description.Contains("AVC") Then
                                        dblAVCContribution += objPayAdditionDeduction.Amount
                                        rstrPensionName = objAdditionDeductions(1).Description
                                    Else
                                        dblEmployeeContribution += objPayAdditionDeduction.Amount
                                        rstrPensionName = objAdditionDeductions(1).Description

                                    End If
                                    blnConditionsMet = True
                                End If
                            End If
                        Next
                    End If

                    If Not (objPay.PKPay = mObjPay.PKPay) Then
                        ' The NIC saving total is re-rounded through the currency format after
                        ' every addition, while the reinvestment total is not.
                        dblErNICSavingRefund = CDbl((dblErNICSavingRefund + objPay.ErNICSaving).ToString(mstr_CURRENCY_FORMAT))
                        dblErNICReinvestmentRefund += objPay.ErNICReinvestment
                    End If

                End If
            End With
        Next

        objLastYearPays = New VELRERIX.clsLastYearPays
        ' Last year's pay records add their opt-out amounts under the same date rule. They are not
        ' checked against the current pay and are not rounded.
        If gobjVELRERIX.TorteTecSelectEntityByFK("LastYearPay", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objLastYearPays, "") = True Then
            For Each objLastYearPay As VELRERIX.clsLastYearPay In objLastYearPays.CollectionObj
                With objLastYearPay
                    'only refund employee salsac and employer NIC savings for pays since date auto enrolled employee started salsac if they are OC
                    If modGeneric.CDate2Julian(.PayDate) > modGeneric.CDate2Julian(dtmDateAmendedSalSacStarted) Then
                        dblAVCContribution += objLastYearPay.OptOutSalSacAVC
                        dblEmployeeContribution += objLastYearPay.OptOutEeSalSac
                        dblErNICSavingRefund += objLastYearPay.OptOutErNICSaving
                        dblErNICReinvestmentRefund += objLastYearPay.OptOutErNICReinvestment
                    End If
                End With
            Next
        End If

        If Not (dblAVCContribution = 0) Or Not (dblEmployeeContribution = 0) Then
            blnConditionsMet = True
        End If

        rdblEESalSacRefund = dblEmployeeContribution
        rdblEmpAVCSalSacRefund = dblAVCContribution
        rdblErNICSavingRefund = dblErNICSavingRefund
        rdblErNICReinvestmentRefund = dblErNICReinvestmentRefund

        ' Returning here keeps a successful run from falling into the error handler.
        Return blnConditionsMet

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmMain.RefundSalaryExchangePension"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
        Exit Function

    End Function

End Class
