' Builds the input-parameter lists for stored-procedure calls on six payroll record kinds: SMP,
' SPP and ASPP payments, pay history, holiday pay, and P35 detail. Each private helper takes an
' ADODB Command and a record object, appends one input parameter per record field in a fixed
' order, and returns True. None of the helpers clears the Parameters collection, so anything
' already on the Command stays ahead of the new entries, and running a helper twice on one Command
' appends a second full set. Any failure is re-raised to the caller after its source is tagged
' with the helper's name.
Option Strict Off
Option Explicit On

Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports TALMEVIK1617DAEOY
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Appends ten SMP input parameters to rcmdTorteTec, after any already present, and returns
    ''' True; an error is re-raised rather than returned as False, so callers see either True or an
    ''' exception.
    ''' </summary>
    Private Function AppendPaySMPQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPaySMP As clsPaySMP) As Boolean
        '---------------------------------------------------------------------
        'Purpose: To append all to paramaters needed to call to a TALMEVIK
        '         spX command object.
        '         Used by the 31 User Defined Queries PaySMPGetAll,
        '         PaySMPGet, PaySMPUpdate, PaySMPCreate, PaySMPDelete.
        '     :   Used by 30 CheckChildKeys.
    
        'Accepts: ByRef ADODB.command on which to set properties
        '         ByVal clsPaySMP for which the SPX is to be run
    
        'Returns: True - No Error
        '         False- Error
    
        '---------------------------------------------------------------------
        On Error GoTo AppendPaySMPQueryParams_Error

        ' Each CreateParameter call builds an input parameter from one record field, and Append
        ' adds it at the end of the collection. The order of these lines is therefore the order in
        ' which the procedure receives its arguments when ADO binds them by position, and moving a
        ' line shifts every later value onto the wrong argument.
        With rcmdTorteTec
            ' Size 0 is given for integer, date, double and boolean parameters because the type
            ' fixes their width; only the variable-length text parameter below needs an explicit
            ' size.
            .Parameters.Append(.CreateParameter("lngFKPay:", adInteger, adParamInput, 0, vobjPaySMP.FKPay))
            .Parameters.Append(.CreateParameter("dtmSMPStartDate:", adDate, adParamInput, 0, vobjPaySMP.SMPStartDate))
            .Parameters.Append(.CreateParameter("dtmSMPEndDate:", adDate, adParamInput, 0, vobjPaySMP.SMPEndDate))
            .Parameters.Append(.CreateParameter("dblSMPAmount:", adDouble, adParamInput, 0, vobjPaySMP.SMPAmount))
            .Parameters.Append(.CreateParameter("blnSMPNotDue:", adBoolean, adParamInput, 0, vobjPaySMP.SMPNotDue))
            ' When SMPNotDueReason is a String, comparing it with = Nothing is true both for
            ' Nothing and for "", so the assignment only changes a Nothing value. The parameter
            ' then carries an empty string instead of no value.
            If vobjPaySMP.SMPNotDueReason = Nothing Then vobjPaySMP.SMPNotDueReason = "" 'in case of NULL
            ' The reason is sent as adVarChar with size 60, which bounds the length of text this
            ' parameter carries; the ASPP helper uses 50 for its matching field.
            .Parameters.Append(.CreateParameter("strSMPNotDueReason:", adVarChar, adParamInput, 60, vobjPaySMP.SMPNotDueReason))
            .Parameters.Append(.CreateParameter("blnFirstSixWeeks:", adBoolean, adParamInput, 0, vobjPaySMP.FirstSixWeeks))
            .Parameters.Append(.CreateParameter("dblBFKITDays:", adDouble, adParamInput, 0, vobjPaySMP.BFKITDays))
            .Parameters.Append(.CreateParameter("dblKITDays:", adDouble, adParamInput, 0, vobjPaySMP.KITDays))
            .Parameters.Append(.CreateParameter("lngWeekNo:", adInteger, adParamInput, 0, vobjPaySMP.WeekNo))
        End With

        'ALL OK
        AppendPaySMPQueryParams = True

' Exit Function keeps the success path from falling through into the handler below, which would
' otherwise re-raise with an error number of 0 and turn a successful call into an error.
AppendPaySMPQueryParams_Exit:
        Exit Function

' Reached only through On Error GoTo; it never sets the result to False, so any failure while
' building the parameters propagates to the caller.
AppendPaySMPQueryParams_Error:
        With Err
            ' Errors raised by this application's own code carry the application title as their
            ' Source, and these are relabelled with this method's name so the caller can see where
            ' they arose. Errors from ADO or other components keep their original source. UCase on
            ' both sides makes the match ignore case, so a title of "Payroll" matches a source of
            ' "PAYROLL".
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendPaySMPQueryParams"
            End If
            ' Raise rethrows with the same number and description, so callers that test error
            ' codes see them unchanged; only the source may differ.
            Call .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Follows the SMP pattern but appends only six parameters, ending at the reason text; there
    ''' are no KIT-day or week-number fields here.
    ''' </summary>
    Private Function AppendPaySPPQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPaySPP As clsPaySPP) As Boolean
        '---------------------------------------------------------------------
        'Purpose: To append all to paramaters needed to call to a TALMEVIK
        '         spX command object.
        '         Used by the 32 User Defined Queries PaySPPGetAll,
        '         PaySPPGet, PaySPPUpdate, PaySPPCreate, PaySPPDelete.
        '     :   Used by 30 CheckChildKeys.
    
        'Accepts: ByRef ADODB.command on which to set properties
        '         ByVal clsPaySPP for which the SPX is to be run
    
        'Returns: True - No Error
        '         False- Error
    
        '---------------------------------------------------------------------
        On Error GoTo AppendPaySPPQueryParams_Error

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKPay:", adInteger, adParamInput, 0, vobjPaySPP.FKPay))
            .Parameters.Append(.CreateParameter("dtmSPPStartDate:", adDate, adParamInput, 0, vobjPaySPP.SPPStartDate))
            .Parameters.Append(.CreateParameter("dtmSPPEndDate:", adDate, adParamInput, 0, vobjPaySPP.SPPEndDate))
            .Parameters.Append(.CreateParameter("dblSPPAmount:", adDouble, adParamInput, 0, vobjPaySPP.SPPAmount))
            .Parameters.Append(.CreateParameter("blnSPPNotDue:", adBoolean, adParamInput, 0, vobjPaySPP.SPPNotDue))
            ' As in the SMP helper, only a Nothing reason is changed to "" before it is bound as a
            ' 60-character varchar.
            If vobjPaySPP.SPPNotDueReason = Nothing Then vobjPaySPP.SPPNotDueReason = "" 'in case of NULL
            .Parameters.Append(.CreateParameter("strSPPNotDueReason:", adVarChar, adParamInput, 60, vobjPaySPP.SPPNotDueReason))
        End With

        'ALL OK
        AppendPaySPPQueryParams = True

AppendPaySPPQueryParams_Exit:
        Exit Function

AppendPaySPPQueryParams_Error:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendPaySPPQueryParams"
            End If
            Call .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Appends nine ASPP input parameters. The date, amount and KIT-day names carry "ThisPeriod"
    ''' and "Taken", so they do not match the SMP helper name for name, and a list copied from one
    ''' helper to the other must be renamed.
    ''' </summary>
    Private Function AppendPayASPPQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPayASPP As clsPayASPP) As Boolean
        '---------------------------------------------------------------------
        'Purpose: To append all to paramaters needed to call to a TALMEVIK
        '         spX command object.
        '         Used by the 33 User Defined Queries PayASPPGetAll,
        '         PayASPPGet, PayASPPUpdate, PayASPPCreate, PayASPPDelete.
        '     :   Used by 30 CheckChildKeys.
    
        'Accepts: ByRef ADODB.command on which to set properties
        '         ByVal clsPayASPP for which the SPX is to be run
    
        'Returns: True - No Error
        '         False- Error
    
        '---------------------------------------------------------------------
        On Error GoTo AppendPayASPPQueryParams_Error

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKPay:", adInteger, adParamInput, 0, vobjPayASPP.FKPay))
            .Parameters.Append(.CreateParameter("dtmASPPThisPeriodStartDate:", adDate, adParamInput, 0, vobjPayASPP.ASPPThisPeriodStartDate))
            .Parameters.Append(.CreateParameter("dtmASPPThisPeriodEndDate:", adDate, adParamInput, 0, vobjPayASPP.ASPPThisPeriodEndDate))
            .Parameters.Append(.CreateParameter("dblASPPThisPeriodAmount:", adDouble, adParamInput, 0, vobjPayASPP.ASPPThisPeriodAmount))
            .Parameters.Append(.CreateParameter("blnASPPNotDue:", adBoolean, adParamInput, 0, vobjPayASPP.ASPPNotDue))
            If vobjPayASPP.ASPPNotDueReason = Nothing Then vobjPayASPP.ASPPNotDueReason = "" 'in case of NULL
            ' The reason text is bound here with size 50, not the 60 used for SMP and SPP. For
            ' example, a 55-character reason is within the SMP limit but over this one.
            .Parameters.Append(.CreateParameter("strASPPNotDueReason:", adVarChar, adParamInput, 50, vobjPayASPP.ASPPNotDueReason))
            .Parameters.Append(.CreateParameter("dblBFKITDaysTaken:", adDouble, adParamInput, 0, vobjPayASPP.BFKITDaysTaken))
            .Parameters.Append(.CreateParameter("dblKITDaysTakenThisPeriod:", adDouble, adParamInput, 0, vobjPayASPP.KITDaysTakenThisPeriod))
            ' The week number is appended last, making it the ninth argument, and the procedure
            ' must expect it in that position.
            .Parameters.Append(.CreateParameter("lngWeekNo:", adInteger, adParamInput, 0, vobjPayASPP.WeekNo))
        End With

        'ALL OK
        AppendPayASPPQueryParams = True

