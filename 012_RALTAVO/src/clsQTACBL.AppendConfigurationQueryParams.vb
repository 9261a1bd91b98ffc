' Copies every setting of a configuration object into input parameters of an ADO command, one
' parameter per setting, so that the command can later be run with those values. Each Append adds
' to the end of the command's Parameters collection, so the order of the statements fixes each
' value's position there; adding, removing or moving a line shifts every later position. Text
' settings that hold Nothing are set to an empty string on the configuration object just before
' they are bound, and each text parameter gives its own maximum size. Any failure jumps to a
' single handler, which tags the error with this method's name when its source is this assembly
' and raises it again to the caller.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Gives True once every parameter has been appended; on failure it raises an error instead of
    ''' giving False, so callers see either True or an exception. Nothing here clears
    ''' rcmdTorteTec.Parameters first, so calling it twice on one command leaves two full sets, with
    ''' any parameters the command already had ahead of them.
    ''' </summary>
    Private Function AppendConfigurationQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjConfiguration As clsConfiguration) As Boolean
        ' A failing CreateParameter or Append anywhere below jumps straight to ErrLabel.
        ' Parameters appended before the failure stay in the command's collection, so after an
        ' error the command may hold only part of the list.
        On Error GoTo ErrLabel

        ' Inside this block .CreateParameter and .Parameters both refer to rcmdTorteTec, so each
        ' parameter is built by the same command whose collection it then joins.
        With rcmdTorteTec
            ' Fixed-width types (adInteger, adDate, adBoolean, adDouble) are given size 0
            ' throughout, and ADO takes their size from the type; only adVarChar parameters pass a
            ' real length. Each name's prefix matches its ADO type: lng is adInteger, dtm is
            ' adDate, bln is adBoolean, dbl is adDouble and str is adVarChar.
            .Parameters.Append(.CreateParameter("lngFKVariant:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.FKVariant))
            .Parameters.Append(.CreateParameter("dtmDateLastArchived:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.DateLastArchived))
            .Parameters.Append(.CreateParameter("lngMigrationMode:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.MigrationMode))
            ' Every string setting is checked this way just before its parameter is created, so
            ' the text parameter always gets an empty string rather than Nothing. The empty string
            ' is written back into the property on vobjConfiguration, not into a local copy.
            If vobjConfiguration.Version Is Nothing Then vobjConfiguration.Version = ""
            ' Version is declared with size 10, the smallest text size in this method; for
            ' example, a ten-character version string is the longest this parameter is declared
            ' for.
            .Parameters.Append(.CreateParameter("strVersion:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 10, vobjConfiguration.Version))
            .Parameters.Append(.CreateParameter("lngReportTimeDelay:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.ReportTimeDelay))
            .Parameters.Append(.CreateParameter("dtmDemoEndDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.DemoEndDate))
            ' The booleans from here to blnUmbrellaCompany are bound as adBoolean straight from
            ' their properties, with no conversion step; the two lng settings at
            ' SelectNumberofCompanies and CompanyIndex sit among them as adInteger.
            .Parameters.Append(.CreateParameter("blnDeveloper:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.Developer))
            .Parameters.Append(.CreateParameter("blnSuppressOrderMessage:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.SuppressOrderMessage))
            .Parameters.Append(.CreateParameter("blnSuppressEOYMessage:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.SuppressEOYMessage))
            .Parameters.Append(.CreateParameter("blnRenretroCouncil:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.RenretroCouncil))
            .Parameters.Append(.CreateParameter("blnClientCodeSet:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.ClientCodeSet))
            .Parameters.Append(.CreateParameter("lngSelectNumberofCompanies:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.SelectNumberofCompanies))
            .Parameters.Append(.CreateParameter("lngCompanyIndex:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.CompanyIndex))
            .Parameters.Append(.CreateParameter("blnUseSystemDate:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.UseSystemDate))
            .Parameters.Append(.CreateParameter("blnReportInitialise:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.ReportInitialise))
            .Parameters.Append(.CreateParameter("blnSearchAllCompaniesForEmployee:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.SearchAllCompaniesForEmployee))
            .Parameters.Append(.CreateParameter("blnEmploymentAgencyBilling:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.EmploymentAgencyBilling))
            .Parameters.Append(.CreateParameter("blnUmbrellaCompany:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.UmbrellaCompany))
            ' These six high-water-mark values are the only adDouble parameters, so they keep
            ' fractional parts that the adInteger parameters would not have.
            .Parameters.Append(.CreateParameter("dblP6HighWaterMark:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.P6HighWaterMark))
            .Parameters.Append(.CreateParameter("dblP9HighWaterMark:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.P9HighWaterMark))
            .Parameters.Append(.CreateParameter("dblSl1HighWaterMark:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.Sl1HighWaterMark))
            .Parameters.Append(.CreateParameter("dblSl2HighWaterMark:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.Sl2HighWaterMark))
            .Parameters.Append(.CreateParameter("dblRemHighWaterMark:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.RemHighWaterMark))
            .Parameters.Append(.CreateParameter("dblNotHighWaterMark:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.NotHighWaterMark))
            .Parameters.Append(.CreateParameter("dtmVersionReminder:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.VersionReminder))
            If vobjConfiguration.LatestDownloadedVersion Is Nothing Then vobjConfiguration.LatestDownloadedVersion = ""
            ' LatestDownloadedVersion gets size 100 while Version above gets 10, although both
            ' hold version text; each size is set only on its own line.
            .Parameters.Append(.CreateParameter("strLatestDownloadedVersion:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjConfiguration.LatestDownloadedVersion))
            If vobjConfiguration.PdfPayslipFilePath Is Nothing Then vobjConfiguration.PdfPayslipFilePath = ""
            .Parameters.Append(.CreateParameter("strPdfPayslipFilePath:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjConfiguration.PdfPayslipFilePath))
            .Parameters.Append(.CreateParameter("blnWinDefPrinter:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.WinDefPrinter))
            If vobjConfiguration.GALRALIAServerName Is Nothing Then vobjConfiguration.GALRALIAServerName = ""
            .Parameters.Append(.CreateParameter("strGALRALIAServerName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjConfiguration.GALRALIAServerName))
            If vobjConfiguration.GALRALIAInstanceName Is Nothing Then vobjConfiguration.GALRALIAInstanceName = ""
            .Parameters.Append(.CreateParameter("strGALRALIAInstanceName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjConfiguration.GALRALIAInstanceName))
            ' GALRALIASystemDatabaseID is bound as adInteger between two GALRALIA text parameters,
            ' so the Nothing check pattern does not apply to it.
            .Parameters.Append(.CreateParameter("lngGALRALIASystemDatabaseID:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.GALRALIASystemDatabaseID))
            If vobjConfiguration.GALRALIAIniLocation Is Nothing Then vobjConfiguration.GALRALIAIniLocation = ""
            ' This location gets size 200 while the other GALRALIA text settings get 50. The sizes
            ' are set one parameter at a time, not shared.
            .Parameters.Append(.CreateParameter("strGALRALIAIniLocation:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 200, vobjConfiguration.GALRALIAIniLocation))
            ' UserName, Password and Domain each get size 50, and IPAddress below gets 16; all
            ' four follow the same pattern of replacing Nothing with an empty string first.
            If vobjConfiguration.UserName Is Nothing Then vobjConfiguration.UserName = ""
            .Parameters.Append(.CreateParameter("strUserName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjConfiguration.UserName))
            If vobjConfiguration.Password Is Nothing Then vobjConfiguration.Password = ""
            .Parameters.Append(.CreateParameter("strPassword:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjConfiguration.Password))
            If vobjConfiguration.Domain Is Nothing Then vobjConfiguration.Domain = ""
            .Parameters.Append(.CreateParameter("strDomain:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjConfiguration.Domain))
            If vobjConfiguration.IPAddress Is Nothing Then vobjConfiguration.IPAddress = ""
            ' IPAddress uses size 16, the only text parameter at that size.
            .Parameters.Append(.CreateParameter("strIPAddress:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 16, vobjConfiguration.IPAddress))
            ' The six booleans from here to blnLeaveClosed run in a row as adBoolean.
            .Parameters.Append(.CreateParameter("blnThreePartP45Stat:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.ThreePartP45Stat))
            .Parameters.Append(.CreateParameter("blnSQLBackupUsed:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.SQLBackupUsed))
            .Parameters.Append(.CreateParameter("blnShowCompanyRef:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.ShowCompanyRef))
            .Parameters.Append(.CreateParameter("blnNoParallelRun:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.NoParallelRun))
            .Parameters.Append(.CreateParameter("blnCompRefInCompCbo:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.CompRefInCompCbo))
            .Parameters.Append(.CreateParameter("blnLeaveClosed:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.LeaveClosed))
            If vobjConfiguration.CMECExportPath Is Nothing Then vobjConfiguration.CMECExportPath = ""
            ' CMECExportPath is declared 100 like PdfPayslipFilePath, while the folder paths
            ' further down are declared 250 and MigrationPath 200.
            .Parameters.Append(.CreateParameter("strCMECExportPath:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjConfiguration.CMECExportPath))
            .Parameters.Append(.CreateParameter("blnDisableLoginCount:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.DisableLoginCount))
            .Parameters.Append(.CreateParameter("blnFBINoDelay:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.FBINoDelay))
            If vobjConfiguration.PayslipEmailSubject Is Nothing Then vobjConfiguration.PayslipEmailSubject = ""
            .Parameters.Append(.CreateParameter("strPayslipEmailSubject:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjConfiguration.PayslipEmailSubject))
            .Parameters.Append(.CreateParameter("blnPasswordEmployeePayslips:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.PasswordEmployeePayslips))
            .Parameters.Append(.CreateParameter("blnRTIEnabled:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.RTIEnabled))
            .Parameters.Append(.CreateParameter("blnRTICompression:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.RTICompression))
            If vobjConfiguration.EP60FolderPath Is Nothing Then vobjConfiguration.EP60FolderPath = ""
            ' EP60FolderPath, SageJournalPath, EPayslipFolderPath, EP45FolderPath and
            ' P32FolderPath are all declared 250. Changing the width of one of them means editing
            ' only its own line.
            .Parameters.Append(.CreateParameter("strEP60FolderPath:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 250, vobjConfiguration.EP60FolderPath))
            .Parameters.Append(.CreateParameter("blnAutoAllocateFunding:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.AutoAllocateFunding))
            .Parameters.Append(.CreateParameter("blnAutoAdjustForStatutoryFunding:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.AutoAdjustForStatutoryFunding))
            ' RTIQuerySubmissionsDate is the last adDate parameter, bound between two booleans.
            .Parameters.Append(.CreateParameter("dtmRTIQuerySubmissionsDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.RTIQuerySubmissionsDate))
            .Parameters.Append(.CreateParameter("blnDoNotAdjustEffectiveDates:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.DoNotAdjustEffectiveDates))
            If vobjConfiguration.SageJournalPath Is Nothing Then vobjConfiguration.SageJournalPath = ""
            .Parameters.Append(.CreateParameter("strSageJournalPath:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 250, vobjConfiguration.SageJournalPath))
            .Parameters.Append(.CreateParameter("blnPayrollLiteDemo:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.PayrollLiteDemo))
            .Parameters.Append(.CreateParameter("blnHourlyNetCalculations:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.HourlyNetCalculations))
            If vobjConfiguration.Server Is Nothing Then vobjConfiguration.Server = ""
            .Parameters.Append(.CreateParameter("strServer:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjConfiguration.Server))
            ' PortNumber is bound as adInteger right after the Server text parameter.
            .Parameters.Append(.CreateParameter("lngPortNumber:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.PortNumber))
            .Parameters.Append(.CreateParameter("blnSubmissionInProgress:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.SubmissionInProgress))
            .Parameters.Append(.CreateParameter("lngFKUserOfSubmitter:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.FKUserOfSubmitter))
            If vobjConfiguration.EPayslipFolderPath Is Nothing Then vobjConfiguration.EPayslipFolderPath = ""
            .Parameters.Append(.CreateParameter("strEPayslipFolderPath:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 250, vobjConfiguration.EPayslipFolderPath))
            If vobjConfiguration.EP45FolderPath Is Nothing Then vobjConfiguration.EP45FolderPath = ""
            .Parameters.Append(.CreateParameter("strEP45FolderPath:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 250, vobjConfiguration.EP45FolderPath))
            If vobjConfiguration.P32FolderPath Is Nothing Then vobjConfiguration.P32FolderPath = ""
            .Parameters.Append(.CreateParameter("strP32FolderPath:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 250, vobjConfiguration.P32FolderPath))
            If vobjConfiguration.EP60EmailSubject Is Nothing Then vobjConfiguration.EP60EmailSubject = ""
            ' The three email subject settings from here to P32EmailSubject all get size 100,
            ' matching PayslipEmailSubject above.
            .Parameters.Append(.CreateParameter("strEP60EmailSubject:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjConfiguration.EP60EmailSubject))
            If vobjConfiguration.EP45EmailSubject Is Nothing Then vobjConfiguration.EP45EmailSubject = ""
            .Parameters.Append(.CreateParameter("strEP45EmailSubject:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjConfiguration.EP45EmailSubject))
            If vobjConfiguration.P32EmailSubject Is Nothing Then vobjConfiguration.P32EmailSubject = ""
            .Parameters.Append(.CreateParameter("strP32EmailSubject:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjConfiguration.P32EmailSubject))
            ' CustomerTypeEnum, and EnumFeatureSet further down, are bound as adInteger, so their
            ' values go to the command as whole numbers.
            .Parameters.Append(.CreateParameter("lngCustomerTypeEnum:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.CustomerTypeEnum))
            .Parameters.Append(.CreateParameter("blnPasswordP32Reports:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.PasswordP32Reports))
            If vobjConfiguration.MigrationPath Is Nothing Then vobjConfiguration.MigrationPath = ""
            ' MigrationPath gets size 200, the same size as GALRALIAIniLocation, set separately
            ' here.
            .Parameters.Append(.CreateParameter("strMigrationPath:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 200, vobjConfiguration.MigrationPath))
            .Parameters.Append(.CreateParameter("blnTaxBillInProgress:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.TaxBillInProgress))
            .Parameters.Append(.CreateParameter("lngEnumFeatureSet:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.EnumFeatureSet))
            .Parameters.Append(.CreateParameter("blnIncludeEOYDeclarations:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.IncludeEOYDeclarations))
            .Parameters.Append(.CreateParameter("blnUseBureauEmailMessage:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.UseBureauEmailMessage))
            ' SSRSStartWM and SSRSEndWM are bound as adInteger, while the high-water-mark values
            ' above are adDouble.
            .Parameters.Append(.CreateParameter("lngSSRSStartWM:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.SSRSStartWM))
            .Parameters.Append(.CreateParameter("lngSSRSEndWM:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.SSRSEndWM))
            ' This is the last parameter appended, so a setting added after it takes the next
            ' position and leaves every earlier position unchanged.
            .Parameters.Append(.CreateParameter("lngenmUIStyle:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjConfiguration.enmUIStyle))

        End With

        ' Returning here leaves the function before ErrLabel, so the handler below runs only when
        ' an error has jumped to it.
        Return True
' This label is reached only through the On Error jump, with Err still holding the error that
' caused it.
ErrLabel:
        ' Err is read and raised again inside this block, so Number, Source and Description all
        ' refer to the pending error.
        With Err()
            ' Only an error whose Source is this assembly's name is relabelled. For example, an
            ' error raised in this assembly becomes "clsQTACBL.AppendConfigurationQueryParams",
            ' while an error whose Source names another component keeps that name.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsQTACBL.AppendConfigurationQueryParams"
            ' Raising with the same Number and Description passes the original code and text to
            ' the caller, and control leaves the function here, so the function never gives False.
            .Raise(.Number, .Source, .Description)
        End With
    End Function

End Class
