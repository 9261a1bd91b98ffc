Option Strict Off
Option Explicit On

Imports ADODB
Partial Public Class clsQTACBL

    Public Function TorteTecSelectSubcontractorsPayments(ByVal vlngPKEmployee As Integer, ByVal vstrSQLWhere As String, ByRef rdblTax As Double, ByRef rdblGrossPay As Double) As Boolean
        ' last edit date 19 Feb 2019
        Dim lblnOK As Boolean
        Dim lcmdCommand As Command
        Dim lrecADO As Recordset
        Dim lstrSQL As String
        Dim ldblTaxGrs As Double
        Dim ldblGrossPay As Double

        On Error GoTo ErrorTrap

        lrecADO = New ADODB.Recordset
        With lrecADO
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        lcmdCommand = New ADODB.Command
        lcmdCommand.CommandTimeout = TimeDelay
        With lcmdCommand
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText

            lstrSQL = "SELECT tblEmployee.lngPKEmployee, tblEmployee.strCurTaxCode, tblLUPayFrequency.strPayFrequency, tblPay.dtmPayDate, tblPay.lngPayWM, tblPay.lngPayStatus, tblEmployee.blnQPayMode, tblPay.dblTax, tblPay.dblGrossPay, tblEmployee.lngLastPayWM FROM tblEmployee INNER JOIN (tblLUPayFrequency INNER JOIN tblPay ON tblLUPayFrequency.lngPKLUPayFrequency = tblPay.lngFKLUPayFrequency) ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee Where tblPay.lngPayStatus = 3 And tblEmployee.blnQPayMode = 1 AND (tblEmployee.strCurTaxCode = 'CTI' Or tblEmployee.strCurTaxCode = 'CT0' or tblEmployee.strCurTaxCode = 'CT') AND tblEmployee.lngPKEmployee = " & vlngPKEmployee & vstrSQLWhere

            .CommandText = lstrSQL
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lcmdCommand, lrecADO, 1)

        With lrecADO

            If .BOF And .EOF Then

            Else
                .MoveFirst()
                Do While Not .EOF
                    ldblTaxGrs += .Fields("dblTax").Value
                    ldblGrossPay += .Fields("dblGrossPay").Value
                    .MoveNext()
                Loop
            End If

        End With
        rdblTax = ldblTaxGrs
        rdblGrossPay = ldblGrossPay
        lcmdCommand = Nothing
        lrecADO = Nothing

        TorteTecSelectSubcontractorsPayments = lblnOK

        Exit Function

ErrorTrap:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectSubcontractorsPayments"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    Public Function TorteTecSelectSubcontractorsMaterails(ByVal vlngPKEmployee As Integer, ByVal vstrSQLWhere As String) As Double
        ' last edit date 19 Feb 2019
        Dim lblnOK As Boolean
        Dim lcmdCommand As Command
        Dim lrecADO As Recordset
        Dim lstrSQL As String
        Dim ldblAmount As Double

        On Error GoTo ErrorTrap

        lrecADO = New ADODB.Recordset
        With lrecADO
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        lcmdCommand = New ADODB.Command
        lcmdCommand.CommandTimeout = TimeDelay
        With lcmdCommand
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText

            lstrSQL = "SELECT tblEmployee.lngPKEmployee, tblEmployee.strCurTaxCode, tblLUPayFrequency.strPayFrequency, tblEmployee.lngLastPayWM, tblPay.lngPayWM, tblPay.lngPayStatus, tblEmployee.blnQPayMode, tblAdditionDeduction.blnCISDedn, tblPayAdditionDeduction.blnCISDedn, Sum(tblPayAdditionDeduction.dblAmount) AS SumOfdblAmount ,tblPay.dtmPayDate FROM tblEmployee INNER JOIN ((tblLUPayFrequency INNER JOIN tblPay ON tblLUPayFrequency.lngPKLUPayFrequency = tblPay.lngFKLUPayFrequency) INNER JOIN (tblAdditionDeduction INNER JOIN tblPayAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction) ON tblPay.lngPKPay = tblPayAdditionDeduction.lngFKPay) ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee GROUP BY tblEmployee.lngPKEmployee, tblEmployee.strCurTaxCode, tblLUPayFrequency.strPayFrequency, tblPay.dtmPayDate, tblPay.lngPayWM, tblPay.lngPayStatus, tblEmployee.blnQPayMode, tblAdditionDeduction.blnCISDedn, tblPayAdditionDeduction.blnCISDedn, tblEmployee.lngLastPayWM HAVING tblPay.lngPayStatus = 3 And tblEmployee.blnQPayMode = 1 AND tblPayAdditionDeduction.blnCISDedn=1 AND (tblEmployee.strCurTaxCode = 'CTI' Or tblEmployee.strCurTaxCode = 'CT0' or tblEmployee.strCurTaxCode = 'CT') AND tblEmployee.lngPKEmployee = " & vlngPKEmployee & vstrSQLWhere

            .CommandText = lstrSQL
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lcmdCommand, lrecADO, 1)

        With lrecADO

            If .BOF And .EOF Then
                'No deductions for this employee
            Else
                .MoveFirst()
                Do While Not .EOF

                    ldblAmount += .Fields("SumOfdblAmount").Value

                    .MoveNext()

                Loop
            End If


        End With

        lcmdCommand = Nothing
        lrecADO = Nothing

        TorteTecSelectSubcontractorsMaterails = ldblAmount

        Exit Function

