' Builds the ADODB input parameters for user, user-company, user-employee and variant records from
' the matching business objects. Each of the four functions appends its parameters, in a fixed
' sequence, to a Command that the caller supplies and later executes. The sequence of the Append
' calls is the contract with the query being run, because ADO passes the values in the order they
' were appended. The functions share no state. Every failure is passed back to the caller with the
' same error number and description, and the Source is first relabelled with the function's name
' if it still names this application.
Option Strict Off
Option Explicit On

Imports System.Math
Imports ADODB
Imports System.Security.Cryptography
Imports System.String
Imports QTAC1617DAEOY.clsQTACDAT
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL


    ''' <summary>
    ''' Appends one input parameter per user field to rcmdTorteTec, in the order the stored query
    ''' declares them. They are added after any parameters already on the command, so the caller
    ''' must pass a command that is empty or holds only the parameters that come before these.
    ''' Returns True on success; a failure is raised again, never returned as False.
    ''' </summary>
    Private Function AppendUserQueryParams(ByRef rcmdTorteTec As Command, ByVal vobjUser As clsUser) As Boolean

        ' Any error from CreateParameter or Append jumps to ErrTrap, which always raises the error
        ' again, so Return True is the only normal way out of this function.
        On Error GoTo ErrTrap

        ' Inside the With block, .Parameters means rcmdTorteTec.Parameters. CreateParameter is
        ' still called on the command explicitly, which gives the same result.
        With rcmdTorteTec
            ' Each string property is replaced with an empty string before it is bound, so that
            ' the parameter receives a string value rather than Nothing. Non-string properties are
            ' passed as they are.
            If vobjUser.UserName Is Nothing Then vobjUser.UserName = ""
            ' ADO binds by position, not by these colon-suffixed names. If the caller appended one
            ' parameter beforehand, strUserName becomes the 2nd value and blnLocked the 4th.
            ' Inserting or moving any line here shifts every later value into another slot.
            .Parameters.Append(rcmdTorteTec.CreateParameter("strUserName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 15, vobjUser.UserName))
            If vobjUser.Password Is Nothing Then vobjUser.Password = ""
            .Parameters.Append(rcmdTorteTec.CreateParameter("strPassword:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 16, vobjUser.Password))
            ' Fixed-size types such as adBoolean, adInteger and adDate leave the Size argument
            ' empty, because their width comes from the type. Only the adVarChar parameters
            ' declare a length.
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnLocked:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.Locked))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnLoggedOn:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.LoggedOn))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnSupervisor:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.Supervisor))
            ' FKCompany and FKEmployee are bound as plain adInteger values. Nothing here checks
            ' that they refer to existing rows.
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.FKCompany))
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.FKEmployee))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnRestoreWindowState:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.RestoreWindowState))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnShowSplashScreen:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.ShowSplashScreen))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnRestoreCurrentCompany:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.RestoreCurrentCompany))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnRestoreCurrentEmployee:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.RestoreCurrentEmployee))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnRestoreGroupingPriority:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.RestoreGroupingPriority))
            ' The window state, zoom level, search field and comparison field settings are all
            ' sent as adInteger, so their values must fit a 32-bit integer.
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngMDIWindowState:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.MDIWindowState))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnQPayMode:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.QPayMode))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnArchive:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.Archive))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnQPayModeAllowed:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.QPayModeAllowed))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnShowReportSelection:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.ShowReportSelection))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnShowReportMaximized:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.ShowReportMaximized))
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngReportZoomLevel:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.ReportZoomLevel))
            If vobjUser.DefaultArchivePath Is Nothing Then vobjUser.DefaultArchivePath = ""
            ' The archive path is declared with a length of 200. The other varchar parameters use
            ' 15, 16, 50, 100 or 250, and these lengths must agree with the query's own parameter
            ' definitions.
            .Parameters.Append(rcmdTorteTec.CreateParameter("strDefaultArchivePath:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 200, vobjUser.DefaultArchivePath))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnCreateCompanies:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.CreateCompanies))
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngFKCurrentSection:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.FKCurrentSection))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnFBIAllowed:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.FBIAllowed))
            If vobjUser.UserDefinedLabel1 Is Nothing Then vobjUser.UserDefinedLabel1 = ""
            .Parameters.Append(rcmdTorteTec.CreateParameter("strUserDefinedLabel1:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjUser.UserDefinedLabel1))
            If vobjUser.UserDefinedLabel2 Is Nothing Then vobjUser.UserDefinedLabel2 = ""
            .Parameters.Append(rcmdTorteTec.CreateParameter("strUserDefinedLabel2:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjUser.UserDefinedLabel2))
            If vobjUser.UserDefinedLabel3 Is Nothing Then vobjUser.UserDefinedLabel3 = ""
            .Parameters.Append(rcmdTorteTec.CreateParameter("strUserDefinedLabel3:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjUser.UserDefinedLabel3))
            If vobjUser.UserDefinedLabel4 Is Nothing Then vobjUser.UserDefinedLabel4 = ""
            .Parameters.Append(rcmdTorteTec.CreateParameter("strUserDefinedLabel4:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjUser.UserDefinedLabel4))
            If vobjUser.UserDefinedLabel5 Is Nothing Then vobjUser.UserDefinedLabel5 = ""
            .Parameters.Append(rcmdTorteTec.CreateParameter("strUserDefinedLabel5:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjUser.UserDefinedLabel5))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnDisableQuerySub:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.DisableQuerySub))
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngSelectNumberOfCompanies:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.SelectNumberOfCompanies))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnBackupAllowed:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.BackupAllowed))
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngCompanyIndex:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.CompanyIndex))
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngBulletinNumber:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.BulletinNumber))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnHideBulletinMsg:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.HideBulletinMsg))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnHideXMLMsg:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.HideXMLMsg))
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngLoginCount:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.LoginCount))
            ' LastLoggedIn is bound as adDate with no conversion or default, so whatever the
            ' property holds is sent unchanged.
            .Parameters.Append(rcmdTorteTec.CreateParameter("dtmLastLoggedIn:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.LastLoggedIn))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnRTIUIEnabled:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.RTIUIEnabled))
            If vobjUser.HMRCExportFolderPath Is Nothing Then vobjUser.HMRCExportFolderPath = ""
            ' The export folder path is the widest user parameter, at 250 characters, and its
            ' Nothing check on the line above follows the same pattern as the other strings.
            .Parameters.Append(rcmdTorteTec.CreateParameter("strHMRCExportFolderPath:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 250, vobjUser.HMRCExportFolderPath))
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngSearchField:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.SearchField))
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngComparisonField:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.ComparisonField))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnAutoGenerateEmpLetters:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.AutoGenerateEmpLetters))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnProduceExportFilesAfterPayrollClosed:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.ProduceExportFilesAfterPayrollClosed))
            If vobjUser.DisplayName Is Nothing Then vobjUser.DisplayName = ""
            .Parameters.Append(rcmdTorteTec.CreateParameter("strDisplayName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjUser.DisplayName))
            ' FKRole is the last value appended, so a query that expects further user parameters
            ' after it would receive whatever the caller appends next.
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngFKRole:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUser.FKRole))
        End With
        ' Success is reported by returning True. On the error path, the Raise in ErrTrap leaves
        ' the function before any value is returned.
        Return True


