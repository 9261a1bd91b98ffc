' Copies a long, fixed list of clsEmployee properties into the Parameters collection of an ADODB
' Command supplied by the caller, as input parameters, so that command can then run an INSERT or
' UPDATE. The single function walks the employee's properties in one set sequence and picks an ADO
' type for each. Whole numbers go as adInteger, flags as adBoolean, dates as adDate, fractional
' amounts as adDouble and text as sized adVarChar. Text properties that are Nothing are first set
' to an empty string on the employee object itself. Success returns True, and any failure is
' re-raised to the caller with this class and function named as its source.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class clsQTACBL

    '---------------------------------------------------------------------------------------
    ' Procedure : AppendEmployeeQueryParams
    ' DateTime  : 21/11/2012
    ' Purpose   : Common procedure for appending parameters to Employee queries - passed a
    '             Command object with its CommandText property set, and a populated Employee
    '             class object, this routine will append all parameters with the correct
    '             name and value - use conditionally for INSERT and UPDATE queries only - use
    '             with subsequent "Fill" call for appending parameters for the SELECT part.
    '---------------------------------------------------------------------------------------
    '
    Private Function AppendEmployeeQueryParams(ByRef rcmdTorteTec As Command, _
                    vobjEmployee As clsEmployee) As Boolean

        ' Only the error handler reads this name, where it becomes the second half of the
        ' rewritten error Source. If the function were renamed without updating this constant,
        ' errors would still be labelled with the old name.
        Const cstrFunctionName As String = "AppendEmployeeQueryParams"

        ' From here on, any run-time error jumps to LocalError, whether it comes from
        ' CreateParameter, Append or reading an employee property. Nothing removes what was
        ' already appended. So after a failure the command holds a partial list: for example, an
        ' error at the Surname step leaves StaffNo, CostCode and every parameter before them on
        ' the command.
        On Error GoTo LocalError
        ' The With block works on the caller's own Command. Each parameter is made by that
        ' command's CreateParameter and added to its existing Parameters collection, which is
        ' never cleared here. Calling this twice on one command, or after other parameters were
        ' already added, leaves extra parameters around this set and shifts them out of line with
        ' the placeholders in CommandText.
        With rcmdTorteTec
            ' Order is the contract with CommandText. ADO commonly binds parameters to
            ' placeholders by position rather than by name, so each Append below must sit where
            ' its column's placeholder sits in the query text. The type-prefixed names ending in a
            ' colon let a parameter be looked up in the collection by name. A new field needs its
            ' Append at the position its placeholder occupies.
            .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.FKCompany))
            ' Key and lookup values go through exactly as the employee holds them. Zero is not
            ' mapped to Null, so an unset key of 0 is written as 0.
            .Parameters.Append(.CreateParameter("lngFKBankAccount:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.FKBankAccount))
            .Parameters.Append(.CreateParameter("lngFKDivision:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.FKDivision))
            .Parameters.Append(.CreateParameter("lngFKDepartment:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.FKDepartment))
            .Parameters.Append(.CreateParameter("lngFKLocation:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.FKLocation))
            .Parameters.Append(.CreateParameter("lngFKLUTitle:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.FKLUTitle))
            .Parameters.Append(.CreateParameter("lngFKLUNICode:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.FKLUNICode))
            .Parameters.Append(.CreateParameter("lngFKLUPayrollStatus:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.FKLUPayrollStatus))
            .Parameters.Append(.CreateParameter("lngFKLUPaymentMethod:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.FKLUPaymentMethod))
            .Parameters.Append(.CreateParameter("lngFKLUVPDBName:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.FKLUVPDBName))
            ' Flags are sent as adBoolean straight from the property. No size argument is given,
            ' so ADO uses the fixed size of the type; only the adVarChar parameters below pass a
            ' length.
            .Parameters.Append(.CreateParameter("blnRecLock:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.RecLock))
            .Parameters.Append(.CreateParameter("blnQPayMode:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.QPayMode))
            ' Text properties may be Nothing, and each one is replaced with an empty string before
            ' its parameter is built. The replacement is assigned to the employee property rather
            ' than to a local, so the caller's object changes as well. After this call StaffNo
            ' reads as an empty string, and the stored value is an empty string rather than Null.
            If (vobjEmployee.StaffNo Is Nothing) Then vobjEmployee.StaffNo = ""
            ' Size 20 is the declared maximum for this parameter. Nothing here trims the value, so
            ' a longer staff number reaches ADO at its full length, and whatever happens to it
            ' then is not prevented by this routine.
            .Parameters.Append(.CreateParameter("strStaffNo:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 20, vobjEmployee.StaffNo))
            If (vobjEmployee.CostCode Is Nothing) Then vobjEmployee.CostCode = ""
            .Parameters.Append(.CreateParameter("strCostCode:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 25, vobjEmployee.CostCode))
            If (vobjEmployee.Surname Is Nothing) Then vobjEmployee.Surname = ""
            ' Worked case: a Surname of Nothing is turned into an empty string by the preceding
            ' check, giving an adVarChar parameter of size 50 whose value is empty. A Surname of
            ' "Abc" passes through unchanged at length 3, within the limit of 50.
            .Parameters.Append(.CreateParameter("strSurname:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjEmployee.Surname))
            If (vobjEmployee.Forenames Is Nothing) Then vobjEmployee.Forenames = ""
            .Parameters.Append(.CreateParameter("strForenames:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjEmployee.Forenames))
            If (vobjEmployee.Salutation Is Nothing) Then vobjEmployee.Salutation = ""
            .Parameters.Append(.CreateParameter("strSalutation:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 60, vobjEmployee.Salutation))
            ' Gender sits between the name and contact text fields as a whole number. Its place in
            ' this list, not its type, is what ties it to the right placeholder.
            .Parameters.Append(.CreateParameter("lngGender:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.Gender))
            If (vobjEmployee.EmailAddress Is Nothing) Then vobjEmployee.EmailAddress = ""
            ' EmailAddress allows 255 characters, the widest fixed size in this routine apart from
            ' the two notes fields.
            .Parameters.Append(.CreateParameter("strEmailAddress:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 255, vobjEmployee.EmailAddress))
            ' Address1 to Address4 are appended in numeric order, each sized 50, and each is first
            ' cleared of Nothing in the same way.
            If (vobjEmployee.Address1 Is Nothing) Then vobjEmployee.Address1 = ""
            .Parameters.Append(.CreateParameter("strAddress1:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjEmployee.Address1))
            If (vobjEmployee.Address2 Is Nothing) Then vobjEmployee.Address2 = ""
            .Parameters.Append(.CreateParameter("strAddress2:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjEmployee.Address2))
            If (vobjEmployee.Address3 Is Nothing) Then vobjEmployee.Address3 = ""
            .Parameters.Append(.CreateParameter("strAddress3:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjEmployee.Address3))
            If (vobjEmployee.Address4 Is Nothing) Then vobjEmployee.Address4 = ""
            .Parameters.Append(.CreateParameter("strAddress4:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjEmployee.Address4))
            If (vobjEmployee.Postcode Is Nothing) Then vobjEmployee.Postcode = ""
            ' Postcode is limited to 9 characters, the same width used for NINumber further down.
            .Parameters.Append(.CreateParameter("strPostcode:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 9, vobjEmployee.Postcode))
            If (vobjEmployee.PhoneNumber Is Nothing) Then vobjEmployee.PhoneNumber = ""
            .Parameters.Append(.CreateParameter("strPhoneNumber:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 20, vobjEmployee.PhoneNumber))
            .Parameters.Append(.CreateParameter("lngMaritalStatus:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.MaritalStatus))
            ' Dates get no Nothing check, unlike strings. Whatever value the property holds is
            ' written as a date, and no empty-date case is turned into Null here. The same holds
            ' for every adDate parameter below.
            .Parameters.Append(.CreateParameter("dtmDOB:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.DOB))
            .Parameters.Append(.CreateParameter("dtmJoinDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.JoinDate))
            .Parameters.Append(.CreateParameter("dtmLeaveDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.LeaveDate))
            .Parameters.Append(.CreateParameter("blnDirector:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.Director))
            .Parameters.Append(.CreateParameter("dtmDirectorDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.DirectorDate))
            .Parameters.Append(.CreateParameter("blnApplyDirectorNIRules:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.ApplyDirectorNIRules))
            .Parameters.Append(.CreateParameter("blnClearDirectorBFNI:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.ClearDirectorBFNI))
            If (vobjEmployee.CurTaxCode Is Nothing) Then vobjEmployee.CurTaxCode = ""
            ' Tax codes are limited to 8 characters; NewTaxCode further down uses the same width.
            .Parameters.Append(.CreateParameter("strCurTaxCode:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 8, vobjEmployee.CurTaxCode))
            .Parameters.Append(.CreateParameter("blnCumulativeTaxBasis:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.CumulativeTaxBasis))
            .Parameters.Append(.CreateParameter("lngCalculationType:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.CalculationType))
            If (vobjEmployee.NINumber Is Nothing) Then vobjEmployee.NINumber = ""
            .Parameters.Append(.CreateParameter("strNINumber:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 9, vobjEmployee.NINumber))
            .Parameters.Append(.CreateParameter("blnNIHoliday:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.NIHoliday))
            .Parameters.Append(.CreateParameter("blnNICodeChanged:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.NICodeChanged))
            .Parameters.Append(.CreateParameter("blnProRataFirstPayment:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.ProRataFirstPayment))
            .Parameters.Append(.CreateParameter("lngProRataCalculationType:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.ProRataCalculationType))
            ' Fractional quantities such as days worked, rates and hours go as adDouble. A value
            ' like 2.5 keeps its fraction and is not rounded here.
            .Parameters.Append(.CreateParameter("dblProRataDaysWorked:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.ProRataDaysWorked))
            .Parameters.Append(.CreateParameter("dblPayRate:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.PayRate))
            .Parameters.Append(.CreateParameter("blnSalaried:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.Salaried))
            .Parameters.Append(.CreateParameter("dtmPayDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.PayDate))
            .Parameters.Append(.CreateParameter("dblStdHours:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.StdHours))
            .Parameters.Append(.CreateParameter("blnPayOvertime:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.PayOvertime))
            .Parameters.Append(.CreateParameter("blnStudentLoan:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.StudentLoan))
            ' These tax and pay period values are whole numbers passed as adInteger, with no range
            ' check, so any integer the property holds is written.
            .Parameters.Append(.CreateParameter("lngCurTaxPeriodWM:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.CurTaxPeriodWM))
            .Parameters.Append(.CreateParameter("lngCurTaxAtWM:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.CurTaxAtWM))
            .Parameters.Append(.CreateParameter("lngLastPayWM:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.LastPayWM))
            .Parameters.Append(.CreateParameter("lngLastTaxWM:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.LastTaxWM))
            .Parameters.Append(.CreateParameter("lngLastPayStatus:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.LastPayStatus))
            .Parameters.Append(.CreateParameter("blnSSPAllowed:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.SSPAllowed))
            .Parameters.Append(.CreateParameter("dtmSSPStartDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.SSPStartDate))
            .Parameters.Append(.CreateParameter("lngSSPQualifyingDays:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.SSPQualifyingDays))
            .Parameters.Append(.CreateParameter("blnHolidayHours:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.HolidayHours))
            .Parameters.Append(.CreateParameter("dblHolsAllowance:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.HolsAllowance))
            .Parameters.Append(.CreateParameter("dblHolsTaken:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.HolsTaken))
            .Parameters.Append(.CreateParameter("dblHolidayGPPer:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.HolidayGPPer))
            .Parameters.Append(.CreateParameter("blnPensWks:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.PensWks))
            .Parameters.Append(.CreateParameter("dblP45GP:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.P45GP))
            .Parameters.Append(.CreateParameter("dblP45Tax:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.P45Tax))
            .Parameters.Append(.CreateParameter("blnPaid:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.Paid))
            .Parameters.Append(.CreateParameter("blnIR35:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.IR35))
            If (vobjEmployee.Notes Is Nothing) Then vobjEmployee.Notes = ""
            ' 1073741823 is 2^30 − 1, far beyond every other size in this routine. That leaves the
            ' Notes text bounded by the column and provider rather than by this parameter.
            ' AutoEnrolmentNotes near the end uses the same size.
            .Parameters.Append(.CreateParameter("strNotes:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 1073741823, vobjEmployee.Notes))
            .Parameters.Append(.CreateParameter("blnLocked:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.Locked))
            .Parameters.Append(.CreateParameter("dtmLockedDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.LockedDate))
            If (vobjEmployee.LockedBy Is Nothing) Then vobjEmployee.LockedBy = ""
            ' LockedBy is sized 15, narrower than most other text fields, so only short values fit
            ' the declared width.
            .Parameters.Append(.CreateParameter("strLockedBy:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 15, vobjEmployee.LockedBy))
            .Parameters.Append(.CreateParameter("dtmCreationDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.CreationDate))
            .Parameters.Append(.CreateParameter("dtmModificationDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.ModificationDate))
            .Parameters.Append(.CreateParameter("lngStartPayWM:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.StartPayWM))
            .Parameters.Append(.CreateParameter("dblSalary:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.Salary))
            If (vobjEmployee.IRPRNumber Is Nothing) Then vobjEmployee.IRPRNumber = ""
            ' IRPRNumber and the later OldIRPRNo are both sized 35, so a value moved from one
            ' property to the other fits either parameter.
            .Parameters.Append(.CreateParameter("strIRPRNumber:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 35, vobjEmployee.IRPRNumber))
            .Parameters.Append(.CreateParameter("lngNoWeeksSSP:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.NoWeeksSSP))
            .Parameters.Append(.CreateParameter("dtmLastPIWDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.LastPIWDate))
            .Parameters.Append(.CreateParameter("blnHolCreditsChanged:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.HolCreditsChanged))
            .Parameters.Append(.CreateParameter("blnHolDaysChanged:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.HolDaysChanged))
            .Parameters.Append(.CreateParameter("blnRecalcHolCredits:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.RecalcHolCredits))
            ' The BF and CF holiday credit values are appended in pairs, BF before CF, for
            ' accrued, taken and adjustment in turn. Swapping a pair here without swapping the
            ' placeholders would store each value in the other's column.
            .Parameters.Append(.CreateParameter("dblBFHolidayCreditsAccrued:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.BFHolidayCreditsAccrued))
            .Parameters.Append(.CreateParameter("dblCFHolidayCreditsAccrued:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.CFHolidayCreditsAccrued))
            .Parameters.Append(.CreateParameter("dblBFHolidayCreditsTaken:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.BFHolidayCreditsTaken))
            .Parameters.Append(.CreateParameter("dblCFHolidayCreditsTaken:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.CFHolidayCreditsTaken))
            .Parameters.Append(.CreateParameter("dblBFHolidayCreditsAdjustment:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.BFHolidayCreditsAdjustment))
            .Parameters.Append(.CreateParameter("dblCFHolidayCreditsAdjustment:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.CFHolidayCreditsAdjustment))
            .Parameters.Append(.CreateParameter("dtmStudentLoanStartDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.StudentLoanStartDate))
            .Parameters.Append(.CreateParameter("lngFKLUPayFrequency:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.FKLUPayFrequency))
            .Parameters.Append(.CreateParameter("lngCityEmployeeCode:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.CityEmployeeCode))
            .Parameters.Append(.CreateParameter("blnP14P60Printed:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.P14P60Printed))
            .Parameters.Append(.CreateParameter("blnIRRemittancePrinted:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.IRRemittancePrinted))
            .Parameters.Append(.CreateParameter("blnP60Printed:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.P60Printed))
            If (vobjEmployee.EmailPassword Is Nothing) Then vobjEmployee.EmailPassword = ""
            .Parameters.Append(.CreateParameter("strEmailPassword:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 40, vobjEmployee.EmailPassword))
            .Parameters.Append(.CreateParameter("lngPaymentType:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.PaymentType))
            .Parameters.Append(.CreateParameter("blnFurtherPaymentToBeMade:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.FurtherPaymentToBeMade))
            .Parameters.Append(.CreateParameter("blnP38Sdeclaration:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.P38Sdeclaration))
            .Parameters.Append(.CreateParameter("dtmP45EnteredDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.P45EnteredDate))
            If (vobjEmployee.P451CorrelationID Is Nothing) Then vobjEmployee.P451CorrelationID = ""
            ' Correlation identifiers do not all share one width. This one and NVRCorrID allow 50
            ' characters, while WNUCorrelationID, CISCorrelationID and P46PenCorrId allow 32.
            .Parameters.Append(.CreateParameter("strP451CorrelationID:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjEmployee.P451CorrelationID))
            If (vobjEmployee.P451Status Is Nothing) Then vobjEmployee.P451Status = ""
            ' This status and WNUStatus, CISStatus, P46PenStatus and NVRStatus are each one
            ' character wide, so only a single-character code fits. The empty string produced for
            ' Nothing also fits this size.
            .Parameters.Append(.CreateParameter("strP451Status:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 1, vobjEmployee.P451Status))
            .Parameters.Append(.CreateParameter("blnWNUDue:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.WNUDue))
            If (vobjEmployee.WNUCorrelationID Is Nothing) Then vobjEmployee.WNUCorrelationID = ""
            .Parameters.Append(.CreateParameter("strWNUCorrelationID:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 32, vobjEmployee.WNUCorrelationID))
            If (vobjEmployee.WNUStatus Is Nothing) Then vobjEmployee.WNUStatus = ""
            .Parameters.Append(.CreateParameter("strWNUStatus:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 1, vobjEmployee.WNUStatus))
            ' The five user-defined flags are appended in numeric order from 1 to 5, and their
            ' placeholders must follow the same order.
            .Parameters.Append(.CreateParameter("blnUserDefinedFlag1:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.UserDefinedFlag1))
            .Parameters.Append(.CreateParameter("blnUserDefinedFlag2:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.UserDefinedFlag2))
            .Parameters.Append(.CreateParameter("blnUserDefinedFlag3:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.UserDefinedFlag3))
            .Parameters.Append(.CreateParameter("blnUserDefinedFlag4:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.UserDefinedFlag4))
            .Parameters.Append(.CreateParameter("blnUserDefinedFlag5:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.UserDefinedFlag5))
            If (vobjEmployee.NewTaxCode Is Nothing) Then vobjEmployee.NewTaxCode = ""
            .Parameters.Append(.CreateParameter("strNewTaxCode:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 8, vobjEmployee.NewTaxCode))
            .Parameters.Append(.CreateParameter("blnNewTaxCodeTaxBasis:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.NewTaxCodeTaxBasis))
            .Parameters.Append(.CreateParameter("dtmNewTaxCodeEffectiveDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.NewTaxCodeEffectiveDate))
            .Parameters.Append(.CreateParameter("dtmSLoanStopDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.SLoanStopDate))
            If (vobjEmployee.P451Error Is Nothing) Then vobjEmployee.P451Error = ""
            ' Error text fields are each sized 250: this one, WNUError, CISError and P46PenError.
            .Parameters.Append(.CreateParameter("strP451Error:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 250, vobjEmployee.P451Error))
            If (vobjEmployee.WNUError Is Nothing) Then vobjEmployee.WNUError = ""
            .Parameters.Append(.CreateParameter("strWNUError:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 250, vobjEmployee.WNUError))
            If (vobjEmployee.OldStaffNo Is Nothing) Then vobjEmployee.OldStaffNo = ""
            .Parameters.Append(.CreateParameter("strOldStaffNo:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 20, vobjEmployee.OldStaffNo))
            ' This reference is carried as adDouble, not text, so it is written as a number.
            ' PartnershipUTR further down is built the same way.
            .Parameters.Append(.CreateParameter("dblSubContractorUTR:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.SubContractorUTR))
            If (vobjEmployee.TradingName Is Nothing) Then vobjEmployee.TradingName = ""
            .Parameters.Append(.CreateParameter("strTradingName:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 56, vobjEmployee.TradingName))
            If (vobjEmployee.CompanyRegistrationNumber Is Nothing) Then vobjEmployee.CompanyRegistrationNumber = ""
            .Parameters.Append(.CreateParameter("strCompanyRegistrationNumber:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 8, vobjEmployee.CompanyRegistrationNumber))
            If (vobjEmployee.SubcontractorVerificationNumber Is Nothing) Then vobjEmployee.SubcontractorVerificationNumber = ""
            ' SubcontractorVerificationNumber allows 13 characters, the same width as
            ' HRVerificatioNo below.
            .Parameters.Append(.CreateParameter("strSubcontractorVerificationNumber:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 13, vobjEmployee.SubcontractorVerificationNumber))
            .Parameters.Append(.CreateParameter("lngTaxTreatment:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.TaxTreatment))
            If (vobjEmployee.CISCorrelationID Is Nothing) Then vobjEmployee.CISCorrelationID = ""
            .Parameters.Append(.CreateParameter("strCISCorrelationID:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 32, vobjEmployee.CISCorrelationID))
            If (vobjEmployee.CISStatus Is Nothing) Then vobjEmployee.CISStatus = ""
            .Parameters.Append(.CreateParameter("strCISStatus:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 1, vobjEmployee.CISStatus))
            If (vobjEmployee.CISError Is Nothing) Then vobjEmployee.CISError = ""
            .Parameters.Append(.CreateParameter("strCISError:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 250, vobjEmployee.CISError))
            .Parameters.Append(.CreateParameter("lngBusinessType:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.BusinessType))
            .Parameters.Append(.CreateParameter("dblPartnershipUTR:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.PartnershipUTR))
            If (vobjEmployee.PartnershipName Is Nothing) Then vobjEmployee.PartnershipName = ""
            .Parameters.Append(.CreateParameter("strPartnershipName:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 56, vobjEmployee.PartnershipName))
            .Parameters.Append(.CreateParameter("blnP6Details:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.P6Details))
            .Parameters.Append(.CreateParameter("blnSubcontractor:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.Subcontractor))
            If (vobjEmployee.HRVerificatioNo Is Nothing) Then vobjEmployee.HRVerificatioNo = ""
            ' HRVerificatioNo is used under this exact spelling for both the property and the
            ' parameter name. Searching for a differently spelt name will not find it.
            .Parameters.Append(.CreateParameter("strHRVerificatioNo:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 13, vobjEmployee.HRVerificatioNo))
            .Parameters.Append(.CreateParameter("dtmP453Received:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.P453Received))
            .Parameters.Append(.CreateParameter("dtmP46Received:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.P46Received))
            .Parameters.Append(.CreateParameter("blnSpouseBereaved:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.SpouseBereaved))
            If (vobjEmployee.P46PenCorrId Is Nothing) Then vobjEmployee.P46PenCorrId = ""
            .Parameters.Append(.CreateParameter("strP46PenCorrId:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 32, vobjEmployee.P46PenCorrId))
            If (vobjEmployee.P46PenStatus Is Nothing) Then vobjEmployee.P46PenStatus = ""
            .Parameters.Append(.CreateParameter("strP46PenStatus:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 1, vobjEmployee.P46PenStatus))
            If (vobjEmployee.P46PenError Is Nothing) Then vobjEmployee.P46PenError = ""
            .Parameters.Append(.CreateParameter("strP46PenError:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 250, vobjEmployee.P46PenError))
            .Parameters.Append(.CreateParameter("blnResetHolidayCredits:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.ResetHolidayCredits))
            .Parameters.Append(.CreateParameter("dtmTUPE:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.TUPE))
            If (vobjEmployee.PhoneNumber2 Is Nothing) Then vobjEmployee.PhoneNumber2 = ""
            ' PhoneNumber2 mirrors PhoneNumber: the same Nothing handling and the same width of
            ' 20.
            .Parameters.Append(.CreateParameter("strPhoneNumber2:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 20, vobjEmployee.PhoneNumber2))
            .Parameters.Append(.CreateParameter("blnApprentice:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.Apprentice))
            .Parameters.Append(.CreateParameter("dtmEffectiveDateOfCurrentTaxCode:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.EffectiveDateOfCurrentTaxCode))
            .Parameters.Append(.CreateParameter("blnMigrationDone:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.MigrationDone))
            If (vobjEmployee.OldIRPRNo Is Nothing) Then vobjEmployee.OldIRPRNo = ""
            .Parameters.Append(.CreateParameter("strOldIRPRNo:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 35, vobjEmployee.OldIRPRNo))
            If (vobjEmployee.PassportNo Is Nothing) Then vobjEmployee.PassportNo = ""
            .Parameters.Append(.CreateParameter("strPassportNo:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 35, vobjEmployee.PassportNo))
            If (vobjEmployee.ForeignCountry Is Nothing) Then vobjEmployee.ForeignCountry = ""
            .Parameters.Append(.CreateParameter("strForeignCountry:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 35, vobjEmployee.ForeignCountry))
            .Parameters.Append(.CreateParameter("blnIrregularPayment:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.IrregularPayment))
            If (vobjEmployee.NormalHoursWorked Is Nothing) Then vobjEmployee.NormalHoursWorked = ""
            ' NormalHoursWorked is held as text sized 1 rather than as a number, so it carries a
            ' single character.
            .Parameters.Append(.CreateParameter("strNormalHoursWorked:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 1, vobjEmployee.NormalHoursWorked))
            .Parameters.Append(.CreateParameter("blnFPSSubmitted:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.FPSSubmitted))
            .Parameters.Append(.CreateParameter("dtmLongTermSicknessenddate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.LongTermSicknessenddate))
            .Parameters.Append(.CreateParameter("dtmWorkerPostponeDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.WorkerPostponeDate))
            .Parameters.Append(.CreateParameter("dtmJobholderOptOut:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.JobholderOptOut))
            .Parameters.Append(.CreateParameter("dtmOptInEnrolment:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.OptInEnrolment))
            If (vobjEmployee.NVRCorrID Is Nothing) Then vobjEmployee.NVRCorrID = ""
            .Parameters.Append(.CreateParameter("strNVRCorrID:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjEmployee.NVRCorrID))
            If (vobjEmployee.NVRStatus Is Nothing) Then vobjEmployee.NVRStatus = ""
            .Parameters.Append(.CreateParameter("strNVRStatus:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 1, vobjEmployee.NVRStatus))
            .Parameters.Append(.CreateParameter("blnCasualWorker:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.CasualWorker))
            .Parameters.Append(.CreateParameter("lngAECategory:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.AECategory))
            .Parameters.Append(.CreateParameter("lngFKLUPensionSchemeType:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.FKLUPensionSchemeType))
            ' ExludedFromAE is spelt this way in both the property and the parameter name, and is
            ' passed as a plain flag.
            .Parameters.Append(.CreateParameter("blnExludedFromAE:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.ExludedFromAE))
            .Parameters.Append(.CreateParameter("blnEmpInQualifyingSchemePriorToStaging:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.EmpInQualifyingSchemePriorToStaging))
            .Parameters.Append(.CreateParameter("dblEYUTaxablePay:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.EYUTaxablePay))
            .Parameters.Append(.CreateParameter("dtmAssessAfterOptIn:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.AssessAfterOptIn))
            .Parameters.Append(.CreateParameter("blnEJTriggeredDuringQualifyingPension:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.EJTriggeredDuringQualifyingPension))
            .Parameters.Append(.CreateParameter("dtmEmpPostponementEndDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.EmpPostponementEndDate))
            .Parameters.Append(.CreateParameter("dtmDateEmpLastOptedOut:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.DateEmpLastOptedOut))
            .Parameters.Append(.CreateParameter("dtmDateEmpCeasedContribs:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.DateEmpCeasedContribs))
            .Parameters.Append(.CreateParameter("blnAlreadyInQualifyingScheme:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.AlreadyInQualifyingScheme))
            .Parameters.Append(.CreateParameter("blnActiveAEPension:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.ActiveAEPension))
            .Parameters.Append(.CreateParameter("blnImpracticalToReportWork:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.ImpracticalToReportWork))
            If (vobjEmployee.OptoutRef Is Nothing) Then vobjEmployee.OptoutRef = ""
            .Parameters.Append(.CreateParameter("strOptoutRef:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 20, vobjEmployee.OptoutRef))
            .Parameters.Append(.CreateParameter("blnOldPayrollIDUnknown:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.OldPayrollIDUnknown))
            .Parameters.Append(.CreateParameter("dtmEJPostponementDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.EJPostponementDate))
            .Parameters.Append(.CreateParameter("blnQualTransferToAE:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.QualTransferToAE))
            .Parameters.Append(.CreateParameter("blnPostponementLetterReceived:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.PostponementLetterReceived))
            .Parameters.Append(.CreateParameter("blnPensionProviderNotifiedLeaver:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.PensionProviderNotifiedLeaver))
            .Parameters.Append(.CreateParameter("dtmContractualEnrolment:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.ContractualEnrolment))
            .Parameters.Append(.CreateParameter("lngNOWPensionRecordType:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.NOWPensionRecordType))
            .Parameters.Append(.CreateParameter("lngRetirementAge:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.RetirementAge))
            .Parameters.Append(.CreateParameter("dtmAESchemeJoinDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.AESchemeJoinDate))
            .Parameters.Append(.CreateParameter("dtmAEEmployeeEligibleDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.AEEmployeeEligibleDate))
            .Parameters.Append(.CreateParameter("dblQualifyingEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.QualifyingEarnings))
            .Parameters.Append(.CreateParameter("dtmCategorisationDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.CategorisationDate))
            If (vobjEmployee.VATNumber Is Nothing) Then vobjEmployee.VATNumber = ""
            ' VATNumber is sized 12 and gets the same Nothing-to-empty treatment as the other text
            ' fields.
            .Parameters.Append(.CreateParameter("strVATNumber:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 12, vobjEmployee.VATNumber))
            .Parameters.Append(.CreateParameter("dtmDateSetToLeft:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.DateSetToLeft))
            .Parameters.Append(.CreateParameter("lngWPKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.WPKEmployee))
            .Parameters.Append(.CreateParameter("dtmBFAlreadyPayingIntoAEScheme:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.BFAlreadyPayingIntoAEScheme))
            .Parameters.Append(.CreateParameter("dtmBFAlreadyPayingIntoQualifyingScheme:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.BFAlreadyPayingIntoQualifyingScheme))
            .Parameters.Append(.CreateParameter("dblAlreadyPaidEEPension:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.AlreadyPaidEEPension))
            .Parameters.Append(.CreateParameter("dblAlreadyPaidERPension:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.AlreadyPaidERPension))
            .Parameters.Append(.CreateParameter("dblAlreadyPaidAVCPension:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjEmployee.AlreadyPaidAVCPension))
            ' Properties with the enm prefix are passed as adInteger, so the column receives the
            ' enumeration's underlying number. Renumbering that enumeration would change what gets
            ' stored for the same named value.
            .Parameters.Append(.CreateParameter("lngenmPortalRowStatus:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.enmPortalRowStatus))
            .Parameters.Append(.CreateParameter("dtmEnrolWorkersSubmissionSent:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.EnrolWorkersSubmissionSent))
            .Parameters.Append(.CreateParameter("lngenmStudentLoanPlanType:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.enmStudentLoanPlanType))
            .Parameters.Append(.CreateParameter("dtmApprenticeshipEndDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjEmployee.ApprenticeshipEndDate))
            If (vobjEmployee.AutoEnrolmentNotes Is Nothing) Then vobjEmployee.AutoEnrolmentNotes = ""
            ' AutoEnrolmentNotes uses the same very large size as Notes, with Nothing first
            ' replaced by an empty string.
            .Parameters.Append(.CreateParameter("strAutoEnrolmentNotes:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 1073741823, vobjEmployee.AutoEnrolmentNotes))
            .Parameters.Append(.CreateParameter("blnNoPostponement:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjEmployee.NoPostponement))
            .Parameters.Append(.CreateParameter("lngenm3YearReenromentStatus:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.enm3YearReenromentStatus))
            .Parameters.Append(.CreateParameter("lngWFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.WFKCompany))
            ' This is the final parameter. A field whose placeholder comes after the existing ones
            ' in the query text would be appended after this line so positions stay aligned.
            .Parameters.Append(.CreateParameter("lngWFKPortalRegistration:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjEmployee.WFKPortalRegistration))
        End With
        ' True is set only after every Append has succeeded. On failure control never reaches
        ' here, and the handler re-raises rather than returning. Callers therefore never receive
        ' False from this function; they get either True or an exception.
        AppendEmployeeQueryParams = True

        ' Exit Function stops a successful run from falling through into the re-raise code below.
        Exit Function

' The handler does no cleanup and no logging. It only relabels the error and passes it on, leaving
' recovery, including any unwanted partial parameters, to the caller.
LocalError:
        With Err
            ' Worked case: if this assembly is named X and the error carries Source X, the Source
            ' becomes clsQTACBL.AppendEmployeeQueryParams, pinpointing the routine. An error whose
            ' Source already names another component, such as the data provider, keeps its
            ' original Source.
            If (.Source = My.Application.Info.AssemblyName) Then .Source = "clsQTACBL." & cstrFunctionName
            ' Err.Raise throws again with the original number and description. Callers that test
            ' Err.Number see the same code the failing call produced, and only the Source may
            ' differ.
            Err.Raise(.Number, .Source, .Description)
        End With

    End Function


End Class
