''' <summary>
''' Holds one employee's pay-run results as separate Double values. This class computes, checks and
''' links none of them. Every setter stores what it is given, including negative values. Totals such
''' as TotalAdditions, GrossForTax, TotalNI and NetPay therefore stay consistent with their parts
''' only if the caller sets them. A new instance starts with every amount at 0.
''' </summary>
Friend Class clsPAYEData
    Private Const mstr_MODULE_NAME As String = "clsMoreInfo"

    ''' <summary>
    ''' Every amount is binary floating point, so a value such as 0.10 is not held exactly. This
    ''' class does no rounding, so totals and equality checks must allow for small differences.
    ''' </summary>
    Private mdblBasicPay As Double
    ''' <summary>
    ''' The four additions fields cover each mix of taxable and NICable. TotalAdditions is its own
    ''' field and is not summed from these four here.
    ''' </summary>
    Private mdblAdditionsTaxableYesNICableYes As Double
    Private mdblAdditionsTaxableYesNICableNo As Double
    Private mdblAdditionsTaxableNoNICableYes As Double
    Private mdblAdditionsTaxableNoNICableNo As Double
    ''' <summary>
    ''' Only the TotalAdditions setter writes this field. If the four additions are set to 10, 20,
    ''' 30 and 40 and TotalAdditions is never assigned, TotalAdditions still reads 0 rather than
    ''' 100, because no code in the class adds the parts together.
    ''' </summary>
    Private mdblTotalAdditions As Double
    ''' <summary>
    ''' Gross for tax and gross for NI are held apart so each can carry its own additions and
    ''' deductions. Neither one is worked out in this class.
    ''' </summary>
    Private mdblGrossForTax As Double
    ''' <summary>
    ''' Setting BasicPay to 2000 leaves both gross fields at 0. Each one has to be assigned
    ''' separately. A reader cannot tell from this class whether a gross figure of 0 was set on
    ''' purpose or was never set.
    ''' </summary>
    Private mdblGrossForNic As Double
    ''' <summary>
    ''' Pensionable pay and pension contributions come in numbered employee and employer sets.
    ''' Nothing here ties pay set N to contribution set N. EmployeePension4 has no matching pay or
    ''' employer field.
    ''' </summary>
    Private mdblPensionablePay As Double
    Private mdblPensionablePay2 As Double
    ''' <summary>
    ''' The employer pensionable pay fields are separate from the employee ones. Setting
    ''' PensionablePay to 1500 leaves ErPensionablePay at 0 unless the caller also assigns it.
    ''' </summary>
    Private mdblErPensionablePay As Double
    Private mdblErPensionablePay2 As Double
    Private mdblEmployeePension1 As Double
    Private mdblEmployeePension2 As Double
    Private mdblEmployerPension1 As Double
    Private mdblEmployerPension2 As Double
    ''' <summary>
    ''' The third employee and employer sets are declared after the first two contributions rather
    ''' than next to them. That placement has no effect, because each field is reached only through
    ''' its own property.
    ''' </summary>
    Private mdblErPensionablePay3 As Double
    Private mdblPensionablePay3 As Double
    Private mdblEmployeePension3 As Double
    Private mdblEmployerPension3 As Double
    ''' <summary>
    ''' EmployeePension4 can be read and written like the others, but no value in this class
    ''' includes it. Code that totals employee contributions must name it separately from the first
    ''' three.
    ''' </summary>
    Private mdblEmployeePension4 As Double
    ''' <summary>
    ''' These two pension rebate fields are separate from EmployeeNIRebate and EmployerNIRebate
    ''' further down. Setting one pair leaves the other pair holding whatever it held before.
    ''' </summary>
    Private mdblEmployeeNIRebatePension As Double
    Private mdblEmployerNIRebatePension As Double
    ''' <summary>
    ''' The student loan amount is kept outside the four deduction fields and OtherDeductions.
    ''' Nothing here adds it to them or takes it off NetPay.
    ''' </summary>
    Private mdblStudentLoanDeduction As Double
    ''' <summary>
    ''' The four deductions fields mirror the additions split, by tax and NI allowability. No field
    ''' here totals them.
    ''' </summary>
    Private mdblDeductionsTaxAllowableYesNICAllowableYes As Double
    ''' <summary>
    ''' Each deduction field is independent of the additions field with the matching flags. Setting
    ''' AdditionsTaxableYesNICableNo leaves DeductionsTaxAllowableYesNICAllowableNo unchanged, and
    ''' the reverse also holds.
    ''' </summary>
    Private mdblDeductionsTaxAllowableYesNICAllowableNo As Double
    Private mdblDeductionsTaxAllowableNoNICAllowableYes As Double
    Private mdblDeductionsTaxAllowableNoNICAllowableNo As Double
    ''' <summary>
    ''' OtherDeductions sits outside the four-way allowability split. A sum of the deduction fields
    ''' therefore has five terms, and this class holds no such sum.
    ''' </summary>
    Private mdblOtherDeductions As Double
    ''' <summary>
    ''' The to-date fields hold running figures. This class keeps no earlier value, so carrying a
    ''' figure from one period into the next rests with the caller.
    ''' </summary>
    Private mdblCFPaytoDate As Double
    Private mdblFreePaytoDate As Double
    ''' <summary>
    ''' AdditionalPaytoDate is neither added to TaxablePaytoDate nor taken off FreePaytoDate here.
    ''' Each of the three holds only the value its own setter last received.
    ''' </summary>
    Private mdblAdditionalPaytoDate As Double
    Private mdblTaxablePaytoDate As Double
    ''' <summary>
    ''' TaxDueToDate is not linked to CFTaxPaid or TaxThisPeriod. With TaxDueToDate at 500 and
    ''' CFTaxPaid at 400, TaxThisPeriod still reads 0 until the caller assigns it, and it then holds
    ''' whatever figure was given, 100 or any other.
    ''' </summary>
    Private mdblTaxDueToDate As Double
    ''' <summary>
    ''' KCodeRegLimit is only stored. TaxThisPeriod and KCodeTaxUnpaid are not capped by it here.
    ''' </summary>
    Private mdblKCodeTaxDue As Double
    Private mdblKCodeRegLimit As Double
    Private mdblTaxThisPeriod As Double
    Private mdblKCodeTaxUnpaid As Double
    Private mdblCFTaxPaid As Double
    ''' <summary>
    ''' TaxRebateHeld is stored as given and is not netted against TaxThisPeriod or CFTaxPaid. A
    ''' negative TaxThisPeriod and a positive TaxRebateHeld can therefore be held at the same time.
    ''' </summary>
    Private mdblTaxRebateHeld As Double
    ''' <summary>
    ''' There are five rate slots, and the amount and percentage for each are separate fields. The
    ''' class neither links matching numbers nor fixes whether a percentage is held as 20 or 0.2.
    ''' Slots a run does not use stay 0.
    ''' </summary>
    Private mdblTaxAmountAtRate1 As Double
    ''' <summary>
    ''' The rate slots are told apart only by the digit in their names. No array or index ties them
    ''' together, so code that loops over rates must name each of the five properties itself.
    ''' </summary>
    Private mdblTaxAmountAtRate2 As Double
    Private mdblTaxAmountAtRate3 As Double
    Private mdblTaxAmountAtRate4 As Double
    Private mdblTaxAmountAtRate5 As Double
    Private mdblTaxPercentage1 As Double
    Private mdblTaxPercentage2 As Double
    Private mdblTaxPercentage3 As Double
    Private mdblTaxPercentage4 As Double
    Private mdblTaxPercentage5 As Double
    ''' <summary>
    ''' TotalNI is not summed from EmployeeNI and EmployerNI here, and EmployeeNIAfterRebate is not
    ''' derived from EmployeeNIRebate.
    ''' </summary>
    Private mdblTotalNI As Double
    ''' <summary>
    ''' EmployeeNI and EmployeeNIAfterRebate can hold different values or the same value. Nothing
    ''' here keeps the second at or below the first.
    ''' </summary>
    Private mdblEmployeeNI As Double
    Private mdblEmployeeNIAfterRebate As Double
    Private mdblEmployerNI As Double
    ''' <summary>
    ''' Earnings bands for more than one set of NI thresholds sit side by side: EeT/ErT, ET, and
    ''' PriT/SecT. Which bands get filled depends on the caller, and any band left unset reads as 0.
    ''' </summary>
    Private mdblUpToLELEarnings As Double
    ''' <summary>
    ''' TotalNIEarnings is not summed from the band fields below it. Setting UpToLELEarnings to 120
    ''' and LELToETEarnings to 50 leaves TotalNIEarnings at 0 until it is assigned directly.
    ''' </summary>
    Private mdblTotalNIEarnings As Double
    Private mdblLELToEeTEarnings As Double
    Private mdblLELToETEarnings As Double
    ''' <summary>
    ''' ETtoUAP and UAPtoUEL lack the Earnings suffix that the neighbouring bands carry. They are
    ''' still plain Double amounts and are stored the same way through their properties.
    ''' </summary>
    Private mdblETtoUAP As Double
    Private mdblUAPtoUEL As Double
    Private mdblEeTToErTEarnings As Double
    ''' <summary>
    ''' ContractedOutEarnings and ContractedOutConts are independent of each other. No contribution
    ''' amount is worked out from the earnings figure here.
    ''' </summary>
    Private mdblContractedOutEarnings As Double
    Private mdblErTToUELEarnings As Double
    Private mdblETToUELEarnings As Double
    Private mdblContractedOutConts As Double
    Private mdblAboveUELEarnings As Double
    ''' <summary>
    ''' The NI rebate fields are not taken off EmployeeNI or EmployerNI here. They are also separate
    ''' from the two pension rebate fields declared earlier, so setting EmployeeNIRebate leaves
    ''' EmployeeNIRebatePension as it was.
    ''' </summary>
    Private mdblEmployeeNIRebate As Double
    Private mdblEmployerNIRebate As Double
    Private mdblNetPay As Double
    ''' <summary>
    ''' NICEmployerHoliday is only stored. EmployerNI keeps whatever was last set, whatever this
    ''' value is, so both read back side by side unchanged.
    ''' </summary>
    Private mdblNICEmployerHoliday As Double
    Private mdblTargetNetPay As Double
    Private mdblNetToGrossPayAdjustment As Double
    ''' <summary>
    ''' The reclaim amounts are kept apart from the statutory payments further down. SSP has no
    ''' reclaim field, and no reclaim is derived from its payment here.
    ''' </summary>
    Private mdblSMPReclaim As Double
    ''' <summary>
    ''' Each reclaim field matches one payment field further down by name only. Nothing copies a
    ''' value between a reclaim and its payment in either direction.
    ''' </summary>
    Private mdblSAPReclaim As Double
    Private mdblSPPReclaim As Double
    Private mdblASPPReclaim As Double
    Private mdblSharedPLReclaim As Double
    Private mdblSSP As Double
    Private mdblSMP As Double
    Private mdblSPP As Double
    Private mdblASPP As Double
    Private mdblSharedPL As Double
    Private mdblSAP As Double
    ''' <summary>
    ''' The carried-forward totals are separate from CFPaytoDate and FreePaytoDate above. None is
    ''' copied from another.
    ''' </summary>
    Private mdblCFTotalFreePayTD As Double
    ''' <summary>
    ''' CFTotalTaxablePayTD is independent of TaxablePaytoDate. Setting TaxablePaytoDate to 9000
    ''' leaves this field holding its earlier value.
    ''' </summary>
    Private mdblCFTotalTaxablePayTD As Double
    ''' <summary>
    ''' Pairs such as LELtoSecTEarnings and LELtoPriTEarnings, or SecTtoPriTEarnings and
    ''' PriTtoSecTEarnings, are separate fields. The class accepts values in both members of a pair
    ''' and never clears one when the other is set.
    ''' </summary>
    Private mdblLELtoSecTEarnings As Double
    Private mdblSecTtoPriTEarnings As Double
    Private mdblPriTtoUAPEarnings As Double
    Private mdblLELtoPriTEarnings As Double
    Private mdblPriTtoSecTEarnings As Double
    Private mdblSecTtoUAPEarnings As Double
    Private mdblSecTtoUELEarnings As Double
    ''' <summary>
    ''' TaxableBenefitTP and BFTaxableBenefit are kept apart. Neither is added to the other or to
    ''' GrossForTax here.
    ''' </summary>
    Private mdblTaxableBenefitTP As Double
    Private mdblBFTaxableBenefit As Double

    ''' <summary>
    ''' Each property below is a plain get and set on its backing field, with no checks and no side
    ''' effects. Setting one never changes another.
    ''' </summary>
    Public Property BFTaxableBenefit() As Double
        Get
            ' Assigning to the property name inside Get sets the value that the getter returns
            ' when it reaches End Get. Every getter in this class uses this form, and each returns
            ' its field unchanged.
            BFTaxableBenefit = mdblBFTaxableBenefit
        End Get
        Set(ByVal Value As Double)
            ' Value arrives ByVal as a Double, so the field holds its own copy, and later changes
            ' to the caller's variable do not reach it. NaN and the infinities are stored as
            ' given, like any other Double.
            mdblBFTaxableBenefit = Value
        End Set
    End Property


    Public Property TaxableBenefitTP() As Double
        Get
            TaxableBenefitTP = mdblTaxableBenefitTP
        End Get
        Set(ByVal Value As Double)
            mdblTaxableBenefitTP = Value
        End Set
    End Property

    Public Property SharedPLReclaim() As Double
        Get
            SharedPLReclaim = mdblSharedPLReclaim
        End Get
        Set(ByVal Value As Double)
            ' Because clsPAYEData is a class, two variables that refer to the same instance share
            ' these fields. A value set through one variable is seen through the other.
            mdblSharedPLReclaim = Value
        End Set
    End Property
    Public Property SharedPL() As Double
        Get
            SharedPL = mdblSharedPL
        End Get
        Set(ByVal Value As Double)
            mdblSharedPL = Value
        End Set
    End Property
    Public Property SecTtoUAPEarnings() As Double
        Get
            SecTtoUAPEarnings = mdblSecTtoUAPEarnings
        End Get
        Set(ByVal Value As Double)
            mdblSecTtoUAPEarnings = Value
        End Set
    End Property

    Public Property PriTtoSecTEarnings() As Double
        Get
            PriTtoSecTEarnings = mdblPriTtoSecTEarnings
        End Get
        Set(ByVal Value As Double)
            mdblPriTtoSecTEarnings = Value
        End Set
    End Property
    Public Property LELtoPriTEarnings() As Double
        Get
            LELtoPriTEarnings = mdblLELtoPriTEarnings
        End Get
        Set(ByVal Value As Double)
            mdblLELtoPriTEarnings = Value
        End Set
    End Property

    Public Property LELtoSecTEarnings() As Double
        Get
            LELtoSecTEarnings = mdblLELtoSecTEarnings
        End Get
        Set(ByVal Value As Double)
            mdblLELtoSecTEarnings = Value
        End Set
    End Property

    Public Property SecTtoPriTEarnings() As Double
        Get
            SecTtoPriTEarnings = mdblSecTtoPriTEarnings
        End Get
        Set(ByVal Value As Double)
            mdblSecTtoPriTEarnings = Value
        End Set
    End Property

    Public Property PriTtoUAPEarnings() As Double
        Get
            PriTtoUAPEarnings = mdblPriTtoUAPEarnings
        End Get
        Set(ByVal Value As Double)
            mdblPriTtoUAPEarnings = Value
        End Set
    End Property

    Public Property BasicPay() As Double
        Get
            BasicPay = mdblBasicPay
        End Get
        Set(ByVal Value As Double)
            ' An Integer or a Decimal assigned here widens to Double implicitly. An Integer keeps
            ' its exact value, but a Decimal such as 0.1D is stored as the nearest binary value.
            mdblBasicPay = Value
        End Set
    End Property
    Public Property AdditionsTaxableYesNICableYes() As Double
        Get
            AdditionsTaxableYesNICableYes = mdblAdditionsTaxableYesNICableYes
        End Get
        Set(ByVal Value As Double)
            ' A negative amount is stored as given, so a reversal can be held in any one additions
            ' field without changing the other three.
            mdblAdditionsTaxableYesNICableYes = Value
        End Set
    End Property
    Public Property AdditionsTaxableYesNICableNo() As Double
        Get
            AdditionsTaxableYesNICableNo = mdblAdditionsTaxableYesNICableNo
        End Get
        Set(ByVal Value As Double)
            mdblAdditionsTaxableYesNICableNo = Value
        End Set
    End Property
    Public Property AdditionsTaxableNoNICableYes() As Double
        Get
            AdditionsTaxableNoNICableYes = mdblAdditionsTaxableNoNICableYes
        End Get
        Set(ByVal Value As Double)
            mdblAdditionsTaxableNoNICableYes = Value
        End Set
    End Property

    Public Property AdditionsTaxableNoNICableNo() As Double
        Get
            AdditionsTaxableNoNICableNo = mdblAdditionsTaxableNoNICableNo
        End Get
        Set(ByVal Value As Double)
            mdblAdditionsTaxableNoNICableNo = Value
        End Set
    End Property


    ''' <summary>
    ''' Setting this does not add up the four additions fields, and changing one of them does not
    ''' update this total.
    ''' </summary>
    Public Property TotalAdditions() As Double
        Get
            TotalAdditions = mdblTotalAdditions
        End Get
        Set(ByVal Value As Double)
            mdblTotalAdditions = Value
        End Set
    End Property
    Public Property GrossForTax() As Double
        Get
            GrossForTax = mdblGrossForTax
        End Get
        Set(ByVal Value As Double)
            ' The getter returns exactly the stored value. If the caller assigns 0.1 + 0.2 here,
            ' GrossForTax reads 0.30000000000000004, and an equality test against 0.3 is False.
            mdblGrossForTax = Value
        End Set
    End Property
    Public Property GrossForNic() As Double
        Get
            GrossForNic = mdblGrossForNic
        End Get
        Set(ByVal Value As Double)
            ' Assigning GrossForTax leaves this value alone. With GrossForTax set to 2000 and
            ' GrossForNic never set, the two read 2000 and 0.
            mdblGrossForNic = Value
        End Set
    End Property
    Public Property PensionablePay() As Double
        Get
            PensionablePay = mdblPensionablePay
        End Get
        Set(ByVal Value As Double)
            ' PensionablePay, PensionablePay2 and PensionablePay3 are each set separately. Writing
            ' the first does not change the numbered ones.
            mdblPensionablePay = Value
        End Set
    End Property
    Public Property PensionablePay2() As Double
        Get
            PensionablePay2 = mdblPensionablePay2
        End Get
        Set(ByVal Value As Double)
            mdblPensionablePay2 = Value
        End Set
    End Property
    Public Property PensionablePay3() As Double
        Get
            PensionablePay3 = mdblPensionablePay3
        End Get
        Set(ByVal Value As Double)
            mdblPensionablePay3 = Value
        End Set
    End Property
    Public Property ErPensionablePay() As Double
        Get
            ErPensionablePay = mdblErPensionablePay
        End Get
        Set(ByVal Value As Double)
            mdblErPensionablePay = Value
        End Set
    End Property
    Public Property ErPensionablePay2() As Double
        Get
            ErPensionablePay2 = mdblErPensionablePay2
        End Get
        Set(ByVal Value As Double)
            mdblErPensionablePay2 = Value
        End Set
    End Property
    Public Property ErPensionablePay3() As Double
        Get
            ErPensionablePay3 = mdblErPensionablePay3
        End Get
        Set(ByVal Value As Double)
            mdblErPensionablePay3 = Value
        End Set
    End Property
    Public Property EmployeePension1() As Double
        Get
            EmployeePension1 = mdblEmployeePension1
        End Get
        Set(ByVal Value As Double)
            mdblEmployeePension1 = Value
        End Set
    End Property
    Public Property EmployeePension2() As Double
        Get
            EmployeePension2 = mdblEmployeePension2
        End Get
        Set(ByVal Value As Double)
            mdblEmployeePension2 = Value
        End Set
    End Property
    Public Property EmployeePension3() As Double
        Get
            EmployeePension3 = mdblEmployeePension3
        End Get
        Set(ByVal Value As Double)
            mdblEmployeePension3 = Value
        End Set
    End Property
    Public Property EmployeePension4() As Double
        Get
            EmployeePension4 = mdblEmployeePension4
        End Get
        Set(ByVal Value As Double)
            mdblEmployeePension4 = Value
        End Set
    End Property
    Public Property EmployerPension1() As Double
        Get
            EmployerPension1 = mdblEmployerPension1
        End Get
        Set(ByVal Value As Double)
            ' EmployerPension1 is not derived from ErPensionablePay. With ErPensionablePay at 2000
            ' and no employer contribution set, EmployerPension1 reads 0.
            mdblEmployerPension1 = Value
        End Set
    End Property
    Public Property EmployerPension2() As Double
        Get
            EmployerPension2 = mdblEmployerPension2
        End Get
        Set(ByVal Value As Double)
            mdblEmployerPension2 = Value
        End Set
    End Property
    Public Property EmployerPension3() As Double
        Get
            EmployerPension3 = mdblEmployerPension3
        End Get
        Set(ByVal Value As Double)
            mdblEmployerPension3 = Value
        End Set
    End Property
    Public Property EmployeeNIRebatePension() As Double
        Get
            EmployeeNIRebatePension = mdblEmployeeNIRebatePension
        End Get
        Set(ByVal Value As Double)
            mdblEmployeeNIRebatePension = Value
        End Set
    End Property
    Public Property EmployerNIRebatePension() As Double
        Get
            EmployerNIRebatePension = mdblEmployerNIRebatePension
        End Get
        Set(ByVal Value As Double)
            mdblEmployerNIRebatePension = Value
        End Set
    End Property
    Public Property StudentLoanDeduction() As Double
        Get
            StudentLoanDeduction = mdblStudentLoanDeduction
        End Get
        Set(ByVal Value As Double)
            mdblStudentLoanDeduction = Value
        End Set
    End Property

    Public Property DeductionsTaxAllowableYesNICAllowableYes() As Double
        Get
            DeductionsTaxAllowableYesNICAllowableYes = mdblDeductionsTaxAllowableYesNICAllowableYes
        End Get
        Set(ByVal Value As Double)
            ' Setting this field leaves OtherDeductions, StudentLoanDeduction and the other three
            ' allowability fields as they were. Each deduction reads back only its own last value.
            mdblDeductionsTaxAllowableYesNICAllowableYes = Value
        End Set
    End Property
    Public Property DeductionsTaxAllowableYesNICAllowableNo() As Double
        Get
            DeductionsTaxAllowableYesNICAllowableNo = mdblDeductionsTaxAllowableYesNICAllowableNo
        End Get
        Set(ByVal Value As Double)
            mdblDeductionsTaxAllowableYesNICAllowableNo = Value
        End Set
    End Property
    Public Property DeductionsTaxAllowableNoNICAllowableYes() As Double
        Get
            DeductionsTaxAllowableNoNICAllowableYes = mdblDeductionsTaxAllowableNoNICAllowableYes
        End Get
        Set(ByVal Value As Double)
            mdblDeductionsTaxAllowableNoNICAllowableYes = Value
        End Set
    End Property

    Public Property DeductionsTaxAllowableNoNICAllowableNo() As Double
        Get
            DeductionsTaxAllowableNoNICAllowableNo = mdblDeductionsTaxAllowableNoNICAllowableNo
        End Get
        Set(ByVal Value As Double)
            mdblDeductionsTaxAllowableNoNICAllowableNo = Value
        End Set
    End Property

    Public Property OtherDeductions() As Double
        Get
            OtherDeductions = mdblOtherDeductions
        End Get
        Set(ByVal Value As Double)
            mdblOtherDeductions = Value
        End Set
    End Property
    Public Property CFPaytoDate() As Double
        Get
            CFPaytoDate = mdblCFPaytoDate
        End Get
        Set(ByVal Value As Double)
            ' The setter overwrites the field rather than adding to it. If CFPaytoDate holds 4000
            ' and the caller assigns 1000, it then reads 1000, not 5000.
            mdblCFPaytoDate = Value
        End Set
    End Property
    Public Property FreePaytoDate() As Double
        Get
            FreePaytoDate = mdblFreePaytoDate
        End Get
        Set(ByVal Value As Double)
            mdblFreePaytoDate = Value
        End Set
    End Property
    Public Property AdditionalPaytoDate() As Double
        Get
            AdditionalPaytoDate = mdblAdditionalPaytoDate
        End Get
        Set(ByVal Value As Double)
            mdblAdditionalPaytoDate = Value
        End Set
    End Property

    Public Property TaxablePaytoDate() As Double
        Get
            TaxablePaytoDate = mdblTaxablePaytoDate
        End Get
        Set(ByVal Value As Double)
            ' TaxablePaytoDate is not worked out from CFPaytoDate and FreePaytoDate. With 6000 and
            ' 2000 stored in those two, TaxablePaytoDate still reads 0 until it is set.
            mdblTaxablePaytoDate = Value
        End Set
    End Property
    Public Property TaxDueToDate() As Double
        Get
            TaxDueToDate = mdblTaxDueToDate
        End Get
        Set(ByVal Value As Double)
            mdblTaxDueToDate = Value
        End Set
    End Property
    Public Property KCodeTaxDue() As Double
        Get
            KCodeTaxDue = mdblKCodeTaxDue
        End Get
        Set(ByVal Value As Double)
            mdblKCodeTaxDue = Value
        End Set
    End Property
    ''' <summary>
    ''' This value is only stored and is not compared against any tax figure in this class.
    ''' </summary>
    Public Property KCodeRegLimit() As Double
        Get
            KCodeRegLimit = mdblKCodeRegLimit
        End Get
        Set(ByVal Value As Double)
            mdblKCodeRegLimit = Value
        End Set
    End Property
    Public Property TaxThisPeriod() As Double
        Get
            TaxThisPeriod = mdblTaxThisPeriod
        End Get
        Set(ByVal Value As Double)
            mdblTaxThisPeriod = Value
        End Set
    End Property
    Public Property KCodeTaxUnpaid() As Double
        Get
            KCodeTaxUnpaid = mdblKCodeTaxUnpaid
        End Get
        Set(ByVal Value As Double)
            ' KCodeTaxUnpaid holds whatever was last set, even a value larger than KCodeTaxDue.
            ' The two are never compared with each other.
            mdblKCodeTaxUnpaid = Value
        End Set
    End Property
    Public Property CFTaxPaid() As Double
        Get
            CFTaxPaid = mdblCFTaxPaid
        End Get
        Set(ByVal Value As Double)
            ' CFTaxPaid is replaced, never added to. With CFTaxPaid at 300, assigning
            ' TaxThisPeriod 50 leaves CFTaxPaid at 300.
            mdblCFTaxPaid = Value
        End Set
    End Property
    Public Property TaxRebateHeld() As Double
        Get
            TaxRebateHeld = mdblTaxRebateHeld
        End Get
        Set(ByVal Value As Double)
            mdblTaxRebateHeld = Value
        End Set
    End Property
    Public Property TaxAmountAtRate1() As Double
        Get
            TaxAmountAtRate1 = mdblTaxAmountAtRate1
        End Get
        Set(ByVal Value As Double)
            ' An unused slot reads 0, so a reader cannot tell an unused rate from a rate that
            ' produced no tax.
            mdblTaxAmountAtRate1 = Value
        End Set
    End Property
    Public Property TaxAmountAtRate2() As Double
        Get
            TaxAmountAtRate2 = mdblTaxAmountAtRate2
        End Get
        Set(ByVal Value As Double)
            mdblTaxAmountAtRate2 = Value
        End Set
    End Property
    Public Property TaxAmountAtRate3() As Double
        Get
            TaxAmountAtRate3 = mdblTaxAmountAtRate3
        End Get
        Set(ByVal Value As Double)
            mdblTaxAmountAtRate3 = Value
        End Set
    End Property
    Public Property TaxAmountAtRate4() As Double
        Get
            TaxAmountAtRate4 = mdblTaxAmountAtRate4
        End Get
        Set(ByVal Value As Double)
            mdblTaxAmountAtRate4 = Value
        End Set
    End Property
    Public Property TaxAmountAtRate5() As Double
        Get
            TaxAmountAtRate5 = mdblTaxAmountAtRate5
        End Get
        Set(ByVal Value As Double)
            ' TaxAmountAtRate5 is the last slot. The class has no sixth slot, so any further
            ' amount has no field here to go in.
            mdblTaxAmountAtRate5 = Value
        End Set
    End Property
    ''' <summary>
    ''' The scale of a percentage value is not fixed here. Every reader and writer must use the same
    ''' one.
    ''' </summary>
    Public Property TaxPercentage1() As Double
        Get
            TaxPercentage1 = mdblTaxPercentage1
        End Get
        Set(ByVal Value As Double)
            mdblTaxPercentage1 = Value
        End Set
    End Property
    Public Property TaxPercentage2() As Double
        Get
            TaxPercentage2 = mdblTaxPercentage2
        End Get
        Set(ByVal Value As Double)
            mdblTaxPercentage2 = Value
        End Set
    End Property
    Public Property TaxPercentage3() As Double
        Get
            TaxPercentage3 = mdblTaxPercentage3
        End Get
        Set(ByVal Value As Double)
            mdblTaxPercentage3 = Value
        End Set
    End Property
    Public Property TaxPercentage4() As Double
        Get
            TaxPercentage4 = mdblTaxPercentage4
        End Get
        Set(ByVal Value As Double)
            mdblTaxPercentage4 = Value
        End Set
    End Property
    Public Property TaxPercentage5() As Double
        Get
            TaxPercentage5 = mdblTaxPercentage5
        End Get
        Set(ByVal Value As Double)
            mdblTaxPercentage5 = Value
        End Set
    End Property
    Public Property TotalNI() As Double
        Get
            TotalNI = mdblTotalNI
        End Get
        Set(ByVal Value As Double)
            ' After EmployeeNI is set to 40 and EmployerNI to 60, TotalNI still reads 0 unless
            ' TotalNI itself has been assigned.
            mdblTotalNI = Value
        End Set
    End Property

    Public Property EmployeeNI() As Double
        Get
            EmployeeNI = mdblEmployeeNI
        End Get
        Set(ByVal Value As Double)
            mdblEmployeeNI = Value
        End Set
    End Property

    Public Property EmployeeNIAfterRebate() As Double
        Get
            EmployeeNIAfterRebate = mdblEmployeeNIAfterRebate
        End Get
        Set(ByVal Value As Double)
            ' This value keeps its last setting when EmployeeNI or EmployeeNIRebate changes. After
            ' either one changes, the three values can disagree until this one is set again.
            mdblEmployeeNIAfterRebate = Value
        End Set
    End Property
    Public Property EmployerNI() As Double
        Get
            EmployerNI = mdblEmployerNI
        End Get
        Set(ByVal Value As Double)
            mdblEmployerNI = Value
        End Set
    End Property
    Public Property UpToLELEarnings() As Double
        Get
            UpToLELEarnings = mdblUpToLELEarnings
        End Get
        Set(ByVal Value As Double)
            mdblUpToLELEarnings = Value
        End Set
    End Property
   
    Public Property TotalNIEarnings() As Double
        Get
            TotalNIEarnings = mdblTotalNIEarnings
        End Get
        Set(ByVal Value As Double)
            mdblTotalNIEarnings = Value
        End Set
    End Property
    Public Property LELToEeTEarnings() As Double
        Get
            LELToEeTEarnings = mdblLELToEeTEarnings
        End Get
        Set(ByVal Value As Double)
            mdblLELToEeTEarnings = Value
        End Set
    End Property

    Public Property LELToETEarnings() As Double
        Get
            LELToETEarnings = mdblLELToETEarnings
        End Get
        Set(ByVal Value As Double)
            ' LELToETEarnings and LELToEeTEarnings are separate fields. Setting one leaves the
            ' other as it was, so both can hold values at the same time.
            mdblLELToETEarnings = Value
        End Set
    End Property

    Public Property UAPtoUEL() As Double
        Get
            UAPtoUEL = mdblUAPtoUEL
        End Get
        Set(ByVal Value As Double)
            mdblUAPtoUEL = Value
        End Set
    End Property

    Public Property ETtoUAP() As Double
        Get
            ETtoUAP = mdblETtoUAP
        End Get
        Set(ByVal Value As Double)
            mdblETtoUAP = Value
        End Set
    End Property
    Public Property EeTToErTEarnings() As Double
        Get
            EeTToErTEarnings = mdblEeTToErTEarnings
        End Get
        Set(ByVal Value As Double)
            mdblEeTToErTEarnings = Value
        End Set
    End Property
    Public Property ContractedOutEarnings() As Double
        Get
            ContractedOutEarnings = mdblContractedOutEarnings
        End Get
        Set(ByVal Value As Double)
            mdblContractedOutEarnings = Value
        End Set
    End Property
    Public Property ErTToUELEarnings() As Double
        Get
            ErTToUELEarnings = mdblErTToUELEarnings
        End Get
        Set(ByVal Value As Double)
            mdblErTToUELEarnings = Value
        End Set
    End Property

    Public Property ETToUELEarnings() As Double
        Get
            ETToUELEarnings = mdblETToUELEarnings
        End Get
        Set(ByVal Value As Double)
            mdblETToUELEarnings = Value
        End Set
    End Property

    Public Property ContractedOutConts() As Double
        Get
            ContractedOutConts = mdblContractedOutConts
        End Get
        Set(ByVal Value As Double)
            mdblContractedOutConts = Value
        End Set
    End Property
   
    Public Property AboveUELEarnings() As Double
        Get
            AboveUELEarnings = mdblAboveUELEarnings
        End Get
        Set(ByVal Value As Double)
            ' AboveUELEarnings is stored as given. It is not worked out as TotalNIEarnings minus
            ' the lower bands.
            mdblAboveUELEarnings = Value
        End Set
    End Property

    Public Property EmployeeNIRebate() As Double
        Get
            EmployeeNIRebate = mdblEmployeeNIRebate
        End Get
        Set(ByVal Value As Double)
            mdblEmployeeNIRebate = Value
        End Set
    End Property
    Public Property EmployerNIRebate() As Double
        Get
            EmployerNIRebate = mdblEmployerNIRebate
        End Get
        Set(ByVal Value As Double)
            ' EmployerNIRebate is not taken off EmployerNI here. With EmployerNI at 90 and
            ' EmployerNIRebate at 10, EmployerNI still reads 90.
            mdblEmployerNIRebate = Value
        End Set
    End Property
    ''' <summary>
    ''' NetPay is not derived from gross pay, tax, NI or deductions here. It holds whatever was last
    ''' assigned.
    ''' </summary>
    Public Property NetPay() As Double
        Get
            NetPay = mdblNetPay
        End Get
        Set(ByVal Value As Double)
            mdblNetPay = Value
        End Set
    End Property

    Public Property NICEmployerHoliday() As Double
        Get
            NICEmployerHoliday = mdblNICEmployerHoliday
        End Get
        Set(ByVal Value As Double)
            mdblNICEmployerHoliday = Value
        End Set
    End Property



    ''' <summary>
    ''' TargetNetPay and the adjustment below are independent values. This class does not apply the
    ''' adjustment to any pay figure.
    ''' </summary>
    Public Property TargetNetPay() As Double
        Get
            TargetNetPay = mdblTargetNetPay
        End Get
        Set(ByVal Value As Double)
            ' TargetNetPay has no effect on NetPay. Setting TargetNetPay to 1500 leaves NetPay
            ' holding the value it was last given.
            mdblTargetNetPay = Value
        End Set
    End Property

    Public Property NetToGrossPayAdjustment() As Double
        Get
            NetToGrossPayAdjustment = mdblNetToGrossPayAdjustment
        End Get
        Set(ByVal Value As Double)
            mdblNetToGrossPayAdjustment = Value
        End Set
    End Property

    Public Property SMPReclaim() As Double
        Get
            SMPReclaim = mdblSMPReclaim
        End Get
        Set(ByVal Value As Double)
            ' SMPReclaim is not worked out from SMP. Setting SMP to 300 leaves SMPReclaim at 0 on
            ' a new instance.
            mdblSMPReclaim = Value
        End Set
    End Property

    Public Property SPPReclaim() As Double
        Get
            SPPReclaim = mdblSPPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblSPPReclaim = Value
        End Set
    End Property

    Public Property ASPPReclaim() As Double
        Get
            ASPPReclaim = mdblASPPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblASPPReclaim = Value
        End Set
    End Property
    Public Property SAPReclaim() As Double
        Get
            SAPReclaim = mdblSAPReclaim
        End Get
        Set(ByVal Value As Double)
            mdblSAPReclaim = Value
        End Set
    End Property
    Public Property SSP() As Double
        Get
            SSP = mdblSSP
        End Get
        Set(ByVal Value As Double)
            ' A value set here is stored as given. It is not added to GrossForTax, GrossForNic or
            ' NetPay.
            mdblSSP = Value
        End Set
    End Property
    Public Property SMP() As Double
        Get
            SMP = mdblSMP
        End Get
        Set(ByVal Value As Double)
            mdblSMP = Value
        End Set
    End Property
    Public Property SPP() As Double
        Get
            SPP = mdblSPP
        End Get
        Set(ByVal Value As Double)
            mdblSPP = Value
        End Set
    End Property
    Public Property ASPP() As Double
        Get
            ASPP = mdblASPP
        End Get
        Set(ByVal Value As Double)
            mdblASPP = Value
        End Set
    End Property
    Public Property SAP() As Double
        Get
            SAP = mdblSAP
        End Get
        Set(ByVal Value As Double)
            mdblSAP = Value
        End Set
    End Property

    Public Property CFTotalFreePayTD() As Double
        Get
            CFTotalFreePayTD = mdblCFTotalFreePayTD
        End Get
        Set(ByVal Value As Double)
            mdblCFTotalFreePayTD = Value
        End Set
    End Property

    Public Property CFTotalTaxablePayTD() As Double
        Get
            CFTotalTaxablePayTD = mdblCFTotalTaxablePayTD
        End Get
        Set(ByVal Value As Double)
            mdblCFTotalTaxablePayTD = Value
        End Set
    End Property

    Public Property SecTtoUELEarnings() As Double
        Get
            SecTtoUELEarnings = mdblSecTtoUELEarnings
        End Get
        Set(ByVal Value As Double)
            ' SecTtoUELEarnings sits next to SecTtoUAPEarnings and AboveUELEarnings, and no check
            ' stops their ranges from overlapping. All three can be set at once, and each reads
            ' back its own value.
            mdblSecTtoUELEarnings = Value
        End Set
    End Property
End Class