ExitProc:
        Exit Function


' The handler rewrites only the Source. Err.Number and Err.Description are passed through
' unchanged, so callers can still test for specific error numbers.
ErrTrap:
        With Err()
            ' The Source is replaced only when it equals the assembly name, compared
            ' case-sensitively here. A Source already set by ADO or by another component is left
            ' as it is.
            If (.Source = My.Application.Info.AssemblyName) Then .Source = "clsQTACBL.AppendUserQueryParams"
            ' Raising again from inside the handler sends the error to the caller's own On Error
            ' handler or Try block. Execution never comes back to this function.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Appends the permissions of one user-company link. FKUser comes first and FKCompany second,
    ''' followed by six view, edit, back-process and delete flags and then two RTI action codes.
    ''' </summary>
    Private Function AppendUserCompanyQueryParams(ByRef rcmdTorteTec As Command, ByVal vobjUserCompany As clsUserCompany) As Boolean
        ' The error handling works like the user function's handler, except that the Source is
        ' compared with the application title instead of the assembly name.
        On Error GoTo ErrTrap
        With rcmdTorteTec
            ' None of these properties is checked for Nothing. All ten values are integers or
            ' booleans and are passed straight through.
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngFKUser:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUserCompany.FKUser))
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUserCompany.FKCompany))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnEmployeeView:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUserCompany.EmployeeView))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnEmployeeEdit:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUserCompany.EmployeeEdit))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnEmployeeBackProcess:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUserCompany.EmployeeBackProcess))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnEmployeeDelete:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUserCompany.EmployeeDelete))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnCompanyView:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUserCompany.CompanyView))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnCompanyEdit:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjUserCompany.CompanyEdit))
            ' The two RTI action settings are sent as adInteger codes. This function gives those
            ' numbers no meaning of its own.
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngRTIActionAfterPayslip:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUserCompany.RTIActionAfterPayslip))
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngRTIActionAfterP32:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUserCompany.RTIActionAfterP32))

        End With
        ' As in the other functions, True is returned only after every Append has succeeded. A
        ' partial failure is raised as an error, not returned as False.
        Return True

ExitProc:
        Exit Function

