' Builds the input parameter lists for stored procedure calls by appending ADODB parameters to a
' Command supplied by the caller, with one function each for a batch number, a billing rate and a
' company extension object. Each function reads the object's properties in a fixed order and
' appends one input parameter per property after any parameters already on the command. The caller
' must therefore pass a command whose parameter collection holds nothing, or only what should come
' first, and execute it afterwards. Each function returns True on success; on any failure its
' handler puts the method name into the error source and raises the error again, so False is never
' returned.
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum
Imports System.Math
Imports System.Data.SqlClient

Partial Public Class clsQTACBL
    
    ' ------------------------------------------------------------------------------------------------------------
    ' Parameter Append procedures for various SPs
    ' ------------------------------------------------------------------------------------------------------------

    Private Function AppendBatchNumberQueryParams(ByRef rcmdTorteTec As ADODB.Command,
            ByVal vobjBatchNumber As clsBatchNumber) As Boolean

        ' Any failure from CreateParameter or Append jumps to the handler below, which passes the
        ' error on to the caller instead of returning False.
        On Error GoTo AppendBatchNumberQueryParams_Error

        With rcmdTorteTec

            ' ADO matches appended parameters to the stored procedure by position unless the
            ' command enables named parameters, so this order must follow the procedure's own
            ' parameter list. Size 0 is passed because fixed-length types such as adInteger take
            ' their size from the type.
            .Parameters.Append(.CreateParameter("lngBatchNumber:", adInteger, adParamInput, _
                0, vobjBatchNumber.BatchNumber))
            ' A path of Nothing becomes an empty string before binding, so the varchar parameter
            ' gets a zero-length string rather than Nothing.
            If vobjBatchNumber.DefaultPath Is Nothing Then _
                vobjBatchNumber.DefaultPath = ""
            .Parameters.Append(.CreateParameter("strDefaultPath:", adVarChar, adParamInput, _
                50, vobjBatchNumber.DefaultPath))


        End With

        ' Reached only when both appends succeeded; control then leaves through EXIT_PROCEDURE and
        ' never runs the handler code.
        AppendBatchNumberQueryParams = True
    EXIT_PROCEDURE:

        Exit Function

    AppendBatchNumberQueryParams_Error:

        With Err
            ' When the error's source equals the application title, ignoring case, it is replaced
            ' with the qualified method name so the caller can tell which append function failed;
            ' any other source, such as one set by ADO, is passed on unchanged.
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendBatchNumberQueryParams"
            End If
            ' Raising again from inside the handler hands the error, with its original number and
            ' description, to the caller's own error handling.
            .Raise(.Number, .Source, .Description)
        End With


    End Function

    '** Created.  Version 3.0.8.18

    Private Function AppendBillingRateQueryParams(ByRef rcmdTorteTec As ADODB.Command,
            ByVal vobjBillingRate As clsBillingRate) As Boolean

        ' Same error scheme as the batch number function: failures are raised to the caller, not
        ' reported through the return value.
        On Error GoTo AppendBillingRateQueryParams_Error

        With rcmdTorteTec

            ' Three parameters are appended in this order: customer key, hourly rate, rate code.
            ' For example, FKCustomer 12, RatePerHour 37.5 and RateCode "STD" give an adInteger
            ' 12, an adDouble 37.5 and a varchar "STD", in that order.
            .Parameters.Append(.CreateParameter("lngFKCustomer:", adInteger, adParamInput, _
                0, vobjBillingRate.FKCustomer))
            .Parameters.Append(.CreateParameter("dblRatePerHour:", adDouble, adParamInput, _
                0, vobjBillingRate.RatePerHour))
            ' A rate code of Nothing becomes an empty string, so the 6-character varchar parameter
            ' is bound with a zero-length value.
            If vobjBillingRate.RateCode Is Nothing Then _
                vobjBillingRate.RateCode = ""
            .Parameters.Append(.CreateParameter("strRateCode:", adVarChar, adParamInput, _
                6, vobjBillingRate.RateCode))


        End With

        ' Set only after all three appends succeed.
        AppendBillingRateQueryParams = True
    EXIT_PROCEDURE:

        Exit Function

    AppendBillingRateQueryParams_Error:

        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                ' A distinct source name lets callers tell a billing rate failure apart from
                ' failures in the other append functions.
                .Source = "clsQTACBL.AppendBillingRateQueryParams"
            End If
            .Raise(.Number, .Source, .Description)
        End With


    End Function

    '** revision history ** 
    '	20/01/2017 Created.  Version 18.131.0.0

    Private Function AppendCompanyExtensionQueryParams(ByRef rcmdTorteTec As ADODB.Command,
            ByVal vobjCompanyExtension As clsCompanyExtension) As Boolean

        ' Unlike the other two functions, this one binds no string properties, so it has no
        ' Nothing-to-empty-string step and passes every value to CreateParameter exactly as the
        ' property returns it.
        On Error GoTo AppendCompanyExtensionQueryParams_Error

        With rcmdTorteTec

            ' 55 parameters are appended. The order is FKCompany, AutoRepPayFreq and
            ' AutoRepPayPeriod as integers, then 41 adBoolean flags, then ContractorUTR as
            ' adDouble, two integers, and eight more flags. Because binding is positional by
            ' default, inserting or moving a line here shifts every later value onto the wrong
            ' procedure parameter.
            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, _
                0, vobjCompanyExtension.FKCompany))
            .Parameters.Append(.CreateParameter("lngAutoRepPayFreq:", adInteger, adParamInput, _
                0, vobjCompanyExtension.AutoRepPayFreq))
            .Parameters.Append(.CreateParameter("lngAutoRepPayPeriod:", adInteger, adParamInput, _
                0, vobjCompanyExtension.AutoRepPayPeriod))
            ' Each flag is bound as adBoolean with size 0, so the property value goes to the
            ' procedure as a single true or false input.
            .Parameters.Append(.CreateParameter("blnPayslip:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.Payslip))
            .Parameters.Append(.CreateParameter("blnCalculationAudit:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.CalculationAudit))
            .Parameters.Append(.CreateParameter("blnEeDetailedAEOs:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.EeDetailedAEOs))
            .Parameters.Append(.CreateParameter("blnEeDecBalances:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.EeDecBalances))
            .Parameters.Append(.CreateParameter("blnEeP11NIC:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.EeP11NIC))
            .Parameters.Append(.CreateParameter("blnEeP11Tax:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.EeP11Tax))
            .Parameters.Append(.CreateParameter("blnEeP11Combo:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.EeP11Combo))
            .Parameters.Append(.CreateParameter("blnEeAbsenceByDate:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.EeAbsenceByDate))
            .Parameters.Append(.CreateParameter("blnEeAbsenceByType:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.EeAbsenceByType))
            .Parameters.Append(.CreateParameter("blnStatutoryYTD", adBoolean, adParamInput, _
                0, vobjCompanyExtension.StatutoryYTD))
            .Parameters.Append(.CreateParameter("blnTaxYTD:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.TaxYTD))
            .Parameters.Append(.CreateParameter("blnNIYTD:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.NIYTD))
            .Parameters.Append(.CreateParameter("blnStudentLoanYTD:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.StudentLoanYTD))
            .Parameters.Append(.CreateParameter("blnIRRemittance:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.IRRemittance))
            .Parameters.Append(.CreateParameter("blnIRRemittanceYTD:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.IRRemittanceYTD))
            .Parameters.Append(.CreateParameter("blnAddDedAnalysis:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.AddDedAnalysis))
            .Parameters.Append(.CreateParameter("blnAddDedAnalysisYTD:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.AddDedAnalysisYTD))
            .Parameters.Append(.CreateParameter("blnPayrollSummary:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.PayrollSummary))
            .Parameters.Append(.CreateParameter("blnPayrollSummaryYTD:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.PayrollSummaryYTD))
            .Parameters.Append(.CreateParameter("blnCompDivDepLocTotals:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.CompDivDepLocTotals))
            .Parameters.Append(.CreateParameter("blnCompDivDepLocTotalsYTD:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.CompDivDepLocTotalsYTD))
            .Parameters.Append(.CreateParameter("blnPensionSummary:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.PensionSummary))
            .Parameters.Append(.CreateParameter("blnPensionSummaryYTD:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.PensionSummaryYTD))
            .Parameters.Append(.CreateParameter("blnPensionDetails:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.PensionDetails))
            .Parameters.Append(.CreateParameter("blnPensionDetailsYTD:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.PensionDetailsYTD))
            .Parameters.Append(.CreateParameter("blnPaymentSummary:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.PaymentSummary))
            .Parameters.Append(.CreateParameter("blnAbsenceByPayPeriod:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.AbsenceByPayPeriod))
            .Parameters.Append(.CreateParameter("blnAbsenceByPayPeriodYTD:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.AbsenceByPayPeriodYTD))
            .Parameters.Append(.CreateParameter("blnCoinAnalysis:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.CoinAnalysis))
            .Parameters.Append(.CreateParameter("blnCashReceiptList:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.CashReceiptList))
            .Parameters.Append(.CreateParameter("blnAverageHours:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.AverageHours))
            .Parameters.Append(.CreateParameter("blnHolidayCredits:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.HolidayCredits))
            .Parameters.Append(.CreateParameter("blnDetailedHolidayCredits:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.DetailedHolidayCredits))
            .Parameters.Append(.CreateParameter("blnBACSAuthorisation:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.BACSAuthorisation))
            .Parameters.Append(.CreateParameter("blnDepartmentalCosting:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.DepartmentalCosting))
            .Parameters.Append(.CreateParameter("blnDepartmentalCostingTotals:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.DepartmentalCostingTotals))
            .Parameters.Append(.CreateParameter("blnEeCostReport:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.EeCostReport))
            .Parameters.Append(.CreateParameter("blnPensionYTDSummary:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.PensionYTDSummary))
            .Parameters.Append(.CreateParameter("blnReconcilliationReport:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.ReconcilliationReport))
            .Parameters.Append(.CreateParameter("blnPayslipSummary:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.PayslipSummary))
            .Parameters.Append(.CreateParameter("blnEeAddressList:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.EeAddressList))
            ' Here the boolean block ends and three non-boolean values follow. ContractorUTR is
            ' the only adDouble in this list, and NextCISDue and Costings are adInteger.
            .Parameters.Append(.CreateParameter("dblContractorUTR:", adDouble, adParamInput, _
                0, vobjCompanyExtension.ContractorUTR))
            .Parameters.Append(.CreateParameter("lngNextCISDue:", adInteger, adParamInput, _
                0, vobjCompanyExtension.NextCISDue))
            .Parameters.Append(.CreateParameter("lngCostings:", adInteger, adParamInput, _
                0, vobjCompanyExtension.Costings))
            ' A second block of eight flags follows the integers. A new property must be appended
            ' at the position the procedure declares it, not simply grouped with the earlier
            ' flags.
            .Parameters.Append(.CreateParameter("blnShowRetainedHolidayPay:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.ShowRetainedHolidayPay))
            .Parameters.Append(.CreateParameter("blnBACSListDates:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.BACSListDates))
            .Parameters.Append(.CreateParameter("blnEmployeeList:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.EmployeeList))
            .Parameters.Append(.CreateParameter("blnChequeList:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.ChequeList))
            .Parameters.Append(.CreateParameter("blnBACSList:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.BACSList))
            .Parameters.Append(.CreateParameter("blnEmployeeDetailList:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.EmployeeDetailList))
            .Parameters.Append(.CreateParameter("blnAEOSummary:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.AEOSummary))
            .Parameters.Append(.CreateParameter("blnAutopayList:", adBoolean, adParamInput, _
                0, vobjCompanyExtension.AutopayList))


        End With

        ' Set only after every one of the appends above has succeeded.
        AppendCompanyExtensionQueryParams = True
    EXIT_PROCEDURE:

        Exit Function

    AppendCompanyExtensionQueryParams_Error:

        With Err
            ' Same source rewrite as in the other functions, so a failure in this long list is
            ' reported under this method's name.
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendCompanyExtensionQueryParams"
            End If
            ' The whole command may be left with only some of its parameters appended when this
            ' raises, so callers should not reuse that command after the error.
            .Raise(.Number, .Source, .Description)
        End With


    End Function

End Class