ErrorTrap:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectSubcontractorsMaterails"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    Public Function TorteTecSelectCISNilReturn(ByVal vlngPKCompany As Integer, ByRef rcolEmployeeList As clsEmployeesForCompanys) As Integer
        Dim lblnOK As Boolean
        Dim lcmdCommand As Command
        Dim lrecADO As Recordset
        Dim lstrSQL As String
        Dim lintRecordCount As Integer

        On Error GoTo ErrorTrap

        lrecADO = New ADODB.Recordset
        With lrecADO
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        lcmdCommand = New ADODB.Command
        lcmdCommand.CommandTimeout = TimeDelay
        With lcmdCommand
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText

            lstrSQL = "SELECT tblEmployee.lngFKCompany ,tblEmployee.lngPKEmployee, tblEmployee.strStaffNo, tblEmployee.strSurname, tblEmployee.strForenames, tblEmployee.strCurTaxCode, tblEmployee.blnQPayMode, tblEmployee.lngLastPayWM, tblEmployee.strTradingName, tblEmployee.strPartnershipName, tblEmployee.blnSubcontractor FROM tblEmployee Where tblEmployee.blnQPayMode = 1 AND (tblEmployee.blnSubcontractor = 1) AND tblEmployee.lngFKCompany = " & vlngPKCompany

            lstrSQL = lstrSQL & " ORDER BY tblEmployee.strSurname, tblEmployee.strForenames;"
            .CommandText = lstrSQL
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lcmdCommand, lrecADO, 1)
        'NB the clsEmployees collection is not now used here
        If lblnOK Then
            CopyEmployeesForBatchRstToColl(lrecADO, rcolEmployeeList)
        End If
        With lrecADO

            If .BOF And .EOF Then
                lintRecordCount = 0
            Else
                .MoveFirst()
                Do While Not .EOF

                    lintRecordCount = lintRecordCount + 1

                    .MoveNext()

                Loop
            End If

        End With

        lcmdCommand = Nothing
        lrecADO = Nothing

        TorteTecSelectCISNilReturn = lintRecordCount

        Exit Function

ErrorTrap:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectCISNilReturn"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function TorteTecSelectSubContractorsForCompany(ByVal vlngPKCompany As Integer, ByRef rcolEmployeeList As clsEmployeesForCompanys, ByVal vstrSQLWhere As String) As Integer
        Dim lblnOK As Boolean
        Dim lcmdCommand As Command
        Dim lrecADO As Recordset
        Dim lstrSQL As String
        Dim lintRecordCount As Integer

        On Error GoTo ErrorTrap

        lrecADO = New ADODB.Recordset
        With lrecADO
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        lcmdCommand = New ADODB.Command
        lcmdCommand.CommandTimeout = TimeDelay
        With lcmdCommand
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText

            lstrSQL = "SELECT tblEmployee.lngFKCompany ,tblEmployee.lngPKEmployee, tblEmployee.strStaffNo, tblEmployee.strSurname, tblEmployee.strForenames, tblEmployee.strCurTaxCode, tblEmployee.strTradingName, tblEmployee.strPartnershipName, tblLUPayFrequency.strPayFrequency, tblPay.lngPayWM, tblPay.lngPayStatus, tblEmployee.blnQPayMode, tblEmployee.lngLastPayWM, tblEmployee.blnSubcontractor FROM tblLUPayFrequency INNER JOIN (tblEmployee  INNER JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee) ON tblLUPayFrequency.lngPKLUPayFrequency = tblPay.lngFKLUPayFrequency Where tblPay.lngPayStatus = 3 And tblEmployee.blnQPayMode = 1 AND tblEmployee.blnSubcontractor = 1 AND tblEmployee.lngFKCompany = " & vlngPKCompany & vstrSQLWhere

            lstrSQL = lstrSQL & " ORDER BY tblEmployee.lngPKEmployee;"
            .CommandText = lstrSQL
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lcmdCommand, lrecADO, 1)
        'NB the clsEmployees collection is not now used here
        If lblnOK Then
            CopyEmployeesForBatchRstToColl(lrecADO, rcolEmployeeList)
        End If
        With lrecADO

            If .BOF And .EOF Then
                lintRecordCount = 0
            Else
                .MoveFirst()
                Do While Not .EOF

                    lintRecordCount = lintRecordCount + 1

                    .MoveNext()

                Loop
            End If

        End With

        lcmdCommand = Nothing
        lrecADO = Nothing

        TorteTecSelectSubContractorsForCompany = lintRecordCount

        Exit Function

