' Builds the input-parameter lists for insert and update commands on lookup tables and on the pay
' SAP and pay sick records. Each private function takes an ADO Command from the caller and appends
' one input parameter per field of the given object, in a fixed order. ADO binds parameters by
' position unless the command's NamedParameters property is set, so the order of the Append calls
' decides which query placeholder each value fills. A string field holding Nothing is set to an
' empty string before it is appended. Every function returns True on success and otherwise
' re-raises the error, naming itself as the source when the error carries only the application
' title.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Adds three parameters (sort order, modifiable flag, NI code) after any parameters the
    ''' command already holds. Nothing is removed first, so calling it twice on one command leaves
    ''' six parameters.
    ''' </summary>
    Private Function AppendLUNICodeQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjLUNICode As clsLUNICode) As Boolean
        '**********************************************************************************
        'Description: Append parameters associated with Insert and Update Query
        '             to the queries
        'Parameters : Adodb command object, clsLUNICode object
        'Returns    : Boolean
        'Change History
        'Date       Reason
        '08/05/2003 Moved historic changes to CHANGEHISTORY.TXT
        '**********************************************************************************

        On Error GoTo ErrHnd

        ' The command is passed ByRef, but the parameters are added to the same Command object the
        ' caller holds, so the caller executes with them.
        With rcmdTorteTec
            ' Integer and Boolean are fixed-length ADO types, so the size argument is left empty
            ' and ADO sizes them itself.
            .Parameters.Append(.CreateParameter("lngSortOrder:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUNICode.SortOrder))
            .Parameters.Append(.CreateParameter("blnModifiable:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUNICode.Modifiable))
            ' The property is set to an empty string before it is read, so the text parameter gets
            ' a zero-length string rather than Nothing.
            If vobjLUNICode.NICode Is Nothing Then
                vobjLUNICode.NICode = ""
            End If
            ' Variable-length text parameters need a declared size; this one is declared at 35
            ' characters.
            .Parameters.Append(.CreateParameter("strNICode:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 35, vobjLUNICode.NICode))
        End With

        ' The function never returns False. The only other way out is the re-raise in ErrHnd, so
        ' callers get either True or an error.
        AppendLUNICodeQueryParams = True
        Exit Function

' Reached from any failure in the appends above, such as an error from CreateParameter or Append,
' or from reading the object's properties.
ErrHnd:
        With Err
            ' The comparison ignores case, so a Source of "myapp" matches a title of "MyApp". An
            ' error whose Source names some other component, such as an ADO provider, keeps that
            ' Source unchanged.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendLUNICodeQueryParams"
            End If
            ' Re-raising with the same number and description passes the error to the caller. Only
            ' the Source may have been replaced.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern as the NI code function, with a fourth integer parameter carrying the enm value
    ''' after the text field.
    ''' </summary>
    Private Function AppendLUPayFrequencyQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjLUPayFrequency As clsLUPayFrequency) As Boolean
        '**********************************************************************************
        'Description: Append parameters associated with Insert and Update Query
        '             to the queries
        'Parameters : Adodb command object, clsLUPayFrequency object
        'Returns    : Boolean
        'Change History
        'Date       Reason
        '08/05/2003 Moved historic changes to CHANGEHISTORY.TXT
        '**********************************************************************************

        On Error GoTo ErrHnd

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngSortOrder:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPayFrequency.SortOrder))
            .Parameters.Append(.CreateParameter("blnModifiable:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPayFrequency.Modifiable))
            ' Guarding only the text field is enough here, because the other three values are
            ' appended as they are.
            If vobjLUPayFrequency.PayFrequency Is Nothing Then
                vobjLUPayFrequency.PayFrequency = ""
            End If
            ' The pay frequency text is declared at 12 characters.
            .Parameters.Append(.CreateParameter("strPayFrequency:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 12, vobjLUPayFrequency.PayFrequency))
            ' Appended last, so enm fills the fourth position of the parameter list.
            .Parameters.Append(.CreateParameter("lngenm:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPayFrequency.enm))
        End With

        AppendLUPayFrequencyQueryParams = True
        Exit Function

' Same handler as the other functions. Only the source name written on a match differs.
ErrHnd:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendLUPayFrequencyQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Four parameters in the same order as the pay frequency function: sort order, modifiable
    ''' flag, text, enm.
    ''' </summary>
    Private Function AppendLUPaymentMethodQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjLUPaymentMethod As clsLUPaymentMethod) As Boolean
        '**********************************************************************************
        'Description: Append parameters associated with Insert and Update Query
        '             to the queries
        'Parameters : Adodb command object, clsLUPaymentMethod object
        'Returns    : Boolean
        'Change History
        'Date       Reason
        '08/05/2003 Moved historic changes to CHANGEHISTORY.TXT
        '**********************************************************************************

        On Error GoTo ErrHnd

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngSortOrder:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPaymentMethod.SortOrder))
            .Parameters.Append(.CreateParameter("blnModifiable:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPaymentMethod.Modifiable))
            If vobjLUPaymentMethod.PaymentMethod Is Nothing Then
                vobjLUPaymentMethod.PaymentMethod = ""
            End If
            ' The payment method text is declared at 10 characters.
            .Parameters.Append(.CreateParameter("strPaymentMethod:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 10, vobjLUPaymentMethod.PaymentMethod))
            ' Position four again carries enm, so queries fed by these functions see the same
            ' layout.
            .Parameters.Append(.CreateParameter("lngenm:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPaymentMethod.enm))
        End With

        AppendLUPaymentMethodQueryParams = True
        Exit Function

ErrHnd:
        ' Errors whose Source equals the application title are renamed to this function; all
        ' others keep their Source.
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendLUPaymentMethodQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Four parameters, laid out like pay frequency and payment method, with the payroll status
    ''' text third.
    ''' </summary>
    Private Function AppendLUPayrollStatusQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjLUPayrollStatus As clsLUPayrollStatus) As Boolean
        '**********************************************************************************
        'Description: Append parameters associated with Insert and Update Query
        '             to the queries
        'Parameters : Adodb command object, clsLUPayrollStatus object
        'Returns    : Boolean
        'Change History
        'Date       Reason
        '08/05/2003 Moved historic changes to CHANGEHISTORY.TXT
        '**********************************************************************************

        On Error GoTo ErrHnd

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngSortOrder:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPayrollStatus.SortOrder))
            .Parameters.Append(.CreateParameter("blnModifiable:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPayrollStatus.Modifiable))
            If vobjLUPayrollStatus.PayrollStatus Is Nothing Then
                vobjLUPayrollStatus.PayrollStatus = ""
            End If
            ' The payroll status text is declared at 20 characters.
            .Parameters.Append(.CreateParameter("strPayrollStatus:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 20, vobjLUPayrollStatus.PayrollStatus))
            ' enm goes last, after the text, matching the other four-parameter lookups.
            .Parameters.Append(.CreateParameter("lngenm:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPayrollStatus.enm))
        End With

        AppendLUPayrollStatusQueryParams = True
        Exit Function

ErrHnd:
        ' The error is re-raised with its original number and description.
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendLUPayrollStatusQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Appends six parameters: sort order, modifiable flag, description text, two pension flags,
    ''' then enm. This makes it the longest of the lookup-table functions.
    ''' </summary>
    Private Function AppendLUPensionSchemeTypeQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjLUPensionSchemeType As clsLUPensionSchemeType) As Boolean
        '**********************************************************************************
        'Description: Append parameters associated with Insert and Update Query
        '             to the queries
        'Parameters : Adodb command object, clsLUPensionSchemeType object
        'Returns    : Boolean
        'Change History
        'Date       Reason
        '08/05/2003 Moved historic changes to CHANGEHISTORY.TXT
        '**********************************************************************************

        On Error GoTo ErrHnd

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngSortOrder:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPensionSchemeType.SortOrder))
            .Parameters.Append(.CreateParameter("blnModifiable:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPensionSchemeType.Modifiable))
            If vobjLUPensionSchemeType.Description Is Nothing Then
                vobjLUPensionSchemeType.Description = ""
            End If
            ' The description is declared at 50 characters.
            .Parameters.Append(.CreateParameter("strDescription:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjLUPensionSchemeType.Description))
            ' The main and additional pension flags go in as separate Booleans, main first.
            ' Swapping these two Appends would swap the values the query receives.
            .Parameters.Append(.CreateParameter("blnMainPension:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPensionSchemeType.MainPension))
            .Parameters.Append(.CreateParameter("blnAdditionalPension:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPensionSchemeType.AdditionalPension))
            ' enm here sits in the sixth position, not the fourth as in the shorter lookups.
            .Parameters.Append(.CreateParameter("lngenm:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUPensionSchemeType.enm))
        End With

        AppendLUPensionSchemeTypeQueryParams = True
        Exit Function

ErrHnd:
        ' Same error routing as the rest of the class.
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendLUPensionSchemeTypeQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Appends only two parameters. There is no modifiable flag, so the sender text takes the
    ''' second position rather than the third.
    ''' </summary>
    Private Function AppendLUSenderQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjLUSender As clsLUSender) As Boolean
        '**********************************************************************************
        'Description: Append parameters associated with Insert and Update Query
        '             to the queries
        'Parameters : Adodb command object, clsLUSender object
        'Returns    : Boolean
        'Change History
        'Date       Reason
        '08/05/2003 Moved historic changes to CHANGEHISTORY.TXT
        '**********************************************************************************

        On Error GoTo ErrHnd

        With rcmdTorteTec
            ' Sort order is the only non-text value this function sends.
            .Parameters.Append(.CreateParameter("lngSortOrder:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUSender.SortOrder))
            If vobjLUSender.Sender Is Nothing Then
                vobjLUSender.Sender = ""
            End If
            ' The sender text is declared at 20 characters.
            .Parameters.Append(.CreateParameter("strSender:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 20, vobjLUSender.Sender))
        End With

        AppendLUSenderQueryParams = True
        Exit Function

ErrHnd:
        ' On failure the error is re-raised rather than returning False.
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendLUSenderQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Three parameters: sort order, modifiable flag and the tax year text.
    ''' </summary>
    Private Function AppendLUTaxYearQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjLUTaxYear As clsLUTaxYear) As Boolean
        '**********************************************************************************
        'Description: Append parameters associated with Insert and Update Query
        '             to the queries
        'Parameters : Adodb command object, clsLUTaxYear object
        'Returns    : Boolean
        'Change History
        'Date       Reason
        '08/05/2003 Moved historic changes to CHANGEHISTORY.TXT
        '**********************************************************************************

        On Error GoTo ErrHnd

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngSortOrder:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUTaxYear.SortOrder))
            .Parameters.Append(.CreateParameter("blnModifiable:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUTaxYear.Modifiable))
            If vobjLUTaxYear.TaxYear Is Nothing Then
                vobjLUTaxYear.TaxYear = ""
            End If
            ' The value appended is the object's TaxYear, declared at 10 characters, in the third
            ' position of the list.
            .Parameters.Append(.CreateParameter("strPayrollStatus:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 10, vobjLUTaxYear.TaxYear))
        End With

        AppendLUTaxYearQueryParams = True
        Exit Function

ErrHnd:
        ' Errors are passed on with this function's name as source when they carried only the
        ' application title.
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendLUTaxYearQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Three parameters, ending with the name text.
    ''' </summary>
    Private Function AppendLUVPDBNameQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjLUVPDBName As clsLUVPDBName) As Boolean
        '**********************************************************************************
        'Description: Append parameters associated with Insert and Update Query
        '             to the queries
        'Parameters : Adodb command object, clsLUVPDBName object
        'Returns    : Boolean
        'Change History
        'Date       Reason
        '09/05/2003 Moved historic changes to CHANGEHISTORY.TXT
        '**********************************************************************************

        On Error GoTo ErrHnd

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngSortOrder:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUVPDBName.SortOrder))
            .Parameters.Append(.CreateParameter("blnModifiable:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUVPDBName.Modifiable))
            If vobjLUVPDBName.VPDBName Is Nothing Then
                vobjLUVPDBName.VPDBName = ""
            End If
            ' Declared at 255 characters, the widest text parameter in this class.
            .Parameters.Append(.CreateParameter("strVPDBName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjLUVPDBName.VPDBName))
        End With

        AppendLUVPDBNameQueryParams = True
        Exit Function

ErrHnd:
        ' Same re-raise pattern.
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendLUVPDBNameQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Four parameters, with an integer gender value after the title text.
    ''' </summary>
    Private Function AppendLUTitleQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjLUTitle As clsLUTitle) As Boolean
        '**********************************************************************************
        'Description: Append parameters associated with Insert and Update Query
        '             to the queries
        'Parameters : Adodb command object, clsLUTitle object
        'Returns    : Boolean
        'Change History
        'Date       Reason
        '12/05/2003 Moved historic changes to CHANGEHISTORY.TXT
        '**********************************************************************************

        On Error GoTo ErrHnd

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngSortOrder:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUTitle.SortOrder))
            .Parameters.Append(.CreateParameter("blnModifiable:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUTitle.Modifiable))
            If vobjLUTitle.Title Is Nothing Then
                vobjLUTitle.Title = ""
            End If
            ' The title text is declared at 50 characters.
            .Parameters.Append(.CreateParameter("strTitle:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjLUTitle.Title))
            ' Gender goes in as an integer in the fourth position.
            .Parameters.Append(.CreateParameter("lngGender:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjLUTitle.Gender))
        End With

        AppendLUTitleQueryParams = True
        Exit Function

ErrHnd:
        ' Same error routing as the lookup functions.
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendLUTitleQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Appends ten parameters for a pay SAP record, starting with the integer FKPay. Only the
    ''' reason text is checked for Nothing; dates, amounts, flags and counts are appended as they
    ''' stand on the object.
    ''' </summary>
    Private Function AppendPaySAPQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPaySAP As clsPaySAP) As Boolean
        '**********************************************************************************
        'Description: Append parameters associated with Insert and Update Query
        '             to the queries
        'Parameters : Adodb command object, clsPaySAP object
        'Returns    : Boolean
        'Change History
        'Date       Reason
        '14/04/03 - Altered Amount from 8,2 to 12, 2
        '**********************************************************************************

        On Error GoTo ErrHnd

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKPay:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySAP.FKPay))
            ' Both dates are sent as adDate values taken directly from the object. Nothing here
            ' checks that the end date falls after the start date.
            .Parameters.Append(.CreateParameter("dtmSAPStartDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySAP.SAPStartDate))
            .Parameters.Append(.CreateParameter("dtmSAPEndDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySAP.SAPEndDate))
            ' The amount is sent as a double, with no precision or scale set on the parameter.
            .Parameters.Append(.CreateParameter("dblSAPAmount:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySAP.SAPAmount))
            .Parameters.Append(.CreateParameter("blnSAPNotDue:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySAP.SAPNotDue))
            If vobjPaySAP.SAPNotDueReason Is Nothing Then
                vobjPaySAP.SAPNotDueReason = ""
            End If
            ' The reason text is declared at 50 characters.
            .Parameters.Append(.CreateParameter("strSAPNotDueReason:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjPaySAP.SAPNotDueReason))
            ' BFKITDays and KITDays are doubles, so fractional values pass through without
            ' rounding.
            .Parameters.Append(.CreateParameter("dblBFKITDays:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySAP.BFKITDays))
            .Parameters.Append(.CreateParameter("dblKITDays:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySAP.KITDays))
            .Parameters.Append(.CreateParameter("lngWeekNo:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySAP.WeekNo))
            ' The last of the ten, so FirstSixWeeks fills the tenth placeholder.
            .Parameters.Append(.CreateParameter("blnFirstSixWeeks:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySAP.FirstSixWeeks))
        End With

        AppendPaySAPQueryParams = True
        Exit Function

ErrHnd:
        ' Same re-raise pattern as above.
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendPaySAPQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Appends fourteen parameters for a pay sick record, in a fixed order starting with FKPay. As
    ''' with SAP, only the reason text is guarded against Nothing.
    ''' </summary>
    Private Function AppendPaySickQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPaySick As clsPaySick) As Boolean
        '**********************************************************************************
        'Description: Append parameters associated with Insert and Update Query
        '             to the queries
        'Parameters : Adodb command object, clsPaySick object
        'Returns    : Boolean
        '**********************************************************************************

        On Error GoTo ErrHnd

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKPay:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.FKPay))
            .Parameters.Append(.CreateParameter("dtmSickStartDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.SickStartDate))
            .Parameters.Append(.CreateParameter("dtmSickEndDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.SickEndDate))
            ' SickHours is an integer parameter, so the value must fit a 32-bit ADO integer.
            .Parameters.Append(.CreateParameter("lngSickHours:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.SickHours))
            ' The PIW start and end dates go in as two more adDate values, directly after the
            ' hours.
            .Parameters.Append(.CreateParameter("dtmStartPIW:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.StartPIW))
            .Parameters.Append(.CreateParameter("dtmEndPIW:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.EndPIW))
            .Parameters.Append(.CreateParameter("dblSSPDue:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.SSPDue))
            ' The object's SSPNotDue flag is sent under the name blnSickNotDue:. Its position,
            ' eighth, is what links it to the query.
            .Parameters.Append(.CreateParameter("blnSickNotDue:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.SSPNotDue))
            If vobjPaySick.SSPNotDueReason Is Nothing Then
                vobjPaySick.SSPNotDueReason = ""
            End If
            ' The reason text is declared at 60 characters.
            .Parameters.Append(.CreateParameter("strSickNotDueReason:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 60, vobjPaySick.SSPNotDueReason))
            .Parameters.Append(.CreateParameter("lngQualifyingDays:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.QualifyingDays))
            ' Average weekly earnings and total number of weeks are doubles, so fractional weeks
            ' are kept.
            .Parameters.Append(.CreateParameter("dblAverageWeeklyEarnings:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.AverageWeeklyEarnings))
            .Parameters.Append(.CreateParameter("dblTotalNumberOfWeeks:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.TotalNumberOfWeeks))
            ' The waiting-day counts close the list as integers, WaitingDays before
            ' TotalWaitingDays.
            .Parameters.Append(.CreateParameter("lngWaitingDays:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.WaitingDays))
            .Parameters.Append(.CreateParameter("lngTotalWaitingDays:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjPaySick.TotalWaitingDays))
        End With

        AppendPaySickQueryParams = True
        Exit Function

ErrHnd:
        ' On any failure above, the error reaches the caller, renamed to this function only if its
        ' Source was the application title.
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendPaySickQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
