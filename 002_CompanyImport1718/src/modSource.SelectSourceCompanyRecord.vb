' Turns one company from the source payroll data into the destination objects the import needs:
' the company, its bank lookup and bank account, and its pay-period rows. The global source type
' picks the input. The generic path copies fields from the source company object passed in, while
' the TorteTec path reads one record by number from the company file. Both paths resolve
' foreign-key indexes through lookup routines, then build period rows from a month date calculator
' and the period weeks loaded by SelectTargetPeriodWeekRecordsForCurrentTaxYear. Errors are
' re-raised to the caller after any open file is closed.
Imports Microsoft.VisualBasic.Compatibility
Imports VELRERIX

Partial Module modSource


    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Public Function SelectSourceCompanyRecord(ByVal vlngCompanyNumber As Integer, ByVal vcolLUPayFrequencys As clsLUPayFrequencys, ByVal vcolLUBACSFileFormats As clsLUBACSFileFormats, ByVal vblnSecurityPayslips As Boolean, ByRef robjCompany As clsCompany, ByRef robjBankAccount As clsBankAccount, ByRef robjLUBank As clsLUBank, ByRef rcolCompanyMonths As clsCompanyMonths, ByRef rcolCompanyWeeks As clsCompanyWeeks, ByRef rcolCompanyTwoWeeks As clsCompanyTwoWeeks, ByRef rcolCompanyFourWeeks As clsCompanyFourWeeks, ByRef rstrSCONCOMP As String, ByRef rstrSCONCOSR As String, ByVal vobjSourceCompany As clsSourceCompany, ByRef rstrTaxDistName As String, ByRef rstrTaxDistrict As String) As Boolean
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        ' Select the specified company record from the source system company control file
        '-----------------------------------------------------------------------------------------------------------------------------------------------

        Const THIS_PROC As String = "SelectSourceCompanyRecord"

        Dim lngLUPayFrequencyIndex As Integer
        Dim lngLUBACSFileFormatIndex As Integer
        Dim lngReportIndex As Integer
        Dim lngTaxDistrictIndex As Integer
        Dim lngMonth As Integer
        Dim dtePayDate As Date
        Dim dteMonthEnd As Date
        Dim dteMonthStart As Date
        Dim lngWeek As Integer
        Dim lngSourceFINO As Integer
        Dim lngFileNumber As Integer
        Dim lngSectionIndex As Integer
        Dim objPeriodWeeks As clsPeriodWeeks
        ' Created here, but the two-week loop replaces it with each row it adds, so after the loop
        ' it holds the week 52 row that the closing two-week row is built from; the four-week
        ' object below works the same way.
        Dim objCompanyTwoWeek As New clsCompanyTwoWeek
        Dim objCompanyTwoWeekFinal As clsCompanyTwoWeek
        Dim objCompanyWeek As clsCompanyWeek
        Dim objCompanyFourWeek As New clsCompanyFourWeek
        Dim objCompanyFourWeekFinal As clsCompanyFourWeek
        Dim objCompanyMonth As clsCompanyMonth
        Dim strPayDate As String
        ' Buffer for one record of the company file. Its length also sets the record length used
        ' when the file is opened, so its structure has to match the file's record layout.
        Dim objQGOLDCORecord As QGOLDCO
        Dim objSections As clsSections
        Dim objTaxDistricts As clsTaxDistricts
        Dim objReports As clsReports
        Dim objAEGroups As clsAEGroups
        Dim objPaymentSources As clsPaymentSources

        objQGOLDCORecord = New QGOLDCO
        objSections = New clsSections
        objTaxDistricts = New clsTaxDistricts
        objReports = New clsReports
        objAEGroups = New clsAEGroups
        objPaymentSources = New clsPaymentSources

        ' Errors from here on go to ErrHand; the six objects created above are outside that
        ' handler.
        On Error GoTo ErrHand

        ' Each ByRef output is created only when the caller passes Nothing, so a caller can
        ' instead pass existing objects to have them filled in place.
        If robjCompany Is Nothing Then
            robjCompany = New clsCompany
        End If

        If robjBankAccount Is Nothing Then
            robjBankAccount = New clsBankAccount
        End If

        If robjLUBank Is Nothing Then
            robjLUBank = New clsLUBank
        End If

        ' No collection is cleared, so the rows added below are appended after any rows the
        ' caller's collection already holds.
        If rcolCompanyMonths Is Nothing Then
            rcolCompanyMonths = New clsCompanyMonths
        End If

        If rcolCompanyWeeks Is Nothing Then
            rcolCompanyWeeks = New clsCompanyWeeks
        End If

        If rcolCompanyTwoWeeks Is Nothing Then
            rcolCompanyTwoWeeks = New clsCompanyTwoWeeks
        End If

        If rcolCompanyFourWeeks Is Nothing Then
            rcolCompanyFourWeeks = New clsCompanyFourWeeks
        End If

        ' Only the generic and TorteTec source types fill anything. Any other type leaves the
        ' outputs as they were on entry, or as the empty objects created above.
        Select Case gobjGlobalData.SourceAppType

            ' Generic source: every company value comes from vobjSourceCompany, and this path does
            ' not read the company file.
            Case qgSourceAppTypeEnum.qgSourceGeneric

                ' Identify the LU_PayFrequency record for the Company record
                Call IdentifyLUPayFrequencyRecord(vobjSourceCompany.PayFrequency, vcolLUPayFrequencys, lngLUPayFrequencyIndex)

                ' Identify the LU_BACSFileFormat record for the Company record
                lngSourceFINO = 0
                ' The source file number passed to the BACS format lookup is fixed at 0 here, so
                ' the chosen format does not depend on the source company.
                Call IdentifyLUBACSFileFormatRecord(lngSourceFINO, vcolLUBACSFileFormats, lngLUBACSFileFormatIndex)

                ' Identify the Section record for the Company record
                Dim strSection As String = vobjSourceCompany.Section
                ' A blank section is looked up as "(None)", the same key the TorteTec path always
                ' uses, so companies without a section resolve to that one section record.
                If strSection = vbNullString Then
                    strSection = "(None)"
                End If

                ' The section list is loaded fresh on every call and then searched by
                ' IdentifySectionRecord, which returns the matching index through lngSectionIndex.
                Call SelectSectionRecords(objSections)
                Call IdentifySectionRecord(strSection, objSections, lngSectionIndex)

                ' The raw tax district values are handed back to the caller. Only this path
                ' assigns these two outputs, and only the TorteTec path assigns the SCON outputs.
                rstrTaxDistName = vobjSourceCompany.TaxDistName
                rstrTaxDistrict = vobjSourceCompany.TaxDistrict

                ' Create the Company object
                ' -----------------------
                With robjCompany
                    ' The bank account and contact keys are set to -1 rather than to a resolved
                    ' index, unlike the pay frequency and BACS format keys beside them.
                    .FKBankAccount = -1
                    .FKLUPayFrequency = lngLUPayFrequencyIndex
                    .FKLUBACSFileFormat = lngLUBACSFileFormatIndex
                    .FKContact = -1

                    ' Reports are loaded before the payslip type is examined, because every branch
                    ' of the Select below searches this list for its report or group constant.
                    Call SelectReportRecords(objReports)
                    ' Several payslip types resolve to the same target. The custom, customer and
                    ' security formats all use the complete payslip group, and the anonymous
                    ' format uses the same report as the fallback below.
                    Select Case vobjSourceCompany.PayslipType
                        Case XFER_PAYSLIP_FORMAT_CUSTOM
                            Call IdentifyReportRecord(COMPLETE_PAYSLIP_GROUP, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_REDUCED
                            Call IdentifyReportRecord(REDUCED_PAYSLIP_GROUP, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_ALL
                            Call IdentifyReportRecord(MERIDIAN_GROUP, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_CUSTOMER
                            Call IdentifyReportRecord(COMPLETE_PAYSLIP_GROUP, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_SECURITY
                            Call IdentifyReportRecord(COMPLETE_PAYSLIP_GROUP, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_ANONYMOUS
                            Call IdentifyReportRecord(ATHENS_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_ATHENSNMW
                            Call IdentifyReportRecord(ATHENS_NMW_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_OTHER
                            Call IdentifyReportRecord(PROSCENIUM_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_MERIDIAN
                            Call IdentifyReportRecord(MERIDIAN_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_DEEPSEA
                            Call IdentifyReportRecord(DEEP_SEA_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_DEEPSEA_W
                            Call IdentifyReportRecord(VELA_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_CUSTOMER_BRAREVAN
                            Call IdentifyReportRecord(BRAREVAN_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_MERIDIAN_EXTRA
                            Call IdentifyReportRecord(MERIDIAN_EXTRA_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_MILLER
                            Call IdentifyReportRecord(MILAVEL_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_PELLETOR
                            Call IdentifyReportRecord(PELLETOR_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_CYRONIX
                            Call IdentifyReportRecord(ZALLETRA_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_CALDABEX
                            Call IdentifyReportRecord(CALDABEX_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_CWM
                            Call IdentifyReportRecord(CWM_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_LBC
                            Call IdentifyReportRecord(LBC_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_JALNOLIX
                            Call IdentifyReportRecord(JALNOLIX_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_FMRDO
                            Call IdentifyReportRecord(FMRDO_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_INDIGO
                            Call IdentifyReportRecord(INDIGO_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_NLS
                            Call IdentifyReportRecord(NLS_REPORT, objReports, lngReportIndex)
                        Case XFER_PAYSLIP_FORMAT_NLS_CUST
                            Call IdentifyReportRecord(NLS_CUST_REPORT, objReports, lngReportIndex)
                        ' Any payslip type not listed, including an empty or unknown one, gets the
                        ' same report as the anonymous format instead of raising an error.
                        Case Else
                            Call IdentifyReportRecord(ATHENS_REPORT, objReports, lngReportIndex)
                    End Select
                    ' The index returned by whichever lookup ran is stored without further checks.
                    .FKPayslipReport = lngReportIndex

                    .FKSection = lngSectionIndex

                    ' The GL code layout gives a length and position only to the event segment (10
                    ' and 0). The company, division, department and location segments all get -1
                    ' for both.
                    .GLCode = vbNullString
                    .GLCodeCompanyLength = -1
                    .GLCodeDivisionLength = -1
                    .GLCodeDepartmentLength = -1
                    .GLCodeLocationLength = -1
                    .GLCodeEventLength = 10
                    .GLCodeCompanyPosition = -1
                    .GLCodeDivisionPosition = -1
                    .GLCodeDepartmentPosition = -1
                    .GLCodeLocationPosition = -1
                    .GLCodeEventPosition = 0

                    .VPCompanyRef = vbNullString

                    .CompanyName = vobjSourceCompany.CompanyName
                    .Address1 = vobjSourceCompany.Address1
                    .Address2 = vobjSourceCompany.Address2
                    .Address3 = vobjSourceCompany.Address3
                    ' Only Address4 and the postcode are trimmed on this path; the other text
                    ' fields are copied exactly as the source object holds them.
                    .Address4 = Trim$(vobjSourceCompany.Address4)
                    .Postcode = Trim$(vobjSourceCompany.PostCode)
                    .Country = vobjSourceCompany.Country
                    .PhoneNumber = vobjSourceCompany.PhoneNumber

                    .TaxRef = vobjSourceCompany.TaxRef

                    ' The building society roll number feeds the company's AutoPay reference here,
                    ' and is also copied to the bank account's own BSocRollNo further down.
                    .AutoPayRef = vobjSourceCompany.BSocRollNo
                    .AutoPayAcNo = vbNullString

                    .ECON = vbNullString
                    .ECONSuffix = vbNullString
                    .COTAXUTR = vbNullString
                    .SAUTR = vbNullString

                    ' Likewise, the autopay number is stored on both the company and the bank
                    ' account.
                    .AutoPayCustomerNumber = vobjSourceCompany.BOBSAutopayNo

                    .Department = True
                    .Division = True
                    .Location = True

                    .ViewByDepartment = VIEWBY_GL_SUBJECTIVE
                    .ViewByDivision = VIEWBY_GL_SUBJECTIVE
                    .ViewByLocation = VIEWBY_GL_SUBJECTIVE

                    .NICMethod = vobjSourceCompany.NICMethod
                    .CalculationType = vobjSourceCompany.CalculationType

                    .SERelief = False

                    .ForenamesOnPayslip = False
                    .DisplayForenames = False
                    .ShowPayMethod = False
                    .PrintZeroNetPay = False
                    .EOYPermit = vbNullString
                    ' Rounding, holiday percentage and gross pay limit start at zero here, whereas
                    ' the TorteTec path takes rounding from its record.
                    .Rounding = 0.0#

                    .PayifNoHours = True
                    .HolidayGPPer = 0.0#
                    .GrossPayLimit = 0.0#

                    .TreeViewDisplayOrder = -1

                    ' Staff number length is fixed at 14 for generic sources; the TorteTec path
                    ' copies it from the source record instead.
                    .StaffNoLength = 14

                    ' The same two global flags also decide the parallel run settings further
                    ' down, so on this path these properties always change together.
                    If gobjGlobalData.ClientCodeMode Or gobjGlobalData.SearchAllCompaniesForEmployee Then
                        .PayPeriodsAccepted = True
                    Else
                        .PayPeriodsAccepted = False
                    End If

                    .Closed = False
                    .Locked = False
                    ' The 1/1/1800 literal is used for every date in this method that is not given
                    ' a real value: the locked, modification, cessation, go-live and DB end dates.
                    .LockedDate = #1/1/1800#
                    .LockedBy = vbNullString

                    .TaxCodesUplifted = False
                    ' The security payslip flag comes from the caller's Boolean argument and is
                    ' applied the same way on both source paths.
                    .PrintSecurityPayslipBoxes = vblnSecurityPayslips

                    .SortByStaffNumber = False
                    .SortByStaffName = True
                    .SortByCurrentTaxPeriod = False
                    .IncludeLeavers = True
                    .AlwaysExpandDisplayTree = True

                    .MigrationToNextTaxYear = 0
                    .ShowBACSHeader = True
                    .SchemeType = 0
                    ' The creation date takes the moment of import, including the time, while the
                    ' modification date stays at the 1800 literal.
                    .CreationDate = Now()
                    .ModificationDate = #1/1/1800#
                    .BACSDefaultPath = vbNullString

                    .PrintSalutation = False
                    .SuppressTitles = False
                    .ShowAddressOnPayrollLabels = False

                    .CessationDate = #1/1/1800#
                    .ClientNumber = vobjSourceCompany.ClientNumber
                    .EmailAddress = vobjSourceCompany.EmailAddress
                    .AccountOffice = vobjSourceCompany.AccountOffice
                    .AccountOfficeRef = vobjSourceCompany.AccountOfficeRef
                    .EmailPassword = vobjSourceCompany.EmailPassword

                    .UserDefinedLabel1 = vobjSourceCompany.UserDefinedLabel1
                    .UserDefinedLabel2 = vobjSourceCompany.UserDefinedLabel2
                    .UserDefinedLabel3 = vobjSourceCompany.UserDefinedLabel3
                    .UserDefinedLabel4 = vobjSourceCompany.UserDefinedLabel4
                    .UserDefinedLabel5 = vobjSourceCompany.UserDefinedLabel5

                    .AllowTalmevikToAssessWorkers = vobjSourceCompany.AllowQtacAssessWorkers
                    .PostponeAssessonStaging = vobjSourceCompany.PostponeAssessonStaging
                    ' Each postponement value is converted together with the pay frequency it
                    ' belongs to, so the same source number can map to different indexes for
                    ' weekly, two-weekly, four-weekly and monthly periods. The same pattern
                    ' repeats for the new-employee and EJ postponements.
                    .WeeklyPostponement = ConvertPayPeriodToPostponementIndex(vobjSourceCompany.WeeklyPostponement, gstr_LU_PAY_FREQUENCY_WEEKLY)
                    .TwoWeeklyPostponement = ConvertPayPeriodToPostponementIndex(vobjSourceCompany.TwoWeeklyPostponement, gstr_LU_PAY_FREQUENCY_2_WEEKLY)
                    .FourWeeklyPostponement = ConvertPayPeriodToPostponementIndex(vobjSourceCompany.FourWeeklyPostponement, gstr_LU_PAY_FREQUENCY_4_WEEKLY)
                    .MonthlyPostponement = ConvertPayPeriodToPostponementIndex(vobjSourceCompany.MonthlyPostponement, gstr_LU_PAY_FREQUENCY_MONTHLY)
                    .DefineOwnPostponementOnStaging = vobjSourceCompany.DefineOwnPostponementOnStaging
                    .DelayAssessmentDate = vobjSourceCompany.DelayAssessmentDate
                    .PostponeNewEmployees = vobjSourceCompany.PostponeNewEmployees
                    .WeeklyPostponementNewEmp = ConvertPayPeriodToPostponementIndex(vobjSourceCompany.WeeklyPostponementNewEmp, gstr_LU_PAY_FREQUENCY_WEEKLY)
                    .TwoWeeklyPostponementNewEmp = ConvertPayPeriodToPostponementIndex(vobjSourceCompany.TwoWeeklyPostponementNewEmp, gstr_LU_PAY_FREQUENCY_2_WEEKLY)
                    .FourWeeklyPostponementNewEmp = ConvertPayPeriodToPostponementIndex(vobjSourceCompany.FourWeeklyPostponementNewEmp, gstr_LU_PAY_FREQUENCY_4_WEEKLY)
                    .MonthlyPostponementNewEmp = ConvertPayPeriodToPostponementIndex(vobjSourceCompany.MonthlyPostponementNewEmp, gstr_LU_PAY_FREQUENCY_MONTHLY)
                    .WholeMonthPostponementOnNewEmp = vobjSourceCompany.WholeMonthPostponementOnNewEmp
                    .PostponeAllNewEmps = vobjSourceCompany.PostponeAllNewEmps

                    .EnableEJPostponement = vobjSourceCompany.EnableEJPostponement
                    .WeeklyPostponementEJ = ConvertPayPeriodToPostponementIndex(vobjSourceCompany.WeeklyPostponementEJ, gstr_LU_PAY_FREQUENCY_WEEKLY)
                    .TwoWeeklyPostponementEJ = ConvertPayPeriodToPostponementIndex(vobjSourceCompany.TwoWeeklyPostponementEJ, gstr_LU_PAY_FREQUENCY_2_WEEKLY)
                    .FourWeeklyPostponementEJ = ConvertPayPeriodToPostponementIndex(vobjSourceCompany.FourWeeklyPostponementEJ, gstr_LU_PAY_FREQUENCY_4_WEEKLY)
                    .MonthlyPostponementEJ = ConvertPayPeriodToPostponementIndex(vobjSourceCompany.MonthlyPostponementEJ, gstr_LU_PAY_FREQUENCY_MONTHLY)
                    .WholeMonthPostponementOnEJ = vobjSourceCompany.WholeMonthPostponementOnEJ
                    .PostponeAllEJs = vobjSourceCompany.PostponeAllEJs

                    .ProRataAgreement = vobjSourceCompany.ProRataAgreement

                    ' For example, with client code mode on, the company is live from today with
                    ' no parallel run and accepts pay periods; with both flags off, it runs in
                    ' parallel, keeps the 1800 go-live date and does not accept pay periods.
                    If gobjGlobalData.ClientCodeMode Or gobjGlobalData.SearchAllCompaniesForEmployee Then
                        .ParallelRun = False
                        .GoLiveDate = Today()
                    Else
                        .ParallelRun = True
                        .GoLiveDate = #1/1/1800#
                    End If
                    .DutyStart = vobjSourceCompany.DutyStart

                    .DBPasingEnd = #1/1/1800#
                End With

                ' Identify the Tax District record for the Company record
                Call SelectTaxDistrictRecords(objTaxDistricts)
                ' The tax district is resolved after the company block from a freshly loaded list,
                ' using the district code along with the district name.
                Call IdentifyTaxDistrictRecord(vobjSourceCompany.TaxDistrict, objTaxDistricts, lngTaxDistrictIndex, vobjSourceCompany.TaxDistName)

                robjCompany.FKTaxDistrict = lngTaxDistrictIndex

                ' Create the LU_BankAccount object for the Company record
                ' ----------------------------------------------------
                With robjLUBank
                    ' Bank details are copied unchanged and the bank lookup is marked modifiable;
                    ' the TorteTec path does the same but trims each value.
                    .BankName = vobjSourceCompany.BankName
                    .BankSortCode = vobjSourceCompany.BankSortCode
                    .BankBranch = vobjSourceCompany.BankBranch
                    .Modifiable = True
                End With

                ' Create the BankAccount object for the Company record
                ' -------------------------------------------------
                With robjBankAccount
                    ' The account number and name come straight from the source, and the roll and
                    ' autopay numbers repeat values already placed on the company.
                    .BankAccountNo = vobjSourceCompany.BankAccountNo
                    .BankAccountName = vobjSourceCompany.BankAccountName
                    .BSocRollNo = vobjSourceCompany.BSocRollNo
                    .BOBSAutopayNo = vobjSourceCompany.BOBSAutopayNo
                End With


                ' Create the CompanyMonth objects for the Company record
                ' ---------------------------------------------------
                For lngMonth = 1 To 12
                    ' Twelve month rows are added, with dates from CalcDatesForMonth for the fixed
                    ' year 2017, so month dates do not come from the source data; FKCompany is 0
                    ' on this and every other period row built in the loops below.
                    Call CalcDatesForMonth(2017, lngMonth, dteMonthStart, dteMonthEnd, dtePayDate)
                    objCompanyMonth = rcolCompanyMonths.Add("")
                    With objCompanyMonth
                        .FKCompany = 0
                        .MonthNumber = lngMonth
                        .MonthStartDate = dteMonthStart
                        .MonthEndDate = dteMonthEnd
                        .PayDate = dtePayDate
                    End With
                Next lngMonth

                ' Create CompanyWeek objects for the Company record
                ' ----------------------------------------------
                objPeriodWeeks = New clsPeriodWeeks
                ' The period weeks are loaded once and shared by the weekly, two-weekly and
                ' four-weekly loops. Each loop indexes the list directly by week number, so the
                ' list has to cover weeks 1 to 53.
                Call SelectTargetPeriodWeekRecordsForCurrentTaxYear(objPeriodWeeks)
                ' All 53 weeks get a row, copying start, end and pay dates from the period week
                ' with the same number.
                For lngWeek = 1 To 53
                    objCompanyWeek = rcolCompanyWeeks.Add("")
                    With objCompanyWeek
                        .FKCompany = 0
                        .WeekNumber = lngWeek
                        .WeekStartDate = objPeriodWeeks(lngWeek).WeekStartDate
                        .WeekEndDate = objPeriodWeeks(lngWeek).WeekEndDate
                        .PayDate = objPeriodWeeks(lngWeek).PayDate
                    End With
                Next lngWeek

                ' Create CompanyTwoWeek objects for the Company record
                ' -----------------------------------------------------------------------
                For lngWeek = 2 To 52 Step 2
                    ' The loop steps through 2, 4, ... 52, adding 26 rows. Each row is dated from
                    ' the period week whose number ends that fortnight.
                    objCompanyTwoWeek = rcolCompanyTwoWeeks.Add("")
                    With objCompanyTwoWeek
                        .FKCompany = 0
                        .WeekNumber = lngWeek
                        .WeekStartDate = objPeriodWeeks(lngWeek).WeekStartDate
                        .WeekEndDate = objPeriodWeeks(lngWeek).WeekEndDate
                        .PayDate = objPeriodWeeks(lngWeek).PayDate
                    End With
                Next lngWeek

                ' A closing two-week row is appended after the loop to run from the end of week 52
                ' to the April date built below.
                objCompanyTwoWeekFinal = rcolCompanyTwoWeeks.Add("")
                With objCompanyTwoWeekFinal

                    ' The loop ends on week 52, so this row is week 54.
                    .WeekNumber = objCompanyTwoWeek.WeekNumber + 2
                    ' It starts on the day after week 52's end date, so there is no gap or overlap
                    ' with the last loop row.
                    .WeekStartDate = DateAdd(DateInterval.Day, 1, objCompanyTwoWeek.WeekEndDate)

                    ' The fixed dd/mm/yyyy pattern always puts the four-digit year last, so the
                    ' rightmost four characters give the year of week 52's pay date. For example,
                    ' a week 52 pay date in year Y yields "Y" here, and the dates below fall in
                    ' that same year.
                    strPayDate = Right(VB6.Format(objCompanyTwoWeek.PayDate, "dd/mm/yyyy"), 4)
                    ' End and pay date are both the fifth of April of that year, built from the
                    ' year, month and day numbers, so the current culture's date order does not
                    ' affect the result.
                    .WeekEndDate = DateSerial(CInt(strPayDate), 4, 5)
                    .PayDate = DateSerial(CInt(strPayDate), 4, 5)

                End With


                ' Create CompanyFourWeek objects for the Company record
                ' -----------------------------------------------------------------------
                For lngWeek = 4 To 52 Step 4
                    ' Steps through 4, 8, ... 52, adding 13 rows. Each row is dated from the
                    ' period week that closes its four-week block.
                    objCompanyFourWeek = rcolCompanyFourWeeks.Add("")
                    With objCompanyFourWeek
                        .FKCompany = 0
                        .WeekNumber = lngWeek
                        .WeekStartDate = objPeriodWeeks(lngWeek).WeekStartDate
                        .WeekEndDate = objPeriodWeeks(lngWeek).WeekEndDate
                        .PayDate = objPeriodWeeks(lngWeek).PayDate
                    End With
                Next lngWeek

                ' The closing four-week row follows the same rules as the two-week one: it is week
                ' 56, starts the day after week 52 ends, and ends and pays on the April date in
                ' the year of week 52's pay date.
                objCompanyFourWeekFinal = rcolCompanyFourWeeks.Add("")
                With objCompanyFourWeekFinal

                    .WeekNumber = objCompanyFourWeek.WeekNumber + 4
                    .WeekStartDate = DateAdd(DateInterval.Day, 1, objCompanyFourWeek.WeekEndDate)
                    strPayDate = Right(VB6.Format(objCompanyFourWeek.PayDate, "dd/mm/yyyy"), 4)
                    .WeekEndDate = DateSerial(CInt(strPayDate), 4, 5)
                    .PayDate = DateSerial(CInt(strPayDate), 4, 5)

                End With

            ' TorteTec source: the company's values come from one record of the company file
            ' instead of from vobjSourceCompany.
            Case qgSourceAppTypeEnum.qgSourceTorteTec

                ' FreeFile supplies an unused file number. Keeping it in lngFileNumber also tells
                ' the error handler whether there is a file to close.
                lngFileNumber = FreeFile()

                ' Random mode with the record length taken from the record structure places each
                ' record at a fixed offset, so the company number can address it directly.
                FileOpen(lngFileNumber, gobjGlobalData.SourceFolder & gobjGlobalData.SourceFileCo, OpenMode.Random, , , Len(objQGOLDCORecord))

                ' vlngCompanyNumber is the record number to read, counting from 1 as random-access
                ' record numbers do in Visual Basic.
                FileGet(lngFileNumber, objQGOLDCORecord, vlngCompanyNumber)

                ' The file is closed straight after the single read; everything below works from
                ' the record held in memory.
                FileClose(lngFileNumber)

                ' Identify the LU_PayFrequency record for the Company record
                Call IdentifyLUPayFrequencyRecord("M", vcolLUPayFrequencys, lngLUPayFrequencyIndex)

                ' Identify the LU_BACSFileFormat record for the Company record
                Call IdentifyLUBACSFileFormatRecord(lngSourceFINO, vcolLUBACSFileFormats, lngLUBACSFileFormatIndex)

                ' Identify the Section record for the Company record
                Call SelectSectionRecords(objSections)
                ' On this path the pay frequency is always looked up with the fixed code "M" and
                ' the section is always "(None)", whatever the record holds.
                Call IdentifySectionRecord("(None)", objSections, lngSectionIndex)

                ' Create the Company object
                ' -----------------------
                With robjCompany
                    ' As on the generic path, the bank account key is -1. This path assigns no
                    ' payslip report, tax district, contact or GL code fields, so those keep
                    ' whatever the company object held on entry.
                    .FKBankAccount = -1
                    .FKLUPayFrequency = lngLUPayFrequencyIndex
                    .FKLUBACSFileFormat = lngLUBACSFileFormatIndex
                    .FKSection = lngSectionIndex
                    .VPCompanyRef = vbNullString
                    ' Each text field from the record is trimmed before it is stored, dropping
                    ' surrounding spaces.
                    .CompanyName = Trim$(objQGOLDCORecord.CoName)
                    .Address1 = Trim$(objQGOLDCORecord.Address1)
                    .Address2 = Trim$(objQGOLDCORecord.Address2)
                    .Address3 = Trim$(objQGOLDCORecord.Address3)
                    .Address4 = Trim$(objQGOLDCORecord.Address4)
                    .Postcode = Trim$(objQGOLDCORecord.PostCode)
                    .PhoneNumber = vbNullString
                    .TaxRef = Trim$(objQGOLDCORecord.TaxRef)
                    .AutoPayRef = Trim$(objQGOLDCORecord.AutoPayRef)
                    .AutoPayAcNo = vbNullString
                    ' The record's autopay account number becomes the customer number, while the
                    ' company's own AutoPayAcNo stays empty.
                    .AutoPayCustomerNumber = Trim$(objQGOLDCORecord.AutoPayAcNo)

                    Dim strECON As String
                    ' The first character of the stored ECON is dropped. If the remaining text is
                    ' eight spaces, the number counts as absent and both parts are cleared.
                    strECON = Mid$(objQGOLDCORecord.ECON, 2)
                    If strECON = Space(8) Then
                        .ECON = vbNullString
                        .ECONSuffix = vbNullString
                    Else
                        ' Otherwise the first seven characters form the number and the last
                        ' character is the suffix; for example, a remainder of "1234567A" gives
                        ' "1234567" and "A".
                        .ECON = Left$(strECON, 7)
                        .ECONSuffix = Right$(strECON, 1)
                    End If

                    ' Both SCON values also lose their first character. They are returned to the
                    ' caller untrimmed rather than stored on the company.
                    rstrSCONCOMP = Mid$(objQGOLDCORecord.SCONCOMP, 2)
                    rstrSCONCOSR = Mid$(objQGOLDCORecord.SCONCOSR, 2)

                    .Department = True
                    .Division = True
                    .Location = True

                    .ViewByDepartment = VIEWBY_GL_SUBJECTIVE
                    .ViewByDivision = VIEWBY_GL_SUBJECTIVE
                    .ViewByLocation = VIEWBY_GL_SUBJECTIVE

                    ' On this path, NIC method and calculation type are both set to the same
                    ' standard constant, whereas the generic path copies each from the source.
                    .NICMethod = NONACS_CALCTYPE_STANDARD
                    .CalculationType = NONACS_CALCTYPE_STANDARD
                    .SERelief = objQGOLDCORecord.SERelief

                    .ForenamesOnPayslip = False
                    .EOYPermit = Trim$(objQGOLDCORecord.EOYPermit)
                    ' Rounding is converted to Double from the record's stored value.
                    .Rounding = CDbl(objQGOLDCORecord.Rounding)

                    .ShowBACSHeader = True
                    .StaffNoLength = objQGOLDCORecord.StaffNoLength
                    .PayPeriodsAccepted = False
                    .Closed = False
                    ' The lock flag comes from the record, but the lock date and locking user are
                    ' still reset below.
                    .Locked = objQGOLDCORecord.Locked
                    .TaxCodesUplifted = False
                    .PrintSecurityPayslipBoxes = vblnSecurityPayslips

                    .SortByStaffNumber = False
                    .SortByStaffName = True
                    .SortByCurrentTaxPeriod = False
                    .IncludeLeavers = True
                    .AlwaysExpandDisplayTree = True
                    .MigrationToNextTaxYear = 0
                    .LockedDate = #1/1/1800#
                    .LockedBy = vbNullString

                    .CreationDate = Now()

                    .ModificationDate = #1/1/1800#

                End With

                ' Create the LU_BankAccount object for the Company record
                ' ----------------------------------------------------
                With robjLUBank
                    ' The sort code is read from the record's BankCode field.
                    .BankSortCode = Trim$(objQGOLDCORecord.BankCode)
                    .BankName = Trim$(objQGOLDCORecord.BankName)
                    .BankBranch = Trim$(objQGOLDCORecord.BankBranch)
                    .Modifiable = True
                End With

                ' Create the BankAccount object for the Company record
                ' -------------------------------------------------
                With robjBankAccount
                    .BankAccountNo = Trim$(objQGOLDCORecord.BankAcNo)
                    ' The account name is the trimmed company name cut to 30 characters. A
                    ' 35-character name keeps its first 30 characters, and shorter names are kept
                    ' whole.
                    .BankAccountName = Left$(Trim$(objQGOLDCORecord.CoName), 30)
                    ' The building society roll and autopay numbers are left empty on this path.
                    .BSocRollNo = vbNullString
                    .BOBSAutopayNo = vbNullString
                End With

                ' Create the CompanyMonth objects for the Company record
                ' ---------------------------------------------------
                For lngMonth = 1 To 12
                    ' These are the same twelve month rows as on the generic path, built from the
                    ' fixed year 2017.
                    Call CalcDatesForMonth(2017, lngMonth, dteMonthStart, dteMonthEnd, dtePayDate)
                    objCompanyMonth = rcolCompanyMonths.Add("")
                    With objCompanyMonth
                        .FKCompany = 0
                        .MonthNumber = lngMonth
                        .MonthStartDate = dteMonthStart
                        .MonthEndDate = dteMonthEnd
                        .PayDate = dtePayDate
                    End With
                Next lngMonth

                ' Create CompanyWeek objects for the Company record
                ' ----------------------------------------------
                objPeriodWeeks = New clsPeriodWeeks
                ' Only weekly rows are built on this path. No two-week or four-week rows are
                ' added, so those collections are left as they came in.
                Call SelectTargetPeriodWeekRecordsForCurrentTaxYear(objPeriodWeeks)
                For lngWeek = 1 To 53
                    objCompanyWeek = rcolCompanyWeeks.Add("")
                    With objCompanyWeek
                        .FKCompany = 0
                        .WeekNumber = lngWeek
                        .WeekStartDate = objPeriodWeeks(lngWeek).WeekStartDate
                        .WeekEndDate = objPeriodWeeks(lngWeek).WeekEndDate
                        .PayDate = objPeriodWeeks(lngWeek).PayDate
                    End With
                Next lngWeek
            ' Other source types fall through with no work and still report success.
            Case Else

        End Select

        ' True is the only value ever assigned, so a normal exit always returns True, and every
        ' failure reaches the caller as a raised error instead.
        SelectSourceCompanyRecord = True
        Exit Function

' The handler closes any open file, labels the error and re-raises it, so the caller still sees
' the original error number and description.
ErrHand:

        ' lngFileNumber is non-zero only once the TorteTec path has taken a file number, so the
        ' generic path skips the close.
        If lngFileNumber <> 0 Then FileClose(lngFileNumber)
        With Err
            ' The source is rewritten only when it equals this application's own title, compared
            ' without case; errors raised by other components keep their source.
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "modSource." & THIS_PROC
            End If
            ' Re-raising passes the error on to the caller, so after a failure the True assignment
            ' above is never reached.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
