' Builds year-to-date payroll figures from the module's period totals array and adjusts grouping
' on Crystal Reports documents. Each total function walks periods 1 to 12 of mvarPeriodTotals,
' skips periods that are Nothing, and sums fixed column positions of each period's row. It then
' returns the sum after a trip through FormatString with mstr_CURRENCY_FORMAT and back through
' CDbl, so the value is whatever that formatted text converts back to. The grouping functions read
' mobjReport, gobjGlobalData and gObjReportValues, so those must be populated and the report
' loaded before they are called. Every function re-raises its errors, naming itself as the source
' when the error came from this assembly.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module modReports

    ''' <summary>
    ''' Adds column 4 less column 8 for every filled period. For example, a period holding 120.50 in
    ''' column 4 and 20.50 in column 8 adds 100. mvarPeriodTotals must already exist: unlike the
    ''' payment totals below, there is no Nothing test on the whole array.
    ''' </summary>
    Public Function GetTotalNI() As Double

        On Error GoTo ErrorHandler

        Dim dblTotal As Double
        Dim iLoop As Integer

        For iLoop = 1 To 12
            ' Periods that were never filled are Nothing and contribute zero, so a part year still
            ' sums correctly.
            If Not IsNothing(mvarPeriodTotals(iLoop)) Then
                dblTotal = dblTotal + mvarPeriodTotals(iLoop)(4) - mvarPeriodTotals(iLoop)(8)
            End If
        Next iLoop

        ' Converting to text with the currency format and back to Double makes the figure match
        ' what the format produces, not the raw floating-point sum.
        GetTotalNI = CDbl(FormatString(CStr(dblTotal), mstr_CURRENCY_FORMAT))

        Exit Function

' Only errors whose Source is still the bare assembly name get renamed, so a more specific source
' set deeper down is kept. Raise passes the number and description on unchanged.
ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetTotalNI"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Sums column 2 of each filled period. Unlike the other totals, it reduces the sum to zero
    ''' decimal places before currency formatting.
    ''' </summary>
    Public Function GetTotalSLoan() As Double

        On Error GoTo ErrorHandler

        Dim dblTotal As Double
        Dim iLoop As Integer
        Dim strTotal As String

        For iLoop = 1 To 12
            If Not IsNothing(mvarPeriodTotals(iLoop)) Then
                dblTotal = dblTotal + mvarPeriodTotals(iLoop)(2)
            End If
        Next iLoop

        strTotal = CStr(dblTotal)
        ' The sum goes through its string form to TruncateDecimalPlaces with 0 places, and the
        ' result is converted back to Double before formatting.
        dblTotal = CDbl(TruncateDecimalPlaces(strTotal, 0))

        GetTotalSLoan = CDbl(FormatString(CStr(dblTotal), mstr_CURRENCY_FORMAT))

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetTotalSLoan"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loops over no periods. It only formats mdblTotalTaxCreditAdv, so that module value must be
    ''' accumulated before this is called.
    ''' </summary>
    Public Function GetTotalTaxCreditAdv() As Double

        On Error GoTo ErrorHandler

        GetTotalTaxCreditAdv = CDbl(FormatString(CStr(mdblTotalTaxCreditAdv), mstr_CURRENCY_FORMAT))

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetTotalTaxCreditAdv"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Sums column 15 across filled periods. The function name doubles as the accumulator, starting
    ''' at 0.
    ''' </summary>
    Public Function GetSAPCompensation() As Double

        On Error GoTo ErrorHandler

        Dim iLoop As Integer

        ' With no array at all, the result is 0, and it still passes through the currency
        ' formatting below.
        If (mvarPeriodTotals Is Nothing) Then
            GetSAPCompensation = 0
        Else
            For iLoop = 1 To 12
                If Not IsNothing(mvarPeriodTotals(iLoop)) Then
                    GetSAPCompensation = GetSAPCompensation + (mvarPeriodTotals(iLoop)(15))
                End If
            Next iLoop
        End If

        GetSAPCompensation = CDbl(FormatString(CStr(GetSAPCompensation), mstr_CURRENCY_FORMAT))

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetSAPCompensation"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern as the compensation totals, reading column 14.
    ''' </summary>
    Public Function GetSAPRecovered() As Double

        On Error GoTo ErrorHandler

        Dim iLoop As Integer

        If (mvarPeriodTotals Is Nothing) Then
            GetSAPRecovered = 0
        Else
            For iLoop = 1 To 12
                If Not IsNothing(mvarPeriodTotals(iLoop)) Then
                    GetSAPRecovered = GetSAPRecovered + (mvarPeriodTotals(iLoop)(14))
                End If
            Next iLoop
        End If

        GetSAPRecovered = CDbl(FormatString(CStr(GetSAPRecovered), mstr_CURRENCY_FORMAT))

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetSAPRecovered"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern, reading column 13. Each compensation and recovered pair uses two adjacent
    ''' columns: 10/11, 12/13, 14/15 and 19/20.
    ''' </summary>
    Public Function GetOSPPCompensation() As Double

        On Error GoTo ErrorHandler

        Dim iLoop As Integer

        If (mvarPeriodTotals Is Nothing) Then
            GetOSPPCompensation = 0
        Else
            For iLoop = 1 To 12
                If Not IsNothing(mvarPeriodTotals(iLoop)) Then
                    GetOSPPCompensation = GetOSPPCompensation + (mvarPeriodTotals(iLoop)(13))
                End If
            Next iLoop
        End If

        GetOSPPCompensation = CDbl(FormatString(CStr(GetOSPPCompensation), mstr_CURRENCY_FORMAT))

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetOSPPCompensation"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern, reading column 20.
    ''' </summary>
    Public Function GetShPLCompensation() As Double

        On Error GoTo ErrorHandler

        Dim iLoop As Integer

        If (mvarPeriodTotals Is Nothing) Then
            GetShPLCompensation = 0
        Else
            For iLoop = 1 To 12
                If Not IsNothing(mvarPeriodTotals(iLoop)) Then
                    GetShPLCompensation = GetShPLCompensation + (mvarPeriodTotals(iLoop)(20))
                End If
            Next iLoop
        End If

        GetShPLCompensation = CDbl(FormatString(CStr(GetShPLCompensation), mstr_CURRENCY_FORMAT))

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetShPLCompensation"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern, reading column 12.
    ''' </summary>
    Public Function GetOSPPRecovered() As Double

        On Error GoTo ErrorHandler

        Dim iLoop As Integer

        If (mvarPeriodTotals Is Nothing) Then
            GetOSPPRecovered = 0
        Else
            For iLoop = 1 To 12
                If Not IsNothing(mvarPeriodTotals(iLoop)) Then
                    GetOSPPRecovered = GetOSPPRecovered + (mvarPeriodTotals(iLoop)(12))
                End If
            Next iLoop
        End If

        GetOSPPRecovered = CDbl(FormatString(CStr(GetOSPPRecovered), mstr_CURRENCY_FORMAT))

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetOSPPRecovered"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern, reading column 19.
    ''' </summary>
    Public Function GetShPLRecovered() As Double

        On Error GoTo ErrorHandler

        Dim iLoop As Integer

        If (mvarPeriodTotals Is Nothing) Then
            GetShPLRecovered = 0
        Else
            For iLoop = 1 To 12
                If Not IsNothing(mvarPeriodTotals(iLoop)) Then
                    GetShPLRecovered = GetShPLRecovered + (mvarPeriodTotals(iLoop)(19))
                End If
            Next iLoop
        End If

        GetShPLRecovered = CDbl(FormatString(CStr(GetShPLRecovered), mstr_CURRENCY_FORMAT))

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetShPLRecovered"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern, reading column 11.
    ''' </summary>
    Public Function GetSMPCompensation() As Double

        On Error GoTo ErrorHandler

        Dim iLoop As Integer

        If (mvarPeriodTotals Is Nothing) Then
            GetSMPCompensation = 0
        Else
            For iLoop = 1 To 12
                If Not IsNothing(mvarPeriodTotals(iLoop)) Then
                    GetSMPCompensation = GetSMPCompensation + (mvarPeriodTotals(iLoop)(11))
                End If
            Next iLoop
        End If

        GetSMPCompensation = CDbl(FormatString(CStr(GetSMPCompensation), mstr_CURRENCY_FORMAT))

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetSMPCompensation"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern, reading column 10.
    ''' </summary>
    Public Function GetSMPRecovered() As Double

        On Error GoTo ErrorHandler

        Dim iLoop As Integer

        If (mvarPeriodTotals Is Nothing) Then
            GetSMPRecovered = 0
        Else
            For iLoop = 1 To 12
                If Not IsNothing(mvarPeriodTotals(iLoop)) Then
                    GetSMPRecovered = GetSMPRecovered + (mvarPeriodTotals(iLoop)(10))
                End If
            Next iLoop
        End If

        GetSMPRecovered = CDbl(FormatString(CStr(GetSMPRecovered), mstr_CURRENCY_FORMAT))

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetSMPRecovered"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Hands the caller a copy of the outer period totals array through the ByRef parameter. The
    ''' True assigned as the Double result converts to -1 in Visual Basic.
    ''' </summary>
    Public Function GetMonthlyTotals(ByRef rvarPeriodTotals() As Object) As Double

        On Error GoTo ErrorHandler

        rvarPeriodTotals = VB6.CopyArray(mvarPeriodTotals)

        GetMonthlyTotals = True

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetMonthlyTotals"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Sets the first group of a payment and deduction analysis subreport to the staff surname or
    ''' staff number field, following the company's sort choice. This applies only when the current
    ''' report id is 28.
    ''' </summary>
    Private Function SetSubReportGroupBy(ByVal vstrSubReportName As String, ByRef rcraSubReportDoc As ReportDocument, ByRef rcraSubReportGroups As Groups) As Boolean

        Dim lngFieldCount As Integer
        Dim lngFieldLoop As Integer

        Dim rcraPrimaryField1 As FieldDefinition
        Dim rcraPrimaryField2 As FieldDefinition
        Dim vstrQueryName As String

        Dim Errors_Integer_Variable As Object = New Object()

        On Error GoTo ErrorHandler

        ' Only the seven listed subreport names go on. Any other name leaves the groups untouched
        ' and returns the default False.
        Select Case vstrSubReportName
            Case "qryReportPaymentDeductionAnalysisAdditionalUnion2"
                vstrQueryName = "qryReportPaymentDeductionAnalysisAdditional"
            Case "qryReportPaymentDeductionAnalysisBasicPay"
                vstrQueryName = "qryReportPaymentDeductionAnalysisBasicPay"
            Case "qryReportPaymentDeductionAnalysisSSP"
                vstrQueryName = "qryReportPaymentDeductionAnalysisSSP"
            Case "qryReportPaymentDeductionAnalysisSMP"
                vstrQueryName = "qryReportPaymentDeductionAnalysisSMP"
            Case "qryReportPaymentDeductionAnalysisSAP"
                vstrQueryName = "qryReportPaymentDeductionAnalysisSAP"
            Case "qryReportPaymentDeductionAnalysisSPP"
                vstrQueryName = "qryReportPaymentDeductionAnalysisSPP"
            Case "qryReportPaymentDeductionAnalysisStudentLoan"
                vstrQueryName = "qryReportPaymentDeductionAnalysisStudentLoan"
            Case Else
                Exit Function
        End Select

        ' Both fields start as the main report's first field, so they are never Nothing even if
        ' the subreport lacks the named columns.
        rcraPrimaryField1 = mobjReport.Database.Tables(0).Fields(0)
        rcraPrimaryField2 = mobjReport.Database.Tables(0).Fields(0)

        With rcraSubReportDoc.Database.Tables(0)
            ' Field names are compared in upper case, so strStaffNo and strsurname match any
            ' casing. A later match in the loop replaces an earlier one.
            For lngFieldLoop = 0 To .Fields.Count - 1
                If UCase(.Fields(lngFieldLoop).Name) = UCase("strStaffNo") Then
                    rcraPrimaryField1 = .Fields(lngFieldLoop)
                End If

                If UCase(.Fields(lngFieldLoop).Name) = UCase("strsurname") Then
                    rcraPrimaryField2 = .Fields(lngFieldLoop)
                End If
            Next lngFieldLoop
        End With

        ' Sorting by staff name is tested first, so it wins when both company flags are set. When
        ' neither flag is set, the group condition is left as it was.
        If gobjGlobalData.CurrentCompany.SortByStaffName Then
            If gObjReportValues.ReportId = 28 Then
                rcraSubReportGroups.Item(1).ConditionField = rcraPrimaryField2
            End If
        ElseIf gobjGlobalData.CurrentCompany.SortByStaffNumber Then
            If gObjReportValues.ReportId = 28 Then
                rcraSubReportGroups.Item(1).ConditionField = rcraPrimaryField1
            End If
        End If

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.SetSubReportGroupBy"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Applies the user's three chosen grouping levels and a final sort order to a report's groups.
    ''' This is done through the shared helpers SetReportFields, SetGroupCondition and
    ''' SetGroupConditionSortOrder.
    ''' </summary>
    Private Function SetAbsenceGroupBy(ByVal vstrQueryName As String, ByRef rcraReportGroups As Groups) As Boolean

        Dim rcraPrimaryField1 As FieldDefinition
        Dim rcraPrimaryField2 As FieldDefinition
        Dim rcraPrimaryField3 As FieldDefinition
        Dim rcraPrimaryField4 As FieldDefinition
        Dim rcraPrimaryField5 As FieldDefinition
        Dim rcraPrimaryField6 As FieldDefinition
        Dim rcraPrimaryField7 As FieldDefinition

        Dim blnSortByName As Boolean
        Dim blnFieldsSet As Boolean

        Dim vstrSortBy As String
        Dim vblnAccountCentre As Boolean

        On Error GoTo ErrorHandler

        vblnAccountCentre = False

        vstrSortBy = "ado"
        blnSortByName = False

        ' All seven fields default to the main report's first field, so every helper below
        ' receives a field object even if SetReportFields leaves some unchanged.
        rcraPrimaryField1 = mobjReport.Database.Tables(0).Fields(0)
        rcraPrimaryField2 = mobjReport.Database.Tables(0).Fields(0)
        rcraPrimaryField3 = mobjReport.Database.Tables(0).Fields(0)
        rcraPrimaryField4 = mobjReport.Database.Tables(0).Fields(0)
        rcraPrimaryField5 = mobjReport.Database.Tables(0).Fields(0)
        rcraPrimaryField6 = mobjReport.Database.Tables(0).Fields(0)
        rcraPrimaryField7 = mobjReport.Database.Tables(0).Fields(0)

        ' The fields are passed in the order 4, 2, 3, 6, 7, 5, then 1 last, followed by the flags.
        ' That order must match the helper's parameter positions, or the wrong columns end up in
        ' the groups.
        blnFieldsSet = SetReportFields(rcraPrimaryField4, rcraPrimaryField2, rcraPrimaryField3, rcraPrimaryField6, rcraPrimaryField7, rcraPrimaryField5, blnSortByName, vstrSortBy, rcraPrimaryField1, vblnAccountCentre)

        ' Each level's choice from gObjReportValues is mapped onto the same five candidate fields.
        ' The second argument selects which group level, "1" to "3", receives the condition.
        SetGroupCondition(gObjReportValues.GroupByLvl1, "1", rcraPrimaryField4, rcraPrimaryField2, rcraPrimaryField3, rcraPrimaryField5, rcraPrimaryField1, rcraReportGroups)
        SetGroupCondition(gObjReportValues.GroupByLvl2, "2", rcraPrimaryField4, rcraPrimaryField2, rcraPrimaryField3, rcraPrimaryField5, rcraPrimaryField1, rcraReportGroups)
        SetGroupCondition(gObjReportValues.GroupByLvl3, "3", rcraPrimaryField4, rcraPrimaryField2, rcraPrimaryField3, rcraPrimaryField5, rcraPrimaryField1, rcraReportGroups)

        ' The sort order is applied to group "5" after the three level conditions. It uses fields
        ' 6, 7 and 5 rather than the grouping fields.
        SetGroupConditionSortOrder("5", rcraPrimaryField6, rcraPrimaryField7, rcraPrimaryField5, rcraReportGroups)

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.SetAbsenceGroupBy"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