ErrorTrap:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectSubContractorsForCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function TorteTecPurgeReportImportAnomalies(ByVal vlngPKUser As Integer, ByRef rlngRecordsAffected As Integer) As Boolean
        Dim lblnOK As Boolean
        Dim lcmdCommand As Command
        Dim lstrSQL As String

        On Error GoTo ErrorTrap

        lcmdCommand = New ADODB.Command
        lcmdCommand.CommandTimeout = TimeDelay
        With lcmdCommand
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            .CommandText = "DELETE FROM TBLREPORTIMPORTANOMALY Where lngFKUser = " & vlngPKUser
        End With

        lblnOK = mobjTalmevikDA.TalmevikExecuteCommand(lcmdCommand, rlngRecordsAffected, "")

        lcmdCommand = Nothing

        If rlngRecordsAffected > 0 Then
            lblnOK = True
        End If

        TorteTecPurgeReportImportAnomalies = lblnOK

        Exit Function

ErrorTrap:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecPurgeReportImportAnomalies"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    Public Function TorteTecPurgeAnomalies(ByVal vlngPKUser As Integer, ByRef rlngRecordsAffected As Integer) As Boolean
        Dim lblnOK As Boolean
        Dim lcmdCommand As Command
        Dim lstrSQL As String

        On Error GoTo ErrorTrap

        lcmdCommand = New ADODB.Command
        lcmdCommand.CommandTimeout = TimeDelay
        With lcmdCommand
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            .CommandText = "DELETE FROM tblReportPayAnomaly Where lngFKUser = " & vlngPKUser
        End With

        lblnOK = mobjTalmevikDA.TalmevikExecuteCommand(lcmdCommand, rlngRecordsAffected, "")

        lcmdCommand = Nothing

        If rlngRecordsAffected > 0 Then
            lblnOK = True
        End If

        TorteTecPurgeAnomalies = lblnOK

        Exit Function

ErrorTrap:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecPurgeAnomalies"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    Public Function TorteTecSelectCountNICodesForEmployee(ByVal vlngPKEmployee As Integer) As Integer
        Dim lblnOK As Boolean
        Dim lcmdCommand As Command
        Dim lstrSQL As String
        Dim lrecADO As Recordset
        Dim lintRecCount As Integer

        On Error GoTo ErrorTrap

        lcmdCommand = New ADODB.Command
        lcmdCommand.CommandTimeout = TimeDelay
        With lcmdCommand
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            lstrSQL = "SELECT tblEmployee.lngPKEmployee, tblLUNICode.strNICode FROM (tblEmployee INNER JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee) INNER JOIN (tblLUNICode INNER JOIN tblPayNI ON tblLUNICode.lngPKLUNICode = tblPayNI.lngFKLUNICode) ON tblPay.lngPKPay = tblPayNI.lngFKPay GROUP BY tblEmployee.lngPKEmployee, tblLUNICode.strNICode HAVING tblEmployee.lngPKEmployee = " & vlngPKEmployee
            .CommandText = lstrSQL
        End With

        lrecADO = New ADODB.Recordset
        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lcmdCommand, lrecADO, 1)

        lcmdCommand = Nothing

        If lblnOK Then

            With lrecADO
                If Not (.BOF And .EOF) Then .MoveFirst()
                Do While Not .EOF
                    lintRecCount = lintRecCount + 1
                    .MoveNext()
                Loop
            End With

        Else
            lintRecCount = 0
        End If


        lrecADO = Nothing

        lrecADO = Nothing
        TorteTecSelectCountNICodesForEmployee = lintRecCount

        Exit Function

