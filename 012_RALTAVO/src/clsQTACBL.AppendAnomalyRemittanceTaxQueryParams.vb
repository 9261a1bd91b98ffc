' Builds the input parameter lists for ADO commands from report and tax objects. Each function
' appends parameters onto the passed Command in a fixed sequence, one per property of the object,
' so the order of the Append calls is the order of the Command's Parameters collection. String
' properties that are Nothing are set to an empty string on the passed object before use. Each
' function returns True once every parameter is appended. Any error is re-raised to the caller,
' with its source relabelled when it came from this application.
Option Strict Off
Option Explicit On

Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum


Partial Public Class clsQTACBL

    ''' <summary>
    ''' Appends seven input parameters for a pay anomaly row: six strings with fixed maximum lengths
    ''' and the user key as an integer. Parameter names carry a trailing colon, so a lookup by name
    ''' in the Parameters collection must include it. Calling this twice on the same Command appends
    ''' a second set rather than replacing the first.
    ''' </summary>
    Private Function AppendReportPayAnomalyQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjReportPayAnomaly As clsReportPayAnomaly) As Boolean
        On Error GoTo ErrHandler
        'Update ADO command reference, with output parameters from passed class.
        With rcmdTorteTec
            ' Each string property is given a value of "" if it is Nothing, so the varchar
            ' parameter always receives a string. This assignment changes the property on the
            ' object passed in, not just the parameter.
            If vobjReportPayAnomaly.Employee Is Nothing Then
                vobjReportPayAnomaly.Employee = ""
            End If

            .Parameters.Append(.CreateParameter("strEmployee:", adVarChar, adParamInput, 100, vobjReportPayAnomaly.Employee))

            If vobjReportPayAnomaly.StaffNumber Is Nothing Then
                vobjReportPayAnomaly.StaffNumber = ""
            End If

            .Parameters.Append(.CreateParameter("strStaffNumber:", adVarChar, adParamInput, 100, vobjReportPayAnomaly.StaffNumber))

            If vobjReportPayAnomaly.Anomaly Is Nothing Then
                vobjReportPayAnomaly.Anomaly = ""
            End If

            ' The anomaly text is allowed 800 characters, the widest field here, against 100 for
            ' the employee and staff number.
            .Parameters.Append(.CreateParameter("strAnomaly:", adVarChar, adParamInput, 800, vobjReportPayAnomaly.Anomaly))

            If vobjReportPayAnomaly.CompanyName Is Nothing Then
                vobjReportPayAnomaly.CompanyName = ""
            End If

            .Parameters.Append(.CreateParameter("strCompanyName:", adVarChar, adParamInput, 50, vobjReportPayAnomaly.CompanyName))

            If vobjReportPayAnomaly.ClientCode Is Nothing Then
                vobjReportPayAnomaly.ClientCode = ""
            End If

            .Parameters.Append(.CreateParameter("strClientCode:", adVarChar, adParamInput, 12, vobjReportPayAnomaly.ClientCode))
            ' Integer parameters omit the size argument because ADO needs a size only for
            ' variable-length types such as adVarChar.
            .Parameters.Append(.CreateParameter("lngFKUser:", adInteger, adParamInput, , vobjReportPayAnomaly.FKUser))

            If vobjReportPayAnomaly.CompNameExtended Is Nothing Then
                vobjReportPayAnomaly.CompNameExtended = ""
            End If

            .Parameters.Append(.CreateParameter("strCompNameExtended:", adVarChar, adParamInput, 250, vobjReportPayAnomaly.CompNameExtended))
        End With

' Reached only by falling through after the last Append, so the function returns True on success
' and never returns False; failures leave through the handler's Raise instead.
ErrExit:
        AppendReportPayAnomalyQueryParams = True
        Exit Function