' The command may already hold the parameters appended before the failure, because nothing here
' removes them before the error is raised again.
ErrTrap:
        With Err()
            ' UCase on both sides makes this comparison case-insensitive. For example, a Source of
            ' "myapp" matches a Title of "MyApp" and is relabelled, while "ADODB" is not.
            If (UCase$(.Source) = UCase(My.Application.Info.Title)) Then .Source = "clsQTACBL.AppendUserCompanyQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Binds the two keys of a user-employee link: FKUser first, then FKEmployee. This is the
    ''' smallest parameter set in this class.
    ''' </summary>
    Private Function AppendUserEmployeeQueryParams(ByRef rcmdTorteTec As Command, ByVal vobjUserEmployee As clsUserEmployee) As Boolean
        On Error GoTo ErrTrap
        With rcmdTorteTec
            ' These two values are appended in the same order as the user-company function (user
            ' key first), so a command's earlier parameters affect both in the same way.
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngFKUser:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUserEmployee.FKUser))
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjUserEmployee.FKEmployee))
        End With
        Return True

ExitProc:
        Exit Function

ErrTrap:
        With Err()
            If (UCase$(.Source) = UCase(My.Application.Info.Title)) Then .Source = "clsQTACBL.AppendUserEmployeeQueryParams"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Appends the application-level variant settings: a type code, the title, link and lock flags,
    ''' several file paths, and the vendor contact and website strings.
    ''' </summary>
    Private Function AppendVariantQueryParams(ByRef rcmdTorteTec As Command, ByVal vobjVariant As clsVariant) As Boolean
        On Error GoTo ErrTrap
        With rcmdTorteTec
            ' VariantType is the first value. Every later variant parameter depends on this
            ' position, as in the other functions.
            .Parameters.Append(rcmdTorteTec.CreateParameter("lngVariantType:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjVariant.VariantType))
            ' Unlike the user function, this one does not replace Nothing strings with empty
            ' strings. Each string property is handed to CreateParameter as it stands.
            .Parameters.Append(rcmdTorteTec.CreateParameter("strApplicationTitle:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjVariant.ApplicationTitle))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnEnableVPLink:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjVariant.EnableVPLink))
            .Parameters.Append(rcmdTorteTec.CreateParameter("strVPFileLocation:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjVariant.VPFileLocation))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnVPImportLocked:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjVariant.VPImportLocked))
            .Parameters.Append(rcmdTorteTec.CreateParameter("blnBatchImportLocked:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjVariant.BatchImportLocked))
            ' BatchLockedUser is limited to 50 characters, while most of the other path and text
            ' values here are declared with a length of 255.
            .Parameters.Append(rcmdTorteTec.CreateParameter("strBatchLockedUser:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjVariant.BatchLockedUser))
            .Parameters.Append(rcmdTorteTec.CreateParameter("strBatchPath:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjVariant.BatchPath))
            .Parameters.Append(rcmdTorteTec.CreateParameter("strImportFilePath:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjVariant.ImportFilePath))
            ' From here on, the parameter names contain a space before the colon. Because binding
            ' is positional, the name text does not change which slot a value fills.
            .Parameters.Append(rcmdTorteTec.CreateParameter("strPaySSFilePath :", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjVariant.PaySSFilePath))
            .Parameters.Append(rcmdTorteTec.CreateParameter("strCSVEmployeeImportPath :", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjVariant.CSVEmployeeImportPath))
            .Parameters.Append(rcmdTorteTec.CreateParameter("strCSVCompanyExportPath :", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjVariant.CSVCompanyExportPath))
            .Parameters.Append(rcmdTorteTec.CreateParameter("strCompanyName :", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjVariant.CompanyName))
            .Parameters.Append(rcmdTorteTec.CreateParameter("strTelephoneNumber :", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjVariant.TelephoneNumber))
            .Parameters.Append(rcmdTorteTec.CreateParameter("strRenewWebsite :", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjVariant.RenewWebsite))
            .Parameters.Append(rcmdTorteTec.CreateParameter("strOrderFormWebsite :", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjVariant.OrderFormWebsite))
            .Parameters.Append(rcmdTorteTec.CreateParameter("strBulletinWebsite :", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjVariant.BulletinWebsite))

        End With
        ' Returns True once all seventeen variant parameters are on the command.
        Return True

ExitProc:
        Exit Function

' This handler follows the same pattern as the user-company and user-employee functions: a
' case-insensitive title match sets a Source naming this function, and then the error is raised
' again.
ErrTrap:
        With Err()
            ' Only a Source equal to the application title is replaced. Any other Source stays as
            ' it is, so errors raised by ADO keep their own origin.
            If (UCase$(.Source) = UCase(My.Application.Info.Title)) Then .Source = "clsQTACBL.AppendVariantQueryParams"
            ' Err.Number and Err.Description are read again here and are unchanged from the
            ' original error, so the caller sees the same code and text.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Class
