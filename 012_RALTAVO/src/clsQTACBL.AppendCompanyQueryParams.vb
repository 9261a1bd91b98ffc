' Builds the long, ordered list of input parameters that a saved query needs in order to write one
' company's settings. Each property of a clsCompany object is wrapped in an ADO Parameter with a
' fixed type, plus a maximum length for text, and appended to the Command the caller passes in.
' Text properties are changed from Nothing to empty text on the object before they are bound,
' while numbers, flags and dates go through exactly as they stand. Nothing here executes the
' command; the caller keeps it and runs it. Any failure from ADO or a property goes to the single
' handler at the end, which relabels the error source when it still names the assembly and raises
' the error again.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY.PellaraDate
Imports TALMEVIK1617DAEOY
Imports ADODB
Imports TALMEVIK1617DAEOY.PellaraText


Partial Public Class clsQTACBL

    ''' <summary>
    ''' Appends one input parameter per company setting to rcmdTorteTec, in the order the saved query
    ''' expects. Unless the caller has set NamedParameters on the command, ADO binds parameters by
    ''' position, so the names given here do not match anything up on their own. Inserting, removing
    ''' or reordering a line shifts every later value into the wrong column. Text properties of
    ''' vobjCompany that are Nothing are replaced with empty text on the object itself, so the
    ''' caller's object is changed by this call. The function either returns True or raises; it
    ''' never returns False.
    ''' </summary>
    Private Function AppendCompanyQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjCompany As clsCompany) As Boolean
        ' Any failure jumps to HandleErr, which re-raises. Parameters appended before the failing
        ' line stay on the command, so retrying with the same command would append a second set
        ' after the partial first one.
        On Error GoTo HandleErr

        ' Parameters are added after whatever the command already holds. If it already has
        ' parameters, every value here lands one or more places later than the query expects.
        With rcmdTorteTec
            ' Each line builds a detached Parameter with CreateParameter and adds it with Append
            ' in the same step. For adInteger the size argument is left out because ADO takes the
            ' size from the fixed four-byte type, so a value outside the signed 32-bit range
            ' cannot be held. If the command started empty, this is position 0, counting from
            ' zero.
            .Parameters.Append(.CreateParameter("lngFKBankAccount:", adInteger, adParamInput, , vobjCompany.FKBankAccount))
            ' Position 1. Like every integer here, the value is passed exactly as the property
            ' holds it, with no lookup or range check, so a zero or negative value reaches the
            ' query unchanged.
            .Parameters.Append(.CreateParameter("lngFKLUPayFrequency:", adInteger, adParamInput, , vobjCompany.FKLUPayFrequency))
            ' Position 2. adParamInput makes each parameter one-way: the query reads the value,
            ' and nothing is copied back into vobjCompany after the command runs.
            .Parameters.Append(.CreateParameter("lngFKLUBACSFileFormat:", adInteger, adParamInput, , vobjCompany.FKLUBACSFileFormat))
            ' Position 3. The lng, str, bln, dbl and dtm prefixes in the names follow the ADO type
            ' chosen on the same line, and that type is what decides how the value is sent.
            .Parameters.Append(.CreateParameter("lngFKContact:", adInteger, adParamInput, , vobjCompany.FKContact))
            ' Position 4, the last of the opening run of integers before the first text field.
            .Parameters.Append(.CreateParameter("lngFKPayslipReport:", adInteger, adParamInput, , vobjCompany.FKPayslipReport))
            ' The check writes back to vobjCompany, so after this call GLCode reads as "" for the
            ' caller too. Every text field below follows the same pattern, and a value that is
            ' already empty text is passed through unchanged.
            If vobjCompany.GLCode Is Nothing Then
                ' The query then receives a zero-length string rather than a database NULL, so a
                ' column that treats the two differently holds empty text for a company whose
                ' GLCode was never set.
                vobjCompany.GLCode = ""
            End If
            ' For adVarChar the fourth argument is the maximum length in characters, here 20. It
            ' has to cover the longest value the field may carry and should stay in step with the
            ' column it is saved to.
            .Parameters.Append(.CreateParameter("strGLCode:", adVarChar, adParamInput, 20, vobjCompany.GLCode))
            ' Positions 6 to 15 are ten integers: five lengths followed by five positions, each
            ' group in the order Company, Division, Department, Location, Event. Swapping two of
            ' these lines raises no error, because all ten are adInteger; the values would simply
            ' land in each other's columns.
            .Parameters.Append(.CreateParameter("lngGLCodeCompanyLength:", adInteger, adParamInput, , vobjCompany.GLCodeCompanyLength))
            .Parameters.Append(.CreateParameter("lngGLCodeDivisionLength:", adInteger, adParamInput, , vobjCompany.GLCodeDivisionLength))
            .Parameters.Append(.CreateParameter("lngGLCodeDepartmentLength:", adInteger, adParamInput, , vobjCompany.GLCodeDepartmentLength))
            .Parameters.Append(.CreateParameter("lngGLCodeLocationLength:", adInteger, adParamInput, , vobjCompany.GLCodeLocationLength))
            .Parameters.Append(.CreateParameter("lngGLCodeEventLength:", adInteger, adParamInput, , vobjCompany.GLCodeEventLength))
            ' The positions start here, in the same five-name order as the lengths. Nothing checks
            ' that lengths and positions agree with each other or with the 20-character limit on
            ' GLCode; a length of 25, for example, is sent as it stands.
            .Parameters.Append(.CreateParameter("lngGLCodeCompanyPosition:", adInteger, adParamInput, , vobjCompany.GLCodeCompanyPosition))
            .Parameters.Append(.CreateParameter("lngGLCodeDivisionPosition:", adInteger, adParamInput, , vobjCompany.GLCodeDivisionPosition))
            .Parameters.Append(.CreateParameter("lngGLCodeDepartmentPosition:", adInteger, adParamInput, , vobjCompany.GLCodeDepartmentPosition))
            .Parameters.Append(.CreateParameter("lngGLCodeLocationPosition:", adInteger, adParamInput, , vobjCompany.GLCodeLocationPosition))
            .Parameters.Append(.CreateParameter("lngGLCodeEventPosition:", adInteger, adParamInput, , vobjCompany.GLCodeEventPosition))
            ' From here on, each text field repeats three steps: test for Nothing, write empty
            ' text back, then append. The append reads the property after the write-back, so the
            ' test has to stay directly above its own append.
            If vobjCompany.VPCompanyRef Is Nothing Then
                vobjCompany.VPCompanyRef = ""
            End If
            ' Position 16 if the command started empty. If one line above were removed,
            ' CompanyName would arrive in this slot instead, where the query expects this
            ' 20-character value.
            .Parameters.Append(.CreateParameter("strVPCompanyRef:", adVarChar, adParamInput, 20, vobjCompany.VPCompanyRef))
            If vobjCompany.CompanyName Is Nothing Then
                vobjCompany.CompanyName = ""
            End If
            ' Position 17. adVarChar is ADO's non-Unicode, variable-length string type, and the
            ' size of 50 is a limit in characters, not a fixed width, so shorter names are not
            ' padded.
            .Parameters.Append(.CreateParameter("strCompanyName:", adVarChar, adParamInput, 50, vobjCompany.CompanyName))
            If vobjCompany.Address1 Is Nothing Then
                vobjCompany.Address1 = ""
            End If
            ' The four address lines take positions 18 to 21, each capped at 50 characters. Each
            ' one is normalised separately, so a company with only Address1 set sends three empty
            ' strings after it.
            .Parameters.Append(.CreateParameter("strAddress1:", adVarChar, adParamInput, 50, vobjCompany.Address1))
            If vobjCompany.Address2 Is Nothing Then
                vobjCompany.Address2 = ""
            End If
            .Parameters.Append(.CreateParameter("strAddress2:", adVarChar, adParamInput, 50, vobjCompany.Address2))
            If vobjCompany.Address3 Is Nothing Then
                vobjCompany.Address3 = ""
            End If
            .Parameters.Append(.CreateParameter("strAddress3:", adVarChar, adParamInput, 50, vobjCompany.Address3))
            If vobjCompany.Address4 Is Nothing Then
                vobjCompany.Address4 = ""
            End If
            .Parameters.Append(.CreateParameter("strAddress4:", adVarChar, adParamInput, 50, vobjCompany.Address4))
            If vobjCompany.Postcode Is Nothing Then
                vobjCompany.Postcode = ""
            End If
            ' Postcode is limited to 9 characters, narrower than the 50 used for the address
            ' lines.
            .Parameters.Append(.CreateParameter("strPostcode:", adVarChar, adParamInput, 9, vobjCompany.Postcode))
            ' Country follows the postcode at position 23 and returns to the 50-character width
            ' used for the address lines.
            If vobjCompany.Country Is Nothing Then
                vobjCompany.Country = ""
            End If
            .Parameters.Append(.CreateParameter("strCountry:", adVarChar, adParamInput, 50, vobjCompany.Country))
            If vobjCompany.PhoneNumber Is Nothing Then
                vobjCompany.PhoneNumber = ""
            End If
            ' The phone number is bound as text of up to 20 characters, so spaces, a leading zero
            ' or a plus sign pass through as typed; this routine enforces no format.
            .Parameters.Append(.CreateParameter("strPhoneNumber:", adVarChar, adParamInput, 20, vobjCompany.PhoneNumber))
            If vobjCompany.TaxRef Is Nothing Then
                vobjCompany.TaxRef = ""
            End If
            ' TaxRef allows 15 characters. A longer value is not shortened here, and whether it is
            ' cut or refused is left to ADO and the provider.
            .Parameters.Append(.CreateParameter("strTaxRef:", adVarChar, adParamInput, 15, vobjCompany.TaxRef))
            If vobjCompany.AutoPayRef Is Nothing Then
                vobjCompany.AutoPayRef = ""
            End If
            ' AutoPayRef allows 4 characters, and AutoPayAcNo and AutoPayCustomerNumber allow 8
            ' each. Values are passed as held, with no trimming or padding here.
            .Parameters.Append(.CreateParameter("strAutoPayRef:", adVarChar, adParamInput, 4, vobjCompany.AutoPayRef))
            If vobjCompany.AutoPayAcNo Is Nothing Then
                vobjCompany.AutoPayAcNo = ""
            End If
            .Parameters.Append(.CreateParameter("strAutoPayAcNo:", adVarChar, adParamInput, 8, vobjCompany.AutoPayAcNo))
            If vobjCompany.AutoPayCustomerNumber Is Nothing Then
                vobjCompany.AutoPayCustomerNumber = ""
            End If
            .Parameters.Append(.CreateParameter("strAutoPayCustomerNumber:", adVarChar, adParamInput, 8, vobjCompany.AutoPayCustomerNumber))
            ' Position 29 begins three adBoolean flags, followed at positions 32 to 34 by three
            ' integers that carry the same three names in the same order. adBoolean carries a COM
            ' boolean, in which True is held as -1.
            .Parameters.Append(.CreateParameter("blnDepartment:", adBoolean, adParamInput, , vobjCompany.Department))
            .Parameters.Append(.CreateParameter("blnDivision:", adBoolean, adParamInput, , vobjCompany.Division))
            .Parameters.Append(.CreateParameter("blnLocation:", adBoolean, adParamInput, , vobjCompany.Location))
            .Parameters.Append(.CreateParameter("lngViewByDepartment:", adInteger, adParamInput, , vobjCompany.ViewByDepartment))
            .Parameters.Append(.CreateParameter("lngViewByDivision:", adInteger, adParamInput, , vobjCompany.ViewByDivision))
            .Parameters.Append(.CreateParameter("lngViewByLocation:", adInteger, adParamInput, , vobjCompany.ViewByLocation))
            ' These two integers go as held; this routine does not relate them to the flags above
            ' or to each other.
            .Parameters.Append(.CreateParameter("lngNICMethod:", adInteger, adParamInput, , vobjCompany.NICMethod))
            .Parameters.Append(.CreateParameter("lngCalculationType:", adInteger, adParamInput, , vobjCompany.CalculationType))
            ' Flags and numbers are read straight from the property with no Nothing test, so
            ' whatever value the object holds at this moment is what gets bound.
            .Parameters.Append(.CreateParameter("blnSERelief:", adBoolean, adParamInput, , vobjCompany.SERelief))
            .Parameters.Append(.CreateParameter("blnForenamesOnPayslip:", adBoolean, adParamInput, , vobjCompany.ForenamesOnPayslip))
            .Parameters.Append(.CreateParameter("blnDisplayForenames:", adBoolean, adParamInput, , vobjCompany.DisplayForenames))
            .Parameters.Append(.CreateParameter("blnShowPayMethod:", adBoolean, adParamInput, , vobjCompany.ShowPayMethod))
            .Parameters.Append(.CreateParameter("blnPrintZeroNetPay:", adBoolean, adParamInput, , vobjCompany.PrintZeroNetPay))
            If vobjCompany.EOYPermit Is Nothing Then
                vobjCompany.EOYPermit = ""
            End If
            ' EOYPermit shares the 15-character limit with TaxRef and LockedBy.
            .Parameters.Append(.CreateParameter("strEOYPermit:", adVarChar, adParamInput, 15, vobjCompany.EOYPermit))
            ' Rounding goes as a floating value; no rounding, range check or conversion is done
            ' here.
            .Parameters.Append(.CreateParameter("dblRounding:", adDouble, adParamInput, , vobjCompany.Rounding))
            ' Sent as a plain integer. Whether staff numbers are actually kept to this length is
            ' not checked here.
            .Parameters.Append(.CreateParameter("lngStaffNoLength:", adInteger, adParamInput, , vobjCompany.StaffNoLength))
            .Parameters.Append(.CreateParameter("blnPayPeriodsAccepted:", adBoolean, adParamInput, , vobjCompany.PayPeriodsAccepted))
            ' Closed and Locked are written from the object like any other flag. This routine goes
            ' on building parameters for a closed or locked company.
            .Parameters.Append(.CreateParameter("blnClosed:", adBoolean, adParamInput, , vobjCompany.Closed))
            .Parameters.Append(.CreateParameter("blnLocked:", adBoolean, adParamInput, , vobjCompany.Locked))
            .Parameters.Append(.CreateParameter("blnTaxCodesUplifted:", adBoolean, adParamInput, , vobjCompany.TaxCodesUplifted))
            .Parameters.Append(.CreateParameter("blnPrintSecurityPayslipBoxes:", adBoolean, adParamInput, , vobjCompany.PrintSecurityPayslipBoxes))
            .Parameters.Append(.CreateParameter("blnSortByStaffNumber:", adBoolean, adParamInput, , vobjCompany.SortByStaffNumber))
            .Parameters.Append(.CreateParameter("blnSortByStaffName:", adBoolean, adParamInput, , vobjCompany.SortByStaffName))
            .Parameters.Append(.CreateParameter("blnSortByCurrentTaxPeriod:", adBoolean, adParamInput, , vobjCompany.SortByCurrentTaxPeriod))
            .Parameters.Append(.CreateParameter("blnIncludeLeavers:", adBoolean, adParamInput, , vobjCompany.IncludeLeavers))
            .Parameters.Append(.CreateParameter("blnAlwaysExpandDisplayTree:", adBoolean, adParamInput, , vobjCompany.AlwaysExpandDisplayTree))
            .Parameters.Append(.CreateParameter("lngMigrationToNextTaxYear:", adInteger, adParamInput, , vobjCompany.MigrationToNextTaxYear))
            .Parameters.Append(.CreateParameter("blnSinglePayslipPerPage:", adBoolean, adParamInput, , vobjCompany.SinglePayslipPerPage))
            .Parameters.Append(.CreateParameter("blnShowBACSHeader:", adBoolean, adParamInput, , vobjCompany.ShowBACSHeader))
            .Parameters.Append(.CreateParameter("lngSchemeType:", adInteger, adParamInput, , vobjCompany.SchemeType))
            If vobjCompany.ECON Is Nothing Then
                vobjCompany.ECON = ""
            End If
            ' ECON allows 7 characters and is followed by a separate one-character suffix, so the
            ' two travel as two parameters rather than one joined string.
            .Parameters.Append(.CreateParameter("strECON:", adVarChar, adParamInput, 7, vobjCompany.ECON))
            If vobjCompany.ECONSuffix Is Nothing Then
                vobjCompany.ECONSuffix = ""
            End If
            ' This field holds a single character, as do the EOY status fields and
            ' NormalHoursWorked.
            .Parameters.Append(.CreateParameter("strECONSuffix:", adVarChar, adParamInput, 1, vobjCompany.ECONSuffix))
            ' An integer placed between the ECON text pair and the first date, so the types around
            ' it alternate text, text, integer, date.
            .Parameters.Append(.CreateParameter("lngECONSchemeType:", adInteger, adParamInput, , vobjCompany.ECONSchemeType))
            ' Date parameters get no Nothing check, unlike the text fields, and the property value
            ' is passed as it stands.
            .Parameters.Append(.CreateParameter("dtmLockedDate:", adDate, adParamInput, , vobjCompany.LockedDate))
            If vobjCompany.LockedBy Is Nothing Then
                vobjCompany.LockedBy = ""
            End If
            ' LockedBy is bound just after LockedDate, but the two are not checked against each
            ' other; a name with no date, or a date with no name, goes through as it is.
            .Parameters.Append(.CreateParameter("strLockedBy:", adVarChar, adParamInput, 15, vobjCompany.LockedBy))
            ' CreationDate and ModificationDate are sent from the object as they stand. Nothing
            ' here stamps the current time, so any new value must already be on the object before
            ' this call.
            .Parameters.Append(.CreateParameter("dtmCreationDate:", adDate, adParamInput, , vobjCompany.CreationDate))
            .Parameters.Append(.CreateParameter("dtmModificationDate:", adDate, adParamInput, , vobjCompany.ModificationDate))
            If vobjCompany.BACSDefaultPath Is Nothing Then
                vobjCompany.BACSDefaultPath = ""
            End If
            ' A folder path longer than 50 characters exceeds this parameter's size. Paths are
            ' neither shortened nor checked for existence here.
            .Parameters.Append(.CreateParameter("strBACSDefaultPath:", adVarChar, adParamInput, 50, vobjCompany.BACSDefaultPath))
            .Parameters.Append(.CreateParameter("blnShowHolidayPay:", adBoolean, adParamInput, , vobjCompany.ShowHolidayPay))
            .Parameters.Append(.CreateParameter("blnShowEmployersPension:", adBoolean, adParamInput, , vobjCompany.ShowEmployersPension))
            .Parameters.Append(.CreateParameter("blnPrintSalutation:", adBoolean, adParamInput, , vobjCompany.PrintSalutation))
            .Parameters.Append(.CreateParameter("blnSuppressTitles:", adBoolean, adParamInput, , vobjCompany.SuppressTitles))
            .Parameters.Append(.CreateParameter("blnShowAddressOnPayrollLabels:", adBoolean, adParamInput, , vobjCompany.ShowAddressOnPayrollLabels))
            .Parameters.Append(.CreateParameter("blnPayifNoHours:", adBoolean, adParamInput, , vobjCompany.PayifNoHours))
            ' adDouble is a binary floating type, so a value such as 0.1 travels as the nearest
            ' double rather than as an exact decimal.
            .Parameters.Append(.CreateParameter("dblHolidayGPPer:", adDouble, adParamInput, , vobjCompany.HolidayGPPer))
            .Parameters.Append(.CreateParameter("dblGrossPayLimit:", adDouble, adParamInput, , vobjCompany.GrossPayLimit))
            .Parameters.Append(.CreateParameter("lngTreeViewDisplayOrder:", adInteger, adParamInput, , vobjCompany.TreeViewDisplayOrder))
            .Parameters.Append(.CreateParameter("blnShowHolidayCredits:", adBoolean, adParamInput, , vobjCompany.ShowHolidayCredits))
            If vobjCompany.RemittersNarrative Is Nothing Then
                vobjCompany.RemittersNarrative = ""
            End If
            ' The remitter and beneficiary narratives each allow 50 characters and are normalised
            ' independently, so one can be empty while the other is set.
            .Parameters.Append(.CreateParameter("strRemittersNarrative:", adVarChar, adParamInput, 50, vobjCompany.RemittersNarrative))
            If vobjCompany.BeneficiaryNarrative Is Nothing Then
                vobjCompany.BeneficiaryNarrative = ""
            End If
            .Parameters.Append(.CreateParameter("strBeneficiaryNarrative:", adVarChar, adParamInput, 50, vobjCompany.BeneficiaryNarrative))
            .Parameters.Append(.CreateParameter("blnPageThrowSections:", adBoolean, adParamInput, , vobjCompany.PageThrowSections))
            .Parameters.Append(.CreateParameter("blnSupressSupercededP11:", adBoolean, adParamInput, , vobjCompany.SupressSupercededP11))
            .Parameters.Append(.CreateParameter("blnParallelRun:", adBoolean, adParamInput, , vobjCompany.ParallelRun))
            .Parameters.Append(.CreateParameter("blnBacsReportIncOpenedEmp:", adBoolean, adParamInput, , vobjCompany.BacsReportIncOpenedEmp))
            ' adDate is the COM date type, a count of days with the time of day held as the
            ' fraction, so any time part on the property goes through as well.
            .Parameters.Append(.CreateParameter("dtmGoLiveDate:", adDate, adParamInput, , vobjCompany.GoLiveDate))
            .Parameters.Append(.CreateParameter("lngFKTaxDistrict:", adInteger, adParamInput, , vobjCompany.FKTaxDistrict))
            If vobjCompany.CompanyGLCode Is Nothing Then
                vobjCompany.CompanyGLCode = ""
            End If
            ' CompanyGLCode has the same 20-character width as GLCode at position 5, but it is a
            ' separate parameter, and neither value is derived from the other here.
            .Parameters.Append(.CreateParameter("strCompanyGLCode:", adVarChar, adParamInput, 20, vobjCompany.CompanyGLCode))
            .Parameters.Append(.CreateParameter("blnDisableHolCreditWarning:", adBoolean, adParamInput, , vobjCompany.DisableHolCreditWarning))
            .Parameters.Append(.CreateParameter("blnCalcAuditNINetRebate:", adBoolean, adParamInput, , vobjCompany.CalcAuditNINetRebate))
            .Parameters.Append(.CreateParameter("blnSuppressTitleShading:", adBoolean, adParamInput, , vobjCompany.SuppressTitleShading))
            .Parameters.Append(.CreateParameter("blnHolCreditsIncStatPayments:", adBoolean, adParamInput, , vobjCompany.HolCreditsIncStatPayments))
            If vobjCompany.SenderId Is Nothing Then
                vobjCompany.SenderId = ""
            End If
            ' SenderId and the authentication value that follows both allow 50 characters and are
            ' sent as held, with no trimming of surrounding spaces.
            .Parameters.Append(.CreateParameter("strSenderId:", adVarChar, adParamInput, 50, vobjCompany.SenderId))
            If vobjCompany.AuthenicationValue Is Nothing Then
                vobjCompany.AuthenicationValue = ""
            End If
            ' The parameter name copies the property's spelling. The name text can change without
            ' effect, but the property reference must match the member declared on clsCompany,
            ' since vobjCompany is typed and bound at compile time.
            .Parameters.Append(.CreateParameter("strAuthenicationValue:", adVarChar, adParamInput, 50, vobjCompany.AuthenicationValue))
            If vobjCompany.P14UniqueID Is Nothing Then
                vobjCompany.P14UniqueID = ""
            End If
            ' P14UniqueID and ClientNumber both allow 12 characters.
            .Parameters.Append(.CreateParameter("strP14UniqueID:", adVarChar, adParamInput, 12, vobjCompany.P14UniqueID))
            .Parameters.Append(.CreateParameter("blnEOYAccepted:", adBoolean, adParamInput, , vobjCompany.EOYAccepted))
            If vobjCompany.ClientNumber Is Nothing Then
                vobjCompany.ClientNumber = ""
            End If
            .Parameters.Append(.CreateParameter("strClientNumber:", adVarChar, adParamInput, 12, vobjCompany.ClientNumber))
            .Parameters.Append(.CreateParameter("lngCompanyIndex:", adInteger, adParamInput, , vobjCompany.CompanyIndex))
            .Parameters.Append(.CreateParameter("lngAverageHoursPeriod:", adInteger, adParamInput, , vobjCompany.AverageHoursPeriod))
            ' No range check: a zero or negative font size is passed unchanged.
            .Parameters.Append(.CreateParameter("lngFontSize:", adInteger, adParamInput, , vobjCompany.FontSize))
            .Parameters.Append(.CreateParameter("blnShowEeCostIRRem:", adBoolean, adParamInput, , vobjCompany.ShowEeCostIRRem))
            .Parameters.Append(.CreateParameter("blnEmployeePayAdvice:", adBoolean, adParamInput, , vobjCompany.EmployeePayAdvice))
            .Parameters.Append(.CreateParameter("lngFKSection:", adInteger, adParamInput, , vobjCompany.FKSection))
            If vobjCompany.EmailAddress Is Nothing Then
                vobjCompany.EmailAddress = ""
            End If
            ' The email address gets 255 characters, one of the wider fixed limits here, along
            ' with LogoLocation, InvoiceFolder and the invoice terms and template fields.
            .Parameters.Append(.CreateParameter("strEmailAddress:", adVarChar, adParamInput, 255, vobjCompany.EmailAddress))
            If vobjCompany.AccountOfficeRef Is Nothing Then
                vobjCompany.AccountOfficeRef = ""
            End If
            ' AccountOfficeRef allows 13 characters and AccountOffice after it 50; the two are
            ' normalised and sent separately.
            .Parameters.Append(.CreateParameter("strAccountOfficeRef:", adVarChar, adParamInput, 13, vobjCompany.AccountOfficeRef))
            If vobjCompany.AccountOffice Is Nothing Then
                vobjCompany.AccountOffice = ""
            End If
            .Parameters.Append(.CreateParameter("strAccountOffice:", adVarChar, adParamInput, 50, vobjCompany.AccountOffice))
            If vobjCompany.EmailPassword Is Nothing Then
                vobjCompany.EmailPassword = ""
            End If
            ' EmailPassword is bound like any other text field, with a 40-character limit.
            .Parameters.Append(.CreateParameter("strEmailPassword:", adVarChar, adParamInput, 40, vobjCompany.EmailPassword))
            .Parameters.Append(.CreateParameter("dtmCessationDate:", adDate, adParamInput, , vobjCompany.CessationDate))
            .Parameters.Append(.CreateParameter("blnFBI2Registered:", adBoolean, adParamInput, , vobjCompany.FBI2Registered))
            .Parameters.Append(.CreateParameter("blnCHAPSAdviceIndicator:", adBoolean, adParamInput, , vobjCompany.CHAPSAdviceIndicator))
            If vobjCompany.CHAPSPaymentNarrative Is Nothing Then
                vobjCompany.CHAPSPaymentNarrative = ""
            End If
            ' The CHAPS narrative uses the same 50-character width as the remitter and beneficiary
            ' narratives.
            .Parameters.Append(.CreateParameter("strCHAPSPaymentNarrative:", adVarChar, adParamInput, 50, vobjCompany.CHAPSPaymentNarrative))

            If vobjCompany.EOYCorreleationID Is Nothing Then
                vobjCompany.EOYCorreleationID = ""
            End If
            ' The three correlation IDs share a 32-character limit, and each is followed by its
            ' one-character status. The pairs run main, P35 part, P14 part, and the three error
            ' texts after them keep that same order.
            .Parameters.Append(.CreateParameter("strEOYCorreleationID:", adVarChar, adParamInput, 32, vobjCompany.EOYCorreleationID))
            If vobjCompany.EOYStatus Is Nothing Then
                vobjCompany.EOYStatus = ""
            End If
            ' EOYStatus is sized to one character, so any status kept here must fit in one
            ' character.
            .Parameters.Append(.CreateParameter("strEOYStatus:", adVarChar, adParamInput, 1, vobjCompany.EOYStatus))
            If vobjCompany.EOYP35PartCorreleationID Is Nothing Then
                vobjCompany.EOYP35PartCorreleationID = ""
            End If
            .Parameters.Append(.CreateParameter("strEOYP35PartCorreleationID:", adVarChar, adParamInput, 32, vobjCompany.EOYP35PartCorreleationID))
            If vobjCompany.EOYP35PartStatus Is Nothing Then
                vobjCompany.EOYP35PartStatus = ""
            End If
            ' The P35 part status sits between its correlation ID and the P14 part ID, so the ID
            ' and status pairs interleave rather than grouping all IDs first.
            .Parameters.Append(.CreateParameter("strEOYP35PartStatus:", adVarChar, adParamInput, 1, vobjCompany.EOYP35PartStatus))
            If vobjCompany.EOYP14PartCorreleationID Is Nothing Then
                vobjCompany.EOYP14PartCorreleationID = ""
            End If
            .Parameters.Append(.CreateParameter("strEOYP14PartCorreleationID:", adVarChar, adParamInput, 32, vobjCompany.EOYP14PartCorreleationID))
            If vobjCompany.EOYP14PartStatus Is Nothing Then
                vobjCompany.EOYP14PartStatus = ""
            End If
            .Parameters.Append(.CreateParameter("strEOYP14PartStatus:", adVarChar, adParamInput, 1, vobjCompany.EOYP14PartStatus))
            If vobjCompany.EOYError Is Nothing Then
                vobjCompany.EOYError = ""
            End If
            ' Each of the three EOY error texts is limited to 250 characters.
            .Parameters.Append(.CreateParameter("strEOYError:", adVarChar, adParamInput, 250, vobjCompany.EOYError))
            If vobjCompany.EOYP35PartError Is Nothing Then
                vobjCompany.EOYP35PartError = ""
            End If
            ' The error texts are normalised one at a time, so a part whose error was never set
            ' sends empty text even when the others carry messages.
            .Parameters.Append(.CreateParameter("strEOYP35PartError:", adVarChar, adParamInput, 250, vobjCompany.EOYP35PartError))
            If vobjCompany.EOYP14PartError Is Nothing Then
                vobjCompany.EOYP14PartError = ""
            End If
            .Parameters.Append(.CreateParameter("strEOYP14PartError:", adVarChar, adParamInput, 250, vobjCompany.EOYP14PartError))
            .Parameters.Append(.CreateParameter("blnYTDIRRem:", adBoolean, adParamInput, , vobjCompany.YTDIRRem))
            If vobjCompany.UserDefinedLabel1 Is Nothing Then
                vobjCompany.UserDefinedLabel1 = ""
            End If
            ' The five user-defined labels follow in number order, each up to 50 characters.
            ' Renumbering them in the object without changing these lines would swap which column
            ' each label fills.
            .Parameters.Append(.CreateParameter("strUserDefinedLabel1:", adVarChar, adParamInput, 50, vobjCompany.UserDefinedLabel1))
            If vobjCompany.UserDefinedLabel2 Is Nothing Then
                vobjCompany.UserDefinedLabel2 = ""
            End If
            .Parameters.Append(.CreateParameter("strUserDefinedLabel2:", adVarChar, adParamInput, 50, vobjCompany.UserDefinedLabel2))
            If vobjCompany.UserDefinedLabel3 Is Nothing Then
                vobjCompany.UserDefinedLabel3 = ""
            End If
            .Parameters.Append(.CreateParameter("strUserDefinedLabel3:", adVarChar, adParamInput, 50, vobjCompany.UserDefinedLabel3))
            If vobjCompany.UserDefinedLabel4 Is Nothing Then
                vobjCompany.UserDefinedLabel4 = ""
            End If
            .Parameters.Append(.CreateParameter("strUserDefinedLabel4:", adVarChar, adParamInput, 50, vobjCompany.UserDefinedLabel4))
            If vobjCompany.UserDefinedLabel5 Is Nothing Then
                vobjCompany.UserDefinedLabel5 = ""
            End If
            .Parameters.Append(.CreateParameter("strUserDefinedLabel5:", adVarChar, adParamInput, 50, vobjCompany.UserDefinedLabel5))
            .Parameters.Append(.CreateParameter("lngFKCompanyExtension:", adInteger, adParamInput, , vobjCompany.FKCompanyExtension))
            .Parameters.Append(.CreateParameter("blnWindowedOHPZ1:", adBoolean, adParamInput, , vobjCompany.WindowedOHPZ1))
            If vobjCompany.LogoLocation Is Nothing Then
                vobjCompany.LogoLocation = ""
            End If
            ' LogoLocation allows 255 characters and is sent as a plain string; this routine does
            ' not check that the location exists.
            .Parameters.Append(.CreateParameter("strLogoLocation:", adVarChar, adParamInput, 255, vobjCompany.LogoLocation))
            If vobjCompany.CoRegNo Is Nothing Then
                vobjCompany.CoRegNo = ""
            End If
            ' The registration number, VAT number and account number that follow each allow 50
            ' characters.
            .Parameters.Append(.CreateParameter("strCoRegNo:", adVarChar, adParamInput, 50, vobjCompany.CoRegNo))
            If vobjCompany.VATNo Is Nothing Then
                vobjCompany.VATNo = ""
            End If
            .Parameters.Append(.CreateParameter("strVATNo:", adVarChar, adParamInput, 50, vobjCompany.VATNo))
            If vobjCompany.AccountNo Is Nothing Then
                vobjCompany.AccountNo = ""
            End If
            .Parameters.Append(.CreateParameter("strAccountNo:", adVarChar, adParamInput, 50, vobjCompany.AccountNo))
            .Parameters.Append(.CreateParameter("blnPrePrintedStationary:", adBoolean, adParamInput, , vobjCompany.PrePrintedStationary))
            .Parameters.Append(.CreateParameter("blnNonDisclosure:", adBoolean, adParamInput, , vobjCompany.NonDisclosure))
            ' Sent as stored. This routine neither advances nor reserves the number, so two saves
            ' of the same object send the same value.
            .Parameters.Append(.CreateParameter("lngNextInvoiceNo:", adInteger, adParamInput, , vobjCompany.NextInvoiceNo))
            If vobjCompany.PaymentTerms Is Nothing Then
                vobjCompany.PaymentTerms = ""
            End If
            ' PaymentTerms, InvoiceSchedule and InvoiceTemplate each allow 255 characters.
            .Parameters.Append(.CreateParameter("strPaymentTerms:", adVarChar, adParamInput, 255, vobjCompany.PaymentTerms))
            If vobjCompany.InvoiceSchedule Is Nothing Then
                vobjCompany.InvoiceSchedule = ""
            End If
            .Parameters.Append(.CreateParameter("strInvoiceSchedule:", adVarChar, adParamInput, 255, vobjCompany.InvoiceSchedule))
            If vobjCompany.InvoiceTemplate Is Nothing Then
                vobjCompany.InvoiceTemplate = ""
            End If
            .Parameters.Append(.CreateParameter("strInvoiceTemplate:", adVarChar, adParamInput, 255, vobjCompany.InvoiceTemplate))
            .Parameters.Append(.CreateParameter("lngInvoiceLines:", adInteger, adParamInput, , vobjCompany.InvoiceLines))
            If vobjCompany.InvCellEmployeeNo Is Nothing Then
                vobjCompany.InvCellEmployeeNo = ""
            End If
            ' Each of the InvCell fields from here to InvCellInvoiceTotal is limited to 10
            ' characters and normalised on its own; the single integer InvoiceDetailStartRow then
            ' sits before InvCellInvoiceHeading.
            .Parameters.Append(.CreateParameter("strInvCellEmployeeNo:", adVarChar, adParamInput, 10, vobjCompany.InvCellEmployeeNo))
            If vobjCompany.InvCellEmployeeName Is Nothing Then
                vobjCompany.InvCellEmployeeName = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellEmployeeName:", adVarChar, adParamInput, 10, vobjCompany.InvCellEmployeeName))
            If vobjCompany.InvCellPosition Is Nothing Then
                vobjCompany.InvCellPosition = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellPosition:", adVarChar, adParamInput, 10, vobjCompany.InvCellPosition))
            If vobjCompany.InvCellDescription Is Nothing Then
                vobjCompany.InvCellDescription = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellDescription:", adVarChar, adParamInput, 10, vobjCompany.InvCellDescription))
            If vobjCompany.InvCellRate Is Nothing Then
                vobjCompany.InvCellRate = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellRate:", adVarChar, adParamInput, 10, vobjCompany.InvCellRate))
            If vobjCompany.InvCellHours Is Nothing Then
                vobjCompany.InvCellHours = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellHours:", adVarChar, adParamInput, 10, vobjCompany.InvCellHours))
            If vobjCompany.InvCellValue Is Nothing Then
                vobjCompany.InvCellValue = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellValue:", adVarChar, adParamInput, 10, vobjCompany.InvCellValue))
            If vobjCompany.InvCellReference Is Nothing Then
                vobjCompany.InvCellReference = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellReference:", adVarChar, adParamInput, 10, vobjCompany.InvCellReference))
            If vobjCompany.InvCellCoRegNo Is Nothing Then
                vobjCompany.InvCellCoRegNo = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellCoRegNo:", adVarChar, adParamInput, 10, vobjCompany.InvCellCoRegNo))
            If vobjCompany.InvCellVATNo Is Nothing Then
                vobjCompany.InvCellVATNo = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellVATNo:", adVarChar, adParamInput, 10, vobjCompany.InvCellVATNo))
            If vobjCompany.InvCellInvoiceNo Is Nothing Then
                vobjCompany.InvCellInvoiceNo = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellInvoiceNo:", adVarChar, adParamInput, 10, vobjCompany.InvCellInvoiceNo))
            If vobjCompany.InvCellInvoiceDate Is Nothing Then
                vobjCompany.InvCellInvoiceDate = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellInvoiceDate:", adVarChar, adParamInput, 10, vobjCompany.InvCellInvoiceDate))
            If vobjCompany.InvCellPONumber Is Nothing Then
                vobjCompany.InvCellPONumber = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellPONumber:", adVarChar, adParamInput, 10, vobjCompany.InvCellPONumber))
            If vobjCompany.InvCellAccountNo Is Nothing Then
                vobjCompany.InvCellAccountNo = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellAccountNo:", adVarChar, adParamInput, 10, vobjCompany.InvCellAccountNo))
            If vobjCompany.InvCellPaymentTerms Is Nothing Then
                vobjCompany.InvCellPaymentTerms = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellPaymentTerms:", adVarChar, adParamInput, 10, vobjCompany.InvCellPaymentTerms))
            If vobjCompany.InvCellLogo Is Nothing Then
                vobjCompany.InvCellLogo = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellLogo:", adVarChar, adParamInput, 10, vobjCompany.InvCellLogo))
            If vobjCompany.InvCellTotalNet Is Nothing Then
                vobjCompany.InvCellTotalNet = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellTotalNet:", adVarChar, adParamInput, 10, vobjCompany.InvCellTotalNet))
            If vobjCompany.InvCellTotalVAT Is Nothing Then
                vobjCompany.InvCellTotalVAT = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellTotalVAT:", adVarChar, adParamInput, 10, vobjCompany.InvCellTotalVAT))
            If vobjCompany.InvCellInvoiceTotal Is Nothing Then
                vobjCompany.InvCellInvoiceTotal = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellInvoiceTotal:", adVarChar, adParamInput, 10, vobjCompany.InvCellInvoiceTotal))
            ' The only integer inside the InvCell run. Moving it, for example next to
            ' InvoiceLines, would put text values into integer slots and an integer into a text
            ' slot for every parameter in between.
            .Parameters.Append(.CreateParameter("lngInvoiceDetailStartRow:", adInteger, adParamInput, , vobjCompany.InvoiceDetailStartRow))
            If vobjCompany.InvCellInvoiceHeading Is Nothing Then
                vobjCompany.InvCellInvoiceHeading = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellInvoiceHeading:", adVarChar, adParamInput, 10, vobjCompany.InvCellInvoiceHeading))
            If vobjCompany.InvoiceFolder Is Nothing Then
                vobjCompany.InvoiceFolder = ""
            End If
            ' InvoiceFolder returns to the 255-character width, between two 10-character InvCell
            ' fields.
            .Parameters.Append(.CreateParameter("strInvoiceFolder:", adVarChar, adParamInput, 255, vobjCompany.InvoiceFolder))
            If vobjCompany.InvCellCustomerAddress Is Nothing Then
                vobjCompany.InvCellCustomerAddress = ""
            End If
            .Parameters.Append(.CreateParameter("strInvCellCustomerAddress:", adVarChar, adParamInput, 10, vobjCompany.InvCellCustomerAddress))
            .Parameters.Append(.CreateParameter("blnSuppressTreeView:", adBoolean, adParamInput, , vobjCompany.SuppressTreeView))
            If vobjCompany.SubmissionSerialNo Is Nothing Then
                vobjCompany.SubmissionSerialNo = ""
            End If
            ' SubmissionSerialNo allows only 6 characters, the same as APACSBACSNumber further
            ' down.
            .Parameters.Append(.CreateParameter("strSubmissionSerialNo:", adVarChar, adParamInput, 6, vobjCompany.SubmissionSerialNo))
            .Parameters.Append(.CreateParameter("lngCompanyBacsNo:", adInteger, adParamInput, , vobjCompany.CompanyBacsNo))
            .Parameters.Append(.CreateParameter("blnShowERNI:", adBoolean, adParamInput, , vobjCompany.ShowERNI))
            .Parameters.Append(.CreateParameter("blnAllowHolAccRelease:", adBoolean, adParamInput, , vobjCompany.AllowHolAccRelease))
            If vobjCompany.TemplateRef Is Nothing Then
                vobjCompany.TemplateRef = ""
            End If
            ' TemplateRef allows 18 characters, a width no other field here uses.
            .Parameters.Append(.CreateParameter("strTemplateRef:", adVarChar, adParamInput, 18, vobjCompany.TemplateRef))
            .Parameters.Append(.CreateParameter("lngGALRALIACompanyDatabaseID:", adInteger, adParamInput, , vobjCompany.GALRALIACompanyDatabaseID))
            .Parameters.Append(.CreateParameter("lngBasicPayAdjustment:", adInteger, adParamInput, , vobjCompany.BasicPayAdjustment))
            .Parameters.Append(.CreateParameter("blnThreePartP45Stat:", adBoolean, adParamInput, , vobjCompany.ThreePartP45Stat))
            .Parameters.Append(.CreateParameter("lngBacsPaymentType:", adInteger, adParamInput, , vobjCompany.BacsPaymentType))
            .Parameters.Append(.CreateParameter("blnExcludeOnHold:", adBoolean, adParamInput, , vobjCompany.ExcludeOnHold))
            .Parameters.Append(.CreateParameter("blnShowErsNIEarnOnCalcAudit:", adBoolean, adParamInput, , vobjCompany.ShowErsNIEarnOnCalcAudit))
            .Parameters.Append(.CreateParameter("blnPrintBoxesOnMasterMailer:", adBoolean, adParamInput, , vobjCompany.PrintBoxesOnMasterMailer))
            .Parameters.Append(.CreateParameter("blnBankOfAmericaFormat:", adBoolean, adParamInput, , vobjCompany.BankOfAmericaFormat))
            If vobjCompany.CMECReference Is Nothing Then
                vobjCompany.CMECReference = ""
            End If
            ' CMECReference allows 12 characters, like P14UniqueID and ClientNumber.
            .Parameters.Append(.CreateParameter("strCMECReference:", adVarChar, adParamInput, 12, vobjCompany.CMECReference))
            .Parameters.Append(.CreateParameter("blnDEOFormat:", adBoolean, adParamInput, , vobjCompany.DEOFormat))
            .Parameters.Append(.CreateParameter("blnEncryptemail:", adBoolean, adParamInput, , vobjCompany.Encryptemail))
            .Parameters.Append(.CreateParameter("blnSuppressAddressOPHZ:", adBoolean, adParamInput, , vobjCompany.SuppressAddressOPHZ))
            If vobjCompany.APACSBACSNumber Is Nothing Then
                vobjCompany.APACSBACSNumber = ""
            End If
            .Parameters.Append(.CreateParameter("strAPACSBACSNumber:", adVarChar, adParamInput, 6, vobjCompany.APACSBACSNumber))

            '#2150
            If vobjCompany.AutoReportsFolder Is Nothing Then
                vobjCompany.AutoReportsFolder = ""
            End If
            ' This folder field allows 128 characters, half the 255 used for LogoLocation and
            ' InvoiceFolder.
            .Parameters.Append(.CreateParameter("strAutoReportsFolder:", adVarChar, adParamInput, 128, vobjCompany.AutoReportsFolder))

            '#2501
            .Parameters.Append(.CreateParameter("blnEmailPayslipToEmp:", adBoolean, adParamInput, , vobjCompany.EmailPayslipToEmp))

            If vobjCompany.PayFreqMigrated Is Nothing Then
                vobjCompany.PayFreqMigrated = ""
            End If
            ' Bound as text of up to 12 characters, not as a flag or a date, so the value goes
            ' exactly as the string holds it.
            .Parameters.Append(.CreateParameter("strPayFreqMigrated:", adVarChar, adParamInput, 12, vobjCompany.PayFreqMigrated))

            .Parameters.Append(.CreateParameter("blnSalaried:", adBoolean, adParamInput, , vobjCompany.Salaried))

            'BDEC20
            .Parameters.Append(.CreateParameter("lngTargetPK:", adInteger, adParamInput, , vobjCompany.TargetPK))

            '#2792
            .Parameters.Append(.CreateParameter("blnRTIEnabled:", adBoolean, adParamInput, , vobjCompany.RTIEnabled))

            '#3009
            .Parameters.Append(.CreateParameter("blnBACSTELIP:", adBoolean, adParamInput, , vobjCompany.BACSTELIP))

            '#2792
            .Parameters.Append(.CreateParameter("lngFKRTILog:", adInteger, adParamInput, , vobjCompany.FKRTILog))
            .Parameters.Append(.CreateParameter("blnRTIOnboarded:", adBoolean, adParamInput, , vobjCompany.RTIOnboarded))
            .Parameters.Append(.CreateParameter("blnFinalSubmissionSubmitted:", adBoolean, adParamInput, , vobjCompany.FinalSubmissionSubmitted))
            .Parameters.Append(.CreateParameter("blnIrregularPayment:", adBoolean, adParamInput, , vobjCompany.IrregularPayment))
            If vobjCompany.NormalHoursWorked Is Nothing Then
                vobjCompany.NormalHoursWorked = ""
            End If
            .Parameters.Append(.CreateParameter("strNormalHoursWorked:", adVarChar, adParamInput, 1, vobjCompany.NormalHoursWorked))
            .Parameters.Append(.CreateParameter("blnHolidayHours:", adBoolean, adParamInput, , vobjCompany.HolidayHours))
            ' HolsAllowance, PayRate and StdHours are all adDouble. No product or total is worked
            ' out here; only the stored values are sent.
            .Parameters.Append(.CreateParameter("dblHolsAllowance:", adDouble, adParamInput, , vobjCompany.HolsAllowance))
            .Parameters.Append(.CreateParameter("lngFKLUPaymentMethod:", adInteger, adParamInput, , vobjCompany.FKLUPaymentMethod))
            .Parameters.Append(.CreateParameter("dblPayRate:", adDouble, adParamInput, , vobjCompany.PayRate))
            .Parameters.Append(.CreateParameter("dblStdHours:", adDouble, adParamInput, , vobjCompany.StdHours))

            'PENSION
            .Parameters.Append(.CreateParameter("lngFKLUPensionSchemeType:", adInteger, adParamInput, , vobjCompany.FKLUPensionSchemeType))
            ' The three integers from FKLUPensionSchemeType to FKPensionFund are bound as plain
            ' numbers with no check that they point at existing rows.
            .Parameters.Append(.CreateParameter("lngFKLUNICode:", adInteger, adParamInput, , vobjCompany.FKLUNICode))
            .Parameters.Append(.CreateParameter("lngFKPensionFund:", adInteger, adParamInput, , vobjCompany.FKPensionFund))

            'Mailing
            If vobjCompany.FaxNumber Is Nothing Then
                vobjCompany.FaxNumber = ""
            End If
            ' The fax number shares the 20-character width of PhoneNumber.
            .Parameters.Append(.CreateParameter("strFaxNumber:", adVarChar, adParamInput, 20, vobjCompany.FaxNumber))
            If vobjCompany.Website Is Nothing Then
                vobjCompany.Website = ""
            End If
            ' Website allows 250 characters, not the 255 used for other long single-line fields.
            .Parameters.Append(.CreateParameter("strWebsite:", adVarChar, adParamInput, 250, vobjCompany.Website))
            .Parameters.Append(.CreateParameter("blnHMRCPaymentQuarterly:", adBoolean, adParamInput, , vobjCompany.HMRCPaymentQuarterly))
            If vobjCompany.WorkTimes Is Nothing Then
                vobjCompany.WorkTimes = ""
            End If
            ' WorkTimes is a short 50-character field, separate from the long quarterly report
            ' texts that follow it.
            .Parameters.Append(.CreateParameter("strWorkTimes:", adVarChar, adParamInput, 50, vobjCompany.WorkTimes))
            If vobjCompany.QuarterlyRptText Is Nothing Then
                vobjCompany.QuarterlyRptText = ""
            End If
            ' 1073741823 is 2^30 − 1. Every long free-text field in this routine uses this same
            ' size, while the shorter text fields keep their own fixed widths.
            .Parameters.Append(.CreateParameter("strQuarterlyRptText:", adVarChar, adParamInput, 1073741823, vobjCompany.QuarterlyRptText))
            If vobjCompany.QuartRptModified Is Nothing Then
                vobjCompany.QuartRptModified = ""
            End If
            .Parameters.Append(.CreateParameter("strQuartRptModified:", adVarChar, adParamInput, 1073741823, vobjCompany.QuartRptModified))
            If vobjCompany.Signature Is Nothing Then
                vobjCompany.Signature = ""
            End If
            .Parameters.Append(.CreateParameter("strSignature:", adVarChar, adParamInput, 1073741823, vobjCompany.Signature))

            .Parameters.Append(.CreateParameter("blnPayDirect:", adBoolean, adParamInput, , vobjCompany.PayDirect))
            ' TotalDue and EOYTotalSSPRecovery are sent as stored values; nothing in this routine
            ' recomputes them from other fields.
            .Parameters.Append(.CreateParameter("dblTotalDue:", adDouble, adParamInput, , vobjCompany.TotalDue))
            .Parameters.Append(.CreateParameter("dblEOYTotalSSPRecovery:", adDouble, adParamInput, , vobjCompany.EOYTotalSSPRecovery))
            '#3639
            If vobjCompany.Footer Is Nothing Then
                vobjCompany.Footer = ""
            End If
            ' Footer allows 250 characters, the same as the EOY error texts and Website.
            .Parameters.Append(.CreateParameter("strFooter:", adVarChar, adParamInput, 250, vobjCompany.Footer))
            .Parameters.Append(.CreateParameter("lngFKContactBureau:", adInteger, adParamInput, , vobjCompany.FKContactBureau))
            .Parameters.Append(.CreateParameter("blnTotalLinesOnUmbrella:", adBoolean, adParamInput, , vobjCompany.TotalLinesOnUmbrella))
            .Parameters.Append(.CreateParameter("dtmDutyStart:", adDate, adParamInput, , vobjCompany.DutyStart))
            .Parameters.Append(.CreateParameter("dtmDBPasingEnd:", adDate, adParamInput, , vobjCompany.DBPasingEnd))
            ' The four postponement counts run weekly, two-weekly, four-weekly, monthly, and the
            ' later NewEmp and EJ groups keep that order. A query list ordered differently would
            ' swap values between integer slots without raising an error.
            .Parameters.Append(.CreateParameter("lngWeeklyPostponement:", adInteger, adParamInput, , vobjCompany.WeeklyPostponement))
            .Parameters.Append(.CreateParameter("lngTwoWeeklyPostponement:", adInteger, adParamInput, , vobjCompany.TwoWeeklyPostponement))
            .Parameters.Append(.CreateParameter("lngFourWeeklyPostponement:", adInteger, adParamInput, , vobjCompany.FourWeeklyPostponement))
            .Parameters.Append(.CreateParameter("lngMonthlyPostponement:", adInteger, adParamInput, , vobjCompany.MonthlyPostponement))
            .Parameters.Append(.CreateParameter("lngEASNumberOfParts:", adInteger, adParamInput, , vobjCompany.EASNumberOfParts))
            If vobjCompany.EASUniquePartID Is Nothing Then
                vobjCompany.EASUniquePartID = ""
            End If
            ' EASUniquePartID allows 12 characters and follows the integer count of parts.
            .Parameters.Append(.CreateParameter("strEASUniquePartID:", adVarChar, adParamInput, 12, vobjCompany.EASUniquePartID))
            .Parameters.Append(.CreateParameter("dtmEPSInactivityDate:", adDate, adParamInput, , vobjCompany.EPSInactivityDate))
            ' An integer with no range check here, so 0 or 13 is passed unchanged.
            .Parameters.Append(.CreateParameter("lngAnnualTaxMonth:", adInteger, adParamInput, , vobjCompany.AnnualTaxMonth))
            .Parameters.Append(.CreateParameter("lngHMRCPayment:", adInteger, adParamInput, , vobjCompany.HMRCPayment))
            'CM11
            .Parameters.Append(.CreateParameter("blnSplitPAYEScheme:", adBoolean, adParamInput, , vobjCompany.SplitPAYEScheme))
            'CM16
            .Parameters.Append(.CreateParameter("blnOnePageCalcAuditReport:", adBoolean, adParamInput, , vobjCompany.OnePageCalcAuditReport))

            'SS09
            .Parameters.Append(.CreateParameter("blnForiegnTaxDeduction:", adBoolean, adParamInput, , vobjCompany.ForiegnTaxDeduction))
            ' The flag above and this integer are independent parameters; the integer is sent even
            ' when the flag is False.
            .Parameters.Append(.CreateParameter("lngFKAdditionDeductionForiegnTax:", adInteger, adParamInput, , vobjCompany.FKAdditionDeductionForiegnTax))
            'TA01AE
            .Parameters.Append(.CreateParameter("blnAllowTalmevikToAssessWorkers:", adBoolean, adParamInput, , vobjCompany.AllowTalmevikToAssessWorkers))
            ' lngFKAEPensionSchemeType  TA02AE
            .Parameters.Append(.CreateParameter("lngFKAEPensionSchemeType:", adInteger, adParamInput, , vobjCompany.FKAEPensionSchemeType))
            'TA03AE
            .Parameters.Append(.CreateParameter("dtmThreeYearAnniversary:", adDate, adParamInput, , vobjCompany.ThreeYearAnniversary))
            'TA04AE
            .Parameters.Append(.CreateParameter("blnStagingAssesmentRun:", adBoolean, adParamInput, , vobjCompany.StagingAssesmentRun))
            'TA32AE
            .Parameters.Append(.CreateParameter("lngEmploymentAllowance:", adInteger, adParamInput, , vobjCompany.EmploymentAllowance))
            'TA33AE
            If vobjCompany.COTAXUTR Is Nothing Then
                vobjCompany.COTAXUTR = ""
            End If
            ' COTAXUTR and SAUTR each allow 10 characters and are normalised separately, so either
            ' can be empty.
            .Parameters.Append(.CreateParameter("strCOTAXUTR:", adVarChar, adParamInput, 10, vobjCompany.COTAXUTR))
            'TA34AE
            If vobjCompany.SAUTR Is Nothing Then
                vobjCompany.SAUTR = ""
            End If
            .Parameters.Append(.CreateParameter("strSAUTR:", adVarChar, adParamInput, 10, vobjCompany.SAUTR))
            'TA35AE
            .Parameters.Append(.CreateParameter("lngFKBankAccountHMRC:", adInteger, adParamInput, , vobjCompany.FKBankAccountHMRC))
            'TA36AE
            .Parameters.Append(.CreateParameter("blnUseBankForHMRCREpayments:", adBoolean, adParamInput, , vobjCompany.UseBankForHMRCREpayments))
            'TA37AE
            .Parameters.Append(.CreateParameter("blnBankAccountDetailsSentToHMRC:", adBoolean, adParamInput, , vobjCompany.BankAccountDetailsSentToHMRC))

            'TA02
            .Parameters.Append(.CreateParameter("dtmEmpAllowSubmissionDate:", adDate, adParamInput, , vobjCompany.EmpAllowSubmissionDate))
            'TA07
            .Parameters.Append(.CreateParameter("blnMicroEmployerTempRelaxation:", adBoolean, adParamInput, , vobjCompany.MicroEmployerTempRelaxation))
            'TA08
            .Parameters.Append(.CreateParameter("blnPostponeAssessonStaging:", adBoolean, adParamInput, , vobjCompany.PostponeAssessonStaging))
            'TA09
            .Parameters.Append(.CreateParameter("blnPostponeNewEmployees:", adBoolean, adParamInput, , vobjCompany.PostponeNewEmployees))
            'TA10
            .Parameters.Append(.CreateParameter("blnEnableEJPostponement:", adBoolean, adParamInput, , vobjCompany.EnableEJPostponement))
            'TA11
            .Parameters.Append(.CreateParameter("blnPRPalignedToTaxperiod:", adBoolean, adParamInput, , vobjCompany.PRPalignedToTaxperiod))
            'TA12
            .Parameters.Append(.CreateParameter("blnProRataAgreement:", adBoolean, adParamInput, , vobjCompany.ProRataAgreement))
            'TA13
            .Parameters.Append(.CreateParameter("dtmDelayAssessmentDate:", adDate, adParamInput, , vobjCompany.DelayAssessmentDate))
            'TA14
            .Parameters.Append(.CreateParameter("lngWeeklyPostponementNewEmp:", adInteger, adParamInput, , vobjCompany.WeeklyPostponementNewEmp))
            'TA15
            .Parameters.Append(.CreateParameter("lngTwoWeeklyPostponementNewEmp:", adInteger, adParamInput, , vobjCompany.TwoWeeklyPostponementNewEmp))
            'TA16
            .Parameters.Append(.CreateParameter("lngFourWeeklyPostponementNewEmp:", adInteger, adParamInput, , vobjCompany.FourWeeklyPostponementNewEmp))
            'TA17
            .Parameters.Append(.CreateParameter("lngMonthlyPostponementNewEmp:", adInteger, adParamInput, , vobjCompany.MonthlyPostponementNewEmp))
            'TA18
            .Parameters.Append(.CreateParameter("lngPostponeAllNewEmps:", adInteger, adParamInput, , vobjCompany.PostponeAllNewEmps))
            'TA19
            .Parameters.Append(.CreateParameter("lngWeeklyPostponementEJ:", adInteger, adParamInput, , vobjCompany.WeeklyPostponementEJ))
            'TA20
            .Parameters.Append(.CreateParameter("lngTwoWeeklyPostponementEJ:", adInteger, adParamInput, , vobjCompany.TwoWeeklyPostponementEJ))
            'TA21
            .Parameters.Append(.CreateParameter("lngFourWeeklyPostponementEJ:", adInteger, adParamInput, , vobjCompany.FourWeeklyPostponementEJ))
            'TA22
            .Parameters.Append(.CreateParameter("lngMonthlyPostponementEJ:", adInteger, adParamInput, , vobjCompany.MonthlyPostponementEJ))
            'TA23
            .Parameters.Append(.CreateParameter("lngPostponeAllEJs:", adInteger, adParamInput, , vobjCompany.PostponeAllEJs))
            'TA24
            .Parameters.Append(.CreateParameter("blnDefineOwnPostponementOnStaging:", adBoolean, adParamInput, , vobjCompany.DefineOwnPostponementOnStaging))
            'TA25
            .Parameters.Append(.CreateParameter("blnWholeMonthPostponementOnNewEmp:", adBoolean, adParamInput, , vobjCompany.WholeMonthPostponementOnNewEmp))
            'TA26
            .Parameters.Append(.CreateParameter("blnWholeMonthPostponementOnEJ:", adBoolean, adParamInput, , vobjCompany.WholeMonthPostponementOnEJ))
            '#3486
            .Parameters.Append(.CreateParameter("lngEffectiveDateOption:", adInteger, adParamInput, , vobjCompany.EffectiveDateOption))

            ' The email settings from here form a mixed run of integer, text, flag and double
            ' values. EmailSmtpSSL and EmailSenderAddress come after BFEmpAllowance and
            ' EASetAndEPSSubmittedPeriod, not beside the other SMTP fields, and must stay in that
            ' place.
            .Parameters.Append(.CreateParameter("lngEmailDeliveryMethodEnum:", adInteger, adParamInput, , vobjCompany.EmailDeliveryMethodEnum))
            If vobjCompany.EmailSmtpServer Is Nothing Then
                vobjCompany.EmailSmtpServer = ""
            End If
            .Parameters.Append(.CreateParameter("strEmailSmtpServer:", adVarChar, adParamInput, 100, vobjCompany.EmailSmtpServer))
            ' A port number from 0 to 65535 fits easily in adInteger; no range check is made here.
            .Parameters.Append(.CreateParameter("lngEmailSmtpPortNo:", adInteger, adParamInput, , vobjCompany.EmailSmtpPortNo))
            If vobjCompany.EmailLoginName Is Nothing Then
                vobjCompany.EmailLoginName = ""
            End If
            .Parameters.Append(.CreateParameter("strEmailLoginName:", adVarChar, adParamInput, 100, vobjCompany.EmailLoginName))
            If vobjCompany.EmailLoginPassword Is Nothing Then
                vobjCompany.EmailLoginPassword = ""
            End If
            ' The login name, login password and sender name each allow 100 characters, as does
            ' the sender address below.
            .Parameters.Append(.CreateParameter("strEmailLoginPassword:", adVarChar, adParamInput, 100, vobjCompany.EmailLoginPassword))
            If vobjCompany.EmailSenderName Is Nothing Then
                vobjCompany.EmailSenderName = ""
            End If
            .Parameters.Append(.CreateParameter("strEmailSenderName:", adVarChar, adParamInput, 100, vobjCompany.EmailSenderName))
            ' BFEmpAllowance is an adDouble placed inside the email block, so its slot in the
            ' query must also fall between the SMTP text fields.
            .Parameters.Append(.CreateParameter("dblBFEmpAllowance:", adDouble, adParamInput, , vobjCompany.BFEmpAllowance))
            '#3700
            .Parameters.Append(.CreateParameter("lngEASetAndEPSSubmittedPeriod:", adInteger, adParamInput, , vobjCompany.EASetAndEPSSubmittedPeriod))
            .Parameters.Append(.CreateParameter("blnEmailSmtpSSL:", adBoolean, adParamInput, , vobjCompany.EmailSmtpSSL))
            If vobjCompany.EmailSenderAddress Is Nothing Then
                vobjCompany.EmailSenderAddress = ""
            End If
            .Parameters.Append(.CreateParameter("strEmailSenderAddress:", adVarChar, adParamInput, 100, vobjCompany.EmailSenderAddress))

            ' This date is sent as held, with no Nothing check, between the SSL and sender-address
            ' settings and the long subject and message texts.
            .Parameters.Append(.CreateParameter("dtmLastDateOfReportedInactivity:", adDate, adParamInput, , vobjCompany.LastDateOfReportedInactivity))
            If vobjCompany.EmailSubject Is Nothing Then
                vobjCompany.EmailSubject = ""
            End If
            .Parameters.Append(.CreateParameter("strEmailSubject:", adVarChar, adParamInput, 1073741823, vobjCompany.EmailSubject))
            If vobjCompany.EmailMessage Is Nothing Then
                vobjCompany.EmailMessage = ""
            End If
            .Parameters.Append(.CreateParameter("strEmailMessage:", adVarChar, adParamInput, 1073741823, vobjCompany.EmailMessage))
            ' The integers from here to EABroughtForwardPeriod are sent as held. Their order is
            ' the only thing that ties each one to its column.
            .Parameters.Append(.CreateParameter("lngenmPortalStatus:", adInteger, adParamInput, , vobjCompany.enmPortalStatus))
            .Parameters.Append(.CreateParameter("lngWPKCompany:", adInteger, adParamInput, , vobjCompany.WPKCompany))
            .Parameters.Append(.CreateParameter("lngenmPortalRowStatus:", adInteger, adParamInput, , vobjCompany.enmPortalRowStatus))
            .Parameters.Append(.CreateParameter("lngEABroughtForwardPeriod:", adInteger, adParamInput, , vobjCompany.EABroughtForwardPeriod))

            'PFS-350: AE Editions to CompanyAdmin

            .Parameters.Append(.CreateParameter("blnAEActionPlanCreated:", adBoolean, adParamInput, , vobjCompany.AEActionPlanCreated))
            ' The six flags from AEActionPlanCreated to TalmevikToProduceAELetters are
            ' independent; setting one does not change any other here.
            .Parameters.Append(.CreateParameter("blnAECostAnalysisProduced:", adBoolean, adParamInput, , vobjCompany.AECostAnalysisProduced))
            .Parameters.Append(.CreateParameter("blnAEEmployerDataVerified:", adBoolean, adParamInput, , vobjCompany.AEEmployerDataVerified))
            .Parameters.Append(.CreateParameter("blnAEDeclarationOfComplianceSubmitted:", adBoolean, adParamInput, , vobjCompany.AEDeclarationOfComplianceSubmitted))
            .Parameters.Append(.CreateParameter("blnTalmevikToSubmitAEComms:", adBoolean, adParamInput, , vobjCompany.TalmevikToSubmitAEComms))
            .Parameters.Append(.CreateParameter("blnTalmevikToProduceAELetters:", adBoolean, adParamInput, , vobjCompany.TalmevikToProduceAELetters))
            If vobjCompany.CompanyEmailSubject Is Nothing Then
                vobjCompany.CompanyEmailSubject = ""
            End If
            ' These company-level subject and message texts are separate parameters from
            ' EmailSubject and EmailMessage above, with the same long size, and nothing is copied
            ' between the two pairs.
            .Parameters.Append(.CreateParameter("strCompanyEmailSubject:", adVarChar, adParamInput, 1073741823, vobjCompany.CompanyEmailSubject))
            If vobjCompany.CompanyEmailMessage Is Nothing Then
                vobjCompany.CompanyEmailMessage = ""
            End If
            .Parameters.Append(.CreateParameter("strCompanyEmailMessage:", adVarChar, adParamInput, 1073741823, vobjCompany.CompanyEmailMessage))
            '#4100
            .Parameters.Append(.CreateParameter("blnNestRetrieveCurrentSetupDetails:", adBoolean, adParamInput, , vobjCompany.NestRetrieveCurrentSetupDetails))
            ' Four integers follow in this order: the setting value, a day of month, a week in
            ' month and a day of week. All four are always sent, whatever the setting, and none is
            ' range-checked, so a DayOfMonth of 31 goes through unchanged.
            .Parameters.Append(.CreateParameter("lngenmMonthlyPayslipDateSetting:", adInteger, adParamInput, , vobjCompany.enmMonthlyPayslipDateSetting))
            .Parameters.Append(.CreateParameter("lngDayOfMonth:", adInteger, adParamInput, , vobjCompany.DayOfMonth))
            .Parameters.Append(.CreateParameter("lngenmWeekInMonth:", adInteger, adParamInput, , vobjCompany.enmWeekInMonth))
            .Parameters.Append(.CreateParameter("lngenmDayOfWeek:", adInteger, adParamInput, , vobjCompany.enmDayOfWeek))
            '#4387
            If vobjCompany.AutoEnrolmentNotes Is Nothing Then
                vobjCompany.AutoEnrolmentNotes = ""
            End If
            .Parameters.Append(.CreateParameter("strAutoEnrolmentNotes:", adVarChar, adParamInput, 1073741823, vobjCompany.AutoEnrolmentNotes))

            ' A date placed between the long notes text and an integer. Like every other date
            ' here, it has no Nothing check.
            .Parameters.Append(.CreateParameter("dtmNextThreeYearAnniversary:", adDate, adParamInput, , vobjCompany.NextThreeYearAnniversary))
            .Parameters.Append(.CreateParameter("lngenmPayPeriodPRPType:", adInteger, adParamInput, , vobjCompany.enmPayPeriodPRPType))

            If vobjCompany.AutoEnrolmentLetter Is Nothing Then
                vobjCompany.AutoEnrolmentLetter = ""
            End If
            ' The insert and the two letters that follow use the same long text size as
            ' AutoEnrolmentLetter and are normalised one by one.
            .Parameters.Append(.CreateParameter("strAutoEnrolmentLetter:", adVarChar, adParamInput, 1073741823, vobjCompany.AutoEnrolmentLetter))
            If vobjCompany.AutoEnrolmentInsert Is Nothing Then
                vobjCompany.AutoEnrolmentInsert = ""
            End If
            .Parameters.Append(.CreateParameter("strAutoEnrolmentInsert:", adVarChar, adParamInput, 1073741823, vobjCompany.AutoEnrolmentInsert))
            If vobjCompany.NonEnrolmentLetter Is Nothing Then
                vobjCompany.NonEnrolmentLetter = ""
            End If
            .Parameters.Append(.CreateParameter("strNonEnrolmentLetter:", adVarChar, adParamInput, 1073741823, vobjCompany.NonEnrolmentLetter))
            If vobjCompany.PostponementLetter Is Nothing Then
                vobjCompany.PostponementLetter = ""
            End If
            .Parameters.Append(.CreateParameter("strPostponementLetter:", adVarChar, adParamInput, 1073741823, vobjCompany.PostponementLetter))

            '#4410
            '#PFS810a
            .Parameters.Append(.CreateParameter("dtmLastSyncedWithPensionProvider:", adDate, adParamInput, , vobjCompany.LastSyncedWithPensionProvider))
            ' ReEnrolmentDate follows the sync date directly, and the two are not compared with
            ' each other here.
            .Parameters.Append(.CreateParameter("dtmReEnrolmentDate:", adDate, adParamInput, , vobjCompany.ReEnrolmentDate))
            '#4402
            If vobjCompany.CompaniesHouseNumber Is Nothing Then
                vobjCompany.CompaniesHouseNumber = ""
            End If
            ' CompaniesHouseNumber and the letter code that follows both allow 10 characters.
            .Parameters.Append(.CreateParameter("strCompaniesHouseNumber:", adVarChar, adParamInput, 10, vobjCompany.CompaniesHouseNumber))
            If vobjCompany.MiraRexLetterCode Is Nothing Then
                vobjCompany.MiraRexLetterCode = ""
            End If
            .Parameters.Append(.CreateParameter("strMiraRexLetterCode:", adVarChar, adParamInput, 10, vobjCompany.MiraRexLetterCode))

            .Parameters.Append(.CreateParameter("blnCompanyAutoEnrolmentSettingsSelected:", adBoolean, adParamInput, , vobjCompany.CompanyAutoEnrolmentSettingsSelected))

            '#PFS985
            .Parameters.Append(.CreateParameter("blnQualifyingEarningsConfigured:", adBoolean, adParamInput, , vobjCompany.QualifyingEarningsConfigured))

            '#PFS801
            .Parameters.Append(.CreateParameter("lngFKLUInvoiceFrequency:", adInteger, adParamInput, , vobjCompany.FKLUInvoiceFrequency))
            ' The invoicing settings from here to EnableInvoicing are integers and flags sent as
            ' held, with no check that invoicing is enabled before its details are sent.
            .Parameters.Append(.CreateParameter("lngenmInvoiceMethod:", adInteger, adParamInput, , vobjCompany.enmInvoiceMethod))
            .Parameters.Append(.CreateParameter("lngInvoiceDueDays:", adInteger, adParamInput, , vobjCompany.InvoiceDueDays))
            .Parameters.Append(.CreateParameter("lngenmAutoChaseLevel:", adInteger, adParamInput, , vobjCompany.enmAutoChaseLevel))
            .Parameters.Append(.CreateParameter("blnVATApplicable:", adBoolean, adParamInput, , vobjCompany.VATApplicable))
            .Parameters.Append(.CreateParameter("blnEnableInvoicing:", adBoolean, adParamInput, , vobjCompany.EnableInvoicing))
            If vobjCompany.InvoicePrefix Is Nothing Then
                vobjCompany.InvoicePrefix = ""
            End If
            ' InvoicePrefix and InvoiceSuffix each allow 50 characters and are sent separately,
            ' not joined into a number.
            .Parameters.Append(.CreateParameter("strInvoicePrefix:", adVarChar, adParamInput, 50, vobjCompany.InvoicePrefix))
            If vobjCompany.InvoiceSuffix Is Nothing Then
                vobjCompany.InvoiceSuffix = ""
            End If
            .Parameters.Append(.CreateParameter("strInvoiceSuffix:", adVarChar, adParamInput, 50, vobjCompany.InvoiceSuffix))
            ' The seed is sent as stored; nothing here combines it with the prefix, the suffix or
            ' NextInvoiceNo.
            .Parameters.Append(.CreateParameter("lngInvoiceNumberSeed:", adInteger, adParamInput, , vobjCompany.InvoiceNumberSeed))
            .Parameters.Append(.CreateParameter("lngenmNetToGrossPensionOperation:", adInteger, adParamInput, , vobjCompany.enmNetToGrossPensionOperation))

            If vobjCompany.AccountingReference Is Nothing Then
                vobjCompany.AccountingReference = ""
            End If
            ' AccountingReference allows 100 characters and is the last text field in the list.
            .Parameters.Append(.CreateParameter("strAccountingReference:", adVarChar, adParamInput, 100, vobjCompany.AccountingReference))
            ' A new setting must be appended at the point that matches its place in the query's
            ' parameter list. Adding it at the end works only if the query's new parameter is also
            ' last.
            .Parameters.Append(.CreateParameter("lngenmBillingModel:", adInteger, adParamInput, , vobjCompany.enmBillingModel))

            'CreatePortal
            .Parameters.Append(.CreateParameter("lngWFKPortalRegistration:", adInteger, adParamInput, , vobjCompany.WFKPortalRegistration))

        End With
        ' This line is reached only after every append has succeeded, and it is the only place the
        ' result is set, so a normal return is always True.
        AppendCompanyQueryParams = True

        ' Without this exit, a successful run would fall through into the handler code below.
        Exit Function
' Reached only through the On Error jump, at which point Err still holds the number, description
' and source of the failure.
HandleErr:
        ' With Err lets the handler read and change the single Err object for the current error
        ' before raising it again.
        With Err
            ' Only errors whose Source is still this assembly's name are relabelled with the
            ' routine name. Errors that already carry another source keep it, so their origin is
            ' not lost.
            If .Source = My.Application.Info.AssemblyName Then
                ' The new source joins the class and routine names with a dot, so a caller reading
                ' Err.Source sees which routine in this class failed.
                .Source = "clsQTACBL.AppendCompanyQueryParams"
            End If
            ' The error is re-raised with its original number and description, so callers can
            ' still test Err.Number; only Source may have changed.
            .Raise(.Number, .Source, .Description)
        End With
    End Function
End Class