AppendPayASPPQueryParams_Exit:
        Exit Function

AppendPayASPPQueryParams_Error:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendPayASPPQueryParams"
            End If
            Call .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' The pay-history record is keyed by employee and pay frequency rather than FKPay. It has no
    ''' text field, so no Nothing-to-empty step comes before the eight parameters.
    ''' </summary>
    Private Function AppendPayHistoryQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPayHistory As clsPayHistory) As Boolean
        '---------------------------------------------------------------------
        'Purpose: To append all to paramaters needed to call to a TALMEVIK
        '         spX command object.
        '         Used by the  1 User Defined Queries PayHistoryGetAll,
        '         PayHistoryGet, PayHistoryUpdate, PayHistoryCreate,
        '         PayHistoryDelete, PayHistoryGetmax.
        '     :   Used by 30 CheckChildKeys.
    
        'Accepts: ByRef ADODB.command on which to set properties
        '         ByVal clsPayHistory for which the SPX is to be run
    
        'Returns: True - No Error
        '         False- Error
    
        '---------------------------------------------------------------------
        On Error GoTo AppendPayHistoryQueryParams_Error

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, 0, vobjPayHistory.FKEmployee))
            .Parameters.Append(.CreateParameter("lngFKPayFrequency:", adInteger, adParamInput, 0, vobjPayHistory.FKPayFrequency))
            .Parameters.Append(.CreateParameter("dtmStartDate:", adDate, adParamInput, 0, vobjPayHistory.StartDate))
            .Parameters.Append(.CreateParameter("blnSalaried:", adBoolean, adParamInput, 0, vobjPayHistory.Salaried))
            .Parameters.Append(.CreateParameter("dblPayRate:", adDouble, adParamInput, 0, vobjPayHistory.PayRate))
            .Parameters.Append(.CreateParameter("dblStdHours:", adDouble, adParamInput, 0, vobjPayHistory.StdHours))
            .Parameters.Append(.CreateParameter("dblSalary:", adDouble, adParamInput, 0, vobjPayHistory.Salary))
            ' CalculationType is passed as adInteger, so whatever code it holds reaches the
            ' procedure as a plain integer.
            .Parameters.Append(.CreateParameter("lngCalculationType:", adInteger, adParamInput, 0, vobjPayHistory.CalculationType))
        End With

        'ALL OK
        AppendPayHistoryQueryParams = True

