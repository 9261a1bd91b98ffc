' Builds the input parameters that an ADODB.Command needs before it is run, with one private
' helper per kind of record: company standard GL account keys, company month, week, two-week and
' four-week periods, submissions and customers. Each helper reads properties of the object it is
' given, wraps each value in a CreateParameter call with a fixed ADO type, and appends it to the
' command's Parameters collection in a set order. Under ADO's default positional binding, the
' caller's placeholders must follow that same order. No helper clears the collection first, so any
' parameters already on the command stay in front of the new ones. Each helper returns True on
' success and otherwise re-raises the error, renaming its Source to the helper when it matches the
' application title.
Option Strict Off
Option Explicit On

Imports System.Math
Imports QTAC1617DAEOY
Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Appends 44 adInteger input parameters for one clsCompanyStandardGL in this order: FKCompany,
    ''' the FKBS_ keys, the FKPL_ keys, FKPLSalarayExchange, and finally the ShPP keys for both
    ''' groups. The object is only read here. Because binding goes by position, a new property must
    ''' be appended where the statement expects it, not simply at the end.
    ''' </summary>
    Private Function AppendCompanyStandardGLQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjCompanyStandardGL As clsCompanyStandardGL) As Boolean
        'This function copies a CompanyStandardGL object and returns True

        'Declare local objects.
        Dim objParam As ADODB.Parameter

        'Set the command parameters
