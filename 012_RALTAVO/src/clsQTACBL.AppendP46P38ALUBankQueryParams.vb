' Fills an ADO command's parameter collection from one record object at a time: each of seven
' private helpers of clsQTACBL takes a command and a record and appends one input parameter per
' field, in a fixed sequence. ADO passes command parameters by position unless NamedParameters is
' set, so the sequence of Append calls here is what pairs each value with a slot in the query the
' command runs. String fields that are Nothing are first set to "" on the record, so a zero-length
' varchar is sent instead of a missing value. Every helper either returns True or re-raises the
' error after tagging its source, so the Boolean result is never False.
Option Strict Off
Option Explicit On

Imports System.Security.Cryptography


Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum
Imports TALMEVIK1617DAEOY


Partial Public Class clsQTACBL

    ''' <summary>
    ''' Appends eleven input parameters for one P46 declaration. They go after any parameters the
    ''' command already holds, so calling this twice on the same command leaves twenty-two.
    ''' Declaration4 is appended last, after SLoan, not beside the other three flags, and moving it
    ''' would shift the value bound to every slot after it.
    ''' </summary>
    Private Function AppendP46DeclarationQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                     ByVal vobjP46Declaration As clsP46Declaration) As Boolean
        ' Any failure from here jumps to PROC_ERR, which re-raises it to the caller instead of
        ' returning False. That includes reading a property of a record object that is Nothing.
        On Error GoTo PROC_ERR

        With rcmdTorteTec

            ' Integer, Boolean, Date and Double parameters are fixed width, so the Size argument
            ' is left out. Only the adVarChar parameters below carry a length.
            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, , vobjP46Declaration.FKEmployee))
            .Parameters.Append(.CreateParameter("blnDeclaration1:", adBoolean, adParamInput, , vobjP46Declaration.Declaration1))
            .Parameters.Append(.CreateParameter("blnDeclaration2:", adBoolean, adParamInput, , vobjP46Declaration.Declaration2))
            .Parameters.Append(.CreateParameter("blnDeclaration3:", adBoolean, adParamInput, , vobjP46Declaration.Declaration3))
            .Parameters.Append(.CreateParameter("lngP46Class:", adInteger, adParamInput, , vobjP46Declaration.P46Class))

            ' The Nothing string is replaced on the record itself, not only in the parameter, so
            ' the record holds "" afterwards. For example, a status that was never set is sent as
            ' a zero-length value in a parameter declared one character wide.
            If vobjP46Declaration.P46CorrelationID Is Nothing Then
                vobjP46Declaration.P46CorrelationID = ""
            End If
            ' 32 is the declared maximum length of this varchar parameter. The correlation ID,
            ' status and error text use 32, 1 and 250 here, and the same widths in the ex-pat
            ' helper.
            .Parameters.Append(.CreateParameter("strP46CorrelationID:", adVarChar, adParamInput, 32, vobjP46Declaration.P46CorrelationID))

            If vobjP46Declaration.P46Status Is Nothing Then
                vobjP46Declaration.P46Status = ""
            End If
            .Parameters.Append(.CreateParameter("strP46Status:", adVarChar, adParamInput, 1, vobjP46Declaration.P46Status))

            .Parameters.Append(.CreateParameter("blnPrinted:", adBoolean, adParamInput, , vobjP46Declaration.Printed))

            If vobjP46Declaration.P46Error Is Nothing Then
                vobjP46Declaration.P46Error = ""
            End If
            .Parameters.Append(.CreateParameter("strP46Error:", adVarChar, adParamInput, 250, vobjP46Declaration.P46Error))

            .Parameters.Append(.CreateParameter("blnSLoan:", adBoolean, adParamInput, , vobjP46Declaration.SLoan))

            .Parameters.Append(.CreateParameter("blnDeclaration4:", adBoolean, adParamInput, , vobjP46Declaration.Declaration4))

        End With

        ' Reached only when every Append succeeded. The error path re-raises rather than falling
        ' through, so callers see either True or an exception.
        AppendP46DeclarationQueryParams = True

' Nothing jumps here; the success path simply falls through to this label and leaves before the
' handler.
PROC_EXIT:
        Exit Function