ErrHandler:
        With Err
            ' Only an error whose Source matches the application title, compared
            ' case-insensitively, gets this method's qualified name; errors raised by ADO or
            ' another component keep their own source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendReportPayAnomalyQueryParams"
            ' Re-raises with the original number and description, so the caller's own handler
            ' receives the error and any parameters already appended stay on the Command.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Appends 26 input parameters for an IR remittance row: six integer keys and settings, one
    ''' description string, the user key, and 18 doubles for the tax, NI and statutory payment
    ''' amounts. The user key sits between the subcontractor tax and SSPRec2 rather than with the
    ''' other integers, so the sequence must be kept exactly as written.
    ''' </summary>
    Private Function AppendReportIRRemittanceQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjReportIRRemittance As clsReportIRRemittance) As Boolean
        On Error GoTo ErrHandler
        'Update ADO command reference, with output parameters from passed class.
        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKLUPayFrequency:", adInteger, adParamInput, , vobjReportIRRemittance.FKLUPayFrequency))
            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, , vobjReportIRRemittance.FKCompany))
            .Parameters.Append(.CreateParameter("lngFKLUTaxYear:", adInteger, adParamInput, , vobjReportIRRemittance.FKLUTaxYear))
            .Parameters.Append(.CreateParameter("lngSection:", adInteger, adParamInput, , vobjReportIRRemittance.Section))
            .Parameters.Append(.CreateParameter("lngPayPeriod:", adInteger, adParamInput, , vobjReportIRRemittance.PayPeriod))
            .Parameters.Append(.CreateParameter("lngSortOrder:", adInteger, adParamInput, , vobjReportIRRemittance.SortOrder))

            ' PayPeriodDesc is the only string in this set and so the only property that needs the
            ' Nothing guard; the numeric properties are passed as they are.
            If vobjReportIRRemittance.PayPeriodDesc Is Nothing Then
                vobjReportIRRemittance.PayPeriodDesc = ""
            End If

            .Parameters.Append(.CreateParameter("strPayPeriodDesc:", adVarChar, adParamInput, 50, vobjReportIRRemittance.PayPeriodDesc))
            ' Money amounts go in as adDouble, which needs no size; each double is passed straight
            ' from its property with no rounding here.
            .Parameters.Append(.CreateParameter("dblIncomeTax:", adDouble, adParamInput, , vobjReportIRRemittance.IncomeTax))
            .Parameters.Append(.CreateParameter("dblSLoan:", adDouble, adParamInput, , vobjReportIRRemittance.SLoan))
            .Parameters.Append(.CreateParameter("dblTaxCredits:", adDouble, adParamInput, , vobjReportIRRemittance.TaxCredits))
            .Parameters.Append(.CreateParameter("dblNetNic:", adDouble, adParamInput, , vobjReportIRRemittance.NetNic))
            .Parameters.Append(.CreateParameter("dblSicknessPaymentRec:", adDouble, adParamInput, , vobjReportIRRemittance.SicknessPaymentRec))
            .Parameters.Append(.CreateParameter("dblMaternityPaymentRec:", adDouble, adParamInput, , vobjReportIRRemittance.MaternityPaymentRec))
            .Parameters.Append(.CreateParameter("dblMaternityPaymentNIComp:", adDouble, adParamInput, , vobjReportIRRemittance.MaternityPaymentNIComp))
            .Parameters.Append(.CreateParameter("dblPaternityPaymentRec:", adDouble, adParamInput, , vobjReportIRRemittance.PaternityPaymentRec))
            .Parameters.Append(.CreateParameter("dblPaternityPaymentNIComp:", adDouble, adParamInput, , vobjReportIRRemittance.PaternityPaymentNIComp))
            .Parameters.Append(.CreateParameter("dblAdoptionPaymentRec:", adDouble, adParamInput, , vobjReportIRRemittance.AdoptionPaymentRec))
            .Parameters.Append(.CreateParameter("dblAdoptionPaymentNIComp:", adDouble, adParamInput, , vobjReportIRRemittance.AdoptionPaymentNIComp))
            .Parameters.Append(.CreateParameter("dblSubContractorTax:", adDouble, adParamInput, , vobjReportIRRemittance.SubContractorTax))
            .Parameters.Append(.CreateParameter("lngFKUser:", adInteger, adParamInput, , vobjReportIRRemittance.FKUser))
            .Parameters.Append(.CreateParameter("dblSSPRec2:", adDouble, adParamInput, , vobjReportIRRemittance.SSPRec2))
            .Parameters.Append(.CreateParameter("dblNI2:", adDouble, adParamInput, , vobjReportIRRemittance.NI2))
            .Parameters.Append(.CreateParameter("dblSSPPaid2:", adDouble, adParamInput, , vobjReportIRRemittance.SSPPaid2))
            .Parameters.Append(.CreateParameter("dblOrdPatPaymentRec:", adDouble, adParamInput, , vobjReportIRRemittance.OrdPatPaymentRec))
            .Parameters.Append(.CreateParameter("dblAddPatPaymentRec:", adDouble, adParamInput, , vobjReportIRRemittance.AddPatPaymentRec))
            .Parameters.Append(.CreateParameter("dblOrdPatPaymentNIComp:", adDouble, adParamInput, , vobjReportIRRemittance.OrdPatPaymentNIComp))
            .Parameters.Append(.CreateParameter("dblAddPatPaymentNIComp:", adDouble, adParamInput, , vobjReportIRRemittance.AddPatPaymentNIComp))
            .Parameters.Append(.CreateParameter("dblSharedPLNIComp:", adDouble, adParamInput, , vobjReportIRRemittance.SharedPLNIComp))
            .Parameters.Append(.CreateParameter("dblSharedPLRec:", adDouble, adParamInput, , vobjReportIRRemittance.SharedPLRec))
        End With