GetRSError:
        ' From here on, any failure in CreateParameter or Append jumps to ErrLabel. This includes
        ' a property value that cannot be converted to the declared type. So the function never
        ' returns False: it either returns True or raises.
        On Error GoTo ErrLabel

        ' rcmdTorteTec must already be a created Command. The block only adds to its Parameters
        ' collection and leaves CommandText and the connection untouched.
        With rcmdTorteTec
            'Set parameter values.
            objParam = .CreateParameter("lngFKCompany:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKCompany)
            ' FKCompany takes position 1 here, as it does in every helper except the customer one,
            ' where it comes last.
            .Parameters.Append(objParam)
            ' The FKBS_ group fills positions 2 to 19 and must stay in this order. Swapping two
            ' lines would raise no error but would silently bind each value to the other's
            ' placeholder.
            objParam = .CreateParameter("lngFKBS_TaxPaid:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_TaxPaid)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_NetEmployeeNI:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_NetEmployeeNI)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_NetEmployerNI:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_NetEmployerNI)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_EmployeePension:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_EmployeePension)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_EmployerPension:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_EmployerPension)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_StudentLoan:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_StudentLoan)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_NetPay:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_NetPay)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_SSPRecovery:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_SSPRecovery)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_SMPRecovery:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_SMPRecovery)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_SMPCompensation:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_SMPCompensation)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_SAPRecovery:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_SAPRecovery)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_SAPCompensation:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_SAPCompensation)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_SPPRecovery:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_SPPRecovery)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_SPPCompensation:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_SPPCompensation)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_ASPRecovery:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_ASPRecovery)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_ASPCompensation:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_ASPCompensation)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_AEODeductions:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_AEODeductions)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_LoanDeductions:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_LoanDeductions)
            .Parameters.Append(objParam)
            ' The FKPL_ group starts at position 20; FKPL_BasicPay through FKPL_ASPCompensation
            ' fill positions 20 to 38.
            objParam = .CreateParameter("lngFKPL_BasicPay:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_BasicPay)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_TotalGrossPay:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_TotalGrossPay)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_EmployerPension:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_EmployerPension)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_NetEmployerNI:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_NetEmployerNI)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_AEOAdminCharges:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_AEOAdminCharges)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_SSPPaid:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_SSPPaid)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_SMPPaid:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_SMPPaid)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_SAPPaid:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_SAPPaid)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_SPPPaid:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_SPPPaid)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_ASPPaid:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_ASPPaid)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_SSPRecovery:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_SSPRecovery)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_SMPRecovery:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_SMPRecovery)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_SMPCompensation:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_SMPCompensation)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_SAPRecovery:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_SAPRecovery)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_SAPCompensation:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_SAPCompensation)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_SPPRecovery:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_SPPRecovery)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_SPPCompensation:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_SPPCompensation)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_ASPRecovery:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_ASPRecovery)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_ASPCompensation:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_ASPCompensation)
            .Parameters.Append(objParam)
            ' FKPLSalarayExchange, with no underscore after FKPL, takes position 39, between the
            ' FKPL_ block above and the ShPP parameters below.
            objParam = .CreateParameter("lngFKPLSalarayExchange:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPLSalarayExchange)
            .Parameters.Append(objParam)


            '***************************************
            objParam = .CreateParameter("lngFKBS_ShPPRecovery:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_ShPPRecovery)
            ' The two FKBS_ShPP keys take positions 40 and 41. They follow the FKPL_ parameters
            ' rather than the other FKBS_ keys, so the statement's placeholders for them must sit
            ' at this same point.
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKBS_ShPPCompensation:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKBS_ShPPCompensation)
            .Parameters.Append(objParam)
            '***************************************


            '***************************************
            objParam = .CreateParameter("lngFKPL_ShPPRecovery:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_ShPPRecovery)
            ' The three FKPL_ShPP keys close the list at positions 42 to 44. FKPL_ShPPPaid comes
            ' last, even though the other Paid keys sit earlier in positions 25 to 29.
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_ShPPCompensation:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_ShPPCompensation)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngFKPL_ShPPPaid:", adInteger, Direction:=adParamInput, value:=vobjCompanyStandardGL.FKPL_ShPPPaid)
            .Parameters.Append(objParam)
            '***************************************

        End With
        ' Reached only when all 44 appends succeed. On failure, control goes to ErrLabel, which
        ' raises, so callers never see False.
        AppendCompanyStandardGLQueryParams = True
        Exit Function

' Parameters appended before a failure stay on the command, because this handler raises without
' removing them. A caller that reuses the command after catching the error would find a partial
' list.
ErrLabel:
        With Err
            ' The comparison goes through UCase on both sides, so a Source that differs from the
            ' application title only in letter case is still replaced with the qualified method
            ' name. A Source set by ADO or another component does not match and is kept,
            ' preserving where the error came from.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then _
             .Source = "clsQTACBL.AppendCompanyStandardGLQueryParams"

            'Re-raise error
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Appends six input parameters for one clsCompanyMonth, in this order: FKCompany and
    ''' MonthNumber as adInteger, the month start, month end and pay dates as adDate, then
    ''' SSPRecoveryDue as adBoolean. The object is only read.
    ''' </summary>
    Private Function AppendCompanyMonthQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjCompanyMonth As clsCompanyMonth) As Boolean
        'This function copies a CompanyMonth object and returns True

        'Declare local objects.
        Dim objParam As ADODB.Parameter

        'Set the command parameters
GetRSError:
        ' Same pattern as the GL helper: any failure while building or appending goes to ErrLabel
        ' and is re-raised, so the Boolean result is only ever True.
        On Error GoTo ErrLabel

        With rcmdTorteTec
            'Set parameter values.
            objParam = .CreateParameter("lngFKCompany:", adInteger, Direction:=adParamInput, value:=vobjCompanyMonth.FKCompany)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngMonthNumber:", adInteger, Direction:=adParamInput, value:=vobjCompanyMonth.MonthNumber)
            .Parameters.Append(objParam)
            ' The three dates go to ADO straight from the object. Nothing checks that the start
            ' date is on or before the end date, or that the pay date falls inside the month.
            objParam = .CreateParameter("dtmMonthStartDate:", adDate, Direction:=adParamInput, value:=vobjCompanyMonth.MonthStartDate)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("dtmMonthEndDate:", adDate, Direction:=adParamInput, value:=vobjCompanyMonth.MonthEndDate)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("dtmPayDate:", adDate, Direction:=adParamInput, value:=vobjCompanyMonth.PayDate)
            .Parameters.Append(objParam)
            ' Only the month helper appends this Boolean. A month statement therefore expects six
            ' placeholders, while the week, two-week and four-week statements expect five.
            objParam = .CreateParameter("blnSSPRecoveryDue:", adBoolean, Direction:=adParamInput, value:=vobjCompanyMonth.SSPRecoveryDue)
            .Parameters.Append(objParam)
        End With
        ' Returns True only after all six parameters are appended.
        AppendCompanyMonthQueryParams = True
        Exit Function

ErrLabel:
        With Err
            ' As in every helper, only a Source equal to the application title, ignoring case, is
            ' renamed to this method before the error is re-raised.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then _
             .Source = "clsQTACBL.AppendCompanyMonthQueryParams"

            'Re-raise error
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Appends five input parameters for one clsCompanyWeek: FKCompany and WeekNumber as adInteger,
    ''' then the week start, week end and pay dates as adDate. The two-week and four-week helpers
    ''' below append the same five names in the same order and differ only in the type of object
    ''' they read.
    ''' </summary>
    Private Function AppendCompanyWeekQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjCompanyWeek As clsCompanyWeek) As Boolean
        'This function copies a CompanyWeek object and returns True

        'Declare local objects.
        Dim objParam As ADODB.Parameter

        'Set the command parameters
GetRSError:
        On Error GoTo ErrLabel

        With rcmdTorteTec
            'Set parameter values.
            objParam = .CreateParameter("lngFKCompany:", adInteger, Direction:=adParamInput, value:=vobjCompanyWeek.FKCompany)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngWeekNumber:", adInteger, Direction:=adParamInput, value:=vobjCompanyWeek.WeekNumber)
            .Parameters.Append(objParam)
            ' No ordering check is made between WeekStartDate and WeekEndDate; whatever the object
            ' holds is bound.
            objParam = .CreateParameter("dtmWeekStartDate:", adDate, Direction:=adParamInput, value:=vobjCompanyWeek.WeekStartDate)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("dtmWeekEndDate:", adDate, Direction:=adParamInput, value:=vobjCompanyWeek.WeekEndDate)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("dtmPayDate:", adDate, Direction:=adParamInput, value:=vobjCompanyWeek.PayDate)
            .Parameters.Append(objParam)
        End With
        AppendCompanyWeekQueryParams = True
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then _
             .Source = "clsQTACBL.AppendCompanyWeekQueryParams"

            'Re-raise error
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Appends three input parameters for one clsSubmission: FKCompany as adInteger,
    ''' FBIScheduleDateTime as adDate, and EOYFileName as adVarChar with a declared size of 250.
    ''' </summary>
    Private Function AppendSubmissionQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjSubmission As clsSubmission) As Boolean
        'This function copies a Submission object and returns True

        'Declare local objects.
        Dim objParam As ADODB.Parameter

        'Set the command parameters
GetRSError:
        On Error GoTo ErrLabel

        With rcmdTorteTec
            'Set parameter values.
            objParam = .CreateParameter("lngFKCompany:", adInteger, Direction:=adParamInput, value:=vobjSubmission.FKCompany)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("dtmFBIScheduleDateTime:", adDate, Direction:=adParamInput, value:=vobjSubmission.FBIScheduleDateTime)
            .Parameters.Append(objParam)
            ' A Nothing file name is replaced with an empty string on vobjSubmission itself before
            ' binding, so the parameter always receives a string. Unlike the period helpers, this
            ' one assigns to a property of the object it is given.
            If vobjSubmission.EOYFileName Is Nothing Then vobjSubmission.EOYFileName = ""
            ' An adVarChar parameter needs an explicit Size; 250 is the length declared to the
            ' provider for this value.
            objParam = .CreateParameter("strEOYFileName:", adVarChar, Direction:=adParamInput, Size:=250, value:=vobjSubmission.EOYFileName)
            .Parameters.Append(objParam)
        End With
        ' Returns True once all three parameters are appended.
        AppendSubmissionQueryParams = True
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then _
             .Source = "clsQTACBL.AppendSubmissionQueryParams"

            'Re-raise error
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Appends the same five parameters as AppendCompanyWeekQueryParams, read from a
    ''' clsCompanyTwoWeek. A two-week statement must use the same placeholder order: FKCompany,
    ''' WeekNumber, start date, end date, pay date.
    ''' </summary>
    Private Function AppendCompanyTwoWeekQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjCompanyTwoWeek As clsCompanyTwoWeek) As Boolean
        'This function copies a CompanyTwoWeek object and returns True

        'Declare local objects.
        Dim objParam As ADODB.Parameter

        'Set the command parameters
GetRSError:
        On Error GoTo ErrLabel

        With rcmdTorteTec
            'Set parameter values.
            objParam = .CreateParameter("lngFKCompany:", adInteger, Direction:=adParamInput, value:=vobjCompanyTwoWeek.FKCompany)
            .Parameters.Append(objParam)
            ' WeekNumber is passed exactly as stored on the object; nothing here converts between
            ' weekly and two-weekly numbering.
            objParam = .CreateParameter("lngWeekNumber:", adInteger, Direction:=adParamInput, value:=vobjCompanyTwoWeek.WeekNumber)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("dtmWeekStartDate:", adDate, Direction:=adParamInput, value:=vobjCompanyTwoWeek.WeekStartDate)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("dtmWeekEndDate:", adDate, Direction:=adParamInput, value:=vobjCompanyTwoWeek.WeekEndDate)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("dtmPayDate:", adDate, Direction:=adParamInput, value:=vobjCompanyTwoWeek.PayDate)
            .Parameters.Append(objParam)
        End With
        AppendCompanyTwoWeekQueryParams = True
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then _
             .Source = "clsQTACBL.AppendCompanyTwoWeekQueryParams"

            'Re-raise error
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Same five parameters in the same order, read from a clsCompanyFourWeek. The three period
    ''' helpers stay interchangeable only while their lists match.
    ''' </summary>
    Private Function AppendCompanyFourWeekQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjCompanyFourWeek As clsCompanyFourWeek) As Boolean
        'This function copies a CompanyFourWeek object and returns True

        'Declare local objects.
        Dim objParam As ADODB.Parameter

        'Set the command parameters
GetRSError:
        On Error GoTo ErrLabel

        With rcmdTorteTec
            'Set parameter values.
            objParam = .CreateParameter("lngFKCompany:", adInteger, Direction:=adParamInput, value:=vobjCompanyFourWeek.FKCompany)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("lngWeekNumber:", adInteger, Direction:=adParamInput, value:=vobjCompanyFourWeek.WeekNumber)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("dtmWeekStartDate:", adDate, Direction:=adParamInput, value:=vobjCompanyFourWeek.WeekStartDate)
            .Parameters.Append(objParam)
            objParam = .CreateParameter("dtmWeekEndDate:", adDate, Direction:=adParamInput, value:=vobjCompanyFourWeek.WeekEndDate)
            .Parameters.Append(objParam)
            ' PayDate comes last in all three period helpers; in the month helper it is last
            ' before the Boolean.
            objParam = .CreateParameter("dtmPayDate:", adDate, Direction:=adParamInput, value:=vobjCompanyFourWeek.PayDate)
            .Parameters.Append(objParam)
        End With
        AppendCompanyFourWeekQueryParams = True
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then _
             .Source = "clsQTACBL.AppendCompanyFourWeekQueryParams"

            'Re-raise error
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Appends ten input parameters for one clsCustomer: nine adVarChar fields, each replaced with
    ''' an empty string when Nothing, followed by FKCompany as adInteger. Unlike the other helpers,
    ''' FKCompany comes last here, so the customer statement's placeholders must end with the
    ''' company key.
    ''' </summary>
    Private Function AppendCustomerQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjCustomer As clsCustomer) As Boolean
        'This function copies a Customer object and returns True

        'Declare local objects.
        Dim objParam As ADODB.Parameter

        'Set the command parameters
GetRSError:
        On Error GoTo ErrLabel

        With rcmdTorteTec
            'Set parameter values.

            'CustomerCode
            If vobjCustomer.CustomerCode Is Nothing Then vobjCustomer.CustomerCode = ""
            ' Each string parameter declares its own Size: 6 for the code, 35 for the name, 10 for
            ' the post code, and 255 for the four address lines, the purchase order number and the
            ' special terms.
            objParam = .CreateParameter("strCustomerCode:", adVarChar, Direction:=adParamInput, Size:=6, value:=vobjCustomer.CustomerCode)
            .Parameters.Append(objParam)

            'CustomerName
            If vobjCustomer.CustomerName Is Nothing Then vobjCustomer.CustomerName = ""
            objParam = .CreateParameter("strCustomerName:", adVarChar, Direction:=adParamInput, Size:=35, value:=vobjCustomer.CustomerName)
            .Parameters.Append(objParam)

            'Address1
            If vobjCustomer.Address1 Is Nothing Then vobjCustomer.Address1 = ""
            ' Each Nothing check sits just before its CreateParameter call and assigns the empty
            ' string back to vobjCustomer. After a successful call, none of these nine properties
            ' on the object is Nothing.
            objParam = .CreateParameter("strAddress1:", adVarChar, Direction:=adParamInput, Size:=255, value:=vobjCustomer.Address1)
            .Parameters.Append(objParam)

            'Address2
            If vobjCustomer.Address2 Is Nothing Then vobjCustomer.Address2 = ""
            objParam = .CreateParameter("strAddress2:", adVarChar, Direction:=adParamInput, Size:=255, value:=vobjCustomer.Address2)
            .Parameters.Append(objParam)

            'Address3
            If vobjCustomer.Address3 Is Nothing Then vobjCustomer.Address3 = ""
            objParam = .CreateParameter("strAddress3:", adVarChar, Direction:=adParamInput, Size:=255, value:=vobjCustomer.Address3)
            .Parameters.Append(objParam)

            'Address4
            If vobjCustomer.Address4 Is Nothing Then vobjCustomer.Address4 = ""
            objParam = .CreateParameter("strAddress4:", adVarChar, Direction:=adParamInput, Size:=255, value:=vobjCustomer.Address4)
            .Parameters.Append(objParam)

            'PostCode
            If vobjCustomer.PostCode Is Nothing Then vobjCustomer.PostCode = ""
            objParam = .CreateParameter("strPostCode:", adVarChar, Direction:=adParamInput, Size:=10, value:=vobjCustomer.PostCode)
            .Parameters.Append(objParam)

            'PurchaseOrderNumber
            If vobjCustomer.PurchaseOrderNumber Is Nothing Then vobjCustomer.PurchaseOrderNumber = ""
            objParam = .CreateParameter("strPurchaseOrderNumber:", adVarChar, Direction:=adParamInput, Size:=255, value:=vobjCustomer.PurchaseOrderNumber)
            .Parameters.Append(objParam)

            'SpecialTerms
            If vobjCustomer.SpecialTerms Is Nothing Then vobjCustomer.SpecialTerms = ""
            objParam = .CreateParameter("strSpecialTerms:", adVarChar, Direction:=adParamInput, Size:=255, value:=vobjCustomer.SpecialTerms)
            .Parameters.Append(objParam)

            'Other Values
            objParam = .CreateParameter("lngFKCompany:", adInteger, Direction:=adParamInput, value:=vobjCustomer.FKCompany)
            ' FKCompany is appended tenth, after all nine string parameters, making it the last
            ' placeholder the statement expects.
            .Parameters.Append(objParam)

        End With
        ' Reached only after all ten appends. An earlier failure leaves the parameters appended so
        ' far on the command, because ErrLabel raises without removing them.
        AppendCustomerQueryParams = True
        Exit Function

ErrLabel:
        With Err
            ' Renames the Source to this method only when it equals the application title,
            ' ignoring case, then re-raises with the same number and description.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then _
             .Source = "clsQTACBL.AppendCustomerQueryParams"

            'Re-raise error
            .Raise(.Number, .Source, .Description)
        End With
    End Function

End Class