PROC_ERR:
        ' An error whose source equals the application's title, compared without regard to case,
        ' is relabelled with this method's name so the re-raised error points here. An error whose
        ' source names another component keeps that source. The number and description pass
        ' through unchanged, and every helper below repeats this handler with its own name.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.AppendP46DeclarationQueryParams"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Appends nine parameters for an ex-pat P46 declaration, following the same pattern as the P46
    ''' helper. Its error text goes into a parameter named strP46Error:, the same name the P46
    ''' helper uses. Its correlation ID is appended last, whereas the P46 helper sends it before the
    ''' status.
    ''' </summary>
    Private Function AppendP46ExPatDeclarationQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                     ByVal vobjP46ExPatDeclaration As clsP46ExPatDeclaration) As Boolean
        On Error GoTo PROC_ERR

        With rcmdTorteTec

            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, , vobjP46ExPatDeclaration.FKEmployee))
            .Parameters.Append(.CreateParameter("blnEUCommonWealthCitizen:", adBoolean, adParamInput, , vobjP46ExPatDeclaration.EUCommonWealthCitizen))

            If vobjP46ExPatDeclaration.Statement Is Nothing Then
                vobjP46ExPatDeclaration.Statement = ""
            End If
            ' Statement is sent as a one-character varchar, the same width as the status field.
            .Parameters.Append(.CreateParameter("strStatement:", adVarChar, adParamInput, 1, vobjP46ExPatDeclaration.Statement))

            .Parameters.Append(.CreateParameter("blnSLoan:", adBoolean, adParamInput, , vobjP46ExPatDeclaration.SLoan))
            .Parameters.Append(.CreateParameter("blnEPM6Scheme:", adBoolean, adParamInput, , vobjP46ExPatDeclaration.EPM6Scheme))
            ' Unlike the strings, the start date gets no Nothing check and is appended as adDate
            ' with whatever the property holds.
            .Parameters.Append(.CreateParameter("dtmStartDate:", adDate, adParamInput, , vobjP46ExPatDeclaration.StartDate))

            If vobjP46ExPatDeclaration.P46ExPatStatus Is Nothing Then
                vobjP46ExPatDeclaration.P46ExPatStatus = ""
            End If
            .Parameters.Append(.CreateParameter("strP46ExPatStatus:", adVarChar, adParamInput, 1, vobjP46ExPatDeclaration.P46ExPatStatus))

            If vobjP46ExPatDeclaration.P46ExPatError Is Nothing Then
                vobjP46ExPatDeclaration.P46ExPatError = ""
            End If
            .Parameters.Append(.CreateParameter("strP46Error:", adVarChar, adParamInput, 250, vobjP46ExPatDeclaration.P46ExPatError))

            If vobjP46ExPatDeclaration.P46ExPatCorrelationID Is Nothing Then
                vobjP46ExPatDeclaration.P46ExPatCorrelationID = ""
            End If
            .Parameters.Append(.CreateParameter("strP46ExPatCorrelationID:", adVarChar, adParamInput, 32, vobjP46ExPatDeclaration.P46ExPatCorrelationID))

        End With

        AppendP46ExPatDeclarationQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.AppendP46ExPatDeclarationQueryParams"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    ''' <summary>
    ''' Appends sixteen parameters for a P38A record. Eleven of them are strings, each defaulted
    ''' from Nothing to "" before it is appended. Every string is declared 35 characters wide except
    ''' Postcode, which is declared 9.
    ''' </summary>
    Private Function AppendP38AQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                     ByVal vobjP38A As clsP38A) As Boolean
        On Error GoTo PROC_ERR

        With rcmdTorteTec

            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, , vobjP38A.FKCompany))

            If vobjP38A.Surname Is Nothing Then
                vobjP38A.Surname = ""
            End If
            .Parameters.Append(.CreateParameter("strSurname:", adVarChar, adParamInput, 35, vobjP38A.Surname))

            If vobjP38A.Forenames Is Nothing Then
                vobjP38A.Forenames = ""
            End If
            .Parameters.Append(.CreateParameter("strForenames:", adVarChar, adParamInput, 35, vobjP38A.Forenames))

            If vobjP38A.Address1 Is Nothing Then
                vobjP38A.Address1 = ""
            End If
            .Parameters.Append(.CreateParameter("strAddress1:", adVarChar, adParamInput, 35, vobjP38A.Address1))

            If vobjP38A.Address2 Is Nothing Then
                vobjP38A.Address2 = ""
            End If
            .Parameters.Append(.CreateParameter("strAddress2:", adVarChar, adParamInput, 35, vobjP38A.Address2))

            If vobjP38A.Address3 Is Nothing Then
                vobjP38A.Address3 = ""
            End If
            .Parameters.Append(.CreateParameter("strAddress3:", adVarChar, adParamInput, 35, vobjP38A.Address3))

            If vobjP38A.Address4 Is Nothing Then
                vobjP38A.Address4 = ""
            End If
            .Parameters.Append(.CreateParameter("strAddress4:", adVarChar, adParamInput, 35, vobjP38A.Address4))

            If vobjP38A.Postcode Is Nothing Then
                vobjP38A.Postcode = ""
            End If
            ' Postcode is the one narrow text field here: a value is declared at most 9
            ' characters, against 35 for the names and address lines.
            .Parameters.Append(.CreateParameter("strPostcode:", adVarChar, adParamInput, 9, vobjP38A.Postcode))

            If vobjP38A.Country Is Nothing Then
                vobjP38A.Country = ""
            End If
            .Parameters.Append(.CreateParameter("strCountry:", adVarChar, adParamInput, 35, vobjP38A.Country))

            If vobjP38A.NINumber Is Nothing Then
                vobjP38A.NINumber = ""
            End If
            .Parameters.Append(.CreateParameter("strNINumber:", adVarChar, adParamInput, 35, vobjP38A.NINumber))

            If vobjP38A.WorkType Is Nothing Then
                vobjP38A.WorkType = ""
            End If
            .Parameters.Append(.CreateParameter("strWorkType:", adVarChar, adParamInput, 35, vobjP38A.WorkType))

            ' The two dates and the total pay sit between WorkType and Section, not grouped at the
            ' end. A new field therefore has to go at the position the query expects, not beside
            ' others of its type.
            .Parameters.Append(.CreateParameter("dtmStartDate:", adDate, adParamInput, , vobjP38A.StartDate))
            .Parameters.Append(.CreateParameter("dtmEndDate:", adDate, adParamInput, , vobjP38A.EndDate))
            ' TotalPay goes as adDouble, a binary floating-point value, so an amount such as 0.1
            ' is not held exactly.
            .Parameters.Append(.CreateParameter("dblTotalPay:", adDouble, adParamInput, , vobjP38A.TotalPay))


            If vobjP38A.Section Is Nothing Then
                vobjP38A.Section = ""
            End If
            .Parameters.Append(.CreateParameter("strSection:", adVarChar, adParamInput, 35, vobjP38A.Section))

            ' The correlation link is sent as an integer key. This differs from the 32-character
            ' correlation ID string that AppendP38ACorrelationIDQueryParams sends for its own
            ' record.
            .Parameters.Append(.CreateParameter("lngFKP38ACorrelationID:", adInteger, adParamInput, , vobjP38A.FKP38ACorrelationID))

        End With

        AppendP38AQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.AppendP38AQueryParams"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Appends four parameters for one P38A correlation record: a 32-character ID, a one-character
    ''' status, a 250-character error text and the Blank flag. The three strings get the same
    ''' Nothing-to-empty defaulting as in the other helpers.
    ''' </summary>
    Private Function AppendP38ACorrelationIDQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                        ByVal vobjP38ACorrelationID As clsP38ACorrelationID) As Boolean
        On Error GoTo PROC_ERR

        With rcmdTorteTec

            If vobjP38ACorrelationID.EOYP38ACorreleationID Is Nothing Then
                vobjP38ACorrelationID.EOYP38ACorreleationID = ""
            End If
            .Parameters.Append(.CreateParameter("strEOYP38ACorrelationIDCorreleationID:", adVarChar, adParamInput, 32, vobjP38ACorrelationID.EOYP38ACorreleationID))

            If vobjP38ACorrelationID.EOYP38AStatus Is Nothing Then
                vobjP38ACorrelationID.EOYP38AStatus = ""
            End If
            .Parameters.Append(.CreateParameter("strEOYP38ACorrelationIDStatus:", adVarChar, adParamInput, 1, vobjP38ACorrelationID.EOYP38AStatus))

            If vobjP38ACorrelationID.EOYP38AError Is Nothing Then
                vobjP38ACorrelationID.EOYP38AError = ""
            End If
            .Parameters.Append(.CreateParameter("strEOYP38ACorrelationIDError:", adVarChar, adParamInput, 250, vobjP38ACorrelationID.EOYP38AError))
            .Parameters.Append(.CreateParameter("blnBlank:", adBoolean, adParamInput, , vobjP38ACorrelationID.Blank))

        End With

        AppendP38ACorrelationIDQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.AppendP38ACorrelationIDQueryParams"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Appends twenty-four parameters for one last-year pay record. Only SSPNotDueReason is sent as
    ''' a varchar, and it is the only field defaulted from Nothing; the rest go as integer, date,
    ''' double or Boolean values.
    ''' </summary>
    Private Function AppendLastYearPayQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                  ByVal vobjLastYearPay As clsLastYearPay) As Boolean
        On Error GoTo PROC_ERR

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, , vobjLastYearPay.FKEmployee))
            .Parameters.Append(.CreateParameter("lngFKLUPayFrequency:", adInteger, adParamInput, , vobjLastYearPay.FKLUPayFrequency))
            .Parameters.Append(.CreateParameter("lngTaxWM:", adInteger, adParamInput, , vobjLastYearPay.TaxWM))
            .Parameters.Append(.CreateParameter("dtmPayDate:", adDate, adParamInput, , vobjLastYearPay.PayDate))
            .Parameters.Append(.CreateParameter("dblGrossPay:", adDouble, adParamInput, , vobjLastYearPay.GrossPay))
            .Parameters.Append(.CreateParameter("dtmStartPIWDate:", adDate, adParamInput, , vobjLastYearPay.StartPIWDate))
            .Parameters.Append(.CreateParameter("dtmEndPIWDate:", adDate, adParamInput, , vobjLastYearPay.EndPIWDate))
            ' TotalNumberOfWeeks is a Double, so a fractional count such as 2.5 weeks passes
            ' through unrounded. WaitingDays, by contrast, goes as a whole-number integer.
            .Parameters.Append(.CreateParameter("dblTotalNumberOfWeeks:", adDouble, adParamInput, , vobjLastYearPay.TotalNumberOfWeeks))
            .Parameters.Append(.CreateParameter("lngWaitingDays:", adInteger, adParamInput, , vobjLastYearPay.WaitingDays))
            .Parameters.Append(.CreateParameter("dblAverageHours:", adDouble, adParamInput, , vobjLastYearPay.AverageHours))
            .Parameters.Append(.CreateParameter("blnSSPNotDue:", adBoolean, adParamInput, , vobjLastYearPay.SSPNotDue))

            If vobjLastYearPay.SSPNotDueReason Is Nothing Then
                vobjLastYearPay.SSPNotDueReason = ""
            End If
            ' 60 characters is the declared width for the reason text, the only string in this
            ' record.
            .Parameters.Append(.CreateParameter("strSSPNotDueReason:", adVarChar, adParamInput, 60, vobjLastYearPay.SSPNotDueReason))

            ' The average earnings, the nine opt-out amounts and the qualifying earnings all go as
            ' doubles, in this exact sequence. Swapping two of them would not raise an error; it
            ' would only bind each value to the other's slot.
            .Parameters.Append(.CreateParameter("dblAverageWeeklyEarnings:", adDouble, adParamInput, , vobjLastYearPay.AverageWeeklyEarnings))
            .Parameters.Append(.CreateParameter("dblOptOutEeContributions:", adDouble, adParamInput, , vobjLastYearPay.OptOutEeContributions))
            .Parameters.Append(.CreateParameter("dblOptOutErContribs:", adDouble, adParamInput, , vobjLastYearPay.OptOutErContribs))
            .Parameters.Append(.CreateParameter("dblOptOutAVCContributions:", adDouble, adParamInput, , vobjLastYearPay.OptOutAVCContributions))
            .Parameters.Append(.CreateParameter("dblOptOutGovContributions:", adDouble, adParamInput, , vobjLastYearPay.OptOutGovContributions))
            .Parameters.Append(.CreateParameter("dblOptOutEeSalSac:", adDouble, adParamInput, , vobjLastYearPay.OptOutEeSalSac))
            .Parameters.Append(.CreateParameter("dblOptOutSalSacAVC:", adDouble, adParamInput, , vobjLastYearPay.OptOutSalSacAVC))
            .Parameters.Append(.CreateParameter("dblOptOutErNICSaving:", adDouble, adParamInput, , vobjLastYearPay.OptOutErNICSaving))
            .Parameters.Append(.CreateParameter("dblOptOutErNICReinvestment:", adDouble, adParamInput, , vobjLastYearPay.OptOutErNICReinvestment))
            .Parameters.Append(.CreateParameter("dblQualifyingEarnings:", adDouble, adParamInput, , vobjLastYearPay.QualifyingEarnings))
            ' Both last-year keys go at the very end, after all the amounts, apart from FKEmployee
            ' at the start.
            .Parameters.Append(.CreateParameter("lngLastYearsFKCompany:", adInteger, adParamInput, , vobjLastYearPay.LastYearsFKCompany))
            .Parameters.Append(.CreateParameter("lngLastYearsFKEmployee:", adInteger, adParamInput, , vobjLastYearPay.LastYearsFKEmployee))

        End With

        AppendLastYearPayQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.AppendLastYearPayQueryParams"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Appends three parameters for a BACS file-format lookup row: its sort position, the
    ''' Modifiable flag, and a name declared up to 40 characters. The first two match the opening
    ''' pair in AppendLUBankQueryParams.
    ''' </summary>
    Private Function AppendLUBACSFileFormatQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                       ByVal vobjLUBACSFileFormat As clsLUBACSFileFormat) As Boolean
        On Error GoTo PROC_ERR

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngSortOrder:", adInteger, adParamInput, , vobjLUBACSFileFormat.SortOrder))
            .Parameters.Append(.CreateParameter("blnModifiable:", adBoolean, adParamInput, , vobjLUBACSFileFormat.Modifiable))

            If vobjLUBACSFileFormat.BACSFileFormat Is Nothing Then
                vobjLUBACSFileFormat.BACSFileFormat = ""
            End If
            .Parameters.Append(.CreateParameter("strBACSFileFormat:", adVarChar, adParamInput, 40, vobjLUBACSFileFormat.BACSFileFormat))
        End With

        AppendLUBACSFileFormatQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.AppendLUBACSFileFormatQueryParams"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Appends five parameters for a bank lookup row. It opens with the same SortOrder and
    ''' Modifiable pair as the file-format helper, then sends the name, sort code and branch as
    ''' varchars.
    ''' </summary>
    Private Function AppendLUBankQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                             ByVal vobjLUBank As clsLUBank) As Boolean
        On Error GoTo PROC_ERR

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngSortOrder:", adInteger, adParamInput, , vobjLUBank.SortOrder))
            .Parameters.Append(.CreateParameter("blnModifiable:", adBoolean, adParamInput, , vobjLUBank.Modifiable))

            If vobjLUBank.BankName Is Nothing Then
                vobjLUBank.BankName = ""
            End If
            ' Bank name and branch are each declared 30 characters wide.
            .Parameters.Append(.CreateParameter("strBankName:", adVarChar, adParamInput, 30, vobjLUBank.BankName))

            If vobjLUBank.BankSortCode Is Nothing Then
                vobjLUBank.BankSortCode = ""
            End If
            ' Eight characters fits a sort code written with separators; for example, 12-34-56 is
            ' exactly 8 characters long.
            .Parameters.Append(.CreateParameter("strBankSortCode:", adVarChar, adParamInput, 8, vobjLUBank.BankSortCode))

            If vobjLUBank.BankBranch Is Nothing Then
                vobjLUBank.BankBranch = ""
            End If
            .Parameters.Append(.CreateParameter("strBankBranch:", adVarChar, adParamInput, 30, vobjLUBank.BankBranch))

        End With

        ' As in every helper here, True is set only after all five parameters are appended.
        AppendLUBankQueryParams = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.AppendLUBankQueryParams"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Class
