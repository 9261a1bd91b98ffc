Partial Module modSQL
    ''' <summary>
    ''' Appends to rstrSQl in place, so the SQL must not already end in an ORDER BY. Names not
    ''' listed leave it unchanged and still return True. Errors are re-raised, so False is never
    ''' returned.
    ''' </summary>
    Public Function AddSubReportSortOrder(ByRef rstrSQl As String, ByVal vstrSubReportName As String) As Boolean
        On Error GoTo PROC_ERR

        Select Case vstrSubReportName
        Case "qryReportSecurityPayslipPayments", "qryReportPressureSealPayslipPayments", "qryReportAddressPayslipPayments", "qryReportSAGESecurityPayslipPayments", "qryReportSAGESecurityPayslipPayments", "qryReportSAGESecurityPayslipPensions"
            If gObjReportValues.ReportId = 83 Then
                'AP 20111215 F0052532
                'The SQL should be completed in modSQL.SecurityFixWhereAdditionStr and/or in modSQL.SecurityFixWhereDeductionStr (coninuously executed outside of this function).

            Else
                rstrSQl = rstrSQl & " ORDER BY tblAdditionDeduction.lngPayslipPriority"     'NCJ 28 Jan 11 - F0106533
            End If

        Case "qryReportPayslipPayments"
            rstrSQl = rstrSQl & " ORDER BY lngPKEmployee, LNGFKPAY, " & "tblAdditionDeduction.lngPayslipPriority"     'NCJ 24 Jan 11 - F0106533 - Sort order requires PK Employee followed by FKPay


        Case "qryReportPayslipDeductionsUnion2"
            rstrSQl = rstrSQl & " ORDER BY EXPLNGPKEMPLOYEE, EXPLNGFKPAY, explngPayslipPriority"  'NCJ 17 Jan 11 - F0106533  

        End Select


        AddSubReportSortOrder = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            ' The source is only replaced while it still holds the assembly name, so a more
            ' specific source set by a nested routine is kept.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modSQL.AddSubReportSortOrder"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Same contract as AddSubReportSortOrder: unlisted report ids leave the SQL unchanged, and
    ''' errors are re-raised rather than returning False.
    ''' </summary>
    Public Function AddSortOrder(ByRef rstrSQl As String, ByVal vlngReportId As Int32) As Boolean
        Dim l_objGlobalData As VELRERIX.clsCompany
        On Error GoTo PROC_ERR
        l_objGlobalData = gobjGlobalData.CurrentCompany

        'NCJ 21 Dec 10 - For reports using non-SSRS run - order by Current Tax Week
        Select Case vlngReportId
        ' SSRS runs of these reports get no ORDER BY here. The company flags are checked in
        ' priority order: tax period, then name, then number. If no flag is set, no ORDER BY is
        ' added.
        Case 14, 17, 21, 22, 27, 28, 29, 31, 44, 49, 51, 71, 91, 97, 105, 122, 136, 137, 161, 162, 163
            'NCJ 15 Sep 10 F0096682, F0083500, F0099702, F0099014 & F0077870
            'NCJ 17 Dec 10 - F0101129 & F0068818   'NCJ 21 Dec 10 - F0101129 Re-instate as modification made is not right for this report
            'AE 18/10/11 - F0056590
            If gObjReportValues.SSRS = False Then
                If l_objGlobalData.SortByCurrentTaxPeriod Then
                    'NCJ 7 Feb 11 - F0108515 - Swapped this with next case - the calendar setup was incorrectly trying to select the CURRNET tax week order before the others
                    rstrSQl = rstrSQl & " ORDER BY tblEmployee.lngCurTaxAtWM"
                ElseIf l_objGlobalData.SortByStaffName Then
                    'Sort by Surname then Forenames
                    rstrSQl = rstrSQl & " ORDER BY tblEmployee.strSurname,tblEmployee.strForenames"
                ElseIf l_objGlobalData.SortByStaffNumber Then
                    rstrSQl = rstrSQl & " ORDER BY tblEmployee.strStaffNo"
                End If
            End If
        ' This applies to SSRS and non-SSRS runs alike. Pay date breaks ties, so one employee's
        ' pays come out in date order.
        Case 46
            'NCJ 31 Mar 08 - F0022021
            If l_objGlobalData.SortByCurrentTaxPeriod Then
                'NCJ 7 Feb 11 - F0108515 - Swapped this with next case - the calendar setup was incorrectly trying to select the CURRNET tax week order before the others
                rstrSQl = rstrSQl & " ORDER BY tblEmployee.lngCurTaxAtWM,Pay.dtmPayDate"
            ElseIf l_objGlobalData.SortByStaffName Then
                'Sort by Surname then Forenames
                rstrSQl = rstrSQl & " ORDER BY tblEmployee.strSurname,tblEmployee.strForenames,Pay.dtmPayDate"
            ElseIf l_objGlobalData.SortByStaffNumber Then
                rstrSQl = rstrSQl & " ORDER BY tblEmployee.strStaffNo,Pay.dtmPayDate"
            End If

        ' These reports ignore the company's sort choice and always use this fixed order.
        Case 35, 38, 39, 54, 60, 61, 83, 86, 92, 93, 107, 123, 134, 159, 167
            'NCJ 6 Oct 08 - F0035065, F0035066, F0037677, F0037519
            'NCJ 17 Dec 10 - F0101129 - Re-instate as modification made is not right for this report   'F0038032
            'NCJ 3 Jun 09
            'NCJ 17 Dec 10 - F0099455
            'NCJ 3 Nov 09 - F0068818
            'NCJ 17 Dec 10 - F0099014
            'NCJ 31 Mar 09 - F0034083, F0035068
            'NCJ 21 Dec 10 - F0101001
            'NCJ 29 Jun 09 - F0037998
            'NCJ 17 Dec 10 - F0099702
            'NCJ 8 Jul 09 - F0036057
            'NCJ 18 Sep 09 - F0053417
            rstrSQl = rstrSQl & " ORDER BY tblEmployee.strSurname,tblEmployee.strForenames,tblLUPayFrequency.strPayFrequency,tblPay.lngTaxWM"

        Case 56
            rstrSQl = rstrSQl & " ORDER BY tblEmployee.lngPKEmployee"

        Case 193
            'NOTHING REQUIRED HERE, REPORT IS SORTED WITHIN THE QUERY QUERY.

        Case Else

        End Select

        l_objGlobalData = Nothing

        AddSortOrder = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modSQL.AddSortOrder"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
