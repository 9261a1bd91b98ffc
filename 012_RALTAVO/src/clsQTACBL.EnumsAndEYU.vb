' Declares the option enums of the partial class clsQTACBL and two private helpers that move EYU
' records between clsEYU objects and ADO. Each enum has a few base members numbered in order, and
' every later member is an alias set equal to one of them, so all names resolve to a handful of
' values. AppendEYUQueryParams adds one input parameter per EYU field to a command the caller has
' already prepared. CopyRstToCollForEYU goes the other way: it reads every row of a recordset into
' a new clsEYUs, turning database nulls into fixed defaults. Both helpers pass errors up by
' raising them again with their own method name as the source.
Option Strict Off
Option Explicit On

Partial Public Class clsQTACBL


#Region "Public Enums"

  ''' <summary>
  ''' Only three distinct values exist here: qgFieldsKey = 0, qgFieldsMain = 1 and qgFieldsAll = 2.
  ''' Every alias below equals one of them. Code that compares against the three base members
  ''' therefore also handles every alias. Names that sound empty, such as qgNone, gintNone,
  ''' SelectNone and qgfNone, all equal qgFieldsAll, so passing them asks for all fields, not for
  ''' none.
  ''' </summary>
  Public Enum TorteTecFieldSelectionEnum
    qgFieldsKey = 0
    qgFieldsMain
    qgFieldsAll
    ' Other names that callers use for the members above.
    qgFullHydration = qgFieldsAll
    qgAllFields = qgFieldsAll
    qgSelectActive = qgFieldsAll
    qgSelectAll = qgFieldsAll
    qgSelectFieldAll = qgFieldsAll
    qgSelectFieldKey = qgFieldsKey
    qgFieldSelectionAll = qgFieldsAll
    qgFieldSelectionPK = qgFieldsKey
    qgFSlugGoldCode = qgFieldsMain
    TorteTecAllFields = qgFieldsAll
    All = qgFieldsAll
    Key = qgFieldsKey
    ENT_ALLFIELDS = qgFieldsAll
    qgGoldIDOnly = qgFieldsKey
    fldPrimaryAndLookupEntity = qgFieldsMain
    qgintACVEIndex = qgFieldsAll
    qgfsAllFields = qgFieldsAll
    gintAllEmployers = qgFieldsAll
    gintNone = qgFieldsAll
    FieldSelection = qgFieldsAll
    qgFieldSelectAllFields = qgFieldsAll
    qgFSNames = qgFieldsMain
    qgFieldSelectAll = qgFieldsAll
    qgFieldSelPrimaryKey = qgFieldsKey
    qggoldAll = qgFieldsAll
    qgAll = qgFieldsAll
    qgSortPrimaryKey = qgFieldsKey
    AllFields = qgFieldsAll
    TorteTecAll = qgFieldsAll
    gintTorteTecSelectAll = qgFieldsAll
    qgPartialPopulationOfObjects = qgFieldsMain
    TORTETEC_ONLY_SELECTED_FIELDS = qgFieldsMain
    qgfNone = qgFieldsAll
    qgFieldKey = qgFieldsKey
    TorteTecFieldSelectionAll = qgFieldsAll
    ReportMessageIncludeFieldIDs = qgFieldsAll
    qgFieldSelection = qgFieldsAll
    gintTorteTecSearchFields = qgFieldsAll
    qgSELECT_BY_ID = qgFieldsKey
    qgFldSelAll = qgFieldsAll
    qgSelectFieldPK = qgFieldsKey
    SortField = qgFieldsAll
    qgfColumnSortOrder = qgFieldsAll
    qgdFieldsKeyAndValues = qgFieldsAll
    ID = qgFieldsKey
    FieldsAll = qgFieldsAll
    qgFullFieldList = qgFieldsAll
    qgFieldModificationDateandTime = qgFieldsAll
    Selection_Basic = qgFieldsMain
    enmAllFields = qgFieldsAll
    BasicEntity = qgFieldsMain
    Codes = qgFieldsMain
    qgNone = qgFieldsAll
    qgfAll = qgFieldsAll
    qgEntitySelectAllFields = qgFieldsAll
    qgConstFields = qgFieldsAll
    AllRecordsInTable = qgFieldsAll
    qgfs09All = qgFieldsAll
    Custom = qgFieldsMain
    gAllFields = qgFieldsAll
    gFieldsSpecified = qgFieldsMain
    qgEnumValueField = qgFieldsAll
    qgFieldSelectionNone = qgFieldsAll
    torteTecSelectObjects = qgFieldsAll
    qgFieldSelectionTypeSpecified = qgFieldsMain
    IDandDescription = qgFieldsMain
    qgFieldSelectionEntityFields = qgFieldsAll
    qgEntsSelectAll = qgFieldsAll
    qxeRETURN_FIELDS_IDENTITY_NAME = qgFieldsKey
    qgGetSelectedFields = qgFieldsMain
    qgeFldSelAll = qgFieldsAll
    FKTypeDate = qgFieldsAll
    qgFullEntity = qgFieldsAll
    gfsComplete = qgFieldsAll
    TorteTecFields = qgFieldsAll
    ByDateTimeReceivedStamp = qgFieldsAll
    qgLngAllFields = qgFieldsAll
    QLookupCodes = qgFieldsMain
    QAll = qgFieldsAll
    cPayFrequency = qgFieldsAll
    QIndexNumeric = qgFieldsAll
    enmFieldCode = qgFieldsMain
    QBothFields = qgFieldsAll
    qgEntitySummary = qgFieldsMain
    qgFieldSelectDescription = qgFieldsMain
    qgGoldFieldExact = qgFieldsAll
    StartLetter = qgFieldsAll
    qgFieldSelectCustom = qgFieldsMain
    qgsSelectAll = qgFieldsAll
    qgFieldSelectionID = qgFieldsKey
    qgFieldsSelectKey = qgFieldsKey
    qgFieldSelectPrimaryKey = qgFieldsKey
    TorteTecSelectAllRows = qgFieldsAll
    TorteTecSpecifiedFields = qgFieldsMain
    TorteTecField = qgFieldsAll
    QG_FIELDS_ALL = qgFieldsAll
    qgFieldSelectionCurrent = qgFieldsAll
    qgSelectAllFields = qgFieldsAll
    qgfsAll = qgFieldsAll
    eFieldSelectionAll = qgFieldsAll
    qgFieldOrSearch = qgFieldsAll
    qgFldSelWithoutTextFields = qgFieldsMain
    qgField_PrimaryKey = qgFieldsKey
    qgBy_ID = qgFieldsKey
    qgintNullSelection = qgFieldsAll
    qgFieldsSpecificFields = qgFieldsMain
    CriteriaAndUseFields = qgFieldsAll
    qgFieldSelect03 = qgFieldsAll
    qgFullRecordSet = qgFieldsAll
    Most = qgFieldsMain
    Minimum = qgFieldsMain
    qgFullRecordDetailsProc = qgFieldsAll
    enmSpecificFields = qgFieldsMain
    qgFieldSelectionCodeOnly = qgFieldsMain
    TorteTecSelectAllFields = qgFieldsAll
    ConstantMode = qgFieldsAll
    NoParent = qgFieldsAll
    qgGoldFieldSelectionAllFieldsOfOneInstanceProperCollection = qgFieldsAll
    qgfsPrimaryKey = qgFieldsKey
    qgFieldSelectionFull = qgFieldsAll
    qgFieldSelectionType = qgFieldsAll
    TorteTecFullObject = qgFieldsAll
    qAllFields = qgFieldsAll
    gintALLFIELDS = qgFieldsAll
    SelectNone = qgFieldsAll
    PrimaryKey = qgFieldsKey
    qgAllRecords = qgFieldsAll
    TorteTecIncludeAllExcludeSpecifiedFields = qgFieldsAll
    FldSel_Default = qgFieldsAll
    FieldIsDescription = qgFieldsMain
    qgFieldsSelected = qgFieldsMain
    qgFieldSelectionNoDataStructures = qgFieldsMain
    GoldFieldSelect_Standard = qgFieldsAll
    [Select] = qgFieldsAll
    qgcfeAllFields = qgFieldsAll
  End Enum

  ''' <summary>
  ''' qgGenderMale = 0 and qgGenderFemale = 1. A variable of this type that is never assigned holds
  ''' 0 and so reads as male.
  ''' </summary>
  Public Enum TorteTecGenderEnum
    qgGenderMale = 0
    qgGenderFemale
  End Enum

  ''' <summary>
  ''' The values run 0 to 3 in declaration order: single, married, widowed, divorced.
  ''' </summary>
  Public Enum TorteTecMaritalStatusEnum
    qgMaritalSingle = 0
    qgMaritalMarried
    qgMaritalWidowed
    qgMaritalDivorced
  End Enum

  ''' <summary>
  ''' qgRecordLock = 0 and qgRecordUnlock = 1. Every alias maps to one of these two, so a value can
  ''' only mean lock or unlock.
  ''' </summary>
  Public Enum TorteTecRecLockEnum
    qgRecordLock = 0
    qgRecordUnlock
    ' Other names that callers use for the members above.
    qgRecUnLock = qgRecordUnlock
    qgRecLockUnlock = qgRecordUnlock
    RecUnlock = qgRecordUnlock
    qgUnLockCompany = qgRecordUnlock
    qgLockRecord = qgRecordLock
    qgRecLockRelease = qgRecordUnlock
    Locked = qgRecordLock
    UnLock = qgRecordUnlock
    qgReleaseLock = qgRecordUnlock
    qgRecLockEnumUnlock = qgRecordUnlock
    qgLockCompany = qgRecordLock
    qgreLock = qgRecordLock
    qgreUnlock = qgRecordUnlock
    qgUnlockRecordForCurrentUser = qgRecordUnlock
    qgRecLockLock = qgRecordLock
    qgLockToLock = qgRecordLock
    qgRecLockRequest = qgRecordLock
    TORTETEC_UNLOCK = qgRecordUnlock
    TorteTecRecLockUnlock = qgRecordUnlock
    Unlocked = qgRecordUnlock
    RecLock = qgRecordLock
    LockOff = qgRecordUnlock
    TorteTecLock = qgRecordLock
    qgLock = qgRecordLock
    TorteTecRecLockLock = qgRecordLock
    qgRecLock = qgRecordLock
    RECORD_LOCK = qgRecordLock
    qgRecLockModeUnlockRecord = qgRecordUnlock
  End Enum

  ''' <summary>
  ''' qgSearchComparisonNone is -1 and sits below the numbered members. StartsWith is 0, Equals is
  ''' 1, Contains is 2 and EndsWith is 3. A variable of this type that is never assigned is 0, which
  ''' means StartsWith, not None. The member None here is separate from the None members of other
  ''' enums, because VB scopes each member name to its enum.
  ''' </summary>
  Public Enum TorteTecSearchComparison
    qgSearchComparisonNone = -1
    qgSearchComparisonStartsWith = 0
    qgSearchComparisonEquals
    qgSearchComparisonContains
    qgSearchComparisonEndsWith
    ' Other names that callers use for the members above.
    qgscContains = qgSearchComparisonContains
    qgSearchContains = qgSearchComparisonContains
    qgComparisonNone = qgSearchComparisonNone
    qgsNoComparison = qgSearchComparisonNone
    qgSearchComparisonDefault = qgSearchComparisonNone
    qgscNotSet = qgSearchComparisonNone
    qgEqualTo = qgSearchComparisonEquals
    qgcNone = qgSearchComparisonNone
    qgNoComparison = qgSearchComparisonNone
    qsEquals = qgSearchComparisonEquals
    qsContains = qgSearchComparisonContains
    NoComparison = qgSearchComparisonNone
    None = qgSearchComparisonNone
  End Enum

  ''' <summary>
  ''' qgSearchFieldNone is -1. The real fields count up from Surname = 0 to CRN = 12; for example
  ''' TaxCode = 2, StaffNo = 5 and CompanyName = 10. An unassigned variable holds 0 and therefore
  ''' means Surname.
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
  ''' Numbering starts at 1: StaffNumber = 1, StaffName = 2, TaxPeriodPlusStaffNumber = 3 and
  ''' TaxPeriodPlusStaffName = 4. No member equals 0, so a variable of this type left at its default
  ''' matches none of them.
  ''' </summary>
  Public Enum TorteTecSortEmployeeField
    qgSortStaffNumber = 1
    qgSortStaffName
    qgSortTaxPeriodPlusStaffNumber
    qgSortTaxPeriodPlusStaffName
    ' Other names that callers use for the members above.
    qgsSDCode = qgSortStaffNumber
    qgEmployeeSurname = qgSortStaffName
    qgSortByStaffNumber = qgSortStaffNumber
    qgEmpStaffNo = qgSortStaffNumber
    Surname = qgSortStaffName
    qgsSurname = qgSortStaffName
    StaffName = qgSortStaffName
    qgSortEmployeeFieldStaffNumber = qgSortStaffNumber
    qgSortEmployeeFieldSurname = qgSortStaffName
    qgSortEmployeeFieldCurrentTaxPeriodStaffNo = qgSortTaxPeriodPlusStaffNumber
    qgSortEmployeeFieldCurrentTaxPeriodSurname = qgSortTaxPeriodPlusStaffName
    qgsefStaffNumber = qgSortStaffNumber
    qgsefStaffName = qgSortStaffName
    qgsefCurrentTaxPeriodAndStaffNumber = qgSortTaxPeriodPlusStaffNumber
    qgsefCurrentTaxPeriodAndStaffName = qgSortTaxPeriodPlusStaffName
    qgSortByName = qgSortStaffName
    qgSortEmpName = qgSortStaffName
    TorteTecSortEmployeeClientRefAsCCY = qgSortStaffNumber
    SortByEmployeeNumber = qgSortStaffNumber
    SortByName = qgSortStaffName
    SortByCurrentPAYERefNumber = qgSortTaxPeriodPlusStaffNumber
    SortByCurrentPAYERefName = qgSortTaxPeriodPlusStaffName
    qgEmployeeStaffNumber = qgSortStaffNumber
    qgEmployeeStaffName = qgSortStaffName
    qgEmployeeCurrentTaxPeriodStaffNumber = qgSortTaxPeriodPlusStaffNumber
    qgEmployeeCurrentTaxPeriodStaffName = qgSortTaxPeriodPlusStaffName
    qgSortTaxPeriodStaffNumber = qgSortTaxPeriodPlusStaffNumber
    qgSortTaxPeriodStaffName = qgSortTaxPeriodPlusStaffName
    PayrollNUmber = qgSortStaffNumber
    qgSortEmployeeByStaffNo = qgSortStaffNumber
    qgSortEmployeeByStaffName = qgSortStaffName
    qgSortEmployeeByCurrentTaxPeriodStaffNo = qgSortTaxPeriodPlusStaffNumber
    qgSortEmployeeByCurrentTaxPeriodStaffName = qgSortTaxPeriodPlusStaffName
    qsSortEmployeeStaffNumberField = qgSortStaffNumber
    qgEmployeeAlpha = qgSortStaffName
    qsEmployeeName = qgSortStaffName
    sfPKEmployee = qgSortStaffNumber
    qgsEmployeeStaffNo = qgSortStaffNumber
    qgsCurrentTaxPeriodAndStaff = qgSortTaxPeriodPlusStaffNumber
    qgsCurrentTaxPeriodAndName = qgSortTaxPeriodPlusStaffName
    qgEmployeeStaffCode = qgSortStaffNumber
    qgEmployeeTIMECurrentTaxPeriod = qgSortTaxPeriodPlusStaffNumber
    qgEmployeeTimeCurrentTaxPeriodStaff = qgSortTaxPeriodPlusStaffNumber
    qgSortByStaffName = qgSortStaffName
    qgSortByPayrollAndThenStaffNumber = qgSortTaxPeriodPlusStaffNumber
    qgSortByPayrollAndThenStaffName = qgSortTaxPeriodPlusStaffName
    StaffNumber = qgSortStaffNumber
    P45NewStartSNumber = qgSortStaffNumber
    P45NewStartSName = qgSortStaffName
    qgSortEmployeeSurname = qgSortStaffName
    SortEmployeeID = qgSortStaffNumber
  End Enum

  ''' <summary>
  ''' qgAscending = 0 and qgDescending = 1. Every "none" or "unsorted" alias equals qgAscending, so
  ''' a value cannot distinguish "no order requested" from ascending. Only
  ''' tortetecSortOrderDescending maps to descending.
  ''' </summary>
  Public Enum TorteTecSortOrderEnum
    qgAscending = 0
    qgDescending
    ' Other names that callers use for the members above.
    SortOrder_None = qgAscending
    qgSortOrderNone = qgAscending
    TorteTecSortNone = qgAscending
    gintNone = qgAscending
    None = qgAscending
    enmNoOrder = qgAscending
    qgSortNone = qgAscending
    TorteTecUnSorted = qgAscending
    qgsoNone = qgAscending
    Unsorted = qgAscending
    qgNoSort = qgAscending
    qgGoldSortOrderUnknown = qgAscending
    qgNoSortOrder = qgAscending
    qgConUnsorted = qgAscending
    cNone = qgAscending
    qgNone = qgAscending
    QNoSort = qgAscending
    qgsDeclarationOrder = qgAscending
    QG_SORT_NONE = qgAscending
    eSortOrderNone = qgAscending
    NoSortOrder = qgAscending
    qgSortOrderAscending = qgAscending
    qgSortAscending = qgAscending
    TorteTecSortOrderAscending = qgAscending
    qgSortOrderAsc = qgAscending
    TorteTecSortAscending = qgAscending
    Ascending = qgAscending
    gAscending = qgAscending
    TorteTec_Ascending = qgAscending
    TORTETEC_SORT_ASCENDING = qgAscending
    qxeSORT_ORDER_ASCENDING = qgAscending
    qgGoldSortOrderAscending = qgAscending
    qgSortAsc = qgAscending
    tortetecSortOrderDescending = qgDescending
  End Enum

  ''' <summary>
  ''' Eight members, numbered 0 to 7 in declaration order, with no aliases.
  ''' </summary>
  Public Enum qgFBIType
    qgFBIP451 = 0
    qgFBIP453
    qgFBIP46
    qgFBIWNU
    qgFBIFullandComplete
    qgFBIP38A
    qgFBIP14Part
    qgFBIP35Part
  End Enum

  ''' <summary>
  ''' The aliases follow position, not meaning. For example, qgP46SelectBasicPreviousYear equals
  ''' qgP46ExPat (1) and qgP46SelectEnteredDate equals qgP46Pension (2).
  ''' </summary>
  Public Enum qgP46SelectOptions
    qgP46 = 0
    qgP46ExPat
    qgP46Pension
    ' Other names that callers use for the members above.
    qgP46SelectBasicCurrentYear = qgP46
    qgP46SelectBasicPreviousYear = qgP46ExPat
    qgP46SelectEnteredDate = qgP46Pension
  End Enum

  ''' <summary>
  ''' Numbered 0 to 2. The aliases are positional too: qgEmployeesForPension equals qgNoCIS (2) and
  ''' qgEmployeeSelectWithEOYOption equals qgStaffNo (1).
  ''' </summary>
  Public Enum qgEmployeesForCompanySelectOptions
    qgSurnameAndOrForenames = 0
    qgStaffNo
    qgNoCIS
    ' Other names that callers use for the members above.
    qgEmployeesForCompanySelectAll = qgSurnameAndOrForenames
    qgEmployeesForPension = qgNoCIS
    qgEmployeeSelectWithEOYOption = qgStaffNo
  End Enum

  ''' <summary>
  ''' qgDisplayLevelNone = 0, and the levels Division, Department and Location follow as 1 to 3. The
  ''' "all", "show all" and "company" aliases all equal 0, so they carry the same value as None.
  ''' </summary>
  Public Enum qgDisplayLevelsEnum
    qgDisplayLevelNone = 0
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