ErrorTrap:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectCountNICodesForEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function TorteTecSelectCountPayPeriod1PayRecords(ByVal vlngPKCompany As Integer) As Integer
        Dim lblnOK As Boolean
        Dim lcmdCommand As Command
        Dim lstrSQL As String
        Dim lrecADO As Recordset
        Dim lintRecCount As Integer

        On Error GoTo ErrorTrap

        lcmdCommand = New ADODB.Command
        lcmdCommand.CommandTimeout = TimeDelay
        With lcmdCommand
            .ActiveConnection = mcnnTorteTec
            .CommandType = CommandTypeEnum.adCmdText
            lstrSQL = "SELECT    count(*) FROM tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany INNER JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee INNER JOIN tblLUPayFrequency ON tblPay.lngFKLUPayFrequency = tblLUPayFrequency.lngPKLUPayFrequency where  ((tblPay.lngTaxWM = 1 and strPayFrequency = 'Monthly') or (tblPay.lngTaxWM = 1 and strPayFrequency = 'Weekly') or (tblPay.lngTaxWM = 2 and strPayFrequency = '2-weekly') or (tblPay.lngTaxWM = 4 and strPayFrequency = '4-weekly')) and  tblCompany.lngPKCompany = " & vlngPKCompany
            .CommandText = lstrSQL
        End With

        lrecADO = New ADODB.Recordset
        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lcmdCommand, lrecADO, 1)

        lcmdCommand = Nothing

        If lblnOK Then

            With lrecADO
                .MoveFirst()
                lintRecCount = .Fields(0).Value
            End With

        Else
            lintRecCount = 0
        End If


        lrecADO = Nothing

        lrecADO = Nothing
        TorteTecSelectCountPayPeriod1PayRecords = lintRecCount

        Exit Function

ErrorTrap:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectCountPayPeriod1PayRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function TorteTecSelectFBISummary(ByVal vlngPKEmployee As Integer, ByRef rdblThisEmpStudentLoan As Double, ByRef rdblThisEmpTax As Double, ByRef rdblThisEmpTaxablePay As Double) As Boolean

        Dim lblnOK As Boolean
        Dim lrecADO As Recordset
        Dim lcmdCommand As Command

        On Error GoTo ErrorTrap

        lrecADO = New ADODB.Recordset
        With lrecADO
            .CursorLocation = CursorLocationProperty
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockReadOnly
        End With
        lcmdCommand = New ADODB.Command
        lcmdCommand.CommandTimeout = TimeDelay
        With lcmdCommand
            .ActiveConnection = mcnnTorteTec
            .CommandText = "qryFBISummary"
            .CommandType = CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngPKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, vlngPKEmployee))
        End With

        lblnOK = mobjTalmevikDA.TalmevikGetRecordset(lcmdCommand, lrecADO, 1)

        rdblThisEmpStudentLoan = 0.0#
        rdblThisEmpTax = 0.0#
        rdblThisEmpTaxablePay = 0.0#

        If lblnOK Then
            Do Until lrecADO.EOF
                lrecADO.MoveFirst()
                rdblThisEmpStudentLoan = lrecADO.Fields("SumOfdblSLoanDedn").Value
                rdblThisEmpTax = lrecADO.Fields("SumofdblTax").Value
                rdblThisEmpTaxablePay = lrecADO.Fields("SumofdblTaxGrs").Value
                Exit Do
            Loop
        End If

        lcmdCommand = Nothing
        lrecADO = Nothing

        TorteTecSelectFBISummary = lblnOK

        Exit Function

ErrorTrap:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectFBISummary"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function GetNextStr(ByRef rstrInput As String, ByVal vstrDelimiter As String) As String

        'Returns on of a set of strings separated by a specified delimeter.
        'This version removes leading and tailing bames automatically.

        Dim lintPos As Integer

        On Error GoTo ErrorTrap

        lintPos = InStr(rstrInput, Left(vstrDelimiter, 1))
        If lintPos Then
            GetNextStr = Left(rstrInput, lintPos - 1)
            rstrInput = Mid(rstrInput, lintPos + 1)
        Else
            GetNextStr = rstrInput
            rstrInput = ""
        End If

        GetNextStr = Trim(GetNextStr)

        Exit Function
ErrorTrap:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsQTACBL.GetNextStr"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