AppendPayHistoryQueryParams_Exit:
        Exit Function

AppendPayHistoryQueryParams_Error:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendPayHistoryQueryParams"
            End If
            Call .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Appends sixteen holiday-pay parameters in a fixed order. The period dates, hours flag and
    ''' allowance come first, then the taken, brought-forward and accrued credit figures, and
    ''' finally the release flag and the employee-holiday key.
    ''' </summary>
    Private Function AppendPayHolidayQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPayHoliday As clsPayHoliday) As Boolean
        '---------------------------------------------------------------------
        'Purpose: To append all to paramaters needed to call to a TALMEVIK
        '         spX command object.
        '         Used by the 63 User Defined Queries PayHolidayGetAll,
        '         PayHolidayGet, PayHolidayUpdate, PayHolidayCreate,
        '         PayHolidayDelete.
        '     :   Used by 30 CheckChildKeys.
    
        'Accepts: ByRef ADODB.command on which to set properties
        '         ByVal clsPayHoliday for which the SPX is to be run
    
        'Returns: True - No Error
        '         False- Error
    
        '---------------------------------------------------------------------
        On Error GoTo AppendPayHolidayQueryParams_Error

        With rcmdTorteTec
            ' All allowance and credit figures below are adDouble, so fractional values such as
            ' 2.5 pass through without rounding.
            .Parameters.Append(.CreateParameter("lngFKPay:", adInteger, adParamInput, 0, vobjPayHoliday.FKPay))
            .Parameters.Append(.CreateParameter("dtmStartDate:", adDate, adParamInput, 0, vobjPayHoliday.StartDate))
            .Parameters.Append(.CreateParameter("dtmEndDate:", adDate, adParamInput, 0, vobjPayHoliday.EndDate))
            .Parameters.Append(.CreateParameter("blnHolidayHours:", adBoolean, adParamInput, 0, vobjPayHoliday.HolidayHours))
            .Parameters.Append(.CreateParameter("dblHolsAllowance:", adDouble, adParamInput, 0, vobjPayHoliday.HolsAllowance))
            .Parameters.Append(.CreateParameter("dblHolidayTaken:", adDouble, adParamInput, 0, vobjPayHoliday.HolidayTaken))
            .Parameters.Append(.CreateParameter("dblBFHolidayTaken:", adDouble, adParamInput, 0, vobjPayHoliday.BFHolidayTaken))
            .Parameters.Append(.CreateParameter("dblHolidayGPPer:", adDouble, adParamInput, 0, vobjPayHoliday.HolidayGPPer))
            .Parameters.Append(.CreateParameter("dblHolidayPayCreditsTaken:", adDouble, adParamInput, 0, vobjPayHoliday.HolidayPayCreditsTaken))
            .Parameters.Append(.CreateParameter("dblBFHolidayPayCreditsAccrued:", adDouble, adParamInput, 0, vobjPayHoliday.BFHolidayPayCreditsAccrued))
            .Parameters.Append(.CreateParameter("dblBFHolidayPayCreditsTaken:", adDouble, adParamInput, 0, vobjPayHoliday.BFHolidayPayCreditsTaken))
            .Parameters.Append(.CreateParameter("dblHolidayPayCreditsAccruedThisPeriod:", adDouble, adParamInput, 0, vobjPayHoliday.HolidayPayCreditsAccruedThisPeriod))
            .Parameters.Append(.CreateParameter("dblHolidayCreditsAdjustment:", adDouble, adParamInput, 0, vobjPayHoliday.HolidayCreditsAdjustment))
            .Parameters.Append(.CreateParameter("dblBFHolCreditsAdjustment:", adDouble, adParamInput, 0, vobjPayHoliday.BFHolCreditsAdjustment))
            .Parameters.Append(.CreateParameter("blnReleaseHolCreds:", adBoolean, adParamInput, 0, vobjPayHoliday.ReleaseHolCreds))
            ' FKEmployeeHoliday is the sixteenth and last parameter, placed after ReleaseHolCreds
            ' rather than beside FKPay, so it must line up with the procedure's final argument.
            .Parameters.Append(.CreateParameter("lngFKEmployeeHoliday:", adInteger, adParamInput, 0, vobjPayHoliday.FKEmployeeHoliday))
        End With

        'ALL OK
        AppendPayHolidayQueryParams = True

AppendPayHolidayQueryParams_Exit:
        Exit Function

AppendPayHolidayQueryParams_Error:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendPayHolidayQueryParams"
            End If
            Call .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Appends thirty-seven P35 parameters, the longest list in this file. The company key comes
    ''' first, followed by the recovery and compensation amounts, tax and NIC totals, the yes/no
    ''' flags, the part count, and the OSPP and ASPP amounts at the end.
    ''' </summary>
    Private Function AppendP35DetailQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjP35Detail As clsP35Detail) As Boolean
        '---------------------------------------------------------------------
        'Purpose: To append all to paramaters needed to call to a TALMEVIK
        '         spX command object.
        '         Used by the  3 User Defined Queries P35DetailGetAll,
        '         P35DetailGet, P35DetailUpdate, P35DetailCreate,
        '         P35DetailDelete.
        '     :   Used by 30 CheckChildKeys.
    
        'Accepts: ByRef ADODB.command on which to set properties
        '         ByVal clsP35Detail for which the SPX is to be run
    
        'Returns: True - No Error
        '         False- Error
    
        '---------------------------------------------------------------------
        On Error GoTo AppendP35DetailQueryParams_Error

        With rcmdTorteTec
            ' Every monetary figure in this list is adDouble and carries no explicit size, so
            ' amounts keep their fractional part as held on the record.
            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, 0, vobjP35Detail.FKCompany))
            .Parameters.Append(.CreateParameter("dblSAPRecovered:", adDouble, adParamInput, 0, vobjP35Detail.SAPRecovered))
            .Parameters.Append(.CreateParameter("dblSAPCompensation:", adDouble, adParamInput, 0, vobjP35Detail.SAPCompensation))
            .Parameters.Append(.CreateParameter("dblSMPRecovered:", adDouble, adParamInput, 0, vobjP35Detail.SMPRecovered))
            .Parameters.Append(.CreateParameter("dblSMPCompensation:", adDouble, adParamInput, 0, vobjP35Detail.SMPCompensation))
            .Parameters.Append(.CreateParameter("dblSPPRecovered:", adDouble, adParamInput, 0, vobjP35Detail.SPPRecovered))
            .Parameters.Append(.CreateParameter("dblSPPCompensation:", adDouble, adParamInput, 0, vobjP35Detail.SPPCompensation))
            .Parameters.Append(.CreateParameter("dblSSPRecovered:", adDouble, adParamInput, 0, vobjP35Detail.SSPRecovered))
            .Parameters.Append(.CreateParameter("dblStatutoryFunding:", adDouble, adParamInput, 0, vobjP35Detail.StatutoryFunding))
            .Parameters.Append(.CreateParameter("dblCISDeductions:", adDouble, adParamInput, 0, vobjP35Detail.CISDeductions))
            .Parameters.Append(.CreateParameter("dblSubContractorDeductions:", adDouble, adParamInput, 0, vobjP35Detail.SubContractorDeductions))
            .Parameters.Append(.CreateParameter("dblTaxNIAlreadyPaid:", adDouble, adParamInput, 0, vobjP35Detail.TaxNIAlreadyPaid))
            .Parameters.Append(.CreateParameter("dblTaxAdvance:", adDouble, adParamInput, 0, vobjP35Detail.TaxAdvance))
            .Parameters.Append(.CreateParameter("dblTaxCreditFunding:", adDouble, adParamInput, 0, vobjP35Detail.TaxCreditFunding))
            .Parameters.Append(.CreateParameter("dblTaxCredits:", adDouble, adParamInput, 0, vobjP35Detail.TaxCredits))
            .Parameters.Append(.CreateParameter("dblTotalNICs:", adDouble, adParamInput, 0, vobjP35Detail.TotalNICs))
            .Parameters.Append(.CreateParameter("dblTotalTax:", adDouble, adParamInput, 0, vobjP35Detail.TotalTax))
            .Parameters.Append(.CreateParameter("dblTotalTaxandNIC:", adDouble, adParamInput, 0, vobjP35Detail.TotalTaxandNIC))
            .Parameters.Append(.CreateParameter("dblTotalSLoan:", adDouble, adParamInput, 0, vobjP35Detail.TotalSLoan))
            .Parameters.Append(.CreateParameter("dblIncentivePayment:", adDouble, adParamInput, 0, vobjP35Detail.IncentivePayment))
            ' From here the flags switch to adBoolean, and NoParts is the only integer among them.
            ' Each IsInc flag sits directly after its matching flag, so each pair must keep this
            ' order.
            .Parameters.Append(.CreateParameter("blnP14Enclosed:", adBoolean, adParamInput, 0, vobjP35Detail.P14Enclosed))
            .Parameters.Append(.CreateParameter("blnFormForEveryone:", adBoolean, adParamInput, 0, vobjP35Detail.FormForEveryone))
            .Parameters.Append(.CreateParameter("blnFreeOfTaxPayments:", adBoolean, adParamInput, 0, vobjP35Detail.FreeOfTaxPayments))
            .Parameters.Append(.CreateParameter("blnExpensesorBenefits:", adBoolean, adParamInput, 0, vobjP35Detail.ExpensesorBenefits))
            .Parameters.Append(.CreateParameter("blnEmpOutOfUK:", adBoolean, adParamInput, 0, vobjP35Detail.EmpOutOfUK))
            .Parameters.Append(.CreateParameter("blnEmpOutOfUKIsInc:", adBoolean, adParamInput, 0, vobjP35Detail.EmpOutOfUKIsInc))
            .Parameters.Append(.CreateParameter("blnEmpPaidtoThirdParty:", adBoolean, adParamInput, 0, vobjP35Detail.EmpPaidtoThirdParty))
            .Parameters.Append(.CreateParameter("blnEmpPaidtoThirdPartyIsInc:", adBoolean, adParamInput, 0, vobjP35Detail.EmpPaidtoThirdPartyIsInc))
            .Parameters.Append(.CreateParameter("blnServicePayments:", adBoolean, adParamInput, 0, vobjP35Detail.ServicePayments))
            .Parameters.Append(.CreateParameter("blnServicePaymentsIsInc:", adBoolean, adParamInput, 0, vobjP35Detail.ServicePaymentsIsInc))
            .Parameters.Append(.CreateParameter("lngNoParts:", adInteger, adParamInput, 0, vobjP35Detail.NoParts))
            .Parameters.Append(.CreateParameter("blnP38ADue:", adBoolean, adParamInput, 0, vobjP35Detail.P38ADue))
            .Parameters.Append(.CreateParameter("blnP11DDue:", adBoolean, adParamInput, 0, vobjP35Detail.P11DDue))
            ' The OSPP and ASPP amounts come after the boolean block and P11DDue rather than
            ' beside the SMP and SPP figures near the top. Inserting any parameter earlier in the
            ' list shifts these four arguments.
            .Parameters.Append(.CreateParameter("dblOSPPRecovered:", adDouble, adParamInput, 0, vobjP35Detail.OSPPRecovered))
            .Parameters.Append(.CreateParameter("dblOSPPCompensation:", adDouble, adParamInput, 0, vobjP35Detail.OSPPCompensation))
            .Parameters.Append(.CreateParameter("dblASPPRecovered:", adDouble, adParamInput, 0, vobjP35Detail.ASPPRecovered))
            .Parameters.Append(.CreateParameter("dblASPPCompensation:", adDouble, adParamInput, 0, vobjP35Detail.ASPPCompensation))
        End With

        'ALL OK
        AppendP35DetailQueryParams = True

' As in the other helpers, this exit keeps the success path out of the error handler.
AppendP35DetailQueryParams_Exit:
        Exit Function

' Uses the same relabel-and-rethrow handling as the other helpers, with this method's name as the
' source.
AppendP35DetailQueryParams_Error:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendP35DetailQueryParams"
            End If
            Call .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
