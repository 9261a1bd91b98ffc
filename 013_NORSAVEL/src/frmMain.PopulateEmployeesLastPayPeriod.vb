' Loads the current employee's most recent pay record and rebuilds the form's pay state from it.
' The form-level collections are emptied first, then filled from that pay: NI rows, additions and
' deductions, AEOs, pension funds, holidays, SMP, SAP, SPP, SharedPL, sick and absence rows. When
' SecondPayment is positive, one extra addition and one extra deduction are built for the second
' payment. A last AutoEnrolHistory row of type 0 is turned into cancel state that is stored for
' the commit step. Pension contribution values are saved into the mdblSave fields, and the form
' controls are refreshed unless a bulk process is running.
Option Strict Off
Option Explicit On

Imports BRASAVEL.clsConstant
Imports VELRERIX.modEnums
Imports BRASAVEL.modBACS
Imports BRASAVEL.modConstant

Imports VELRERIX.clsEmployee
Imports TelreNia1718.clsEmployeeMessageLog
Imports TelreNia1718.modCommon
Imports DORVAVO.Datasets.Standard.dstPayCheckList

Partial Friend Class frmMain
    Inherits Form

    ''' <summary>
    ''' Every step below depends on gobjGlobalData.CurrentEmployee and on mObjPay, which is set
    ''' early from the employee's pays. The function returns True on success; any runtime error
    ''' jumps to the handler at the end, which raises it again, so the function never returns False.
    ''' </summary>
    Public Function PopulateEmployeesLastPayPeriod() As Boolean
        ' Becomes True only when the last AutoEnrolHistory row for the loaded pay has
        ' AutoEnrolType 7; the pension loop then uses it to reset OptedOut on the employee's AE
        ' pension funds.
        Dim blnMainPositiveStudentLoanDeduction As Boolean
        Const mthName As String = "PopulateEmployeesLastPayPeriod"
        Dim objPays As VELRERIX.clsPays
        Dim objPayAdditionDeduction As VELRERIX.clsPayAdditionDeduction
        Dim objAdditionDeductions As VELRERIX.clsAdditionDeductions
        Dim objPays1 As VELRERIX.clsPayAdditionDeductions
        Dim objPayAdditionDeduction1 As VELRERIX.clsPayAdditionDeduction
        Dim objEmployeeADs As VELRERIX.clsEmployeeAdditionDeductions
        Dim objEmployeeAEDAdd As VELRERIX.clsEmployeeAdditionDeduction
        ' lngFKPayAdditionDeduction and lngFKPayDeduction hold the AdditionDeduction keys used for
        ' the second payment's addition and deduction rows.
        Dim lngFKPayAdditionDeduction As Integer, lngFKPayDeduction As Integer
        Dim lngFKBankAccount As Integer, lngFKLUPaymentMethod As Integer
        Dim objBankAccounts As VELRERIX.clsBankAccounts
        Dim objLUPaymentMethods As VELRERIX.clsLUPaymentMethods
        Dim blnFlag As Boolean
        Dim objAutoEnrolHistorys As VELRERIX.clsAutoEnrolHistorys
        Dim objPayAEOs As VELRERIX.clsPayAEOs
        Dim objEmployeeAEO As VELRERIX.clsEmployeeAEO
        Dim objPayPension As VELRERIX.clsPayPensionFund
        Dim objPensionFunds As VELRERIX.clsPensionFunds
        Dim objEmployeePensionFunds As VELRERIX.clsEmployeePensionFunds
        Dim objEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        ' Reset to 0 for each salary-exchange AE pension fund before the pay's additions are
        ' searched for a matching amount.
        Dim dblSalaryExchangeAmount As Double
        Dim lngCount As Integer

        ' objBankAccounts and objLUPaymentMethods are created once and reused for both second
        ' payment rows; objAdditionDeductions is replaced by a new instance before each lookup.
        objPayAdditionDeduction = New VELRERIX.clsPayAdditionDeduction
        objAdditionDeductions = New VELRERIX.clsAdditionDeductions
        objBankAccounts = New VELRERIX.clsBankAccounts
        objLUPaymentMethods = New VELRERIX.clsLUPaymentMethods

        blnMainPositiveStudentLoanDeduction = False
        ' The error trap starts here, so a failure in any later step goes to
        ' PopulateEmployeesLastPayPeriod_Err and is raised again.
        On Error GoTo PopulateEmployeesLastPayPeriod_Err

        Dim blnOK As Boolean

        ' Clear all Pay variables
        Call ClearAEPensionCancelFields()
        ' Each pay collection is created on first use and emptied on later calls, so no rows from
        ' a previously loaded employee or pay remain when this pay is read.
        If mcolPayNIs Is Nothing Then
            mcolPayNIs = New VELRERIX.clsPayNIs
        Else
            mcolPayNIs.Clear()
        End If

        If mcolPayAdditions Is Nothing Then
            mcolPayAdditions = New VELRERIX.clsPayAdditionDeductions
        Else
            mcolPayAdditions.Clear()
        End If

        If mcolPayDeductions Is Nothing Then
            mcolPayDeductions = New VELRERIX.clsPayAdditionDeductions
        Else
            mcolPayDeductions.Clear()
        End If

        If mcolPayPensionFunds Is Nothing Then
            mcolPayPensionFunds = New VELRERIX.clsPayPensionFunds
        Else
            mcolPayPensionFunds.Clear()
        End If

        If mcolPayAEOs Is Nothing Then
            mcolPayAEOs = New VELRERIX.clsPayAEOs
        Else
            mcolPayAEOs.Clear()
        End If

        If mdtPayBenefitInKind Is Nothing Then
            mdtPayBenefitInKind = New DORVAVO.Datasets.Standard.dstPayBenefitInKind.tblPayBenefitInKindDataTable
        Else
            mdtPayBenefitInKind.Clear()
        End If

        If mcolPayHolidays Is Nothing Then
            mcolPayHolidays = New VELRERIX.clsPayHolidays
        Else
            mcolPayHolidays.Clear()
        End If

        If mcolPaySAPs Is Nothing Then
            mcolPaySAPs = New VELRERIX.clsPaySAPs
        Else
            mcolPaySAPs.Clear()
        End If

        If mcolPaySMPs Is Nothing Then
            mcolPaySMPs = New VELRERIX.clsPaySMPs
        Else
            mcolPaySMPs.Clear()
        End If

        If mcolPaySPPs Is Nothing Then
            mcolPaySPPs = New VELRERIX.clsPaySPPs
        Else
            mcolPaySPPs.Clear()
        End If

        If mcolPayASPPs Is Nothing Then
            mcolPayASPPs = New VELRERIX.clsPayASPPs
        Else
            mcolPayASPPs.Clear()
        End If

        If mcolPaySharedPLs Is Nothing Then
            mcolPaySharedPLs = New VELRERIX.clsPaySharedPLs
        Else
            mcolPaySharedPLs.Clear()
        End If

        If mcolPaySicks Is Nothing Then
            mcolPaySicks = New VELRERIX.clsPaySicks
        Else
            mcolPaySicks.Clear()
        End If

        If mcolPayAbsences Is Nothing Then
            mcolPayAbsences = New VELRERIX.clsPayAbsences
        Else
            mcolPayAbsences.Clear()
        End If

        If mcolPayHolidays Is Nothing Then
            mcolPayHolidays = New VELRERIX.clsPayHolidays
        Else
            mcolPayHolidays.Clear()
        End If

        If mcolAutoEnrolHistorys Is Nothing Then
            mcolAutoEnrolHistorys = New VELRERIX.clsAutoEnrolHistorys
        Else
            mcolAutoEnrolHistorys.Clear()
        End If

        ' The salary exchange total starts again from 0 for the newly loaded pay.
        SalaryExchangePension = 0

        ' Fill AEO collection 
        mcolEmployeeAEOs = New VELRERIX.clsEmployeeAEOs
        ' A new AEO collection is built on every call, filled with all of the employee's AEOs by
        ' foreign key, and later filtered against the pay date by RemoveAEOs.
        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, mcolEmployeeAEOs, "")

        ' Added 28 Feb 2011
        mcolEmployeeDeductions = New VELRERIX.clsEmployeeAdditionDeductions
        ' Employee deductions are loaded here and filtered by date once mObjPay holds the latest
        ' pay.
        blnOK = gobjVELRERIX.TorteTecSelectEmployeeDeductions(gobjGlobalData.CurrentEmployee.PKEmployee, mcolEmployeeDeductions)

        ' fill pays colection
        ' use the select latest entity here rather than the get last selfing method
        objPays = New VELRERIX.clsPays
        ' All of the employee's pays are read here; GetLatestPayPeriodObject then picks one into
        ' mObjPay, which every later select, filter and second payment row depends on.
        blnOK = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPays)

        ' get latest in collection
        mObjPay = GetLatestPayPeriodObject(objPays)

        ' ADDED 23/3/2014
        ' remove employee eds where start date is greater than pay start date
        RemoveDeductionsBeforeStartDate(mcolEmployeeDeductions, mObjPay.PayDate)

        ' When a second payment is being set up, mObjPay's FKRTILog is set to -1 before
        ' EmployeeDataChanged and the pay collections use it.
        If SecondPayment > 0 Then
            mObjPay.FKRTILog = -1
        End If

        ' populate employee fields
        EmployeeDataChanged()

        ' now populate Pay collections
        blnOK = gobjVELRERIX.TorteTecSelectPayNIs(mObjPay.PKPay, mcolPayNIs)

        ' objPays1 keeps the additions and deductions exactly as read from the pay; the
        ' salary-exchange step in the pension loop searches it again after the copies below have
        ' been changed.
        objPays1 = New VELRERIX.clsPayAdditionDeductions
        blnOK = gobjVELRERIX.TorteTecSelectPayAdditionDeductions(mObjPay.PKPay, objPays1)

        ' Each stored pay addition or deduction is copied into a new row in the form's
        ' collections, so the copies can be changed without touching the rows that were read.
        For Each objPayAdditionDeduction In objPays1.CollectionObj
            objAdditionDeductions = New VELRERIX.clsAdditionDeductions
            blnOK = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objPayAdditionDeduction.FKAdditionDeduction, objAdditionDeductions)
            ' The AdditionDeduction's Addition flag alone chooses the target collection: True goes
            ' to mcolPayAdditions and anything else goes to mcolPayDeductions. This step relies on
            ' the lookup having returned the record as Item(1).
            If objAdditionDeductions.Item(1).Addition = True Then
                objPayAdditionDeduction1 = mcolPayAdditions.Add("")
            Else
                objPayAdditionDeduction1 = mcolPayDeductions.Add("")
            End If
            With objPayAdditionDeduction1
                ' Primary key of record that has been read and from which this record was created.
                .PKPayAdditionDeduction = -1
                .FKAdditionDeduction = objPayAdditionDeduction.FKAdditionDeduction

                .FKBankAccount = objPayAdditionDeduction.FKBankAccount
                .FKLUPaymentMethod = objPayAdditionDeduction.FKLUPaymentMethod
                .FKPay = objPayAdditionDeduction.FKPay
                .Hours = objPayAdditionDeduction.Hours
                .NumberOfHours = objPayAdditionDeduction.NumberOfHours

                ' The rate is formatted to four decimals and assigned as text; Option Strict Off
                ' lets it convert back into Rate, so 12.5 is stored from "12.5000".
                .Rate = Format(objPayAdditionDeduction.Rate, "###################0.0000")
                .Amount = objPayAdditionDeduction.Amount

                .GrossedUpAmount = objPayAdditionDeduction.GrossedUpAmount

                .BFLoanAmount = objPayAdditionDeduction.BFLoanAmount
                .BFLoanDeduction = objPayAdditionDeduction.BFLoanDeduction
                .CISDedn = objPayAdditionDeduction.CISDedn

                .FKCustomer = objPayAdditionDeduction.FKCustomer
                .FKBillingRate = objPayAdditionDeduction.FKBillingRate
                .PayandBillRef = objPayAdditionDeduction.PayandBillRef
                .UmbrellaExp = objPayAdditionDeduction.UmbrellaExp
                .FKDepartment = objPayAdditionDeduction.FKDepartment
                .FKGeneralLedger = objPayAdditionDeduction.FKGeneralLedger
                .SalaryExchange = objPayAdditionDeduction.SalaryExchange
                .OriginalRateForVar = objPayAdditionDeduction.OriginalRateForVar

                ' ADDED 3/6/2015
                ' ED does not have a value
                ' check if the current employee has a rate for this AD
                If objAdditionDeductions.Item(1).OptionalRate = 0 And .Hours = True Then
                    ' A default rate is applied only to hours-based rows whose AdditionDeduction
                    ' has no OptionalRate. blnFlag becomes True when the employee has an addition
                    ' for this AD with a zero rate, or has no additions at all. If the employee
                    ' has this AD with a non-zero rate, or has other additions but not this one,
                    ' the rate copied from the pay row is kept.
                    blnFlag = False
                    objEmployeeADs = New VELRERIX.clsEmployeeAdditionDeductions
                    blnOK = gobjVELRERIX.TorteTecSelectEmployeeAdditions(gobjGlobalData.CurrentEmployee.PKEmployee, objEmployeeADs)
                    For Each objEmployeeAEDAdd In objEmployeeADs.CollectionObj
                        If objEmployeeAEDAdd.FKAdditionDeduction = objAdditionDeductions.Item(1).PKAdditionDeduction Then
                            If objEmployeeAEDAdd.Rate = 0 Then
                                blnFlag = True
                                Exit For
                            End If
                        End If
                    Next
                    ' With an empty employee additions list, the loop above finds nothing, so the
                    ' default rate is forced here.
                    If objEmployeeADs.Count = 0 Then
                        blnFlag = True
                    End If
                    ' does not have a value for current employee so set it to the default value
                    If blnFlag = True Then
                        ' The default rate is the employee's PayRate, formatted to four decimals,
                        ' times the AD Multiplier. For example, PayRate 10 and Multiplier 1.5 give
                        ' Rate 15.0000; with NumberOfHours 7.5, Amount is 112.5 before
                        ' mstr_CURRENCY_FORMAT is applied.
                        .Rate = FormatString(FormatString(gobjGlobalData.CurrentEmployee.PayRate, "###################0.0000") * objAdditionDeductions.Item(1).Multiplier, "###################0.0000")

                        .Amount = FormatString(.Rate * .NumberOfHours, mstr_CURRENCY_FORMAT)

                    End If
                End If
                ' END 3/6/2015

            End With
        Next

        ' Second Payment Calculations
        If SecondPayment > 0 Then
            ' A second payment adds two rows: an addition for the SecondPayment amount, and a
            ' deduction for the loaded pay's NetPay, recorded as already paid.
            objPayAdditionDeduction1 = mcolPayAdditions.Add("")
            ' Primary key of record that has been read and from which this record was created.
            objPayAdditionDeduction1.PKPayAdditionDeduction = -1
            ' need to get Second Payment Addition or insert if it doesn't exist
            ' first call inserts as required
            If CheckForSecondPaymentAddition(lngFKPayAdditionDeduction) = False Then
                ' this will insert the record and make it active
                InsertSecondPaymentAddition()
                ' next
                objAdditionDeductions = New VELRERIX.clsAdditionDeductions
                ' changed 22/6/2011 to get Latest Second Payment Addition record not get by FKAdditionDeduction as there could be many entries
                If gobjVELRERIX.TorteTecSelectEntityLatest("AdditionDeduction", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectPrimaryKey, objAdditionDeductions) = True Then
                    ' copy its PK
                    lngFKPayAdditionDeduction = objAdditionDeductions.Item(1).PKAdditionDeduction
                End If
            Else
                ' When the second payment addition already exists, its AdditionDeduction is read
                ' by the key from the check. Either branch leaves that record in
                ' objAdditionDeductions.Item(1) for the rate rules below.
                objAdditionDeductions = New VELRERIX.clsAdditionDeductions
                If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", lngFKPayAdditionDeduction, objAdditionDeductions) = True Then
                    ' copy its PK
                    lngFKPayAdditionDeduction = objAdditionDeductions.Item(1).PKAdditionDeduction
                End If
            End If
            ' If neither select above returned True, lngFKPayAdditionDeduction keeps whatever
            ' value it held after the check call.
            objPayAdditionDeduction1.FKAdditionDeduction = lngFKPayAdditionDeduction

            ' get bank account and LUPaymentMethod
            ' find first blank bank account record and default to this in pay records
            ' changed 8/11/2007
            modLookUps.SelectBankAccountRecords(objBankAccounts)
            ' The bank account is set to the key of the blank bank account record found by
            ' IdentifyBlankBankAccountRecord; the payment method is set to the record named "N/A".
            modLookUps.IdentifyBlankBankAccountRecord(objBankAccounts, lngFKBankAccount)
            objPayAdditionDeduction1.FKBankAccount = lngFKBankAccount

            modLookUps.SelectLUPaymentMethodRecords(objLUPaymentMethods)
            ' find BACS NA record and default to this in pay records
            modLookUps.IdentifyLUPaymentMethodRecord("N/A", objLUPaymentMethods, lngFKLUPaymentMethod)
            objPayAdditionDeduction1.FKLUPaymentMethod = lngFKLUPaymentMethod

            objPayAdditionDeduction1.FKPay = mObjPay.PKPay
            objPayAdditionDeduction1.Hours = False
            objPayAdditionDeduction1.NumberOfHours = 0
            objPayAdditionDeduction1.Rate = 0
            ' The addition carries the whole second payment as a fixed amount, since Hours is
            ' False and NumberOfHours is 0.
            objPayAdditionDeduction1.Amount = SecondPayment

            objPayAdditionDeduction1.GrossedUpAmount = 0
            objPayAdditionDeduction1.BFLoanAmount = 0
            objPayAdditionDeduction1.BFLoanDeduction = 0
            objPayAdditionDeduction1.CISDedn = False
            ' get default customer and billing rate
            objPayAdditionDeduction1.FKCustomer = GetNoneCustomerRecord()
            objPayAdditionDeduction1.FKBillingRate = GetNoneBillingRateRecord
            ' CHANGED 17/08/2007 leave it up to the user
            objPayAdditionDeduction1.FKDepartment = -1
            ' CHANGED 17/08/2007 leave it up to the user
            objPayAdditionDeduction1.FKGeneralLedger = -1
            objPayAdditionDeduction1.PayandBillRef = ""
            objPayAdditionDeduction1.UmbrellaExp = False
            ' The rate is chosen in order: a variable AD copies a formatted rate; otherwise a zero
            ' OptionalRate falls back to the employee's PayRate; otherwise the OptionalRate itself
            ' is used. For example, an OptionalRate of 8 gives "8.0000".
            If objAdditionDeductions.Item(1).Var = True Then
                objPayAdditionDeduction1.Rate = Format(objPayAdditionDeduction.Rate, "###################0.0000")
            ElseIf objAdditionDeductions.Item(1).OptionalRate = 0 Then
                ' A zero Multiplier leaves Rate at 0, and a PayRate of 0 or less does the same,
                ' since no branch below assigns it.
                If objAdditionDeductions.Item(1).Multiplier = 0 Then
                    ' do not want to default rate here as we will leave value to be input
                ElseIf gobjGlobalData.CurrentEmployee.PayRate > 0 Then
                    ' Salaried and non-salaried employees both get PayRate with four decimals; the
                    ' two format strings differ only in their leading digit placeholders.
                    If gobjGlobalData.CurrentEmployee.Salaried = True Then
                        Dim sdecUnrounded As Double
                        ' get current pay rates for past pay period
                        sdecUnrounded = gobjGlobalData.CurrentEmployee.PayRate
                        objPayAdditionDeduction1.Rate = Format(sdecUnrounded, "###################0.0000")
                    Else
                        objPayAdditionDeduction1.Rate = Format(gobjGlobalData.CurrentEmployee.PayRate, "#0.0000")
                    End If
                End If
            Else
                objPayAdditionDeduction1.Rate = Format(objAdditionDeductions.Item(1).OptionalRate, "###################0.0000")
            End If
            ' Hours was set False above for this row, so only the Amount branch runs here, and a
            ' zero Amount is left unformatted.
            If objPayAdditionDeduction1.Hours = True Then
                ' changed 22/1/2015 to setting value exactly as entered
                If objPayAdditionDeduction1.NumberOfHours = 0 Then
                Else
                    objPayAdditionDeduction1.NumberOfHours = Format(objPayAdditionDeduction1.NumberOfHours, mstr_CURRENCY_FORMAT)
                    objPayAdditionDeduction1.Amount = Format(Format(objPayAdditionDeduction1.Rate * objAdditionDeductions.Item(1).Multiplier, "###################0.0000") * objPayAdditionDeduction1.NumberOfHours, mstr_CURRENCY_FORMAT)
                    If objAdditionDeductions.Item(1).Multiplier <> 1 Then
                        objPayAdditionDeduction1.Rate = Format(objPayAdditionDeduction1.Rate * objAdditionDeductions.Item(1).Multiplier, "###################0.0000")
                    End If
                End If
            Else
                ' changed 22/1/2015
                If objPayAdditionDeduction1.Amount = 0 Then
                Else
                    ' SecondPayment is formatted with mstr_CURRENCY_FORMAT and assigned back as
                    ' text, which relies on Option Strict Off.
                    objPayAdditionDeduction1.Amount = Format(objPayAdditionDeduction1.Amount, mstr_CURRENCY_FORMAT)
                End If
            End If

            ' second payment ED
            objPayAdditionDeduction1 = mcolPayDeductions.Add("")
            ' Primary key of record that has been read and from which this record was created.
            objPayAdditionDeduction1.PKPayAdditionDeduction = -1

            ' need to get Already Paid Deduction or insert if it doesn't exist
            ' first call inserts as required
            If CheckForAlreadyPaidDeduction(lngFKPayDeduction) = False Then
                ' this will insert the record and make it active
                InsertAlreadyPaidDeduction()
                ' next
                objAdditionDeductions = New VELRERIX.clsAdditionDeductions
                If gobjVELRERIX.TorteTecSelectEntityLatest("AdditionDeduction", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectPrimaryKey, objAdditionDeductions) = True Then
                    ' copy its PK
                    lngFKPayDeduction = objAdditionDeductions.Item(1).PKAdditionDeduction
                End If
            End If
            ' If the deduction already existed, lngFKPayDeduction is used as it stands after
            ' CheckForAlreadyPaidDeduction; otherwise it is taken from the latest
            ' AdditionDeduction after the insert.
            objPayAdditionDeduction1.FKAdditionDeduction = lngFKPayDeduction

            ' getting bank account and LUPaymentMethod
            'find first blank bank account record and default to this in pay records
            modLookUps.SelectBankAccountRecords(objBankAccounts)
            modLookUps.IdentifyBlankBankAccountRecord(objBankAccounts, lngFKBankAccount)
            objPayAdditionDeduction1.FKBankAccount = lngFKBankAccount

            modLookUps.SelectLUPaymentMethodRecords(objLUPaymentMethods)
            ' find BACS NA record and default to this in pay records
            modLookUps.IdentifyLUPaymentMethodRecord("N/A", objLUPaymentMethods, lngFKLUPaymentMethod)
            objPayAdditionDeduction1.FKLUPaymentMethod = lngFKLUPaymentMethod

            objPayAdditionDeduction1.FKPay = mObjPay.PKPay
            objPayAdditionDeduction1.Hours = False
            objPayAdditionDeduction1.NumberOfHours = 0
            objPayAdditionDeduction1.Rate = 0
            ' Deducting the loaded pay's NetPay matches the second payment addition with the
            ' amount already paid out in that pay.
            objPayAdditionDeduction1.Amount = mObjPay.NetPay

            objPayAdditionDeduction1.GrossedUpAmount = 0
            objPayAdditionDeduction1.BFLoanAmount = 0
            objPayAdditionDeduction1.BFLoanDeduction = 0
            objPayAdditionDeduction1.FKCustomer = GetNoneCustomerRecord()
            objPayAdditionDeduction1.FKBillingRate = GetNoneBillingRateRecord
            objPayAdditionDeduction1.PayandBillRef = ""
            objPayAdditionDeduction1.FKDepartment = -1
            ' CHANGED 17/08/2007 leave it up to the user
            objPayAdditionDeduction1.FKGeneralLedger = -1

        End If
        ' AEOs are filtered against the loaded pay's PayDate before pay rows are built, so only
        ' the AEOs that remain get a PayAEO row.
        RemoveAEOs(mcolEmployeeAEOs, mObjPay.PayDate)
        ' there will be a record for each AEO

        Dim objPayAEO As VELRERIX.clsPayAEO

        ' Each remaining employee AEO gets a new PayAEO row, linked by FKEmployeeAEO and carrying
        ' the employee AEO's brought-forward loan amount and deduction.
        For Each objEmployeeAEO In mcolEmployeeAEOs.CollectionObj
            ' primary key of record that has been read and from which this record was created
            objPayAEO = mcolPayAEOs.Add("")
            objPayAEO.PKPayAEO = -1
            objPayAEO.FKPay = -1
            objPayAEO.FKLUAEO = objEmployeeAEO.FKLUAEO
            objPayAEO.FKEmployeeAEO = objEmployeeAEO.PKEmployeeAEO

            ' for an employee who has left with a loan AEO, use the amount actually paid on this pay period
            If (gobjGlobalData.CurrentEmployee.LastPayStatus = 2 Or gobjGlobalData.CurrentEmployee.LastPayStatus = 1 Or _
                gobjGlobalData.CurrentEmployee.LastPayStatus = 8) And objEmployeeAEO.LoanAmount > 0 Then
                ' For LastPayStatus 1, 2 or 8 with a positive LoanAmount, the amount comes from
                ' the PayAEO records already stored for this employee AEO, not from the current
                ' loan deduction.
                objPayAEOs = New VELRERIX.clsPayAEOs
                blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("PayAEO", "EmployeeAEO", objEmployeeAEO.PKEmployeeAEO, objPayAEOs, "")
                If blnOK Then
                    ' Amount is set for each stored PayAEO whose FKPay matches the loaded pay, so
                    ' the last match wins. If none match, this loop leaves Amount unset. For
                    ' example, Amount 25 with AdminCharge 1 gives 24.
                    For lngCount = 1 To objPayAEOs.Count
                        If objPayAEOs.Item(lngCount).FKPay = mObjPay.PKPay Then
                            objPayAEO.Amount = objPayAEOs.Item(lngCount).Amount - objPayAEOs.Item(lngCount).AdminCharge
                        End If
                    Next
                End If
            Else
                ' In all other cases, the employee AEO's LoanDeduction is used as this pay's
                ' amount.
                objPayAEO.Amount = objEmployeeAEO.LoanDeduction
            End If

            objPayAEO.BFLoanAmount = objEmployeeAEO.BFLoanAmount
            objPayAEO.BFLoanDeduction = objEmployeeAEO.BFLoanDeduction

        Next

        ' pay pension collection
        blnOK = gobjVELRERIX.TorteTecSelectPayPensionFunds(mObjPay.PKPay, mcolPayPensionFunds)

        ' AUTOENROL CONTRIBUTION CANCELLATION 14/02/2006
        ' check pay collections to see if AE pension has been deleted during this Pay calculation by checking to see if there is a AE History record with AutoEnrolType 0
        ' save object and key information to action during commit if valid

        objAutoEnrolHistorys = New VELRERIX.clsAutoEnrolHistorys
        ' The AutoEnrolHistory rows for the loaded pay are read, and only the last one in the
        ' collection, Item(Count), decides whether a cancel or type 7 applies.
        If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Pay", mObjPay.PKPay, objAutoEnrolHistorys, "") Then
            ' the last record in the collection must be selected
            If objAutoEnrolHistorys.Item(objAutoEnrolHistorys.Count).AutoEnrolType = 0 Then

                ' store key information for action during commit
                mobjAutoEnrolHistoryCancel = objAutoEnrolHistorys.Item(objAutoEnrolHistorys.Count)
                ' These values, together with the history row itself, are kept so the commit step
                ' can act on the cancellation; mblnRestoreDeletedAEPensionAfterCancel marks that
                ' it is pending.
                mintAECategoryCancel = gobjGlobalData.CurrentEmployee.AECategory
                mblnActiveAEPensionCancel = gobjGlobalData.CurrentEmployee.ActiveAEPension
                mblnRestoreDeletedAEPensionAfterCancel = True

                ' remove AE history record of 0 for this pay
                If gobjVELRERIX.TorteTecDeleteEntity("AutoEnrolHistory", objAutoEnrolHistorys.Item(objAutoEnrolHistorys.Count)) Then

                    ' now need to update employee record to remove AE Pension
                    gobjGlobalData.CurrentEmployee.ActiveAEPension = False
                    ' Added 15/11/2012
                    ' mark an unchanged employee as edited
                    If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                        ' Changing a Sent employee to SendAndUpdate marks the ActiveAEPension
                        ' change as needing another send.
                        gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                    End If
                    ' END 15/11/2012
                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

                    ' 16/2/09 also remove paypension references as if AE Pension is cancelled, the record is deleted and readded with negative values so current pay reverts to AEPension record not paypension record
                    For lngCount = mcolPayPensionFunds.Count To 1 Step -1
                        ' The loop runs backwards so Remove does not shift rows not yet visited.
                        ' When several AE pension rows are removed, mobjPayPensionCancel ends up
                        ' holding the one with the lowest index.
                        If mcolPayPensionFunds.Item(lngCount).AEPension Then
                            mobjPayPensionCancel = mcolPayPensionFunds.Item(lngCount)
                            ' remove from paypensionfunds
                            mcolPayPensionFunds.Remove(lngCount)
                        End If
                    Next
                End If
            Else
                ' Type 7 only raises the flag; the pension loop below acts on it.
                If objAutoEnrolHistorys.Item(objAutoEnrolHistorys.Count).AutoEnrolType = 7 Then
                    blnMainPositiveStudentLoanDeduction = True
                End If
            End If
        End If

        ' Each pay pension row is sorted into main, AE, or additional, and its employee and
        ' employer values are saved into the matching mdblSave fields. If several rows fall into
        ' one group, the last one processed wins.
        For Each objPayPension In mcolPayPensionFunds.CollectionObj
            ' put main pension into mdblSavePensionMainEeValue as currently in Pays this is combined with the Additional Pension which is stored seperately
            If objPayPension.MainPension = True Then

                ' The main pension values are saved separately because the pay combines them with
                ' the additional pension.
                mdblSavePensionMainEeValue = objPayPension.MPEE
                mdblSavePensionMainErValue = objPayPension.MPER

            ElseIf objPayPension.MainPension = False And objPayPension.AEPension = True Then
                ' with Salary Exchange add the exchanged amount to the employer contribution
                If objPayPension.SalaryExchange = True And objPayPension.AEPension = True Then
                    objPensionFunds = New VELRERIX.clsPensionFunds
                    gobjVELRERIX.TorteTecSelectEntity("PensionFund", objPayPension.FKPensionFund, objPensionFunds)
                    dblSalaryExchangeAmount = 0
                    For Each objPayAdditionDeduction In objPays1.CollectionObj
                        If objPayAdditionDeduction.SalaryExchange = True Then
                            objAdditionDeductions = New VELRERIX.clsAdditionDeductions
                            If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", objPayAdditionDeduction.FKAdditionDeduction, objAdditionDeductions) Then
                                ' A salary-exchange addition matches when its description equals
                                ' the fund name, or the fund name followed by " AVC". The last
                                ' match in objPays1 sets the amount; with no match it stays 0.
                                If objAdditionDeductions.Item(1).Description = objPensionFunds.Item(1).PensionFundName Or objAdditionDeductions.Item(1).Description = objPensionFunds.Item(1).PensionFundName & " AVC" Then
                                    dblSalaryExchangeAmount = objPayAdditionDeduction.Amount
                                End If
                            End If
                        End If
                    Next
                    ' Employer value = MPER minus the pay's ErNICReinvestment plus the exchanged
                    ' amount. For example, 50 - 6 + 100 = 144, formatted with
                    ' mstr_CURRENCY_FORMAT.
                    objPayPension.MPER = Format(objPayPension.MPER - mObjPay.ErNICReinvestment + dblSalaryExchangeAmount, mstr_CURRENCY_FORMAT)
                Else
                    If objPayPension.AEPension = True Then
                        ' Only a negative AE contribution combined with a type 7 history row
                        ' reaches here. Every AE pension fund of the employee is then set OptedOut
                        ' False and saved at once.
                        If (objPayPension.MPEE < 0 Or objPayPension.MPER < 0) And blnMainPositiveStudentLoanDeduction Then
                            objEmployeePensionFunds = New VELRERIX.clsEmployeePensionFunds
                            blnOK = gobjVELRERIX.TorteTecSelectEmployeePensionFunds(gobjGlobalData.CurrentEmployee.PKEmployee, objEmployeePensionFunds)
                            For Each objEmployeePensionFund In objEmployeePensionFunds.CollectionObj
                                If objEmployeePensionFund.AEPension = True Then
                                    objEmployeePensionFund.OptedOut = False
                                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", objEmployeePensionFund)
                                End If
                            Next
                        End If
                    End If
                End If
                ' The AE values are saved after any salary-exchange adjustment, so
                ' mdblSaveAEPensionErValue includes the exchanged amount.
                mdblSaveAEPensionEeValue = objPayPension.MPEE
                mdblSaveAEPensionErValue = objPayPension.MPER
                mdblSaveAEAVCPenEeValue = objPayPension.EmpAVCValue
            ElseIf objPayPension.MainPension = False And objPayPension.AEPension = False Then
                ' Non-main, non-AE rows are treated as the additional pension.
                mdblSavePensionAddEeValue = objPayPension.MPEE
                mdblSavePensionAddErValue = objPayPension.MPER
            End If

        Next objPayPension

        ' In load mode, saved pension values from a pay covering more than the normal number of
        ' weeks are scaled back to one period. For example, a weekly pay with NoWksPay 3 turns 30
        ' into 10.
        If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly Then
            If CalculationMode = qgCalculationModeEnum.qgCalculationModeLoad And Pay.NoWksPay > 1 Then
                mdblSavePensionMainEeValue = mdblSavePensionMainEeValue / Pay.NoWksPay
                mdblSavePensionMainErValue = mdblSavePensionMainErValue / Pay.NoWksPay
                mdblSavePensionAddEeValue = mdblSavePensionAddEeValue / Pay.NoWksPay
                mdblSavePensionAddErValue = mdblSavePensionAddErValue / Pay.NoWksPay
                mdblSaveAEPensionEeValue = mdblSaveAEPensionEeValue / Pay.NoWksPay
                mdblSaveAEPensionErValue = mdblSaveAEPensionErValue / Pay.NoWksPay
                mdblSaveAEAVCPenEeValue = mdblSaveAEAVCPenEeValue / Pay.NoWksPay
            End If
        ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly Then
            ' For a 2-weekly frequency, the divisor is NoWksPay / 2. For example, NoWksPay 4
            ' halves each value, and NoWksPay 2 leaves the values as they are.
            If CalculationMode = qgCalculationModeEnum.qgCalculationModeLoad And Pay.NoWksPay > 2 Then
                mdblSavePensionMainEeValue = mdblSavePensionMainEeValue / (Pay.NoWksPay / 2)
                mdblSavePensionMainErValue = mdblSavePensionMainErValue / (Pay.NoWksPay / 2)
                mdblSavePensionAddEeValue = mdblSavePensionAddEeValue / (Pay.NoWksPay / 2)
                mdblSavePensionAddErValue = mdblSavePensionAddErValue / (Pay.NoWksPay / 2)
                mdblSaveAEPensionEeValue = mdblSaveAEPensionEeValue / (Pay.NoWksPay / 2)
                mdblSaveAEPensionErValue = mdblSaveAEPensionErValue / (Pay.NoWksPay / 2)
                mdblSaveAEAVCPenEeValue = mdblSaveAEAVCPenEeValue / (Pay.NoWksPay / 2)
            End If
        ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly Then
            ' For a 4-weekly frequency, the divisor is NoWksPay / 4. For example, NoWksPay 8
            ' halves each value.
            If CalculationMode = qgCalculationModeEnum.qgCalculationModeLoad And Pay.NoWksPay > 4 Then
                mdblSavePensionMainEeValue = mdblSavePensionMainEeValue / (Pay.NoWksPay / 4)
                mdblSavePensionMainErValue = mdblSavePensionMainErValue / (Pay.NoWksPay / 4)
                mdblSavePensionAddEeValue = mdblSavePensionAddEeValue / (Pay.NoWksPay / 4)
                mdblSavePensionAddErValue = mdblSavePensionAddErValue / (Pay.NoWksPay / 4)
                mdblSaveAEPensionEeValue = mdblSaveAEPensionEeValue / (Pay.NoWksPay / 4)
                mdblSaveAEPensionErValue = mdblSaveAEPensionErValue / (Pay.NoWksPay / 4)
                mdblSaveAEAVCPenEeValue = mdblSaveAEAVCPenEeValue / (Pay.NoWksPay / 4)
            End If
        End If

        ' The remaining pay collections are filled by the loaded pay's key, into the collections
        ' emptied at the start.
        blnOK = gobjVELRERIX.TorteTecSelectPayHolidays(mObjPay.PKPay, mcolPayHolidays)

        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("PaySMP", "Pay", mObjPay.PKPay, mcolPaySMPs, "")
        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("PaySAP", "Pay", mObjPay.PKPay, mcolPaySAPs, "")
        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("PaySPP", "Pay", mObjPay.PKPay, mcolPaySPPs, "")
        ' ADDED 14/1/2019
        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("PaySharedPL", "Pay", mObjPay.PKPay, mcolPaySharedPLs, "")

        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("PaySick", "Pay", mObjPay.PKPay, mcolPaySicks, "")

        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("PayAbsence", "Pay", mObjPay.PKPay, mcolPayAbsences, "")

        ' Outside QPay mode, the main window's tax year box is set from the loaded pay's PayDate.
        If (gobjGlobalData.CurrentUser.QPayMode = False) Then
            frmMDI.cboTaxYear.Text = GetTaxYear(mObjPay.PayDate)
        End If

        ' For a final payment, the collections just filled are emptied again, except mcolPayNIs.
        ' mObjPay and the saved pension values set above are kept.
        If FinalPayment = True Then
            ' dont clear colNIs as need to replicate Earnings, BenefitInKind and NI Deductions for processing PayNICs when redoing a Final Pay
            If mcolPayAdditions Is Nothing Then
                mcolPayAdditions = New VELRERIX.clsPayAdditionDeductions
            Else
                mcolPayAdditions.Clear()
            End If

            If mcolPayDeductions Is Nothing Then
                mcolPayDeductions = New VELRERIX.clsPayAdditionDeductions
            Else
                mcolPayDeductions.Clear()
            End If

            If mcolPayPensionFunds Is Nothing Then
                mcolPayPensionFunds = New VELRERIX.clsPayPensionFunds
            Else
                mcolPayPensionFunds.Clear()
            End If

            If mcolPayAEOs Is Nothing Then
                mcolPayAEOs = New VELRERIX.clsPayAEOs
            Else
                mcolPayAEOs.Clear()
            End If

            If mdtPayBenefitInKind Is Nothing Then
                mdtPayBenefitInKind = New DORVAVO.Datasets.Standard.dstPayBenefitInKind.tblPayBenefitInKindDataTable
            Else
                mdtPayBenefitInKind.Clear()
            End If

            If mcolPayHolidays Is Nothing Then
                mcolPayHolidays = New VELRERIX.clsPayHolidays
            Else
                mcolPayHolidays.Clear()
            End If

            If mcolPaySAPs Is Nothing Then
                mcolPaySAPs = New VELRERIX.clsPaySAPs
            Else
                mcolPaySAPs.Clear()
            End If

            If mcolPaySMPs Is Nothing Then
                mcolPaySMPs = New VELRERIX.clsPaySMPs
            Else
                mcolPaySMPs.Clear()
            End If

            If mcolPaySPPs Is Nothing Then
                mcolPaySPPs = New VELRERIX.clsPaySPPs
            Else
                mcolPaySPPs.Clear()
            End If

            If mcolPayASPPs Is Nothing Then
                mcolPayASPPs = New VELRERIX.clsPayASPPs
            Else
                mcolPayASPPs.Clear()
            End If

            If mcolPaySharedPLs Is Nothing Then
                mcolPaySharedPLs = New VELRERIX.clsPaySharedPLs
            Else
                mcolPaySharedPLs.Clear()
            End If

            If mcolPaySicks Is Nothing Then
                mcolPaySicks = New VELRERIX.clsPaySicks
            Else
                mcolPaySicks.Clear()
            End If

            If mcolPayAbsences Is Nothing Then
                mcolPayAbsences = New VELRERIX.clsPayAbsences
            Else
                mcolPayAbsences.Clear()
            End If

            If mcolAutoEnrolHistorys Is Nothing Then
                mcolAutoEnrolHistorys = New VELRERIX.clsAutoEnrolHistorys
            Else
                mcolAutoEnrolHistorys.Clear()
            End If
        End If

        ' if printing employee list values this is not required and takes up unnecessary time
        If gobjGlobalData.BulkProcess = False Then
            ' Calculation controls are refreshed from the loaded state only outside bulk
            ' processing.
            PopulateCalculationControls()
        End If

        ' These references are released; the form-level collections and mObjPay keep the loaded
        ' data.
        objPays = Nothing
        objPays1 = Nothing
        objPayAdditionDeduction = Nothing
        objAdditionDeductions = Nothing
        objPayAdditionDeduction1 = Nothing

        ' Reaching here means every step ran without a trapped error.
        Return True

PopulateEmployeesLastPayPeriod_Err:

        With Err()
            ' The source is renamed only when it equals "NORSAVEL", in any case. All other sources
            ' pass through unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain." & mthName
            End If
            ' The error is raised again with its number and description, so callers see the
            ' failure rather than a False result.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Class
