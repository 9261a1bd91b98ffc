' Defines the program's shared enumerations for options, statuses, lookup kinds, formats and
' codes, and has no methods or state. Where a member has no explicit value, Visual Basic numbers
' it one above the member before it, and the first member of a list is 0. Any code that saves or
' compares these values as integers therefore depends on declaration order, so inserting a member
' mid-list shifts every later value. A variable of any of these types starts at 0, which is a real
' member only where the list starts at 0.
Option Explicit On
Option Strict On

Public Module modEnums
    Const mstr_MODULE_NAME As String = "modEnums"

    ''' <summary>
    ''' Values are explicit, 0 to 4. qgUnset is 0, so a fresh variable reads as unset rather than as
    ''' an answer, and the "ToAll" choices are values separate from plain Yes and No.
    ''' </summary>
    Public Enum qgYesNo
        qgUnset = 0
        qgYes = 1
        qgYesToAll = 2
        qgNo = 3
        qgNoToAll = 4
    End Enum

    ''' <summary>
    ''' Values are explicit and neither contiguous nor in declaration order: Number 7, Currency 8,
    ''' Boolean 9, Date 10, Time 11, string 12, DateTime 16. Nothing uses 13 to 15, and no member is
    ''' 0. Reordering these lines changes nothing, but editing a number does.
    ''' </summary>
    Public Enum qgFieldValueType
        qgBooleanField = 9
        qgCurrencyField = 8
        qgDateField = 10
        qgDateTimeField = 16
        qgNumberField = 7
        qgstringField = 12
        qgTimeField = 11
    End Enum

    ''' <summary>
    ''' Starts at 1, so a default variable (0) matches neither display nor edit.
    ''' </summary>
    Public Enum qgControlTypeEnum
        qgControlTypedisplay = 1
        qgControlTypeEdit = 2
    End Enum

    Public Enum qgWindowState
        qgWindowStateNormal = 0
        qgWindowStateMinimized = 1
        qgWindowStateMaximized = 2
    End Enum

    ''' <summary>
    ''' The lookup kinds run from 1 to 12 in declaration order, so an unset variable matches no
    ''' lookup.
    ''' </summary>
    Public Enum qgLookupsEnum
        qgLookupBACSFileFormat = 1
        qgLookupNICode = 2
        qgLookupPayFrequency = 3
        qgLookupPaymentMethod = 4
        qgLookupPayrollStatus = 5
        qgLookupPensionSchemeType = 6
        qgLookupTaxYear = 7
        qgLookupTitle = 8
        qgLookupVPDBName = 9
        qgLookupLUBank = 10
        qgLookupAEO = 11
        qgLookupSender = 12
    End Enum

    ''' <summary>
    ''' Explicit 0 to 3. SS_INIT is 0 and is the state of any new variable.
    ''' </summary>
    Public Enum SubmissionState
        SS_INIT = 0
        SS_PROCESSING = 1
        SS_ERROR = 2
        SS_FINISHED = 3
    End Enum

    ''' <summary>
    ''' Due is 0 here and in GovP11D, so an unset variable of either type reads as due.
    ''' </summary>
    Public Enum GovDeclaration
        GovDeclarationAreDue
        GovDeclarationAreNotDue
    End Enum

    Public Enum GovP11D
        GovP11DDue
        GovP11DAreNotDue
    End Enum

    ''' <summary>
    ''' Numbered implicitly from 0, so Request is 0 and Error is 4.
    ''' </summary>
    Public Enum GovMsgQualifier
        GovMsgQualifierRequest
        GovMsgQualifierAcknowledgement
        GovMsgQualifierResponse
        GovMsgQualifierPoll
        GovMsgQualifierError
    End Enum

    Public Enum GovMsgFunction
        GovMsgFunctionList
        GovMsgFunctionRead
        GovMsgFunctionDelete
        GovMsgFunctionAdd
        GovMsgFunctionSubmit
    End Enum

    Public Enum GovMsgTransformation
        GovMsgTransformationXML
        GovMsgTransformationHTML
        GovMsgTransformationText
    End Enum

    ''' <summary>
    ''' The ten kind markers are numbered 0 to 9 in declaration order.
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

    Public Enum GovMsgRole
        GovMsgRolePrincipal
        GovMsgRoleInter
        GovMsgRoleWitness
    End Enum

    Public Enum GovMsgMethod
        GovMsgMethodW3C
        GovMsgMethodClear
        GovMsgMethodMD5
    End Enum

    ''' <summary>
    ''' Null is a real member with value 2, not an absent value. An unset variable holds Week (0).
    ''' </summary>
    Public Enum GovW1M1Ind
        GovW1M1IndWeek
        GovW1M1IndMonth
        GovW1M1IndNull
    End Enum

    ''' <summary>
    ''' Numbered from None = 0: Monthly 1, Weekly 2, 2Weekly 3, 4Weekly 4, Quarterly 5, HalfYearly
    ''' 6, Annually 7.
    ''' </summary>
    Public Enum qgPayFrequencyEnum
        qgPayFrequencyNone = 0
        qgPayFrequencyMonthly
        qgPayFrequencyWeekly
        qgPayFrequency2Weekly
        qgPayFrequency4Weekly
        qgPayFrequencyQuarterly
        qgPayFrequencyHalfYearly
        qgPayFrequencyAnnually
    End Enum

    ''' <summary>
    ''' Numbers the same frequencies differently from qgPayFrequencyEnum: Weekly 1, TwoWeekly 2,
    ''' FourWeekly 3, Monthly 4. Casting an integer from one type to the other mixes them up; for
    ''' example Monthly is 1 there but 4 here. Convert by member, not by number.
    ''' </summary>
    Public Enum qgPayFrequency
        qgWeekly = 1
        qgTwoWeekly
        qgFourWeekly
        qgMonthly
    End Enum

    ''' <summary>
    ''' Single is 0 and is the default.
    ''' </summary>
    Public Enum qgMaritalStatusEnum
        qgMaritalStatusSingle
        qgMaritalStatusMarried
        qgMaritalStatusWidowed
        qgMaritalStatusDivorced
    End Enum

    Public Enum qgPensionSelectionEnum
        qgPensionSelectionNone
        qgPensionSelectionCOMP
        qgPensionSelectionCOSR
    End Enum

    Public Enum qgPensionFundType
        qgPensionMain
        qgPensionAdditional
        qgPensionBoth
    End Enum

    ''' <summary>
    ''' Implicit 0 to 2, with the 365-day annual method as the default.
    ''' </summary>
    Public Enum qgProRataCalculationTypeEnum
        qgProRataAnnualSalaryOver365Days
        qgProRataAnnualSalaryOver261WDays
        qgProRataWDaysThisMonth
    End Enum

    Public Enum qgDeclarationsYesNo
        qgDeclarationsYes
        qgDeclarationsNO
    End Enum

    '** Added (Ref. 63414)
    Public Enum qgSchemeTypeEnum
        qgSchemeTypeNormal
        qgSchemeTypeEmployee
        qgSchemeTypePensionOnly
    End Enum

    '** Added (Ref. 70190)
    Public Enum qgSSPBasicAdjustmentEnum
        qgSSPBasicAdjustmentReduceBasicPay
        qgSSPBasicAdjustmentZeroiseBasicPay
        qgSSPBasicAdjustmentNoAdjustment
    End Enum

    Public Enum qgPayslipType
        qgPaysliptypePayslip
        qgPayslipTypeAddress
        qgPaysliptypeSecurity
        qgPaysliptypePressureSealQC33
        qgPaysliptypePressureSealOPHZ1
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
        qgPaysliptypePayslipQTAC
        qgPaysliptypeMachine
    End Enum

    '** Added (Ref. 70810)
    Public Enum qgTaxCreditAwardEnum
        qgTaxCreditAwardWFTC
        qgTaxCreditAwardDPTC
    End Enum

    Public Enum qgRTIStatus
        qgRTIStatusSuccessful
        qgRTIStatusFailed
        qgRTIStatusCreated
        qgRTIStatusPending
        qgRTIStatusALL
    End Enum

    ''' <summary>
    ''' Explicit start at 1, so Cash 1, Bacs 6 and NA 10. No member is 0.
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
    ''' None is 0, then 1 to 19 in order. A digit in a name is not the value: Apacs18 is 15, and
    ''' IRBacs is the member with value 18.
    ''' </summary>
    Public Enum qgBACSFormatEnum
        qgNone = 0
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
    End Enum

    ''' <summary>
    ''' All is 0, so an unset variable reads as All. Failed through Actioned are 1 to 4.
    ''' </summary>
    Public Enum qgNVRStatus
        All = 0
        Failed
        Pending
        Submitted
        Actioned
    End Enum

    Public Enum qgOtherReports
        qgOtherReportsPageThrow
        qgOtherReportsSuppressP11
        qgOtherReportsSuppressTitle
        qgOtherReportsERCostIRRem
        qgOtherReportsYTDIRRem
    End Enum

    Public Enum qgCalculationTypeEnum
        qgCalculationTypeGrossToNet
        qgCalculationTypeNetToGross
        qgCalculationTypeUmbrella
        qgCalculationTypeP45Check
    End Enum

    Public Enum qgMigrationMode
        qgMigrationModeYearEnd
        qgMigrationModeCompanyExport
    End Enum

    Public Enum qgCompanyLinkedEntityEnum
        qgCompanyDivision
        qgCompanyDepartment
        qgCompanyLocation
        qgCompanyAddition
        qgCompanydeduction
        qgCompanyPensionFund
        qgEmployeeAddition
        qgEmployeededuction
    End Enum

    Public Enum qgImportExportOption
        qgCompanyUpdateImport
        qgCompanyExport
        qgEmployeeYTDExport
    End Enum

    Public Enum qgLevelCbo
        qgLevelCboCompany
        qgLevelCboDepartment
        qgLevelCboDivision
        qgLevelCboLocation
    End Enum

    ''' <summary>
    ''' None is 0, Division 1, Department 2, Location 3. The order differs from qgLevelCbo above,
    ''' where Department comes before Division.
    ''' </summary>
    Public Enum qgDisplayLevelsEnum
        qgDisplayLevelNone
        qgDisplayLevelDivision
        qgDisplayLevelDepartment
        qgDisplayLevelLocation
    End Enum

    ''' <summary>
    ''' Implicit values run from EmpNo 0 to NoWeeks 17, then PayWM is set to 20. No member has the
    ''' value 18 or 19.
    ''' </summary>
    Public Enum qgBureauDataType
        qgBureauDataTypeEmpNo
        qgBureauDataTypeHours
        qgBureauDataTypeHolidayHoursPay
        qgBureauDataTypeHolidayHours
        qgBureauDataTypeTaxCode
        qgBureauDataTypeBankSortCode
        qgBureauDataTypeBankAccNo
        qgBureauDataTypeSalary
        qgBureauDataTypeHourlyRate
        qgBureauDataTypeHolidayPay
        qgBureauDataTypeBasicThisPeriod
        qgBureauDataTypePayslipMsg
        qgBureauDataTypeVarRate
        qgBureauDataTypeHolAccrual
        qgBureauDataTypeW1M1
        qgBureauDataTypeHolidayDays
        qgBureauDataTypeSTDHours
        qgBureauDataTypeNoWeeks
        qgBureauDataTypePayWM = 20
    End Enum

    Public Enum qgBatchInputType
        qgBatchInputTypeAdditionHours
        qgBatchInputTypeDeductionHours
        qgBatchInputTypeAdditionAmount
        qgBatchInputTypeDeductionAmount
        qgBatchInputTypeOther
    End Enum

    Public Enum qgBatchProcessed
        qgBatchProcessedNo
        qgBatchProcessedYes
        qgBatchProcessedPartly
    End Enum

    Public Enum qgBacsPaymentType
        qgBacsPaymentTypeStandard
        qgBacsPaymentTypeUrgent
        qgBacsPaymentTypeBulk
    End Enum

    ''' <summary>
    ''' None is 0 and All is 1, so an unset variable is None, not All.
    ''' </summary>
    Public Enum qgCustomerTypeEnum
        qgCustomerTypeNone
        qgCustomerTypeAll
        qgCustomerTypeSimplicity
        qgCustomerTypeJSA
        qgCustomerTypeNannyPaye
    End Enum

    Public Enum qgNatwestPaymentType
        qgNatwestStandard
        qgNatwestUrgent
        qgNatwestBulk
    End Enum

    ''' <summary>
    ''' All sits in the middle, so All is 3 and NotSent is 4. Moving All would renumber NotSent.
    ''' </summary>
    Public Enum qgP45P46Status
        qgStatusSuccessful
        qgStatusFailed
        qgStatusIncomplete
        qgStatusAll
        qgStatusNotSent
    End Enum

    Public Enum qgPadDirectionEnum
        qgPadDirectionleft
        qgPadDirectionright
    End Enum

    Public Enum qgEECirc
        qgEECircA
        qgEECircB
        qgEECircC
    End Enum

    ''' <summary>
    ''' Active is 0 and is the default. DueToLeave is 5.
    ''' </summary>
    Public Enum qgPayrollStatus
        qgNICPayrollStatusActive
        qgNICPayrollStatusOnHold
        qgNICPayrollStatusLeft
        qgNICPayrollStatusTradeDispute
        qgNICPayrollStatusDeceased
        qgNICPayrollStatusDueToLeave
    End Enum

    Public Enum qgBusinessType
        qgBusinessTypeSoleTrader
        qgBusinessTypePartnership
        qgBusinessTypeTrust
        qgBusinessTypeCompany
    End Enum

    Public Enum qgTaxCode
        qgTaxCodeAll
        qgTaxCodePAYE
        qgTaxCodeCT
    End Enum

    Public Enum qgP45Part1
        qg1Page
        qg3Part
    End Enum

    '** Added (Ref. 70810)
    Public Enum qgTreeViewDisplayOrderEnum
        qgTreeViewDisplayOrderSurname
        qgTreeViewDisplayOrderStaffNo
    End Enum

    ''' <summary>
    ''' Explicit 1 and 2, so no member is 0.
    ''' </summary>
    Public Enum qgReportMode
        qgPayroll = 1
        qgCalculation = 2
    End Enum

    ''' <summary>
    ''' Explicit 1 to 5 in declaration order.
    ''' </summary>
    Public Enum qgExceptionReports
        qgTaxException = 1
        qgSalaryException = 2
        qgNIException = 3
        qgPayException = 4
        qgNINumberException = 5
    End Enum

    Public Enum qgAppVariantEnum
        qgAppVariantTorteTec2
        qgAppVariantDDPay
        qgAppVariantGalralia
    End Enum

    Public Enum qgFlatFileMigrationMode
        qgFlatFileMigrationWithPay
        qgFlatFileMigrationWithoutPay
    End Enum

    ''' <summary>
    ''' None 0, Load 1, OpenAndPay 2, Close 3.
    ''' </summary>
    Public Enum qgCalculationModeEnum
        qgCalculationModeNone
        qgCalculationModeLoad
        qgCalculationModeOpenAndPay
        qgCalculationModeClose
    End Enum

    ''' <summary>
    ''' None is 0, so an unset action does nothing distinct from Pay or Close.
    ''' </summary>
    Public Enum qgPayActionEnum
        qgPayActionNone
        qgPayActionPay
        qgPayActionClose
    End Enum

    Public Enum qgAutoEnrolment
        EmployeeAutoEnroled
        OptInDate
        EnrolmentOccurredAfterOptIn
        EligibleJobHolder
        EligibleJobHolderPostponeEndDate
        EligibleJobHolderPostponeApplied
        PensionEndDate
        DateOptOut
    End Enum

    Public Enum qgAverageHours
        qgAverageHours17Weeks
        qgAverageHours26Weeks
        qgAverageHours52Weeks
        qgAverageHours12Weeks
    End Enum

    ''' <summary>
    ''' None 0, Opened 1, OpenandPaid 2, Closed 3, Superseded 4, then the three "Saved" states 5 to
    ''' 7, and OpenedandBackProcessed 8.
    ''' </summary>
    Public Enum qgPayStatus
        qgPayStatusNone = 0
        qgPayStatusOpened
        qgPayStatusOpenandPaid
        qgPayStatusClosed
        qgPayStatusSuperseded
        qgPayStatusSavedAndEmpChanged
        qgPayStatusSavedAndEmpPayFreqChanged
        qgPayStatusSavedAndPayParamChanged
        qgPayStatusOpenedandBackProcessed
    End Enum

    Public Enum qgModificationModeEnum
        qgModificationModeUpdate
        qgModificationModeInsert
    End Enum

    Public Enum qgModificationActionEnum
        qgModificationActionAddNew
        qgModificationActionDelete
        qgModificationActionSave
        qgModificationActionUndo
        qgModificationActionClose
        qgModificationActionSaveaddnew
    End Enum

    '** Added (Ref. 80490)
    Public Enum qgRTIActionAfterPayslip
        qgNoAction
        qgCreateFPSXML
        qgSubmitFPSXML
    End Enum

    Public Enum qgNICRefundFormActionEnum
        qgNICRefundFormActionShow
        qgNICRefundFormActionRecalc
    End Enum

    ''' <summary>
    ''' Starts at 1: StoredProcedure 1, View 2, Function 3.
    ''' </summary>
    Public Enum qgProcedureTypeEnum
        qgProcedureTypeStoredProcedure = 1
        qgProcedureTypeView
        qgProcedureTypeFunction
    End Enum

    Public Enum qgAreDeclarationsDue
        qgDeclarationsDue
        qgDeclarationsNotDue
    End Enum

    Public Enum qgNICMethodEnum
        qgNICMethodExact
        qgNICMethodTable
    End Enum

    ''' <summary>
    ''' Each value equals the digit in its name, 1 to 3, so no level is 0.
    ''' </summary>
    Public Enum qgGroupByLevel
        qgLevel1 = 1
        qgLevel2 = 2
        qgLevel3 = 3
    End Enum

    Public Enum qgInvoiceType
        qgInvoiceTypeInvoice
        qgInvoiceTypeProformaInvoice
        qgInvoiceTypeCreditNote
    End Enum

    Public Enum qgWorkHomeType
        qgWorkHomeTypeHome
        qgWorkHomeTypeWork
    End Enum

    ''' <summary>
    ''' Normal is 0 and is the default. SameDay is 1.
    ''' </summary>
    Public Enum qgPaymentType
        '** Added (Ref 67295)
        qgNormal
        qgSameDay
    End Enum

    Public Enum qgCosting
        qgCostingNone
        qgCostingPayandBill
        qgCostingJob
    End Enum

    Public Enum qgTransferMode
        ''' <summary>
        ''' Explicit 0 for Addition, then Deduction 1 and Pension 2.
        ''' </summary>
        qgTransferModeAddition = 0
        qgTransferModeDeduction
        qgTransferModePension
    End Enum

    Public Enum qgCompanyOptions
        CompanyOnly
        NewPagePerCompany
        AllCompanies
    End Enum

    Public Enum qgOPHZ1
        qgBureau
        qgCET
    End Enum

    Public Enum qgGenderEnum
        qgGenderMale
        qgGenderFemale
        qgGenderBoth
    End Enum

    ''' <summary>
    ''' Implicit 0 to 5, with the 2007 type added last as 5, so earlier values are unchanged.
    ''' </summary>
    Public Enum qgAEOType
        qgAEOTypeCCAEOPreApr1992
        qgAEOTypeCCAEOPostApr1992
        qgAEOTypeCTAEOPreOct1998
        qgAEOTypeCTAEOPostOct1998
        qgAEOTypeScottishArrestment
        qgAEOTypeCTAEOPostApr2007
    End Enum

    Public Enum qgAction
        qgActionMatch
        qgActionVerify
    End Enum

    ''' <summary>
    ''' Default is 0, Simplex 1, Vertical 2, Horizontal 3.
    ''' </summary>
    Public Enum qgDuplex
        qgDuplexDefault
        qgDuplexSimplex
        qgDuplexVertical
        qgDuplexHorizontal
    End Enum

    ''' <summary>
    ''' None is last, with value 12. An unset variable therefore holds P451 (0), not None.
    ''' </summary>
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
    End Enum

    Public Enum qgReportAlignment
        qgDevPrinter
        qgBureauPrinter
        qgNannyTaxPrinter
        qgOtherPrinter
        qg1112Printerforbureau
    End Enum

    ''' <summary>
    ''' Explicit start at 1, so each value is the tax month number. For example, Oct6Nov5 is 7 and
    ''' Mar6Apr5 is 12. No member is 0.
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
    ''' Implicit 0 to 4, from XMLFile through Scheduled.
    ''' </summary>
    Public Enum qgXMLFileType
        qgXMLFile
        qgXMLResponseFile
        qgXMLSent
        qgXMLPending
        qgXMLScheduled
    End Enum

End Module
