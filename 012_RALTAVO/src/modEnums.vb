''' <summary>
''' Gives names to the integer codes that the rest of the program stores, compares and passes
''' around, and defines a few typed constants; the module contains no executable code. A member
''' without an initializer takes the previous member's value plus one, and the first member starts
''' at 0. Inserting or reordering a member therefore renumbers every member after it and changes
''' what any stored or exchanged number means. Many enums end with aliases that reuse earlier
''' values, so several names compare equal, and .NET does not fix which of those names ToString
''' returns. Some values are derived from other types (qgBatchInputType from
''' enumTempBatchInputTypes, qgCompanyTabEnum from qgCompanyTabNumberEnum, and the constants from
''' qgPayFrequencyEnum), so editing the source member moves the dependent one too.
''' </summary>
Public Module modEnums
    Private Const mstr_MODULE_NAME As String = "modEnums"
    ''' <summary>
    ''' Numbered 0, 1 and 2 in declaration order, so a variable of this type that was never assigned
    ''' reads as qgCostingNone.
    ''' </summary>
    Public Enum qgCosting
      qgCostingNone
      qgCostingPayandBill
      qgCostingJob
    End Enum

    ''' <summary>
    ''' Company is 0 and Location is 3, following declaration order; moving a line here changes the
    ''' number that every later member compares as.
    ''' </summary>
    Public Enum qgLevelCbo
      qgLevelCboCompany
      qgLevelCboDepartment
      qgLevelCboDivision
      qgLevelCboLocation
    End Enum

    ''' <summary>
    ''' The first three members take 0, 1 and 2. qgAppVariantLite is pinned to 4, and the three
    ''' members after it continue from there as 5, 6 and 7, with qgAppVariantAlderia at 7. No member
    ''' has the value 3, so a Select Case over this type only reaches 3 through Case Else or a bare
    ''' number.
    ''' </summary>
    Public Enum qgAppVariantEnum
      qgAppVariantTorteTec2
      qgAppVariantDDPay
      qgAppVariantGalralia
      ' Further members that callers act on (3 is Pastel).
      qgAppVariantLite = 4
      qgAppVariantVelmeRa
      qgAppVariantInternal
      qgAppVariantAlderia
    End Enum

    ''' <summary>
    ''' None, COMP and COSR are 0, 1 and 2. The alias block pairs the names crosswise:
    ''' qgPensionSCONOLD equals COSR (2) and qgPensionSCONPOST equals COMP (1). To match old names
    ''' to new ones, read the assignments rather than the order of the lines.
    ''' </summary>
    Public Enum qgPensionSelectionEnum
      qgPensionSelectionNone
      qgPensionSelectionCOMP
      qgPensionSelectionCOSR
      ' Other names that callers use for the members above.
      qgPensionElec = qgPensionSelectionNone
      qgPensionSCONOLD = qgPensionSelectionCOSR
      qgPensionSCONPOST = qgPensionSelectionCOMP
    End Enum

    ''' <summary>
    ''' Main 0, Additional 1, Both 2 and AE 3, with qgPensionAdditional2 following at 4. Every alias
    ''' names 0, 1 or 3, so no alias reaches qgPensionBoth or qgPensionAdditional2, and qgPensionAE
    ''' compares equal to qgAEPension.
    ''' </summary>
    Public Enum qgPensionFundType
        qgPensionMain
        qgPensionAdditional
        qgPensionBoth
        qgAEPension
        ' Further members that callers act on.
        qgPensionAdditional2
        ' Other names that callers use for the members above.
        qgMainPensionFund = qgPensionMain
        qgAdditionalPensionFund = qgPensionAdditional
        qgPensionFundTypeMain = qgPensionMain
        qgPensionFundTypeAdditional = qgPensionAdditional
        qgPensionAE = qgAEPension
    End Enum

    ''' <summary>
    ''' The ten distinct members run from 0 to 9, from gross-to-net at 0 up to
    ''' qgCalculationTypePreFinance2010 at 9. qgCalculationTypeUnknown sits at 4, so it is not the
    ''' default: an unassigned variable holds 0 and reads as gross-to-net. The four qgCalcmethod
    ''' aliases equal 0 to 3 exactly.
    ''' </summary>
    Public Enum qgCalculationTypeEnum
      qgCalculationTypeGrossToNet
      qgCalculationTypeNetToGross
      qgCalculationTypeUmbrella
      qgCalculationTypeP45Check
      ' Further members that callers act on.
      qgCalculationTypeUnknown
      qgCalculationTypeManual
      qgCalculationTypeAEMC
      qgCalculationTypeFormula2
      qgCalculationTypeEE
      qgCalculationTypePreFinance2010
      ' Other names that callers use for the members above.
      qgCalcmethodUmbrella = qgCalculationTypeUmbrella
      qgCalcmethodGrossToNet = qgCalculationTypeGrossToNet
      qgCalcmethodNetToGross = qgCalculationTypeNetToGross
      qgCalcmethodP45 = qgCalculationTypeP45Check
    End Enum

    ''' <summary>
    ''' None is 0, so a new variable starts in no mode; Load is 1, OpenAndPay is 2 and Close is 3.
    ''' </summary>
    Public Enum qgCalculationModeEnum
        qgCalculationModeNone
        qgCalculationModeLoad
        qgCalculationModeOpenAndPay
        qgCalculationModeClose
    End Enum

    ''' <summary>
    ''' Update is 0 and Insert is 1, with None at 2 and Delete at 3 after them. An unassigned
    ''' variable of this type therefore reads as update, not none. Every alias below resolves to 0
    ''' or 1: the add, create, enable and search-add names equal Insert, and the edit names equal
    ''' Update.
    ''' </summary>
    Public Enum qgModificationModeEnum
        qgModificationModeUpdate
        qgModificationModeInsert
        ' Further members that callers act on.
        qgModificationModeNone
        qgModificationModeDelete
        ' Other names that callers use for the members above.
        qgModificationModeAddNew = qgModificationModeInsert
        qgModificationModeAdd = qgModificationModeInsert
        qgModificationModeEdit = qgModificationModeUpdate
        qgModificationModeEnable = qgModificationModeInsert
        mnModeAdd = qgModificationModeInsert
        mnModeEdit = qgModificationModeUpdate
        qgModificationModeCreate = qgModificationModeInsert
        ADD_MODE = qgModificationModeInsert
        EDIT_MODE = qgModificationModeUpdate
        qgModificationModeSearchAdd = qgModificationModeInsert
    End Enum

    ''' <summary>
    ''' The distinct actions run AddNew 0, Delete 1, Save 2, Undo 3, Close 4 and Saveaddnew 5, then
    ''' Cancel 6, qgModActSetNothing 7, Edit 8 and Copy 9.
    ''' </summary>
    Public Enum qgModificationActionEnum
        qgModificationActionAddNew
        qgModificationActionDelete
        qgModificationActionSave
        qgModificationActionUndo
        qgModificationActionClose
        qgModificationActionSaveaddnew
        ' Further members that callers act on.
        qgModificationActionCancel
        qgModActSetNothing
        qgModificationActionEdit
        qgModificationActionCopy
        ' Other names that callers use for the members above.
        qgModificationActionAdd = qgModificationActionAddNew
        qgModificationActionNew = qgModificationActionAddNew
        qgModActSaveChanges = qgModificationActionSave
        qgModActDontSaveChanges = qgModificationActionUndo
        qgModActClose = qgModificationActionClose
        qgModificationActionAbandon = qgModificationActionUndo
        qgModificationActionExit = qgModificationActionClose
        mnActionClose = qgModificationActionClose
        mnActionSave = qgModificationActionSave
        qgModificationActionUpdate = qgModificationActionSave
        qgActionAddNew = qgModificationActionAddNew
        qgActionDelete = qgModificationActionDelete
        qgActionUndo = qgModificationActionUndo
        qgActionClose = qgModificationActionClose
        qgActionSave = qgModificationActionSave
        qgModificationActionCancelClose = qgModificationActionClose
        qgModificationActionReset = qgModificationActionUndo
        qgModActionClose = qgModificationActionClose
        qgModActionSave = qgModificationActionSave
        qgAddNew = qgModificationActionAddNew
        qgCancel = qgModificationActionCancel
        qgUndo = qgModificationActionUndo
        qgClose = qgModificationActionClose
        qgSave = qgModificationActionSave
        ADD_REC = qgModificationActionAddNew
        SAVE_REC = qgModificationActionSave
        CLOSE_FRM = qgModificationActionClose
    End Enum

    ''' <summary>
    ''' No action is 0, so an unassigned value leaves both FPS steps off; creating is 1 and
    ''' submitting is 2.
    ''' </summary>
    Public Enum qgRTIActionAfterPayslip
        qgNoAction
        qgCreateFPSXML
        qgSubmitFPSXML
    End Enum

    ''' <summary>
    ''' A long positional list. qgNone is 0 and each following format adds one, so the last member
    ''' of this first block is 22. The further block continues from 23 to 56, and the alias at the
    ''' end equals 20. A format added anywhere except after the last member renumbers everything
    ''' below it, which changes the meaning of any format number already saved.
    ''' </summary>
    Public Enum qgBACSFormatEnum
        qgNone
        qgStandard
        qgBarclays
        qgWebBACS
        qgBACSGENIE
        qgHSBC
        qgHOBS
        qgHexagon
        qgPT2000
        qgAIB
        qgLloyds
        qgRoyLine
        qgNatWest
        qgNatWestBankLine
        qgCrownLine
        qgApacs18
        qgNatwestBankLineInternet
        qgNab
        qgIRBacs
        qgBankOfScotland
        qgClydesdaleBank
        qgBacsTelIP
        qgNorthernBank
        ' Further members that callers act on.
        qgLloydsCOL
        qgTALMEVIK
        qgLloydsCommercialBankingOnline
        qgNatwestNew
        qgGiro
        qgUnity
        qgNatWestRendezvous
        qgTwo
        qgInteger
        qgInteger2
        qgBifl
        qgCheetah
        qgBiflHR
        qgAsda
        qgAir2Web
        qgFdm
        qgAbbeyNatBank
        qgSantanderConnect
        qgSEB
        qgIntegerHR
        qgFSDas
        qgPCSoftware
        qgMoneysoft
        qgChapsPayroll
        qgCSV
        qgClarksHamill
        qgSWERS_CPL
        qgLloydsDetail
        qgHSBCBulk
        qgNatwestBulk
        qgUniversity
        qgUniversity2
        qgSalesForce
        qgBarclaysInternetBanking
        ' Other names that callers use for the members above.
        qgClydesdale = qgClydesdaleBank
    End Enum
    ''' <summary>
    ''' Addition 0, Deduction 1 and Pension 2; an unassigned value reads as an addition.
    ''' </summary>
    Public Enum qgTransferMode
        qgTransferModeAddition
        qgTransferModeDeduction
        qgTransferModePension
    End Enum
    ''' <summary>
    ''' Division, Department and Location are 1 to 3. Every alias, including qgDisplayLevelCompany,
    ''' equals qgDisplayLevelNone at 0. A value of 0 therefore cannot distinguish company level, all
    ''' levels and not-set; any such distinction would have to be carried somewhere else.
    ''' </summary>
    Public Enum qgDisplayLevelsEnum
        qgDisplayLevelNone
        qgDisplayLevelDivision
        qgDisplayLevelDepartment
        qgDisplayLevelLocation
        ' Other names that callers use for the members above.
        qgDisplayLevelNotSet = qgDisplayLevelNone
        qgAllDisplayLevels = qgDisplayLevelNone
        qgAllLevels = qgDisplayLevelNone
        qgShowAll = qgDisplayLevelNone
        qgDisplayLevelsNone = qgDisplayLevelNone
        qgDisplayLevelCompany = qgDisplayLevelNone
        None = qgDisplayLevelNone
    End Enum
    ''' <summary>
    ''' Match is 0 and Verify is 1.
    ''' </summary>
    Public Enum qgAction
        qgActionMatch
        qgActionVerify
    End Enum
    ''' <summary>
    ''' Five options numbered 0 to 4. They are consecutive numbers, not bit flags. For example,
    ''' qgOtherReportsSuppressP11 Or qgOtherReportsSuppressTitle gives 1 Or 2 = 3, which is the
    ''' value of qgOtherReportsERCostIRRem.
    ''' </summary>
    Public Enum qgOtherReports
        qgOtherReportsPageThrow
        qgOtherReportsSuppressP11
        qgOtherReportsSuppressTitle
        qgOtherReportsERCostIRRem
        qgOtherReportsYTDIRRem
    End Enum
    ''' <summary>
    ''' Explicitly numbered 1 to 5, so 0, the value of an unassigned variable, matches no exception
    ''' report.
    ''' </summary>
    Public Enum qgExceptionReports
        qgTaxException = 1
        qgSalaryException = 2
        qgNIException = 3
        qgPayException = 4
        qgNINumberException = 5
    End Enum
    ''' <summary>
    ''' Single 0, Married 1, Widowed 2, Divorced 3 and Other 4; qgMaritalStatusWidow is a second
    ''' name for 2.
    ''' </summary>
    Public Enum qgMaritalStatusEnum
        qgMaritalStatusSingle
        qgMaritalStatusMarried
        qgMaritalStatusWidowed
        qgMaritalStatusDivorced
        ' Further members that callers act on.
        qgMaritalStatusOther
        ' Other names that callers use for the members above.
        qgMaritalStatusWidow = qgMaritalStatusWidowed
    End Enum
    ''' <summary>
    ''' The six input types at the top take 0 to 5. The explicitly valued members below take their
    ''' numbers from enumTempBatchInputTypes, which VB allows even though that enum is declared
    ''' further down. As a result the two families overlap: qgBatchInputNone is 0 like
    ''' qgBatchInputTypeAdditionHours, qgBatchInputHours is 1 like qgBatchInputTypeDeductionHours,
    ''' and qgBatchInputTaxCode is 4 like qgBatchInputTypeOther. A value of this type alone does not
    ''' say which family it belongs to.
    ''' </summary>
    Public Enum qgBatchInputType
        qgBatchInputTypeAdditionHours
        qgBatchInputTypeDeductionHours
        qgBatchInputTypeAdditionAmount
        qgBatchInputTypeDeductionAmount
        qgBatchInputTypeOther
        qgBatchInputTypeAD
        ' Further members that callers act on. These are the stored lngBatchExtraInputType codes
        ' (enumTempBatchInputTypes below), not positions after the members above.
        qgBatchInputPayWeek = enumTempBatchInputTypes.TaxWM
        qgBatchInputEEMEC = enumTempBatchInputTypes.PensionRefunds
        qgBatchInputNone = enumTempBatchInputTypes.EmployeeNumber
        qgBatchInputHours = enumTempBatchInputTypes.BasicPayHours
        qgBatchInputOther = enumTempBatchInputTypes.HolidayHours ' HOLHOURS, held in Amount
        ''' <summary>
        ''' enumTempBatchInputTypes has no member with the value 3, so this literal is the only way
        ''' this block reaches it. It also equals qgBatchInputTypeDeductionAmount.
        ''' </summary>
        qgBatchInputHoliday = 3 ' HOL HOURS, held in Hours
        qgBatchInputTaxCode = enumTempBatchInputTypes.TaxCode
        ''' <summary>
        ''' The names on the two sides differ: qgBatchInputCTB takes W1M1 (14), and
        ''' qgBatchInputPayRateWeekly below takes StandardHours (16). Check the right-hand member
        ''' when mapping a stored code to a name.
        ''' </summary>
        qgBatchInputCTB = enumTempBatchInputTypes.W1M1
        qgBatchInputSortCode = enumTempBatchInputTypes.SortCode
        qgBatchInputAccountNo = enumTempBatchInputTypes.BankAccNum
        qgBatchInputPayRate = enumTempBatchInputTypes.HourlyRate
        qgBatchInputPayRatePayOnly = enumTempBatchInputTypes.Salary
        qgBatchInputBillingRate = enumTempBatchInputTypes.Rate
        qgBatchInputPayHolidayPay = enumTempBatchInputTypes.HolidayPay
        qgBatchInputHolidayDay = enumTempBatchInputTypes.HolidayDays
        qgBatchInputPayRateWeekly = enumTempBatchInputTypes.StandardHours
        qgBatchInputBasicPay = enumTempBatchInputTypes.BasicPay
        qgBatchInputNoWksPay = enumTempBatchInputTypes.NoWeeks
        qgBatchInputPayslipMsg = enumTempBatchInputTypes.PayslipMessage
        qgBatchInputTopUpHolPay = enumTempBatchInputTypes.HolAcc
        ' Other names that callers use for the members above.
        qgBatchInputTypeAdd = qgBatchInputTypeAdditionAmount
        qgBatchInputTypeDeduct = qgBatchInputTypeDeductionAmount
        qgBatchInputTypeHours = qgBatchInputTypeAdditionHours
        qgBatchInputTypeOT = qgBatchInputTypeAdditionHours
    End Enum

    ''' <summary>
    ''' The lngBatchExtraInputType codes a TempBatchInput row carries, as the batch screens write
    ''' and test them literally (1 HOURS, 2 HOLHOURS, 3 HOL HOURS, 4 TAX ... 20 pay week). The
    ''' numbers of CompanyRef/EmployeeNumber (0), PayslipMessage (19) and PensionRefunds (21) are
    ''' not used literally anywhere; they are only kept apart from the others.
    ''' </summary>
    Public Enum enumTempBatchInputTypes
        ''' <summary>
        ''' CompanyRef and EmployeeNumber share 0, so they compare equal and a code of 0 cannot tell
        ''' which one was meant.
        ''' </summary>
        CompanyRef = 0
        EmployeeNumber = 0
        ''' <summary>
        ''' The numbering has gaps: no member here has 3 or 11, and qgBatchInputType supplies 3 as a
        ''' literal instead.
        ''' </summary>
        BasicPayHours = 1
        HolidayHours = 2
        TaxCode = 4
        SortCode = 5
        BankAccNum = 6
        Salary = 7
        HourlyRate = 8
        HolidayPay = 9
        BasicPay = 10
        Rate = 12
        HolAcc = 13
        W1M1 = 14
        HolidayDays = 15
        StandardHours = 16
        NoWeeks = 17
        VariableName = 18
        PayslipMessage = 19
        TaxWM = 20
        PensionRefunds = 21
    End Enum

    Public Enum qgPayActionEnum
        qgPayActionNone
        qgPayActionPay
        qgPayActionClose
    End Enum

    Public Enum qgFBIType
        qgFBIP451
        qgFBIP453
        qgFBIP46
        qgFBIWNU
        qgFBIFullandComplete
        qgFBIP38A
        qgFBIP14Part
        qgFBIP35Part
        qgFBICISVerification
        qgFBICISMonthly
        qgFBIP46Pension
        qgFBIP46Expat
        qgFBINone
        qgFBI_RTI_FPS
        qgFBI_RTI_EPS
        qgFBI_RTI_NVR
        qgFBI_RTI_EAS
        qgFBI_RTI_FPS_TIL
        qgFBI_RTI_EPS_TIL
        qgFBI_RTI_NVR_TIL
        qgFBI_RTI_EAS_TIL
        qgFBI_RTI_EYU
        ' Further members that callers act on.
        qgFBIP14
        qgFBIBACS
        qgFBIEOY
        ' Other names that callers use for the members above.
        qgFBI_P38A = qgFBIP38A
        qgFBI_EOY_Part3 = qgFBIFullandComplete
        qgFBI_EOY_Part1 = qgFBIP14Part
        qgFBI_EOY_Part2 = qgFBIP35Part
        qgFBI_P45_P60 = qgFBIP451
        qgFBI_P46 = qgFBIP46
        qgFBI_P46_NVR_P45 = qgFBIP453
        qgFBI_P46_NVR_Non_Employee = qgFBIP46Expat
        qgFBI_P46_NVR_Pension = qgFBIP46Pension
        qgFBI_WNU = qgFBIWNU
        qgFBI_CIS = qgFBICISVerification
        qgFBI_CIS_Monthly_Submission = qgFBICISMonthly
        qgFBIP45_1 = qgFBIP451
        qgFBIP45_3 = qgFBIP453
        qgFBIP35 = qgFBIP35Part
        qgFBICIS = qgFBICISVerification
        qgFBICISMON = qgFBICISMonthly
        qgFBIRTIFPS = qgFBI_RTI_FPS
        qgFBIRTIEPS = qgFBI_RTI_EPS
        qgFBIRTINVR = qgFBI_RTI_NVR
        qgFBIRTIEYU = qgFBI_RTI_EYU
    End Enum

    Public Enum qgRTISubmissionTypeEnum
        qgRTI_EAS
        qgRTI_FPS
        qgRTI_EPS
        qgRTI_NINOVerification
        qgRTI_EYU
        ' Further members that callers act on.
        qgRTI_Rec
        ' Other names that callers use for the members above.
        qgRTI_EA = qgRTI_EAS
        qgRTI_EPD = qgRTI_EPS
        qgRTI_NVR = qgRTI_NINOVerification
        qgTALMEVIKTypeNilFPS = qgRTI_FPS
        qgTALMEVIKTypeBulkEYU = qgRTI_EYU
        Employer = qgRTI_EPS
        SubmitEAS = qgRTI_EAS
        qgRTISubmissionTypeFPS = qgRTI_FPS
        qgRTISubmissionTypeEAS = qgRTI_EAS
        qgEPS = qgRTI_EPS
        EmployerPaymentSummary = qgRTI_EPS
        qgRTISubmissionNVR = qgRTI_NINOVerification
        EmployerAlignmentSubmission = qgRTI_EAS
        FullPaymentSubmission = qgRTI_FPS
        rti_pay_frequency_change = qgRTI_FPS
    End Enum

    ''' <summary>
    ''' Written in hex, but the integers are 0 to 17 and 20. Codes 0 to 10 and 12 to 17 and 20 match
    ''' enumTempBatchInputTypes number for number. Two do not: qgBureauDataTypePayslipMsg is &amp;HB
    ''' (11) where PayslipMessage there is 19, and qgBureauDataTypeHolidayHours is 3 where that enum
    ''' has no 3. A plain CType between the two enums therefore keeps most codes but not these two.
    ''' </summary>
    Public Enum qgBureauDataType
        qgBureauDataTypeEmpNo = &H0
        qgBureauDataTypeHours = &H1
        qgBureauDataTypeHolidayHoursPay = &H2
        qgBureauDataTypeHolidayHours = &H3
        qgBureauDataTypeTaxCode = &H4
        qgBureauDataTypeBankSortCode = &H5
        qgBureauDataTypeBankAccNo = &H6
        qgBureauDataTypeSalary = &H7
        qgBureauDataTypeHourlyRate = &H8
        qgBureauDataTypeHolidayPay = &H9
        qgBureauDataTypeBasicThisPeriod = &HA
        qgBureauDataTypePayslipMsg = &HB
        qgBureauDataTypeVarRate = &HC
        qgBureauDataTypeHolAccrual = &HD
        qgBureauDataTypeW1M1 = &HE
        qgBureauDataTypeHolidayDays = &HF
        qgBureauDataTypeSTDHours = &H10
        qgBureauDataTypeNoWeeks = &H11
        qgBureauDataTypePayWM = &H14
    End Enum

    ''' <summary>
    ''' Male 0, Female 1 and Both 2, so an unassigned value reads as male. The short aliases Female
    ''' and Male equal 1 and 0.
    ''' </summary>
    Public Enum qgGenderEnum
        qgGenderMale
        qgGenderFemale
        qgGenderBoth
        ' Other names that callers use for the members above.
        Female = qgGenderFemale
        Male = qgGenderMale
    End Enum

    ''' <summary>
    ''' FPS is 0 and EPS is 1.
    ''' </summary>
    Public Enum qgGlobalRTIOptions
        FPS
        EPS
    End Enum

    ''' <summary>
    ''' Active 0 through DueToLeave 5 in declaration order, then CalcLeft 6; an unassigned status
    ''' reads as active.
    ''' </summary>
    Public Enum qgPayrollStatus
        qgNICPayrollStatusActive
        qgNICPayrollStatusOnHold
        qgNICPayrollStatusLeft
        qgNICPayrollStatusTradeDispute
        qgNICPayrollStatusDeceased
        qgNICPayrollStatusDueToLeave
        ' Further members that callers act on.
        qgNICPayrollStatusCalcLeft
    End Enum

    ''' <summary>
    ''' NotSet 0 to UnsettingSubmittedInEPS 4. clear_ea is another name for 0, so assigning it
    ''' cannot be told apart from never having set the allowance.
    ''' </summary>
    Public Enum qgEmploymentAllowance
        qgNotSet
        qgSet
        qgSetandSubmittedInEPS
        qgUnsetAfterSetSubmittedInEPS
        qgUnsettingSubmittedInEPS
        ' Other names that callers use for the members above.
        clear_ea = qgNotSet
    End Enum

    ''' <summary>
    ''' Normal 0, Employee 1 and PensionOnly 2, then Aggregated 3, Defined 4 and Stakeholder 5.
    ''' </summary>
    Public Enum qgSchemeTypeEnum
        qgSchemeTypeNormal
        qgSchemeTypeEmployee
        qgSchemeTypePensionOnly
        ' Further members that callers act on.
        qgSchemeTypeAggregated
        qgSchemeTypeDefined
        qgSchemeTypeStakeholder
    End Enum

    ''' <summary>
    ''' All 0, PAYE 1 and CT 2, so an unassigned value means all tax codes.
    ''' </summary>
    Public Enum qgTaxCode
        qgTaxCodeAll
        qgTaxCodePAYE
        qgTaxCodeCT
    End Enum

    ''' <summary>
    ''' Starts at 1, so 0 names no lookup. The list runs up to qgLookupSender at 12 and
    ''' qgOrderTypeLK at 13. Every alias equals one of the values 2 to 9, and three of them
    ''' (qgLookupTitles, qgEnumTITLES and qgTitleLK) name qgLookupTitle at 8.
    ''' </summary>
    Public Enum qgLookupsEnum
        qgLookupBACSFileFormat = 1
        qgLookupNICode
        qgLookupPayFrequency
        qgLookupPaymentMethod
        qgLookupPayrollStatus
        qgLookupPensionSchemeType
        qgLookupTaxYear
        qgLookupTitle
        qgLookupVPDBName
        qgLookupLUBank
        qgLookupAEO
        qgLookupSender
        ' Further members that callers act on.
        qgOrderTypeLK
        ' Other names that callers use for the members above.
        qgLkupNICode = qgLookupNICode
        qgLookupTitles = qgLookupTitle
        qgloScheme = qgLookupPensionSchemeType
        qgEnumTITLES = qgLookupTitle
        qgPersonnelDatabaseNameLK = qgLookupVPDBName
        qgTitleLK = qgLookupTitle
        qgPayrollStatusLK = qgLookupPayrollStatus
        qgNICodeLetterLK = qgLookupNICode
        qgPayMethodLK = qgLookupPaymentMethod
        qgPayFrequencyLK = qgLookupPayFrequency
    End Enum

    ''' <summary>
    ''' qgNone is pinned to -1 and the next member continues from it: StartsWith 0, Equals 1,
    ''' Contains 2 and EndsWith 3. An unassigned variable therefore means starts-with, not none.
    ''' qgNone here is -1, while the qgNone in qgBACSFormatEnum, qgPostponementType and
    ''' qgEmailDeliveryMethod is 0; the enum-name qualifier that VB requires is what keeps them
    ''' apart.
    ''' </summary>
    Public Enum qgComparisonField
        qgNone = -1
        qgStartsWith
        qgEquals
        qgContains
        qgEndsWith
    End Enum

    ''' <summary>
    ''' Display is 1 and Edit is 2, so 0 has no member. Each alias equals one of those two values.
    ''' </summary>
    Public Enum qgControlTypeEnum
        qgControlTypedisplay = 1
        qgControlTypeEdit
        ' Other names that callers use for the members above.
        DisplayOnly = qgControlTypedisplay
        EditMode = qgControlTypeEdit
        qgcontroltypedisplayonly = qgControlTypedisplay
        qgcontroltypefreetext = qgControlTypeEdit
    End Enum

    ''' <summary>
    ''' YearEnd is 0 and CompanyExport is 1.
    ''' </summary>
    Public Enum qgMigrationMode
        qgMigrationModeYearEnd
        qgMigrationModeCompanyExport
    End Enum

    ''' <summary>
    ''' No 0, Yes 1 and Partly 2, so an unassigned value reads as not processed.
    ''' </summary>
    Public Enum qgBatchProcessed
        qgBatchProcessedNo
        qgBatchProcessedYes
        qgBatchProcessedPartly
    End Enum

    ''' <summary>
    ''' WithPay is 0 and WithoutPay is 1.
    ''' </summary>
    Public Enum qgFlatFileMigrationMode
        qgFlatFileMigrationWithPay
        qgFlatFileMigrationWithoutPay
    End Enum

    ''' <summary>
    ''' Starts at 1: Payroll 1 and Calculation 2, so 0 has no member.
    ''' </summary>
    Public Enum qgReportMode
        qgPayroll = 1
        qgCalculation
    End Enum

    ''' <summary>
    ''' Tax months 1 to 12, each running from the 6th of one month to the 5th of the next, counting
    ''' from April. For example, qgOct6Nov5 is 7, the seventh month when qgApr6May5 is 1. No member
    ''' has the value 0.
    ''' </summary>
    Public Enum qgTaxMonthsEnum
        qgApr6May5 = 1
        qgMay6Jun5
        qgJune6July5
        qgJuly6Aug5
        qgAug6Sep5
        qgSep6Oct5
        qgOct6Nov5
        qgNov6Dec5
        qgDec6Jan5
        qgJan6Feb5
        qgFeb6Mar5
        qgMar6Apr5
    End Enum

    ''' <summary>
    ''' Surname 0 and StaffNo 1, so an unassigned order sorts by surname.
    ''' </summary>
    Public Enum qgTreeViewDisplayOrderEnum
        qgTreeViewDisplayOrderSurname
        qgTreeViewDisplayOrderStaffNo
    End Enum

    ''' <summary>
    ''' SurnameAndOrForenames 0 and StaffNo 1.
    ''' </summary>
    Public Enum qgEmployeesForCompanySelectOptions
        qgSurnameAndOrForenames
        qgStaffNo
    End Enum

    ''' <summary>
    ''' Invoice 0, ProformaInvoice 1 and CreditNote 2.
    ''' </summary>
    Public Enum qgInvoiceType
        qgInvoiceTypeInvoice
        qgInvoiceTypeProformaInvoice
        qgInvoiceTypeCreditNote
    End Enum

    ''' <summary>
    ''' Twenty-four layouts numbered 0 to 23 in declaration order, ending with qgPayslipMerit at 23.
    ''' None has an explicit value, so inserting a layout shifts every one after it.
    ''' </summary>
    Public Enum qgPayslipType
        qgPaysliptypePayslip
        qgPayslipTypeAddress
        qgPaysliptypeSecurity
        qgPaysliptypePressureSealQC33
        qgPaysliptypePressureSealOPHZ1 'oops - this *is* OPHZ without the extra "S" bit!
        qgPaysliptypeSageSecurity
        qgPaysliptypeSageAddress
        qgPaysliptypeEmployeePayAdvice
        qgPaysliptypeMailer
        qgPaysliptypeSelfSeal
        qgPaysliptypeCeridianPayslip
        qgPaysliptypePayslipCheque
        qgPaysliptypeMultiPeriod
        qgPaysliptypeJSAMonthly
        qgPayslipTypeUmbrellaPayslip
        qgPayslipTypePayslipCL95
        qgPayslipTypeCypherSeal
        qgPaysliptypeFanfold
        qgPaysliptypePayslipTALMEVIK
        qgPaysliptypeMachine
        qgPayslipSageSelfSeal
        qgPayslipBoxedSageSelfSeal
        qgPayslipUmbrella2
        qgPayslipMerit
    End Enum

    ''' <summary>
    ''' Successful 0, Failed 1, Incomplete 2, All 3 and NotSent 4. The filter value qgStatusAll sits
    ''' between real states, and NotSent comes after it.
    ''' </summary>
    Public Enum qgP45P46Status
        qgStatusSuccessful
        qgStatusFailed
        qgStatusIncomplete
        qgStatusAll
        qgStatusNotSent
    End Enum

    ''' <summary>
    ''' The one-page form is 0, three-part is 1 and four-part is 2.
    ''' </summary>
    Public Enum qgP45Part1
        qg1Page
        qg3Part
        qg4Part
    End Enum

    ''' <summary>
    ''' A, B and C are 0, 1 and 2.
    ''' </summary>
    Public Enum qgEECirc
        qgEECircA
        qgEECircB
        qgEECircC
    End Enum

    ''' <summary>
    ''' SS_INIT is pinned to 0, and PROCESSING, ERROR and FINISHED follow as 1, 2 and 3.
    ''' </summary>
    Public Enum SubmissionState
        SS_INIT = 0
        SS_PROCESSING
        SS_ERROR
        SS_FINISHED
    End Enum

    ''' <summary>
    ''' P46 0, ExPat 1 and Pension 2. The Select aliases map by position: SelectBasicPreviousYear
    ''' equals ExPat (1) and SelectEnteredDate equals Pension (2).
    ''' </summary>
    Public Enum qgP46SelectOptions
        qgP46
        qgP46ExPat
        qgP46Pension
        ' Other names that callers use for the members above.
        qgP46SelectBasicCurrentYear = qgP46
        qgP46SelectBasicPreviousYear = qgP46ExPat
        qgP46SelectEnteredDate = qgP46Pension
    End Enum

    ''' <summary>
    ''' Fourteen tabs numbered 0 to 13, from qgTabGeneral to qgTabBilling. qgTabTaxNIPen is 1 and
    ''' qgTabFBI is 7; these are the values the two aliases carry and that qgCompanyTabEnum copies.
    ''' </summary>
    Public Enum qgCompanyTabNumberEnum
        qgTabGeneral
        qgTabTaxNIPen
        qgTabPension
        qgTabPayments
        qgTabCalendar
        qgTabReports
        qgTabPayslip
        qgTabFBI
        qgTabBureau
        qgTabGLCodes
        qgTabUserlabels
        qgTabDeclarations
        qgTabEmployee
        qgTabBilling
        ' Other names that callers use for the members above.
        qgTabCoFBI = qgTabFBI
        qgTabTaxNI = qgTabTaxNIPen
    End Enum

    ''' <summary>
    ''' PennyDown 0 and PennyUp 1, then qg005Up is pinned to 3 and qg005Down follows at 4, so 2 has
    ''' no member.
    ''' </summary>
    Public Enum qgRounding
        qgPennyDown
        qgPennyUp
        qg005Up = 3
        qg005Down
    End Enum

    ''' <summary>
    ''' Division 0, Department 1, Location 2, Addition 3, deduction 4, PensionFund 5,
    ''' EmployeeAddition 6, Employeededuction 7 and EmployeeAEPension 8, then TemporaryAddition 9
    ''' and ForeignTaxDeduction 10.
    ''' </summary>
    Public Enum qgCompanyLinkedEntityEnum
        qgCompanyDivision
        qgCompanyDepartment
        qgCompanyLocation
        qgCompanyAddition
        qgCompanydeduction
        qgCompanyPensionFund
        qgEmployeeAddition
        qgEmployeededuction
        qgEmployeeAEPension
        ' Further members that callers act on.
        qgcleTemporaryAddition
        qgcleForeignTaxDeduction
        ' Other names that callers use for the members above.
        qgCLEDepartment = qgCompanyDepartment
        qgcomplinkDivision = qgCompanyDivision
        qgcomplinkDepartment = qgCompanyDepartment
        qgcomplinkLocation = qgCompanyLocation
        qgCompanyLinkedEntityEnumDivision = qgCompanyDivision
        qgCompanyLinkedEntityEnumDepartment = qgCompanyDepartment
        qgCompanyLinkedEntityEnumLocation = qgCompanyLocation
        qgcleDivision = qgCompanyDivision
        qgcleLocation = qgCompanyLocation
        qgcleAdditions = qgCompanyAddition
        qgcleDeduction = qgCompanydeduction
        qgcleChangeJobRankPensionFund = qgCompanyPensionFund
        qgcleChangeJobRankAEPensionFund = qgEmployeeAEPension
        qgCLEPensionScheme = qgCompanyPensionFund
        qgAdditions = qgCompanyAddition
        qgDeductions = qgCompanydeduction
        qgEntityCompanyEmployeeAdditionType = qgEmployeeAddition
        qgladditiondesc = qgCompanyAddition
        qgldeductiondesc = qgCompanydeduction
        qgEntityAdditionDeduction = qgCompanydeduction
        qgCLEAdditionDescription = qgCompanyAddition
        qgCLEDeductionDescription = qgCompanydeduction
        qgCLEAEPensionScheme = qgEmployeeAEPension
    End Enum

    ''' <summary>
    ''' ReduceBasicPay is 0, so an unassigned value reduces basic pay; Zeroise is 1 and NoAdjustment
    ''' is 2.
    ''' </summary>
    Public Enum qgSSPBasicAdjustmentEnum
        qgSSPBasicAdjustmentReduceBasicPay
        qgSSPBasicAdjustmentZeroiseBasicPay
        qgSSPBasicAdjustmentNoAdjustment
    End Enum
    ''' <summary>
    ''' Standard 0, Urgent 1, Bulk 2, Bacs 3, Faster 4 and Chaps 5.
    ''' </summary>
    Public Enum qgBacsPaymentType
        qgBacsPaymentTypeStandard
        qgBacsPaymentTypeUrgent
        qgBacsPaymentTypeBulk
        qgBacsPaymentTypeBacs
        qgBacsPaymentTypeFaster
        qgBacsPaymentTypeChaps
    End Enum
    ''' <summary>
    ''' Normal 0 and SameDay 1.
    ''' </summary>
    Public Enum qgPaymentType
        qgNormal
        qgSameDay
    End Enum
    ''' <summary>
    ''' SoleTrader 0 to Company 3, then LimitedCompany 4 and Matrix 5; Company and LimitedCompany
    ''' are separate values.
    ''' </summary>
    Public Enum qgBusinessType
        qgBusinessTypeSoleTrader
        qgBusinessTypePartnership
        qgBusinessTypeTrust
        qgBusinessTypeCompany
        ' Further members that callers act on.
        qgBusinessTypeLimitedCompany
        qgBusinessTypeMatrix
    End Enum

    ''' <summary>
    ''' Default 0, Simplex 1, Vertical 2 and Horizontal 3.
    ''' </summary>
    Public Enum qgDuplex
        qgDuplexDefault
        qgDuplexSimplex
        qgDuplexVertical
        qgDuplexHorizontal
    End Enum

    ''' <summary>
    ''' Unset 0, Yes 1, YesToAll 2, No 3 and NoToAll 4. This is not a Boolean: CBool of any member
    ''' except qgUnset is True, including qgNo, so test against the members themselves.
    ''' </summary>
    Public Enum qgYesNo
        qgUnset
        qgYes
        qgYesToAll
        qgNo
        qgNoToAll
    End Enum

    ''' <summary>
    ''' Weekly 1, TwoWeekly 2, FourWeekly 3 and Monthly 4. This differs from qgPayFrequencyEnum
    ''' below, where 1 is monthly and 4 is four-weekly. A value cast from one type to the other
    ''' changes meaning: qgMonthly (4) read as qgPayFrequencyEnum is qgPayFrequency4Weekly.
    ''' </summary>
    Public Enum qgPayFrequency
        qgWeekly = 1
        qgTwoWeekly
        qgFourWeekly
        qgMonthly
    End Enum

    ''' <summary>
    ''' None 0, Monthly 1, Weekly 2, 2Weekly 3, 4Weekly 4, Quarterly 5, HalfYearly 6 and Annually 7,
    ''' then Fortnightly_4_Week 8 through Daily 14.
    ''' </summary>
    Public Enum qgPayFrequencyEnum
        qgPayFrequencyNone
        qgPayFrequencyMonthly
        qgPayFrequencyWeekly
        qgPayFrequency2Weekly
        qgPayFrequency4Weekly
        qgPayFrequencyQuarterly
        qgPayFrequencyHalfYearly
        qgPayFrequencyAnnually
        ' Further members that callers act on.
        qgPayFrequencyFortnightly_4_Week
        qgPayFrequencySpecifiedWeekly
        qgPay2Monthly
        qgPay10Monthly
        qgPayFrequencyLunarMonthly
        qgPayFrequency13WeekQuarters
        qgPayFrequencyDaily
        ' Other names that callers use for the members above.
        qgPayFrequencyFourWeekly = qgPayFrequency4Weekly
        qgPayFrequencyFortnightly_2_Week = qgPayFrequency2Weekly
        qgPayFrequency_Monthly = qgPayFrequencyMonthly
        qgPayFrequency_Annual = qgPayFrequencyAnnually
        qgPayFrequency_HalfYearly = qgPayFrequencyHalfYearly
        qgPayFrequency_Quarterly = qgPayFrequencyQuarterly
        qgPayFreqWeekly = qgPayFrequencyWeekly
        qgPayFreqMonthly = qgPayFrequencyMonthly
        qgPayFreqQuarterly = qgPayFrequencyQuarterly
        qgPayFreqHalfYearly = qgPayFrequencyHalfYearly
        qgPayFreqTwoWeekly = qgPayFrequency2Weekly
        qgPayFreqFourWeekly = qgPayFrequency4Weekly
        qgPayFrequency_Weekly = qgPayFrequencyWeekly
        qgPayFrequency_TwoWeekly = qgPayFrequency2Weekly
        qgPayFrequency_FourWeekly = qgPayFrequency4Weekly
        qgPayFrequencyTwoWeekly = qgPayFrequency2Weekly
        qgPayFrequencyAnnual = qgPayFrequencyAnnually
        qg_pfwk = qgPayFrequencyWeekly
        qg_pftw = qgPayFrequency2Weekly
        qg_pffw = qgPayFrequency4Weekly
        qgPayFreq4Weekly = qgPayFrequency4Weekly
        qgPayFreqAnnual = qgPayFrequencyAnnually
        qgPayFreq2Weekly = qgPayFrequency2Weekly
        qgPayWeekly = qgPayFrequencyWeekly
        qgPayFortnightly = qgPayFrequency2Weekly
        qgPayFourWeekly = qgPayFrequency4Weekly
        qgPayMonthly = qgPayFrequencyMonthly
        qgPayQuarterly = qgPayFrequencyQuarterly
        qgPayAnnually = qgPayFrequencyAnnually
        qgPayFreqYearly = qgPayFrequencyAnnually
    End Enum

    ''' <summary>
    ''' Exact 0, Table 1 and UpToLEL 2, so an unassigned value means the exact method.
    ''' </summary>
    Public Enum qgNICMethodEnum
        qgNICMethodExact
        qgNICMethodTable
        ' Further members that callers act on.
        qgNICMethodUpToLEL
    End Enum

    ''' <summary>
    ''' Show 0 and Recalc 1.
    ''' </summary>
    Public Enum qgNICRefundFormActionEnum
        qgNICRefundFormActionShow
        qgNICRefundFormActionRecalc
    End Enum

    ''' <summary>
    ''' Standard 0, Urgent 1 and Bulk 2, the same numbers as the first three members of
    ''' qgBacsPaymentType. A cast between the two keeps its meaning only for 0 to 2.
    ''' </summary>
    Public Enum qgNatwestPaymentType
        qgNatwestStandard
        qgNatwestUrgent
        qgNatwestBulk
    End Enum

    ''' <summary>
    ''' Starts at 1: StoredProcedure 1, View 2 and Function 3, so 0 has no member.
    ''' </summary>
    Public Enum qgProcedureTypeEnum
        qgProcedureTypeStoredProcedure = 1
        qgProcedureTypeView
        qgProcedureTypeFunction
    End Enum

    ''' <summary>
    ''' File 0 through Resumed 6 in declaration order.
    ''' </summary>
    Public Enum qgXMLFileType
        qgXMLFile
        qgXMLResponseFile
        qgXMLSent
        qgXMLPending
        qgXMLScheduled
        qgXMLFailed
        qgXMLResumed
    End Enum

    ''' <summary>
    ''' Left is 0 and right is 1.
    ''' </summary>
    Public Enum qgPadDirectionEnum
        qgPadDirectionleft
        qgPadDirectionright
    End Enum
    ''' <summary>
    ''' qgBureau takes 0 and qgCET is pinned to -1. These are the integers that CInt gives for False
    ''' and True, so a Boolean converted that way lands on one of these two members.
    ''' </summary>
    Public Enum qgOPHZ1
        qgBureau
        qgCET = -1
    End Enum

    ''' <summary>
    ''' WFTC is 0 and DPTC is 1.
    ''' </summary>
    Public Enum qgTaxCreditAwardEnum
        qgTaxCreditAwardWFTC
        qgTaxCreditAwardDPTC
    End Enum

    ''' <summary>
    ''' Every member has an explicit value, and the values are not in declaration order: Number 7,
    ''' Currency 8, Boolean 9, Date 10, Time 11, string 12 and DateTime 16. Values 13 to 15 and
    ''' anything below 7 have no member. qgTextField is another name for 12.
    ''' </summary>
    Public Enum qgFieldValueType
        qgBooleanField = 9
        qgCurrencyField = 8
        qgDateField = 10
        qgDateTimeField = 16
        qgNumberField = 7
        qgstringField = 12
        qgTimeField = 11
        ' Other names that callers use for the members above.
        qgTextField = qgstringField
    End Enum

    ''' <summary>
    ''' CompanyUpdateImport 0, CompanyExport 1 and EmployeeYTDExport 2.
    ''' </summary>
    Public Enum qgImportExportOption
        qgCompanyUpdateImport
        qgCompanyExport
        qgEmployeeYTDExport
    End Enum

    ''' <summary>
    ''' The three pro-rata methods are 0, 1 and 2 in declaration order; an unassigned value selects
    ''' the 365-day method.
    ''' </summary>
    Public Enum qgProRataCalculationTypeEnum
        qgProRataAnnualSalaryOver365Days
        qgProRataAnnualSalaryOver261WDays
        qgProRataWDaysThisMonth
    End Enum

    ''' <summary>
    ''' Default 0, Monthly 1, Quarterly 2 and Annual 3.
    ''' </summary>
    Public Enum qgHMRCPayment
        qgDefault
        qgMonthly
        qgQuarterly
        qgAnnual
    End Enum

    ''' <summary>
    ''' Commence 1 and Postpone 2, so 0 has no member.
    ''' </summary>
    Public Enum qgWorkerEnrolment
        Commence = 1
        Postpone
    End Enum

    ''' <summary>
    ''' Starts at 1 like qgWorkerEnrolment; 0 has no member.
    ''' </summary>
    Public Enum qgJobHolderEnrolment
        PostponeTillNextPeriod = 1
        PostponeToLastPayPeriod
    End Enum

    ''' <summary>
    ''' Request 0 through Error 4 in declaration order.
    ''' </summary>
    Public Enum GovMsgQualifier
        GovMsgQualifierRequest
        GovMsgQualifierAcknowledgement
        GovMsgQualifierResponse
        GovMsgQualifierPoll
        GovMsgQualifierError
    End Enum

    ''' <summary>
    ''' List 0 through Submit 4 in declaration order.
    ''' </summary>
    Public Enum GovMsgFunction
        GovMsgFunctionList
        GovMsgFunctionRead
        GovMsgFunctionDelete
        GovMsgFunctionAdd
        GovMsgFunctionSubmit
    End Enum

    ''' <summary>
    ''' XML 0, HTML 1 and Text 2.
    ''' </summary>
    Public Enum GovMsgTransformation
        GovMsgTransformationXML
        GovMsgTransformationHTML
        GovMsgTransformationText
    End Enum

    ''' <summary>
    ''' W3C 0, Clear 1 and MD5 2.
    ''' </summary>
    Public Enum GovMsgMethod
        GovMsgMethodW3C
        GovMsgMethodClear
        GovMsgMethodMD5
    End Enum


    ''' <summary>
    ''' Week 0, Month 1 and a separate Null member at 2. This Null is an ordinary value, not
    ''' Nothing, and an unassigned variable reads as week.
    ''' </summary>
    Public Enum GovW1M1Ind
        GovW1M1IndWeek
        GovW1M1IndMonth
        GovW1M1IndNull
    End Enum

    ''' <summary>
    ''' Due is 0 and not due is 1.
    ''' </summary>
    Public Enum GovP11D
        GovP11DDue
        GovP11DAreNotDue
    End Enum

    ''' <summary>
    ''' Principal 0, Inter 1 and Witness 2.
    ''' </summary>
    Public Enum GovMsgRole
        GovMsgRolePrincipal
        GovMsgRoleInter
        GovMsgRoleWitness
    End Enum

    ''' <summary>
    ''' AreDue is 0 and AreNotDue is 1, the same layout as qgAreDeclarationsDue below.
    ''' </summary>
    Public Enum GovDeclaration
        GovDeclarationAreDue
        GovDeclarationAreNotDue
    End Enum


    ''' <summary>
    ''' Ten kinds numbered 0 to 9, from GovEnumTypesMsgQualifier at 0 to GovEnumTypesGovP11D at 9.
    ''' </summary>
    Public Enum GovEnumTypes
        GovEnumTypesMsgQualifier
        GovEnumTypesMsgFunction
        GovEnumTypesTransformation
        GovEnumTypesYesNo
        GovEnumTypesHomeWork
        GovEnumTypesAuthMethod
        GovEnumTypesAuthRole
        GovEnumTypesDeclaration
        GovEnumTypesGovW1M1Ind
        GovEnumTypesGovP11D
    End Enum

    ''' <summary>
    ''' NotSet 0, EntitledWorker 1, NonEligibleJobholder 2, EligibleJobholder 3 and DOBMissing 4,
    ''' then Worker 5.
    ''' </summary>
    Public Enum qgAECategory
        qgNotSet
        qgEntitledWorker
        qgNonEligibleJobholder
        qgEligibleJobholder
        qgDOBMissing
        ' Further members that callers act on.
        qgWorker
    End Enum

    ''' <summary>
    ''' EmployeeAutoEnroled is 0, so an unassigned value reads as enrolled. The list continues to
    ''' EmpInQualifyingSchemePriorToStaging at 19, and all three aliases equal 0.
    ''' </summary>
    Public Enum qgAutoEnrolment
        EmployeeAutoEnroled
        EnrolmentOccurredAfterOptIn
        EligibleJobHolderPostponeApplied
        PensionEndDate
        DateOptOut
        EmployeeAssessedasNonEligibleJobholder
        EmployeeAssessedasEntitledWorker
        ' Further members that callers act on.
        qgAutoEnrolAutomaticOptIn
        EmployeeAutoEnrolledAge22
        qgAutoEnrolWithdrawalofanOptInorOptOut
        qgAutoEnrolClosedBeforeStaging
        qgAutoEnrolEnrolledbeforestaging
        qgAutoEnrolManualOptIn
        qgAutoEnrolCessationofstaging
        qgAutoEnrolWithdrawalofanInvalidOptIn
        qgAutoEnrolNotAssessed
        qgAutoEnrolCertifiedDeferring
        qgAutoEnrolNonJobholderdetected
        qgAutoEnrolEnrolledbutnotleftmailingset
        EmpInQualifyingSchemePriorToStaging
        ' Other names that callers use for the members above.
        EmployeeAutoEnrolled = EmployeeAutoEnroled
        qgAutoEnrolEnrolled = EmployeeAutoEnroled
        EmployeeEnrolled = EmployeeAutoEnroled
    End Enum

    ''' <summary>
    ''' Home is 0 and Work is 1.
    ''' </summary>
    Public Enum qgWorkHomeType
        qgWorkHomeTypeHome
        qgWorkHomeTypeWork
    End Enum

    ''' <summary>
    ''' The values are positions, not week counts: 17 weeks is 0, 26 is 1, 52 is 2 and 12 weeks is
    ''' 3, so the numbers do not rise with the period.
    ''' </summary>
    Public Enum qgAverageHours
        qgAverageHours17Weeks = 0
        qgAverageHours26Weeks
        qgAverageHours52Weeks
        qgAverageHours12Weeks
    End Enum

    ''' <summary>
    ''' Yes is 0 and NO is 1, the reverse of a Boolean conversion: CBool(qgDeclarationsYes) is
    ''' False.
    ''' </summary>
    Public Enum qgDeclarationsYesNo
        qgDeclarationsYes
        qgDeclarationsNO
    End Enum

    ''' <summary>
    ''' Pinned to start at 0 and numbered through CTAEOPostApr2007 at 5, then DEAPercentage 6 and
    ''' DEAHigherPercentage 7.
    ''' </summary>
    Public Enum qgAEOType
        qgAEOTypeCCAEOPreApr1992 = 0
        qgAEOTypeCCAEOPostApr1992
        qgAEOTypeCTAEOPreOct1998
        qgAEOTypeCTAEOPostOct1998
        qgAEOTypeScottishArrestment
        qgAEOTypeCTAEOPostApr2007
        ' Further members that callers act on.
        qgAEOTypeDEAPercentage
        qgAEOTypeDEAHigherPercentage
    End Enum

    ''' <summary>
    ''' Normal 0, Minimized 1 and Maximized 2, the same numbers that FormWindowState uses for those
    ''' three states.
    ''' </summary>
    Public Enum qgWindowState
        qgWindowStateNormal
        qgWindowStateMinimized
        qgWindowStateMaximized
    End Enum

    ''' <summary>
    ''' CSV 0 and XML -1, the integers that CInt gives for False and True.
    ''' </summary>
    Public Enum qgDEOFormat
        qgCSV = 0
        qgXML = -1
    End Enum

    ''' <summary>
    ''' Levels 1 to 3, so 0 has no member.
    ''' </summary>
    Public Enum qgGroupByLevel
        qgLevel1 = 1
        qgLevel2
        qgLevel3
    End Enum

    ''' <summary>
    ''' Due 0 and NotDue 1, matching GovDeclaration value for value.
    ''' </summary>
    Public Enum qgAreDeclarationsDue
        qgDeclarationsDue
        qgDeclarationsNotDue
    End Enum

    ''' <summary>
    ''' The distinct pay states run from None 0 to qgPayPeriodNextNotAdvancePeriod 9. The further
    ''' block runs from LeaveLocked 10 to AbsentSSP 23, and the LastPayStatus block from 24 to
    ''' qgEmplVariableAmounts at 33.
    ''' </summary>
    Public Enum qgPayStatus
        qgPayStatusNone
        qgPayStatusOpened
        qgPayStatusOpenandPaid
        qgPayStatusClosed
        qgPayStatusSuperseded
        qgPayStatusSavedAndEmpChanged
        qgPayStatusSavedAndEmpPayFreqChanged
        qgPayStatusSavedAndPayParamChanged
        qgPayStatusOpenedandBackProcessed
        qgPayPeriodNextNotAdvancePeriod
        ' Further members that callers act on.
        qgPayStatusLeaveLocked
        qgPayStatusPreLoaded
        qgPayStatusTerminatedLTDP
        qgPayStatusFinalBasicWage
        qgPayStatusBonusArrearWage
        qgPayStatusPaymentError
        qgPayStatusZeroNetPayWithTaxableBenefits
        qgPayStatusCalculatedDuplicate
        qgPayStatusYearEnd
        qgPayStatusSecondPayment
        qgPayStatusBacsFailed
        qgPayStatusPensionPaid
        qgPayStatusAbsentSMP
        qgPayStatusAbsentSSP
        ' Further members for an employee's LastPayStatus (which holds the values of this enum).
        qgLastPayStatusCalculatedPaySlipPrinted
        qgLastPayStatusCalculationNotSaved
        qgLastPayStatusPaySlipNotUpdated
        qgLastPayStatusLeft
        qgLastPayStatusRejoin
        qgLastPayStatusSmallEmp
        qgLastPayStatusSuspended
        qgEmplDormant
        qgEmplPaidPartWeek
        qgEmplVariableAmounts
        ' Other names that callers use for the members above.
        qgLastPayStatusNoPay = qgPayStatusNone
        qgLastPayStatusNotCalculated = qgPayStatusNone
        qgLastPayStatusPaid = qgPayStatusOpenandPaid
        qgLastPayStatusPayClosed = qgPayStatusClosed
        qgLastPayStatusFirstPayInProgress = qgPayStatusOpened
        qgLastPayStatusCalculatedPaySlipNotPrinted = qgPayStatusOpenandPaid
        qgPayStatusNotcreated = qgPayStatusNone
        qgPayStatusFinal = qgPayStatusClosed
        qgPayStatusSaved = qgPayStatusOpened
        qgpsProvisional = qgPayStatusOpened
        qg_PS_Terminated = qgPayStatusClosed
        qgPayStatusPaid = qgPayStatusOpenandPaid
        qgPayStatusOpen = qgPayStatusOpened
        qgPaystatusUnprocessed = qgPayStatusNone
        qgPayStatusProcessed = qgPayStatusClosed
    End Enum

    ''' <summary>
    ''' Dev 0 through the bureau 1112 printer at 4 in declaration order.
    ''' </summary>
    Public Enum qgReportAlignment
        qgDevPrinter
        qgBureauPrinter
        qgNannyTaxPrinter
        qgOtherPrinter
        qg1112Printerforbureau
    End Enum

    ''' <summary>
    ''' Cash 1 through NA 10, so 0 has no member.
    ''' </summary>
    Public Enum qgPayMethod
        qgCash = 1
        qgCheque
        qgGiro
        qgBobs
        qgAutopay
        qgBacs
        qgFaxPay
        qgTelepay
        qgPayflow
        qgNA
    End Enum

    ''' <summary>
    ''' qgSearchFieldNone is pinned to -1 and qgSearchFieldSurname to 0, after which each field adds
    ''' one up to qgSearchFieldCRN at 12. An unassigned variable therefore searches by surname
    ''' rather than by no field.
    ''' </summary>
    Public Enum TorteTecSearchField
        qgSearchFieldNone = -1
        qgSearchFieldSurname = 0
        qgSearchFieldForenames
        qgSearchFieldTaxCode
        qgSearchFieldPostCode
        qgSearchFieldNINumber
        qgSearchFieldStaffNo
        qgSearchFieldPayrollID
        qgSearchFieldPayFrequency
        qgSearchFieldClientCode
        qgSearchFieldCompanyRef
        qgSearchFieldCompanyName
        qgSearchFieldTradingName
        qgSearchFieldCRN
        ' Other names that callers use for the members above.
        CompanyName = qgSearchFieldCompanyName
        CompanyCode = qgSearchFieldClientCode
        qgsCISTradingName = qgSearchFieldTradingName
        qgsCISCRN = qgSearchFieldCRN
        qgsCISNINO = qgSearchFieldNINumber
        qgsCISWorksReference = qgSearchFieldPayrollID
        qgsSurname = qgSearchFieldSurname
        qgSearchByNone = qgSearchFieldNone
        qgsNoSearchField = qgSearchFieldNone
        qgSearchFieldDefault = qgSearchFieldNone
        qgsfNotSet = qgSearchFieldNone
        qgClientCode = qgSearchFieldClientCode
        qgeNone = qgSearchFieldNone
        qgNoBoundField = qgSearchFieldNone
        qsSearchStaffNumberField = qgSearchFieldStaffNo
        qsPayFrequency = qgSearchFieldPayFrequency
        NoSearch = qgSearchFieldNone
        None = qgSearchFieldNone
    End Enum
    ''' <summary>
    ''' The company form's tab under the names the callers use: the tax reference tab and the first tab.
    ''' </summary>
    Public Enum qgCompanyTabEnum
        ''' <summary>
        ''' Resolves to 1 through qgTabTaxNIPen.
        ''' </summary>
        qgCompanyTab = qgCompanyTabNumberEnum.qgTabTaxNIPen
        ''' <summary>
        ''' Resolves to 0 through qgTabGeneral.
        ''' </summary>
        qgEmployeeDetailsCompanyTab = qgCompanyTabNumberEnum.qgTabGeneral
    End Enum

    ' The pay frequencies, as ReturnPayFrequency gives them, under the names the callers use.
    Public Const qgPayFreqWeekly As qgPayFrequencyEnum = qgPayFrequencyEnum.qgPayFrequencyWeekly
    ''' <summary>
    ''' Each constant is typed as qgPayFrequencyEnum, so it assigns without a cast. The unqualified
    ''' name reaches this module constant, while the enum members of the same name need the enum
    ''' qualifier. Fortnightly is 3, the two-weekly value, not the four-week fortnightly value 8.
    ''' </summary>
    Public Const qgPayFreqFortnightly As qgPayFrequencyEnum = qgPayFrequencyEnum.qgPayFrequency2Weekly
    Public Const qgPayFreqFourWeekly As qgPayFrequencyEnum = qgPayFrequencyEnum.qgPayFrequency4Weekly
    Public Const qgPayFreqMonthly As qgPayFrequencyEnum = qgPayFrequencyEnum.qgPayFrequencyMonthly
    Public Const qgPayFreqQuarterly As qgPayFrequencyEnum = qgPayFrequencyEnum.qgPayFrequencyQuarterly
    ''' <summary>
    ''' There is no member by this name; the constant is qgPayFrequencyHalfYearly, which is 6.
    ''' </summary>
    Public Const qgPayFreqSixMonthly As qgPayFrequencyEnum = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
    Public Const qgPayFreqAnnual As qgPayFrequencyEnum = qgPayFrequencyEnum.qgPayFrequencyAnnually

    ''' <summary>
    ''' An employee pension fund's opt-in state, as stored in its OptIn field.
    ''' </summary>
    Public Enum qgOptInStatus
        ''' <summary>
        ''' Numbered 0 to 2, so a field that was never set reads as not opted in.
        ''' </summary>
        qgNotOptedIn
        qgOptInThisPeriod
        qgOptInPrevPeriod
    End Enum

    ''' <summary>
    ''' None 0, Staging 1, NewEmployee 2 and EligibleJobHolder 3; this qgNone is 0.
    ''' </summary>
    Public Enum qgPostponementType
        qgNone
        qgStaging
        qgNewEmployee
        qgEligibleJobHolder
    End Enum

    ''' <summary>
    ''' Where an age-related NI code check was started from.
    ''' </summary>
    Public Enum qgNICodeAgeCheckOperation
        ''' <summary>
        ''' Starts at 1 and runs to the NI code button at 5, so 0 names no operation.
        ''' </summary>
        qgEmployee = 1
        qgEmployeePayment
        qgOpenAndPay
        qgPayAll
        qgUpdateNICodeButton
    End Enum

    ''' <summary>
    ''' An FPS late-reporting reason as the pay's LateSubmissionReason stores it: 0 for none, then 1
    ''' to 8 for the letters A to H.
    ''' </summary>
    Public Enum qgLateReasonForSubmission
        ''' <summary>
        ''' Values 0 to 8 in declaration order. The two aliases are 6 and 8, which are letters F and
        ''' H when 1 to 8 are counted from A.
        ''' </summary>
        qgeReasonNone
        qgeReasonComputerFailure
        qgeReasonProblemWithPayRollSoftware
        qgeReasonHumanError
        qgeReasonNonDeliveryOfReturn
        qgeReasonProblewithCP38RTI
        qgeReasonProblewithP14RTI
        qgeReasonProblewithP6RTI
        qgeReasonProblewithP9DRTI
        ' Other names that callers use for the members above.
        qgImpracticalToReportWorkDoneOnTheDay = qgeReasonProblewithP14RTI
        qgCorrectionToEarlierSubmission = qgeReasonProblewithP9DRTI
    End Enum

    ''' <summary>
    ''' Employee 0, Company 1 and Gateway 2; the alias Other equals Gateway.
    ''' </summary>
    Public Enum qgLateSubmissionCriteria
        qgeEmployee
        qgeCompany
        qgeGateway
        ' Other names that callers use for the members above.
        Employee = qgeEmployee
        Company = qgeCompany
        Other = qgeGateway
    End Enum

    ''' <summary>
    ''' Row type of a NOW: Pensions membership file: new entrant (NE), record amendment (RA), leaver (LV), opt-out (OO).
    ''' </summary>
    Public Enum qgPensionNOWRecordType
        ''' <summary>
        ''' None is 0, then new entrant 1, amendment 2, leaver 3 and opt-out 4.
        ''' </summary>
        qgPensionNOWRecordTypeNone
        qgPensionNOWRecordTypeNewEntrant
        qgPensionNOWRecordTypeRecordAmendment
        qgPensionNOWRecordTypeLeaver
        qgPensionNOWRecordTypeOptOut
    End Enum

    ''' <summary>
    ''' A pension fund's scheme status (enmPensionSchemeStatus): 1 is closed.
    ''' </summary>
    Public Enum qgPensionSchemeStatusEnum
        ''' <summary>
        ''' Open is 0, so an unassigned status reads as open; only 0 and 1 have members.
        ''' </summary>
        qgPensionSchemeSTATUSOpen
        qgPensionSchemeSTATUSClosed
    End Enum

    ''' <summary>
    ''' None 0, All 1, then the three specific customer types 2 to 4.
    ''' </summary>
    Public Enum qgCustomerTypeEnum
        qgCustomerTypeNone
        qgCustomerTypeAll
        qgCustomerTypeSimplicity
        qgCustomerTypeJSA
        qgCustomerTypeNannyPaye
    End Enum

    ''' <summary>
    ''' A company's e-mail delivery method (tblCompany.lngEmailDeliveryMethodEnum), in the order of frmCompany's list.
    ''' </summary>
    Public Enum qgEmailDeliveryMethod
        ''' <summary>
        ''' qgNone is 0, so an unassigned value means no delivery method; SMTP is 4.
        ''' </summary>
        qgNone
        qgOutlook
        qgGmail
        qgHotmail
        qgSMTP
    End Enum
End Module