#End Region

  ''' <summary>
  ''' Appends nineteen input parameters to the command passed by reference, taking each value from
  ''' the EYU object. The command text is not set here. Its placeholders must follow the order
  ''' appended below, because the parameters are added one after another in this sequence. Append
  ''' adds to whatever parameters the command already holds, so calling this twice on one command
  ''' gives a list twice as long. The function returns True on success. On failure it raises an
  ''' error rather than returning False.
  ''' </summary>
  Private Function AppendEYUQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                        vobjEYU As clsEYU) As Boolean

    On Error GoTo AppendEYUQueryParams_Error

    With rcmdTorteTec

      ' The three key fields go first as integers. The amount fields after them are all passed as
      ' doubles.
      .Parameters.Append(.CreateParameter("lngFKEmployee:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.FKEmployee))
      .Parameters.Append(.CreateParameter("lngFKLUTaxYear:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.FKLUTaxYear))
      .Parameters.Append(.CreateParameter("lngFKRTILog:", _
                                          ADODB.DataTypeEnum.adInteger, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.FKRTILog))
      .Parameters.Append(.CreateParameter("dblTaxableGross:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.TaxableGross))
      .Parameters.Append(.CreateParameter("dblTaxPaid:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.TaxPaid))
      .Parameters.Append(.CreateParameter("dblStudentLoan:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.StudentLoan))
      .Parameters.Append(.CreateParameter("dblSSP:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.SSP))
      .Parameters.Append(.CreateParameter("dblSMP:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.SMP))
      .Parameters.Append(.CreateParameter("dblSAP:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.SAP))
      .Parameters.Append(.CreateParameter("dblOSPP:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.OSPP))
      .Parameters.Append(.CreateParameter("dblASPP:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.ASPP))

      ' The tax code is the one value that is substituted before use. A Nothing tax code is
      ' replaced on the caller's object itself, so that object keeps "" after this call.
      If vobjEYU.TaxCode Is Nothing Then vobjEYU.TaxCode = ""

      ' This is the only sized parameter, declared as a variable-length string of at most 8
      ' characters.
      .Parameters.Append(.CreateParameter("strTaxCode:", _
                                          ADODB.DataTypeEnum.adVarChar, _
                                          ADODB.ParameterDirectionEnum.adParamInput, 8, _
                                          vobjEYU.TaxCode))
      .Parameters.Append(.CreateParameter("dblTriv1:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.Triv1))
      .Parameters.Append(.CreateParameter("dblTriv2:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.Triv2))
      .Parameters.Append(.CreateParameter("dblTriv3:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.Triv3))
      .Parameters.Append(.CreateParameter("dblSPP:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.SPP))
      .Parameters.Append(.CreateParameter("dblShPP:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.ShPP))
      .Parameters.Append(.CreateParameter("dblEePenContsPaidUnderNPA:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.EePenContsPaidUnderNPA))
      .Parameters.Append(.CreateParameter("dblEePenContsNotPaidUnderNPA:", _
                                          ADODB.DataTypeEnum.adDouble, _
                                          ADODB.ParameterDirectionEnum.adParamInput, , _
                                          vobjEYU.EePenContsNotPaidUnderNPA))

    End With

    ' This line is reached only when every Append has succeeded.
    AppendEYUQueryParams = True

    Exit Function

AppendEYUQueryParams_Error:

    With Err
      ' The source is rewritten only when it still names this assembly, checked with a
      ' case-sensitive match. A source set by a deeper component is passed up unchanged.
      If .Source = My.Application.Info.AssemblyName Then .Source = "clsQTACBL.AppendEYUQueryParams"
      .Raise(Number:=.Number, Source:=.Source, Description:=.Description)
    End With

  End Function

  ''' <summary>
  ''' Builds a fresh clsEYUs from every row of the recordset and always hands it back through rcol,
  ''' even when it is empty. It returns True when at least one row was read. It returns False when
  ''' the recordset is at BOF, which is the case for a freshly opened recordset with no rows. Null
  ''' key columns become -1, null amounts become 0 and a null tax code becomes "".
  ''' </summary>
  Private Function CopyRstToCollForEYU(ByRef rst As ADODB.Recordset, _
                                       ByRef rcol As clsEYUs) As Boolean

    On Error GoTo CopyRstToCollForEYU_Error

    Dim blnResult As Boolean
    Dim colEYU As clsEYUs
    Dim objEYU As clsEYU

    colEYU = New clsEYUs
    objEYU = New clsEYU

    With rst

      If .BOF = True Then

        blnResult = False

      Else

        ' Rewinds to the first row so that rows the caller has already moved past are still
        ' copied.
        .MoveFirst()

        Do While .EOF = False

          ' Each row gets a new item from the collection's Add, and its fields are filled through
          ' the reference Add returns.
          objEYU = colEYU.Add()

          ' Nulls in the four key columns (lngPKEYU, lngFKEmployee, lngFKLUTaxYear, lngFKRTILog)
          ' become -1. For example, a row whose lngFKRTILog is null gives FKRTILog = -1, while the
          ' amount columns below fall back to 0.
          If IsDBNull(.Fields("lngPKEYU").Value) = True Then
            objEYU.PKEYU = -1
          Else
            objEYU.PKEYU = .Fields("lngPKEYU").Value
          End If

          If IsDBNull(.Fields("lngFKEmployee").Value) = True Then
            objEYU.FKEmployee = -1
          Else
            objEYU.FKEmployee = .Fields("lngFKEmployee").Value
          End If

          If IsDBNull(.Fields("lngFKLUTaxYear").Value) = True Then
            objEYU.FKLUTaxYear = -1
          Else
            objEYU.FKLUTaxYear = .Fields("lngFKLUTaxYear").Value
          End If

          If IsDBNull(.Fields("lngFKRTILog").Value) = True Then
            objEYU.FKRTILog = -1
          Else
            objEYU.FKRTILog = .Fields("lngFKRTILog").Value
          End If

          If IsDBNull(.Fields("dblTaxableGross").Value) = True Then
            objEYU.TaxableGross = 0#
          Else
            objEYU.TaxableGross = .Fields("dblTaxableGross").Value
          End If

          If IsDBNull(.Fields("dblTaxPaid").Value) = True Then
            objEYU.TaxPaid = 0#
          Else
            objEYU.TaxPaid = .Fields("dblTaxPaid").Value
          End If

          If IsDBNull(.Fields("dblStudentLoan").Value) = True Then
            objEYU.StudentLoan = 0#
          Else
            objEYU.StudentLoan = .Fields("dblStudentLoan").Value
          End If

          If IsDBNull(.Fields("dblSSP").Value) = True Then
            objEYU.SSP = 0#
          Else
            objEYU.SSP = .Fields("dblSSP").Value
          End If

          If IsDBNull(.Fields("dblSMP").Value) = True Then
            objEYU.SMP = 0#
          Else
            objEYU.SMP = .Fields("dblSMP").Value
          End If

          If IsDBNull(.Fields("dblSAP").Value) = True Then
            objEYU.SAP = 0#
          Else
            objEYU.SAP = .Fields("dblSAP").Value
          End If

          If IsDBNull(.Fields("dblOSPP").Value) = True Then
            objEYU.OSPP = 0#
          Else
            objEYU.OSPP = .Fields("dblOSPP").Value
          End If

          If IsDBNull(.Fields("dblASPP").Value) = True Then
            objEYU.ASPP = 0#
          Else
            objEYU.ASPP = .Fields("dblASPP").Value
          End If

          If IsDBNull(.Fields("strTaxCode").Value) = True Then
            objEYU.TaxCode = ""
          Else
            objEYU.TaxCode = .Fields("strTaxCode").Value
          End If

          If IsDBNull(.Fields("dblTriv1").Value) = True Then
            objEYU.Triv1 = 0#
          Else
            objEYU.Triv1 = .Fields("dblTriv1").Value
          End If

          If IsDBNull(.Fields("dblTriv2").Value) = True Then
            objEYU.Triv2 = 0#
          Else
            objEYU.Triv2 = .Fields("dblTriv2").Value
          End If

          If IsDBNull(.Fields("dblTriv3").Value) = True Then
            objEYU.Triv3 = 0#
          Else
            objEYU.Triv3 = .Fields("dblTriv3").Value
          End If

          If IsDBNull(.Fields("dblSPP").Value) = True Then
            objEYU.SPP = 0#
          Else
            objEYU.SPP = .Fields("dblSPP").Value
          End If

          If IsDBNull(.Fields("dblShPP").Value) = True Then
            objEYU.ShPP = 0#
          Else
            objEYU.ShPP = .Fields("dblShPP").Value
          End If

          If IsDBNull(.Fields("dblEePenContsPaidUnderNPA").Value) = True Then
            objEYU.EePenContsPaidUnderNPA = 0#
          Else
            objEYU.EePenContsPaidUnderNPA = .Fields("dblEePenContsPaidUnderNPA").Value
          End If

          If IsDBNull(.Fields("dblEePenContsNotPaidUnderNPA").Value) = True Then
            objEYU.EePenContsNotPaidUnderNPA = 0#
          Else
            objEYU.EePenContsNotPaidUnderNPA = .Fields("dblEePenContsNotPaidUnderNPA").Value
          End If

          ' Without this step the loop would never reach EOF.
          .MoveNext()

        Loop

        objEYU = Nothing

        blnResult = True

      End If

    End With

    ' rcol is replaced on both paths. On an empty recordset the caller receives a new, empty
    ' collection, not its previous one.
    rcol = colEYU

    objEYU = Nothing
    colEYU = Nothing

    CopyRstToCollForEYU = blnResult

    Exit Function

CopyRstToCollForEYU_Error:

    With Err
      ' Errors with this number resume at the next statement instead of stopping the copy, so the
      ' remaining rows and fields are still read.
      If .Number = 3265 Then 'item not found in collection
        Resume Next
      End If
      ' Unlike the parameter helper, this handler compares the source with the application title
      ' and ignores case.
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "clsQTACBL.CopyRstToCollForEYU"
      End If
      .Raise(Number:=.Number, Source:=.Source, Description:=.Description)
    End With

  End Function

End Class