ErrExit:
        ' Returns True after all 26 appends; an exception partway leaves the earlier parameters on
        ' the Command.
        AppendReportIRRemittanceQueryParams = True
        Exit Function

ErrHandler:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendReportIRRemittanceQueryParams"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Appends eight input parameters for a tax credit: two integers, three dates and three
    ''' doubles. There are no string properties, so no Nothing guards are needed before the appends.
    ''' </summary>
    Private Function AppendTaxCreditQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjTaxCredit As clsTaxCredit) As Boolean
        On Error GoTo ErrHandler

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, , vobjTaxCredit.FKEmployee))
            .Parameters.Append(.CreateParameter("lngTaxCreditType:", adInteger, adParamInput, , vobjTaxCredit.TaxCreditType))
            ' The start, stop and end dates are passed as adDate in that order; the values are not
            ' compared or validated here.
            .Parameters.Append(.CreateParameter("dtmStartDate:", adDate, adParamInput, , vobjTaxCredit.StartDate))
            .Parameters.Append(.CreateParameter("dtmStopDate:", adDate, adParamInput, , vobjTaxCredit.StopDate))
            .Parameters.Append(.CreateParameter("dtmEndDate:", adDate, adParamInput, , vobjTaxCredit.EndDate))
            .Parameters.Append(.CreateParameter("dblDayRate:", adDouble, adParamInput, , vobjTaxCredit.DayRate))
            .Parameters.Append(.CreateParameter("dblAwardValue:", adDouble, adParamInput, , vobjTaxCredit.AwardValue))
            .Parameters.Append(.CreateParameter("dblAmountPaidLastTaxYear:", adDouble, adParamInput, , vobjTaxCredit.AmountPaidLastTaxYear))
        End With

ErrExit:
        ' Sets the True result after the eighth Append; this function has no path that returns
        ' False.
        AppendTaxCreditQueryParams = True
        Exit Function

ErrHandler:
        With Err
            ' Same relabelling rule as the other functions: only a Source equal to the application
            ' title is replaced with this method's name.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendTaxCreditQueryParams"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Appends two varchar parameters for a tax district, its code with a length of 12 and its
    ''' description with a length of 50, guarding each against Nothing first.
    ''' </summary>
    Private Function AppendTaxDistrictQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjTaxDistrict As clsTaxDistrict) As Boolean
        On Error GoTo ErrHandler
        'Update ADO command reference, with output parameters from passed class.
        With rcmdTorteTec
            If vobjTaxDistrict.TaxDistrict Is Nothing Then
                vobjTaxDistrict.TaxDistrict = ""
            End If

            .Parameters.Append(.CreateParameter("strTaxDistrict:", adVarChar, adParamInput, 12, vobjTaxDistrict.TaxDistrict))

            If vobjTaxDistrict.Description Is Nothing Then
                vobjTaxDistrict.Description = ""
            End If

            .Parameters.Append(.CreateParameter("strDescription:", adVarChar, adParamInput, 50, vobjTaxDistrict.Description))


        End With

ErrExit:
        AppendTaxDistrictQueryParams = True
        Exit Function

ErrHandler:
        With Err
            ' An error from either Append reaches here and is re-raised, with the source renamed
            ' only when it names this application.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendTaxDistrictQueryParams"
            .Raise(.Number, .Source, .Description)
        End With

    End Function


End Class
