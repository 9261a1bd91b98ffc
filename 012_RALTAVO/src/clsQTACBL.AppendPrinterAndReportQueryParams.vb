' Copies the fields of one business object at a time into ADODB input parameters on a command that
' the caller has already created, so the caller can then execute a parameterized query with them.
' Each function appends its parameters in a fixed sequence to the command's Parameters collection,
' which keeps the order in which they were appended, so that sequence has to match the
' placeholders of the query the caller runs. String fields that are Nothing are set to an empty
' string on the object before binding. Every function uses the same error pattern: a failure jumps
' to ErrLabel, which may relabel the error's Source and then re-raises it, so a caller gets either
' True or an exception, never False.
Option Strict Off
Option Explicit On

Imports System.Math
Imports ADODB
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

#Region "Private Functions"

    ''' <summary>
    ''' Appends three parameters: device name and port as varchar, then the default-printer flag.
    ''' Example: DeviceName Nothing, Port "LPT1", DefaultPrinter True binds "", "LPT1", True in that
    ''' order, and vobjPrinter.DeviceName is left holding "" afterwards.
    ''' </summary>
    Private Function AppendPrinterQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPrinter As clsPrinter) As Boolean
        'Description: stores the parameters of the clsPrinter class object into a command object created by the
        '             calling function.
        '  Called By: QEnt_Add()
        '             QEnt_Edit()

        On Error GoTo ErrLabel

        ' From here any runtime error, whether reading a property or in CreateParameter or Append,
        ' jumps to ErrLabel; parameters appended before the failure stay on the command.
        With rcmdTorteTec
            ' Nothing is replaced by an empty string on the object itself before binding, so the
            ' varchar parameter always receives a String value.
            If vobjPrinter.DeviceName Is Nothing Then vobjPrinter.DeviceName = ""
            ' The size argument 255 is the declared maximum length of this adVarChar parameter.
            .Parameters.Append(.CreateParameter("strDeviceName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjPrinter.DeviceName))
            If vobjPrinter.Port Is Nothing Then vobjPrinter.Port = ""
            .Parameters.Append(.CreateParameter("strPort:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjPrinter.Port))
            ' Fixed-size types such as adBoolean, adInteger, adDouble and adDate take no size, so
            ' that argument is left empty here and in the other functions.
            .Parameters.Append(.CreateParameter("blnDefaultPrinter:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjPrinter.DefaultPrinter))
        End With

        ' Reached only when every append has succeeded; no path through this function returns
        ' False.
        AppendPrinterQueryParams = True

        ' Stops the success path from falling through into the error handler below.
        Exit Function

ErrLabel:
        With Err
            ' Only errors whose Source matches the application title, compared without regard to
            ' case, are relabelled with this function's name; errors raised by ADODB or other
            ' components keep their own source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendPrinterQueryParams"
            ' Re-raises with the original number and description, so the caller sees the same
            ' error with at most a more precise Source.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Appends the printer and report keys as integers, followed by the top and left margin offsets
    ''' as doubles; no field here is a string, so no Nothing guard is needed.
    ''' </summary>
    Private Function AppendPrinterReportQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
        ByVal vobjPrinterReport As clsPrinterReport) As Boolean
        'Description: stores the parameters of the clsPrinterReport class object into a command object created by the
        '             calling function.
        '  Called By: QEnt_Add()

        On Error GoTo ErrLabel

        With rcmdTorteTec
            ' The order is FKPrinter, FKReport, top offset, left offset; swapping the two margin
            ' lines would swap the values the query receives without any type mismatch to reveal
            ' it, since both are doubles.
            .Parameters.Append(.CreateParameter("lngFKPrinter:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjPrinterReport.FKPrinter))
            .Parameters.Append(.CreateParameter("lngFKReport:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjPrinterReport.FKReport))
            .Parameters.Append(.CreateParameter("dblMarginOffsetTop:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjPrinterReport.MarginOffsetTop))
            .Parameters.Append(.CreateParameter("dblMarginOffsetLeft:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjPrinterReport.MarginOffsetLeft))
        End With

        AppendPrinterReportQueryParams = True

        Exit Function

ErrLabel:
        With Err
            ' Same relabel-and-re-raise handling as the printer function, with this function's
            ' name as the new Source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendPrinterReportQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Binds fourteen fields of a batch input row: five integer keys and codes, hours and amount,
    ''' the company key, then a value string, two flags around a creation date, and two more
    ''' strings. The string caps differ: Value and VarName allow 50 characters, ShortCode only 10.
    ''' </summary>
    Private Function AppendTempBatchInputQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
        ByVal vobjTempBatchInput As clsTempBatchInput) As Boolean
        'Description: stores the parameters of the clsTempBatchInput class object into a command object created by the
        '             calling function.
        '  Called By: QEnt_Add()

        On Error GoTo ErrLabel

        With rcmdTorteTec
            ' BatchCode and SequenceNumber follow the two foreign keys and the input type, so they
            ' are the fourth and fifth parameters.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBatchInput.FKEmployee))
            .Parameters.Append(.CreateParameter("lngFKAdditionDeduction:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBatchInput.FKAdditionDeduction))
            .Parameters.Append(.CreateParameter("lngBatchExtraInputType:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBatchInput.BatchExtraInputType))
            .Parameters.Append(.CreateParameter("lngBatchCode:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBatchInput.BatchCode))
            .Parameters.Append(.CreateParameter("lngSequenceNumber:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBatchInput.SequenceNumber))
            ' Hours and Amount are sent as adDouble, so fractional values reach the query without
            ' being rounded to an integer.
            .Parameters.Append(.CreateParameter("dblHours:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBatchInput.Hours))
            .Parameters.Append(.CreateParameter("dblAmount:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBatchInput.Amount))
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBatchInput.FKCompany))
            ' Each of the three string fields gets its own Nothing check just before its
            ' parameter, so any combination of missing strings still yields all fourteen
            ' parameters.
            If vobjTempBatchInput.Value Is Nothing Then vobjTempBatchInput.Value = ""
            .Parameters.Append(.CreateParameter("strValue:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempBatchInput.Value))
            .Parameters.Append(.CreateParameter("blnFileImport:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBatchInput.FileImport))
            ' CreatedDate is a date value, so it has no Nothing guard; whatever Date the object
            ' holds is sent as it is.
            .Parameters.Append(.CreateParameter("datCreatedDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBatchInput.CreatedDate))
            .Parameters.Append(.CreateParameter("blnProcessed:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjTempBatchInput.Processed))
            If vobjTempBatchInput.VarName Is Nothing Then vobjTempBatchInput.VarName = ""
            .Parameters.Append(.CreateParameter("strVarName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempBatchInput.VarName))
            If vobjTempBatchInput.ShortCode Is Nothing Then vobjTempBatchInput.ShortCode = ""
            ' ShortCode is declared with size 10, the narrowest string in this function.
            .Parameters.Append(.CreateParameter("strShortCode:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 10, vobjTempBatchInput.ShortCode))
        End With

        AppendTempBatchInputQueryParams = True

        Exit Function

ErrLabel:
        With Err
            ' Relabels only errors whose Source is the application title, leaving errors from
            ' other components untouched.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendTempBatchInputQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Binds five year-end figures: the employee key as an integer, then four doubles in this
    ''' order: brought-forward loan amount, brought-forward loan deduction, carried-forward deficit
    ''' and CFPERAmount.
    ''' </summary>
    Private Function AppendEndOfYearPayAEOQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
        ByVal vobjEndOfYearPayAEO As clsEndOfYearPayAEO) As Boolean
        'Description: stores the parameters of the clsEndOfYearPayAEO class object into a command object created by the
        '             calling function.
        '  Called By: QEnt_Add()

        On Error GoTo ErrLabel

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKEmployeeAEO:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjEndOfYearPayAEO.FKEmployeeAEO))
            .Parameters.Append(.CreateParameter("dblBFLoanAmount:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjEndOfYearPayAEO.BFLoanAmount))
            .Parameters.Append(.CreateParameter("dblBFLoanDeduction:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjEndOfYearPayAEO.BFLoanDeduction))
            ' The three amounts around this line are all doubles, so a reordering mistake here
            ' would not raise an error but would store values in the wrong columns.
            .Parameters.Append(.CreateParameter("dblCFDeficitAmount:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjEndOfYearPayAEO.CFDeficitAmount))
            .Parameters.Append(.CreateParameter("dblCFPERAmount:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjEndOfYearPayAEO.CFPERAmount))
        End With

        AppendEndOfYearPayAEOQueryParams = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendEndOfYearPayAEOQueryParams"
            ' Same handler pattern as the other functions, naming this function as the Source.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Binds registration details: name and company of up to 40 characters each, four PIN groups of
    ''' up to 4 characters each, and the licence expiry date, giving seven parameters in all.
    ''' </summary>
    Private Function AppendRegistrationQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjRegistration As clsRegistration) As Boolean
        'Description: stores the parameters of the clsRegistration class object into a command object created by the
        '             calling function.
        '  Called By: QEnt_Add()

        On Error GoTo ErrLabel

        With rcmdTorteTec
            If vobjRegistration.RegistrationName Is Nothing Then vobjRegistration.RegistrationName = ""
            .Parameters.Append(.CreateParameter("strRegistrationName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 40, vobjRegistration.RegistrationName))
            If vobjRegistration.RegistrationCompany Is Nothing Then vobjRegistration.RegistrationCompany = ""
            .Parameters.Append(.CreateParameter("strRegistrationCompany:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 40, vobjRegistration.RegistrationCompany))
            If vobjRegistration.RegistrationPINGroup1 Is Nothing Then vobjRegistration.RegistrationPINGroup1 = ""
            ' The four PIN groups are separate parameters in the order 1 to 4, each with a
            ' declared size of 4.
            .Parameters.Append(.CreateParameter("strRegistrationPINGroup1:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 4, vobjRegistration.RegistrationPINGroup1))
            If vobjRegistration.RegistrationPINGroup2 Is Nothing Then vobjRegistration.RegistrationPINGroup2 = ""
            .Parameters.Append(.CreateParameter("strRegistrationPINGroup2:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 4, vobjRegistration.RegistrationPINGroup2))
            If vobjRegistration.RegistrationPINGroup3 Is Nothing Then vobjRegistration.RegistrationPINGroup3 = ""
            .Parameters.Append(.CreateParameter("strRegistrationPINGroup3:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 4, vobjRegistration.RegistrationPINGroup3))
            If vobjRegistration.RegistrationPINGroup4 Is Nothing Then vobjRegistration.RegistrationPINGroup4 = ""
            .Parameters.Append(.CreateParameter("strRegistrationPINGroup4:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 4, vobjRegistration.RegistrationPINGroup4))
            ' LicenseExpiryDate needs no Nothing guard and is the last of the seven parameters.
            .Parameters.Append(.CreateParameter("dtmLicenseExpiryDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjRegistration.LicenseExpiryDate))
        End With

        AppendRegistrationQueryParams = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendRegistrationQueryParams"
            ' Re-raises with the original number and description after the Source check.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Binds twenty report fields in this order: number, name, two flags, printer name, paper size,
    ''' bin and duplex, message key, engine and type, automated flag, category, file and query
    ''' names, description, then four layout strings.
    ''' </summary>
    Private Function AppendReportQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
        ByVal vobjReport As clsReport) As Boolean
        'Description: Appends the parameters of the clsReport class object to a
        '             command object create by the calling function.
        '  Called By: QEnt_Add()
        '             QEnt_Edit()

        On Error GoTo ErrLabel

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngReportNumber:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReport.ReportNumber))
            If vobjReport.ReportName Is Nothing Then vobjReport.ReportName = ""
            .Parameters.Append(.CreateParameter("strReportName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjReport.ReportName))
            .Parameters.Append(.CreateParameter("blnUserDefinableOffsets:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjReport.UserDefinableOffsets))
            .Parameters.Append(.CreateParameter("blnPayslipReport:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjReport.PayslipReport))
            If vobjReport.PrinterName Is Nothing Then vobjReport.PrinterName = ""
            .Parameters.Append(.CreateParameter("strPrinterName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjReport.PrinterName))
            .Parameters.Append(.CreateParameter("lngPaperSize:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReport.PaperSize))
            .Parameters.Append(.CreateParameter("lngPaperBin:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReport.PaperBin))
            .Parameters.Append(.CreateParameter("lngDuplex:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReport.Duplex))
            .Parameters.Append(.CreateParameter("lngFKReportMessage:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReport.FKReportMessage))
            ' EnumReportEngine, EnumReportType and enmReportCategory are all sent as adInteger;
            ' with Option Strict Off their values are converted implicitly when passed as the
            ' parameter value.
            .Parameters.Append(.CreateParameter("lngEnumReportEngine:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReport.EnumReportEngine))
            .Parameters.Append(.CreateParameter("lngEnumReportType:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReport.EnumReportType))
            .Parameters.Append(.CreateParameter("blnAutomatedReport:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjReport.AutomatedReport))
            .Parameters.Append(.CreateParameter("lngenmReportCategory:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReport.enmReportCategory))
            If vobjReport.ReportFileName Is Nothing Then vobjReport.ReportFileName = ""
            .Parameters.Append(.CreateParameter("strReportFileName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjReport.ReportFileName))
            If vobjReport.QueryName Is Nothing Then vobjReport.QueryName = ""
            .Parameters.Append(.CreateParameter("strQueryName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjReport.QueryName))
            If vobjReport.ReportDescription Is Nothing Then vobjReport.ReportDescription = ""
            ' ReportDescription allows up to 500 characters, the largest cap in this function.
            .Parameters.Append(.CreateParameter("strReportDescription:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 500, vobjReport.ReportDescription))
            ' Width, Height, Left and Top are held and sent as strings of up to 10 characters
            ' rather than as numbers, so whatever text they contain reaches the query unchanged.
            If vobjReport.Width Is Nothing Then vobjReport.Width = ""
            .Parameters.Append(.CreateParameter("strWidth:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 10, vobjReport.Width))
            If vobjReport.Height Is Nothing Then vobjReport.Height = ""
            .Parameters.Append(.CreateParameter("strHeight:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 10, vobjReport.Height))
            If vobjReport.Left Is Nothing Then vobjReport.Left = ""
            .Parameters.Append(.CreateParameter("strLeft:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 10, vobjReport.Left))
            If vobjReport.Top Is Nothing Then vobjReport.Top = ""
            .Parameters.Append(.CreateParameter("strTop:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 10, vobjReport.Top))
        End With

        AppendReportQueryParams = True

        Exit Function
ErrLabel:
        With Err
            ' Unlike the other handlers, this one compares Source with the assembly name,
            ' case-sensitively, rather than with the application title, so the relabel happens
            ' only on an exact match with AssemblyName.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsQTACBL.AppendReportQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    ''' <summary>
    ''' Binds five integers in a fixed order: report key, company key, then LevelCbo1, LevelCbo2 and
    ''' LevelCbo3.
    ''' </summary>
    Private Function AppendReportDeptDivLocQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
        ByVal vobjReportDeptDivLoc As clsReportDeptDivLoc) As Boolean
        'Description: stores the parameters of the clsReportDeptDivLoc class object into a command object created by the
        '             calling function.
        '  Called By: QEnt_Add()

        On Error GoTo ErrLabel

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKReport:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReportDeptDivLoc.FKReport))
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReportDeptDivLoc.FKCompany))
            ' The three LevelCbo values are all integers and go in number order, so swapping these
            ' lines would silently exchange levels in the stored row.
            .Parameters.Append(.CreateParameter("lngLevelCbo1:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReportDeptDivLoc.LevelCbo1))
            .Parameters.Append(.CreateParameter("lngLevelCbo2:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReportDeptDivLoc.LevelCbo2))
            .Parameters.Append(.CreateParameter("lngLevelCbo3:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReportDeptDivLoc.LevelCbo3))
        End With

        AppendReportDeptDivLocQueryParams = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendReportDeptDivLocQueryParams"
            ' Relabels only errors sourced from this application, then re-raises them to the
            ' caller.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Binds one anomaly row: batch code and sequence number, then employee text of up to 100
    ''' characters, staff number of up to 50 and anomaly text of up to 800, followed by the user
    ''' key.
    ''' </summary>
    Private Function AppendReportImportAnomalyQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
        ByVal vobjReportImportAnomaly As clsReportImportAnomaly) As Boolean
        'Description: stores the parameters of the clsReportImportAnomaly class object into a command object created by the
        '             calling function.
        '  Called By: QEnt_Add()

        On Error GoTo ErrLabel

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngBatchCode:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReportImportAnomaly.BatchCode))
            .Parameters.Append(.CreateParameter("lngSequenceNumber:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReportImportAnomaly.SequenceNumber))
            If vobjReportImportAnomaly.Employee Is Nothing Then vobjReportImportAnomaly.Employee = ""
            .Parameters.Append(.CreateParameter("strEmployee:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjReportImportAnomaly.Employee))
            If vobjReportImportAnomaly.StaffNumber Is Nothing Then vobjReportImportAnomaly.StaffNumber = ""
            .Parameters.Append(.CreateParameter("strStaffNumber:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjReportImportAnomaly.StaffNumber))
            If vobjReportImportAnomaly.Anomaly Is Nothing Then vobjReportImportAnomaly.Anomaly = ""
            ' Anomaly has the widest declared size in this file, 800 characters.
            .Parameters.Append(.CreateParameter("strAnomaly:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 800, vobjReportImportAnomaly.Anomaly))
            ' FKUser comes after the three strings, so it is the seventh and last parameter.
            .Parameters.Append(.CreateParameter("lngFKUser:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjReportImportAnomaly.FKUser))
        End With

        AppendReportImportAnomalyQueryParams = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.AppendReportImportAnomalyQueryParams"
            ' Same relabel-and-re-raise handling as the other functions, naming this function as
            ' the Source.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

#End Region

End Class
