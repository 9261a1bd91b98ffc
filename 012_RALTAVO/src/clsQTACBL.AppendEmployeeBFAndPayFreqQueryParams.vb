' Copies the fields of several employee payroll record objects into the input parameters of an ADO
' Command, ready for a parameterised query run elsewhere in clsQTACBL. The record sets covered are
' brought-forward totals, pay frequency for brought-forward, current and last periods, pension
' fund membership and SAP details. Each private function takes the command plus one record object,
' appends one input parameter per field in a fixed sequence and returns True. None of them clears
' the collection or runs the command, so a caller can chain several on one command and the runs of
' parameters follow one another. On any error the handler puts a qualified routine name into
' Err.Source when it only names the application, then raises the error again to the caller.
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum

Partial Public Class clsQTACBL

    '================================================================================

    Private Function AppendEmployeeBFQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                 ByVal vobjEmployeeBF As clsEmployeeBF) _
                                                 As Boolean
    
    
         'Purpose : This function appends the Employee Brought Forward Record parameters to the
         '          passed command object. These are the fields that reside only on
         '          the EmployeeBF table.

    'Pass back a True value unless we strike an error


        On Error GoTo AppendEmployeeBFQueryParams_Error

        ' Appends one input parameter per EmployeeBF field, after any parameters already on
        ' rcmdTorteTec. Nothing here clears the collection, so calling this twice for one command
        ' leaves every field on it twice. ADO passes parameters to the provider in the order they
        ' were appended, so this order has to match the placeholders of the query the command
        ' runs. Moving, removing or inserting a line shifts every later value into the wrong
        ' field.
        With rcmdTorteTec
            ' The employee key goes first here, as it does in every function in this class part.
            ' adInteger is ADO's 4-byte signed integer. Fixed-length types like this one need no
            ' Size argument, so the fourth slot is left empty. On a command that already holds 2
            ' parameters, this one lands at index 2 and the last one at index 31.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.FKEmployee))
    
                ' TaxWM is the only other integer in this list. Every field after it is sent as a
                ' double.
                .Parameters.Append(.CreateParameter("lngTaxWM:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.TaxWM))
    
                ' adDouble is an 8-byte floating-point parameter. Each money field from here on
                ' reaches the provider as a double, not a fixed-point currency type.
                .Parameters.Append(.CreateParameter("dblGP:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.GP))
    
                .Parameters.Append(.CreateParameter("dblTax:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.Tax))
    
                ' Gross pay, tax and net pay occupy the third, fourth and fifth positions,
                ' counting from 1 on a fresh command. A query that lists them in another order
                ' would swap the values without raising any error.
                .Parameters.Append(.CreateParameter("dblNetPay:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.NetPay))
    
                .Parameters.Append(.CreateParameter("dblRound:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.Round))
    
                ' From SSP onwards each statutory payment is followed by its reclaim figure where
                ' one exists: SMP then SMPReclaim, SAP then SAPReclaim, SPP then SPPReclaim. SSP
                ' has no reclaim parameter.
                .Parameters.Append(.CreateParameter("dblSSP:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.SSP))
    
                .Parameters.Append(.CreateParameter("dblSMP:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.SMP))
    
                .Parameters.Append(.CreateParameter("dblSMPReclaim:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.SMPReclaim))
    
                .Parameters.Append(.CreateParameter("dblSAP:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.SAP))
    
                .Parameters.Append(.CreateParameter("dblSAPReclaim:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.SAPReclaim))
    
                .Parameters.Append(.CreateParameter("dblSPP:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.SPP))
    
                .Parameters.Append(.CreateParameter("dblSPPReclaim:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.SPPReclaim))
    
                ' SLoan and WFTC sit between the statutory payment pairs and the NI fields. A
                ' query written by grouping similar fields together would have to keep this exact
                ' run.
                .Parameters.Append(.CreateParameter("dblSLoan:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.SLoan))
    
                .Parameters.Append(.CreateParameter("dblWFTC:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.WFTC))
    
                ' The two NI fields are appended in the order cars, then holiday.
                .Parameters.Append(.CreateParameter("dblNICars:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.NICars))
    
                .Parameters.Append(.CreateParameter("dblNIHoliday:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.NIHoliday))
    
                .Parameters.Append(.CreateParameter("dblTaxGrs:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.TaxGrs))
    
                ' HolidayCredits comes before HolidayAccrued. Both are doubles, so fractional
                ' values are kept as the properties supply them.
                .Parameters.Append(.CreateParameter("dblHolidayCredits:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.HolidayCredits))
    
                .Parameters.Append(.CreateParameter("dblHolidayAccrued:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.HolidayAccrued))
    
                .Parameters.Append(.CreateParameter("dblFreePay:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.FreePay))
    
                ' These three earnings band totals follow one another from the lowest band upward,
                ' matching the order of their names.
                .Parameters.Append(.CreateParameter("dblLELToSecTEarnings:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.LELToSecTEarnings))
    
                .Parameters.Append(.CreateParameter("dblSecTToPriTEarnings:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.SecTToPriTEarnings))
    
                .Parameters.Append(.CreateParameter("dblPriTToUAPEarnings:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.PriTToUAPEarnings))
    
                ' Unlike the SMP, SAP and SPP pairs above, these four are not interleaved. Both
                ' payments come first and then both reclaims, so OSPPReclaim is the 27th parameter
                ' and ASPPReclaim the 28th on a fresh command.
                .Parameters.Append(.CreateParameter("dblOSPP:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.OSPP))
    
                .Parameters.Append(.CreateParameter("dblASPP:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.ASPP))
    
                .Parameters.Append(.CreateParameter("dblOSPPReclaim:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.OSPPReclaim))
    
                .Parameters.Append(.CreateParameter("dblASPPReclaim:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.ASPPReclaim))
    
                ' ShPP and its reclaim return to the paired layout of payment then reclaim.
                .Parameters.Append(.CreateParameter("dblShPP:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.ShPP))
    
                ' This is the 30th and last parameter this function appends. A fresh command ends
                ' with a Parameters.Count of 30.
                .Parameters.Append(.CreateParameter("dblShPPReclaim:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeBF.ShPPReclaim))
    
        End With

        ' The return value is set only after all 30 appends have succeeded. The only other exit is
        ' the Raise in the handler, so a caller never receives False from this function.
        AppendEmployeeBFQueryParams = True
        ' Leaving here stops the normal path from falling through into the error handler below.
        Exit Function

' If an Append fails part way, the parameters appended before it stay on rcmdTorteTec. The command is
' then left half built for whoever holds it.
AppendEmployeeBFQueryParams_Error:
        ' Err is still populated at this point because no statement that resets it runs between
        ' the failure and the handler.
        With Err
            ' Both sides are upper-cased, so the match ignores case. For example, an error whose
            ' Source reads "payroll" under an application title of "PAYROLL" gets the qualified
            ' routine name instead. An error raised by ADO or another component carries its own
            ' Source and keeps it.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                ' The replacement name tells whoever catches the error which routine it passed
                ' through.
                .Source = "clsQTACBL.AppendEmployeeBFQueryParams"
            End If
            
            ' Raising inside the handler sends the error on to the caller with the same number and
            ' description. HelpFile and HelpContext are not passed on to the new raise.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    '================================================================================

    Private Function AppendEmployeePayFrequencyBFQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                             ByVal vobjEmployeePayFrequencyBF As clsEmployeePayFrequencyBF) _
                                                             As Boolean
    
    
         'Purpose : This function appends the employee pay frequency record parameters to the
         '          passed command object. These are the fields that reside only on
         '          the tblEmployeePayFrequencyBF table.

    'Pass back a True value unless we strike an error


        On Error GoTo AppendEmployeePayFrequencyBFQueryParams_Error

        ' Only two fields belong to this record: the employee key and the pay frequency lookup
        ' key, both 4-byte integers. The Curr and Last functions below use the same two names in
        ' the same order.
        With rcmdTorteTec
            ' The parameter name is identical to the first name in every other function here. If
            ' two of these functions are called on one command, the collection therefore holds two
            ' parameters named "lngFKEmployee:".
            .Parameters.Append(.CreateParameter("lngFKEmployee:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePayFrequencyBF.FKEmployee))
    
                ' The pay frequency key comes second. A query expecting the frequency first would
                ' receive the employee key in its place.
                .Parameters.Append(.CreateParameter("lngFKLUPayFrequency:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePayFrequencyBF.FKLUPayFrequency))
        End With

        ' True is set only once both appends have worked. Any failure leaves through the Raise in
        ' the handler instead.
        AppendEmployeePayFrequencyBFQueryParams = True
        Exit Function

' The handler works the same way as the one for the brought-forward record, apart from the routine
' name it writes.
AppendEmployeePayFrequencyBFQueryParams_Error:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                ' The name recorded here matches this function, so an error caught further up can
                ' be traced to the pay frequency brought-forward step.
                .Source = "clsQTACBL.AppendEmployeePayFrequencyBFQueryParams"
            End If
            
            ' The error goes back to the caller with its original number and description.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    '================================================================================

    Private Function AppendEmployeePayFrequencyCurrQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                               ByVal vobjEmployeePayFrequencyCurr As clsEmployeePayFrequencyCurr) _
                                                               As Boolean
    
    
         'Purpose : This function appends the employee pay frequency record parameters to the
         '          passed command object. These are the fields that reside only on
         '          the tblEmployeePayFrequencyCurr table.

    'Pass back a True value unless we strike an error


        On Error GoTo AppendEmployeePayFrequencyCurrQueryParams_Error

        ' This list mirrors the brought-forward pay frequency list, but it reads from a
        ' current-period record object.
        With rcmdTorteTec
            ' The employee key is appended first and lands at index 0 on an empty command.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePayFrequencyCurr.FKEmployee))
    
                ' The lookup key is the second and final parameter, so a fresh command ends with a
                ' Parameters.Count of 2.
                .Parameters.Append(.CreateParameter("lngFKLUPayFrequency:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePayFrequencyCurr.FKLUPayFrequency))
        End With

        ' There is no False path: the function either reaches this line or raises.
        AppendEmployeePayFrequencyCurrQueryParams = True
        Exit Function

' The label is reached only through On Error. The Exit Function above keeps normal runs out.
AppendEmployeePayFrequencyCurrQueryParams_Error:
        With Err
            ' The same case-insensitive comparison with the application title decides whether
            ' Source is overwritten.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendEmployeePayFrequencyCurrQueryParams"
            End If
            
            ' Re-raising hands the error on, so the partly filled command stays with the caller.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    '================================================================================

    Private Function AppendEmployeePayFrequencyLastQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                               ByVal vobjEmployeePayFrequencyLast As clsEmployeePayFrequencyLast) _
                                                               As Boolean
    
    
         'Purpose : This function appends the employee pay frequency record parameters to the
         '          passed command object. These are the fields that reside only on
         '          the tblEmployeePayFrequencyLast table.

    'Pass back a True value unless we strike an error


        On Error GoTo AppendEmployeePayFrequencyLastQueryParams_Error

        ' This list mirrors the two pay frequency lists above, but it reads from a last-period
        ' record object.
        With rcmdTorteTec
            ' The first parameter is the employee key, as in the other two pay frequency
            ' functions.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePayFrequencyLast.FKEmployee))
    
                ' The second parameter is the pay frequency lookup key. Two parameters in all are
                ' added per call.
                .Parameters.Append(.CreateParameter("lngFKLUPayFrequency:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePayFrequencyLast.FKLUPayFrequency))
        End With

        ' True is returned only when both appends complete.
        AppendEmployeePayFrequencyLastQueryParams = True
        Exit Function

' The handler follows the same pattern as the two pay frequency handlers above.
AppendEmployeePayFrequencyLastQueryParams_Error:
        With Err
            ' Source is replaced only when it equals the application title, ignoring case.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendEmployeePayFrequencyLastQueryParams"
            End If
            
            ' The caller receives the same error number and description.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ' Purpose: Append employee pension fund record fields to query.

    '     This function appends the Employee Pension Fund record parameters
    '     to the passed command object. These are the fields that reside
    '     only on the EmployeePensionFund table.
    '================================================================================

    Private Function AppendEmployeePensionFundQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                          ByVal vobjEmployeePensionFund As clsEmployeePensionFund) _
                                                          As Boolean


    ' Purpose: Append employee pension fund record fields to query.

        ' This function appends the Employee Pension Fund record parameters
        ' to the passed command object. These are the fields that reside
        ' only on the EmployeePensionFund table.


        'Pass back a True value unless we strike an error


        On Error GoTo AppendEmployeePensionFundQueryParams_Error

        ' This function appends 29 parameters. The list mixes integers, doubles, booleans, one
        ' date and one 25-character string, and the query it feeds must list the same 29 fields in
        ' this same order.
        With rcmdTorteTec
            ' The employee key comes first, followed by the pension fund key and the scheme type
            ' lookup key.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.FKEmployee))
    
                .Parameters.Append(.CreateParameter("lngFKPensionFund:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.FKPensionFund))
    
                ' The scheme type lookup value is appended as a 4-byte integer.
                .Parameters.Append(.CreateParameter("lngFKLUPensionSchemeType:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.FKLUPensionSchemeType))
                                                 
            ' A reference left as Nothing is swapped for a zero-length string before the parameter
            ' is built. The varchar parameter below therefore always receives a string value.
            If vobjEmployeePensionFund.EmployeeSchemeRef Is Nothing Then
                ' The property is set on the passed record, so the caller's object holds the empty
                ' string after this call.
                vobjEmployeePensionFund.EmployeeSchemeRef = ""
            End If
    
                ' This is the only parameter in this part with a Size, since adVarChar is variable
                ' length. The 25 declares the longest scheme reference this parameter carries.
                .Parameters.Append(.CreateParameter("strEmployeeSchemeRef:", _
                                                 adVarChar, _
                                                 adParamInput, _
                                                 25, _
                                                 vobjEmployeePensionFund.EmployeeSchemeRef))
    
                ' The employee and employer amounts are appended as doubles, employee first.
                .Parameters.Append(.CreateParameter("dblMPEE:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.MPEE))
    
                .Parameters.Append(.CreateParameter("dblMPER:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.MPER))
    
                ' The three flags from MainPension onwards go in as adBoolean values. The employee
                ' percentage flag comes before the employer one.
                .Parameters.Append(.CreateParameter("blnMainPension:", _
                                                 adBoolean, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.MainPension))
    
                .Parameters.Append(.CreateParameter("blnEmployeePercentage:", _
                                                 adBoolean, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.EmployeePercentage))
    
                .Parameters.Append(.CreateParameter("blnEmployerPercentage:", _
                                                 adBoolean, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.EmployerPercentage))
    
                ' EePercent and ErPercent follow the two percentage flags in the same
                ' employee-then-employer order.
                .Parameters.Append(.CreateParameter("dblEePercent:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.EePercent))
    
                .Parameters.Append(.CreateParameter("dblErPercent:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.ErPercent))
    
                ' Limits and EmployerPaysEeNIRebate are two more boolean parameters placed after
                ' the percentages.
                .Parameters.Append(.CreateParameter("blnLimits:", _
                                                 adBoolean, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.Limits))
    
                .Parameters.Append(.CreateParameter("blnEmployerPaysEeNIRebate:", _
                                                 adBoolean, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.EmployerPaysEeNIRebate))
    
                ' PenNo is an integer placed between two runs of boolean parameters.
                .Parameters.Append(.CreateParameter("lngPenNo:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.PenNo))
    
                ' OptedOut and AEPension are boolean parameters in this order.
                .Parameters.Append(.CreateParameter("blnOptedOut:", _
                                                 adBoolean, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.OptedOut))
    
                .Parameters.Append(.CreateParameter("blnAEPension:", _
                                                 adBoolean, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.AEPension))
    
                ' This is the only date parameter in the pension list. adDate carries a date and
                ' time value.
                .Parameters.Append(.CreateParameter("dtmPensionEndDate:", _
                                                 adDate, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.PensionEndDate))
    
                ' The AVC fields are a boolean flag followed by two doubles.
                .Parameters.Append(.CreateParameter("blnEeAVCPercentage:", _
                                                 adBoolean, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.EeAVCPercentage))
    
                .Parameters.Append(.CreateParameter("dblEmpAVCValue:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.EmpAVCValue))
    
                .Parameters.Append(.CreateParameter("dblEEPerAVCValue:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.EEPerAVCValue))
    
                ' DBTransitionalPeriod and SalaryExchange are appended as booleans, followed by
                ' the reinvestment amount as a double.
                .Parameters.Append(.CreateParameter("blnDBTransitionalPeriod:", _
                                                 adBoolean, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.DBTransitionalPeriod))
    
                .Parameters.Append(.CreateParameter("blnSalaryExchange:", _
                                                 adBoolean, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.SalaryExchange))
    
                .Parameters.Append(.CreateParameter("dblErNICReinvestment:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.ErNICReinvestment))
    
                ' From OptIn to the end, every parameter is a 4-byte integer.
                .Parameters.Append(.CreateParameter("lngOptIn:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.OptIn))
    
                .Parameters.Append(.CreateParameter("lngFKAEGroup:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.FKAEGroup))
    
                .Parameters.Append(.CreateParameter("lngFKPaymentSource:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.FKPaymentSource))
    
                ' The postponement state value is appended as a 4-byte integer under a name that
                ' keeps the property's enm prefix.
                .Parameters.Append(.CreateParameter("lngenmPostponementState:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.enmPostponementState))
    
                ' The WPK value goes in as a 4-byte integer, in the second-to-last position.
                .Parameters.Append(.CreateParameter("lngWPKEmployeePensionFund:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.WPKEmployeePensionFund))
    
                ' This is the 29th and last parameter. Anything appended to the command afterwards
                ' starts at index 29 on a command that began empty.
                .Parameters.Append(.CreateParameter("lngenmPortalRowStatus:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeePensionFund.enmPortalRowStatus))
        End With

        ' True is reached only after all 29 appends. Errors leave through the handler's Raise.
        AppendEmployeePensionFundQueryParams = True
        Exit Function

' If an Append fails part way, the parameters appended before it stay on rcmdTorteTec.
AppendEmployeePensionFundQueryParams_Error:
        ' This handler differs from the others in this part.
        With Err
            ' Here Source is compared with AssemblyName rather than Title, and without
            ' upper-casing. A Source that differs from the assembly name only in letter case keeps
            ' its original text.
            If .Source = My.Application.Info.AssemblyName Then
                ' The qualified routine name is written only when the comparison above matches
                ' exactly.
                .Source = "clsQTACBL.AppendEmployeePensionFundQueryParams"
            End If
            
            ' The error is re-raised with its number and description unchanged.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    '================================================================================

    Private Function AppendEmployeeSAPQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                  ByVal vobjEmployeeSAP As clsEmployeeSAP) _
                                                  As Boolean
    
    
         'Purpose : This function appends the Employee SAP record parameters
         '          to the passed command object. These are the fields that reside
         '          only on the tblEmployeeSAP table.

    'Pass back a True value unless we strike an error


        On Error GoTo AppendEmployeeSAPQueryParams_Error

        ' This function appends 11 parameters for the SAP record: the employee key, five dates, a
        ' few integers and doubles, and one more date at the end.
        With rcmdTorteTec
            ' The employee key comes first, at index 0 on an empty command.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeSAP.FKEmployee))
    
                ' The four dates from MatchNotified to NotifiedLeaveStart are appended as adDate
                ' values in that order.
                .Parameters.Append(.CreateParameter("dtmMatchNotified:", _
                                                 adDate, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeSAP.MatchNotified))
    
                .Parameters.Append(.CreateParameter("dtmExpectedDate:", _
                                                 adDate, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeSAP.ExpectedDate))
    
                .Parameters.Append(.CreateParameter("dtmActualDate:", _
                                                 adDate, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeSAP.ActualDate))
    
                .Parameters.Append(.CreateParameter("dtmNotifiedLeaveStart:", _
                                                 adDate, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeSAP.NotifiedLeaveStart))
    
                ' SAPStop is the fifth date, appended directly after NotifiedLeaveStart.
                .Parameters.Append(.CreateParameter("dtmSAPStop:", _
                                                 adDate, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeSAP.SAPStop))
    
                ' BasicAdjustment is appended as a 4-byte integer, so only whole values reach the
                ' provider.
                .Parameters.Append(.CreateParameter("lngBasicAdjustment:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeSAP.BasicAdjustment))
    
                ' Average weekly earnings and LEL are both appended as doubles, in this order.
                .Parameters.Append(.CreateParameter("dblAverageWeeklyEarnings:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeSAP.AverageWeeklyEarnings))
    
                .Parameters.Append(.CreateParameter("dblLEL:", _
                                                 adDouble, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeSAP.LEL))
    
                ' LatestWeekNo is an integer placed after the two earnings figures.
                .Parameters.Append(.CreateParameter("lngLatestWeekNo:", _
                                                 adInteger, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeSAP.LatestWeekNo))
    
                ' NotifiedLeaveEnd is the 11th and last parameter, not next to NotifiedLeaveStart.
                ' The query must expect this end date after LatestWeekNo.
                .Parameters.Append(.CreateParameter("dtmNotifiedLeaveEnd:", _
                                                 adDate, _
                                                 adParamInput, _
                                                 , _
                                                 vobjEmployeeSAP.NotifiedLeaveEnd))
        End With

        ' The function returns True only when all 11 appends have run.
        AppendEmployeeSAPQueryParams = True
        Exit Function

' The label is reached only by On Error. Normal runs leave at the Exit Function above.
AppendEmployeeSAPQueryParams_Error:
        With Err
            ' The comparison ignores case and uses the application title, like the brought-forward
            ' and pay frequency handlers.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendEmployeeSAPQueryParams"
            End If
            
            ' The error is passed up unchanged apart from the possibly rewritten Source.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    
End Class
