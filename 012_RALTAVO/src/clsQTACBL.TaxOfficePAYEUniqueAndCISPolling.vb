Option Strict Off
Option Explicit On

Imports ADODB
Imports QTAC1617DAEOY.clsQTACDA

Partial Public Class clsQTACBL

	Public Function TorteTecTaxOfficePAYEUnique(ByVal vlngTaxDistrict As Integer, ByVal vstrTaxRef As String, ByRef rlngRecordsReturned As Integer) As Boolean
		'---------------------------------------------------------------------------------------
		' Procedure : TorteTecTaxOfficePAYEUnique
		' DateTime  : 16/02/2012 11:30
		' Purpose   : Method to query if tax office is unique PAYE
		'             Note this Method will identify list of companies with the same Tax Office details
		' Arguments   : vlngTaxDistrict - type Long
		'             : vstrTaxRef - type string
		'             : rlngRecordsReturned - type long
		'---------------------------------------------------------------------------------------
		Dim lngRecordCount As Integer
        Dim rstQtac As ADODB.Recordset
		Dim strSQL As String
        Dim cmdQtac As ADODB.Command

		On Error GoTo PROC_ERR

		cmdQtac = New ADODB.Command
		cmdQtac.CommandTimeout = TimeDelay

		'Get the records
        With cmdQtac
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            strSQL = "SELECT tblCompany.lngFKTaxDistrict, tblCompany.strTaxRef " & _
        "From tblCompany WHERE tblCompany.lngFKTaxDistrict= " & _
        CStr(vlngTaxDistrict) & " AND tblCompany.strTaxRef= '" & _
        Replace(vstrTaxRef, "'", "''") & "'AND tblCompany.blnClosed = 0"
            .CommandText = strSQL
        End With

		rstQtac = New ADODB.Recordset

		TorteTecTaxOfficePAYEUnique = mobjQtacDA.QtacGetRecordset(cmdQtac, rstQtac, 1)
		cmdQtac = Nothing

		If (rstQtac.EOF And rstQtac.BOF) = False Then
		    rstQtac.MoveFirst()

			While rstQtac.EOF = False
				lngRecordCount = lngRecordCount + 1
                rstQtac.MoveNext()
			End While
			rlngRecordsReturned = lngRecordCount
		Else
            lngRecordCount = 0
            rlngRecordsReturned = lngRecordCount
		End If

		cmdQtac = Nothing
		rstQtac = Nothing

PROC_EXIT:
		Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecTaxOfficePAYEUnique"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	Public Function ReturnCompanyWithSameTaxPAYE(ByVal vlngTaxDistrict As Integer, ByVal vstrTaxRef As String, ByRef rstrExistingCommpany As String, ByRef rlngExistingCompanyPK As Integer) As Boolean
		'---------------------------------------------------------------------------------------
		' Procedure : ReturnCompanyWithSameTaxPAYE
		' DateTime  : 06/04/2013
		' Purpose   : Method to query if tax office is unique PAYE
		'             Note this Method will identify list of companies with the same Tax Office details
		' Arguments   : vlngTaxDistrict - type Long
		'             : vstrTaxRef - type string
		'             : rstrExistingCommpany - type string
		'             : rlngExistingCompanyPK - type long
		'---------------------------------------------------------------------------------------
		Dim lngRecordCount As Integer
        Dim rstQtac As ADODB.Recordset
		Dim strSQL As String
		Dim cmdQtac As ADODB.Command
		Dim lngCurrentCompanyPK As Integer

		On Error GoTo PROC_ERR

		cmdQtac = New ADODB.Command
		cmdQtac.CommandTimeout = TimeDelay

		' save existing company pk
		lngCurrentCompanyPK = rlngExistingCompanyPK


		'Get the records
        With cmdQtac
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            strSQL = "SELECT tblCompany.lngFKTaxDistrict, tblCompany.strTaxRef,tblCompany.lngPKCompany,tblCompany.strCompanyName " & _
        "From tblCompany WHERE tblCompany.lngFKTaxDistrict= " & _
        CStr(vlngTaxDistrict) & " AND tblCompany.strTaxRef= '" & _
        Replace(vstrTaxRef, "'", "''") & "'AND tblCompany.blnClosed = 0" _
      & " AND tblCompany.lngPKCompany <> " & CStr(rlngExistingCompanyPK) _
      & " AND tblCompany.strTaxRef <> ''"
            .CommandText = strSQL
        End With

		rstQtac = New ADODB.Recordset

		ReturnCompanyWithSameTaxPAYE = mobjQtacDA.QtacGetRecordset(cmdQtac, rstQtac, 1)
		cmdQtac = Nothing

		If (rstQtac.EOF And rstQtac.BOF) = False Then
		    rstQtac.MoveFirst()
			While rstQtac.EOF = False
				rlngExistingCompanyPK = rstQtac("lngPKCompany").Value
				rstrExistingCommpany = rstQtac("strCompanyName").Value
				lngRecordCount = lngRecordCount + 1
                rstQtac.MoveNext()
			End While
			ReturnCompanyWithSameTaxPAYE = True
		Else
            ReturnCompanyWithSameTaxPAYE = False
		End If

		cmdQtac = Nothing
		rstQtac = Nothing

PROC_EXIT:
		Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.ReturnCompanyWithSameTaxPAYE"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	Private Function AppendCISMonthlyReturnQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjCISMonthlyReturn As clsCISMonthlyReturn) As Boolean
		'---------------------------------------------------------------------------------------
		' Procedure : AppendCISMonthlyReturnQueryParams
		' Date      : 26/11/2008
		'---------------------------------------------------------------------------------------
		On Error GoTo PROC_ERR

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjCISMonthlyReturn.FKCompany))
            .Parameters.Append(.CreateParameter("blnNilReturnIndicator:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjCISMonthlyReturn.NilReturnIndicator))
            .Parameters.Append(.CreateParameter("blnEmploymentStatus:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjCISMonthlyReturn.EmploymentStatus))
            .Parameters.Append(.CreateParameter("blnSubcontractorVerification:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjCISMonthlyReturn.SubcontractorVerification))
            .Parameters.Append(.CreateParameter("blnInformationCorrect:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjCISMonthlyReturn.InformationCorrect))
            .Parameters.Append(.CreateParameter("blnInactivityIndicator:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjCISMonthlyReturn.InactivityIndicator))
        End With
		AppendCISMonthlyReturnQueryParams = True

PROC_EXIT:
		Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.AppendCISMonthlyReturnQueryParams"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

	Public Function TorteTecSelectCISMonthlyReturnPolling(ByVal vlngFKCompany As Integer, ByRef rcolEOYTotals As clsEoytotals) As Boolean
		'---------------------------------------------------------------------------------------
		' Procedure : TorteTecSelectCISMonthlyReturnPolling
		' Date      : 26/11/2008
		'---------------------------------------------------------------------------------------
		Dim rstRecords As ADODB.Recordset
		Dim cmdTorteTec As ADODB.Command

		On Error GoTo PROC_ERR

		rstRecords = New ADODB.Recordset
        With rstRecords
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
		
		cmdTorteTec = New ADODB.Command
		cmdTorteTec.CommandTimeout = TimeDelay

		' Append the parameters.
        With cmdTorteTec
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectCISMonthlyReturnPolling"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

		' Open the recordset by executing the command.
		TorteTecSelectCISMonthlyReturnPolling = mobjQtacDA.QtacGetRecordset(cmdTorteTec, rstRecords, 1)

		If TorteTecSelectCISMonthlyReturnPolling = True Then
			TorteTecSelectCISMonthlyReturnPolling = CopyRstToCollForEOYTotal(rstRecords, rcolEOYTotals)
		End If

PROC_EXIT:
		cmdTorteTec = Nothing
		rstRecords = Nothing
		Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectCISMonthlyReturnPolling"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

	Public Function TorteTecSelectCISVerificationPolling(ByVal vlngFKCompany As Integer, ByRef rcolEmployees As clsEmployees) As Boolean
		'---------------------------------------------------------------------------------------
		' Procedure : TorteTecSelectCISVerificationPolling
		' Date      : 29/11/2008
		'---------------------------------------------------------------------------------------
		Dim rstRecords As ADODB.Recordset
		Dim cmdTorteTec As ADODB.Command

		On Error GoTo PROC_ERR

		rstRecords = New ADODB.Recordset
        With rstRecords
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
		
        cmdTorteTec = New ADODB.Command
		cmdTorteTec.CommandTimeout = TimeDelay

		' Append the parameters.
        With cmdTorteTec
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectCISVerificationPolling"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

		' Open the recordset by executing the command.
		TorteTecSelectCISVerificationPolling = mobjQtacDA.QtacGetRecordset(cmdTorteTec, rstRecords, 1)

		If TorteTecSelectCISVerificationPolling = True Then
			TorteTecSelectCISVerificationPolling = CopyRstToCollForEmployee(rstRecords, rcolEmployees)
		End If

PROC_EXIT:
		cmdTorteTec = Nothing
		rstRecords = Nothing
		Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectCISVerificationPolling"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

	Public Function TorteTecSelectMissingUserCompanies(ByVal vlngFKUser As Integer, ByRef rcolCompanys As clsCompanys) As Boolean
		'---------------------------------------------------------------------------------------
		' Procedure : TorteTecSelectMissingUserCompanies
		' Date      : 19/02/2009
		' Purpose   : Get all companies that are missing from the UserCompany table for a user
		'---------------------------------------------------------------------------------------
		Dim rstRecords As ADODB.Recordset
		Dim cmdTorteTec As ADODB.Command

		On Error GoTo PROC_ERR

		rstRecords = New ADODB.Recordset
        With rstRecords
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
		
        cmdTorteTec = New ADODB.Command
		cmdTorteTec.CommandTimeout = TimeDelay

		' Append the parameters.
        With cmdTorteTec
            .let_ActiveConnection(mcnnTorteTec)
            .CommandText = "qrySelectUserCompanyMissingCompanies"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            .Parameters.Append(.CreateParameter("lngFKUser:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKUser))
        End With

		' Open the recordset by executing the command.
		TorteTecSelectMissingUserCompanies = mobjQtacDA.QtacGetRecordset(cmdTorteTec, rstRecords, 1)

		If TorteTecSelectMissingUserCompanies = True Then
			TorteTecSelectMissingUserCompanies = CopyRstToCollForCompany(rstRecords, rcolCompanys)
		End If

PROC_EXIT:
		cmdTorteTec = Nothing
		rstRecords = Nothing
		Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectMissingUserCompanies"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

	Public Function TorteTecSelectAllowableTaxDed(ByVal vlngPKEmployee As Integer, ByVal vstrSQLWhere As String) As Double
		'---------------------------------------------------------------------------------------
		' Procedure : TorteTecSelectAllowableTaxDed
		'---------------------------------------------------------------------------------------
		Dim blnResult As Boolean
		Dim rstRecords As ADODB.Recordset
		Dim cmdTorteTec As ADODB.Command
		Dim strSQL As String

		On Error GoTo PROC_ERR

		rstRecords = New ADODB.Recordset
        With rstRecords
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
		
        cmdTorteTec = New ADODB.Command
		cmdTorteTec.CommandTimeout = TimeDelay

        With cmdTorteTec
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            strSQL = "SELECT tblEmployee.lngPKEmployee, tblEmployee.strCurTaxCode, " _
          & "tblLUPayFrequency.strPayFrequency, tblEmployee.lngLastPayWM, tblPay.lngPayWM, " _
          & "tblPay.lngPayStatus, tblEmployee.blnQPayMode, tblAdditionDeduction.blnCISDedn, " & _
               "tblPayAdditionDeduction.blnCISDedn, tblAdditionDeduction.blnTax, tblPay.dtmPayDate, " _
            & "Sum(tblPayAdditionDeduction.dblAmount) AS SumOfdblAmount, tblAdditionDeduction.blnAddition " _
        & "FROM tblEmployee INNER JOIN ((tblLUPayFrequency INNER JOIN tblPay ON " _
        & "tblLUPayFrequency.lngPKLUPayFrequency = tblPay.lngFKLUPayFrequency) " _
        & "INNER JOIN (tblAdditionDeduction INNER JOIN tblPayAdditionDeduction ON " _
        & "tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction) " _
        & "ON tblPay.lngPKPay = tblPayAdditionDeduction.lngFKPay) " _
        & "ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee " _
        & "GROUP BY tblEmployee.lngPKEmployee, tblEmployee.strCurTaxCode, " _
        & "tblLUPayFrequency.strPayFrequency, tblAdditionDeduction.blnTax, " _
      & "tblAdditionDeduction.blnAddition, " _
      & " tblPay.lngPayWM,tblPay.dtmPayDate, " _
            & "tblPay.lngPayStatus, tblEmployee.blnQPayMode, tblAdditionDeduction.blnCISDedn, tblPayAdditionDeduction.blnCISDedn, " _
            & "tblEmployee.lngLastPayWM " _
          & "HAVING tblPay.lngPayStatus = 3 And tblEmployee.blnQPayMode = 1 AND tblPayAdditionDeduction.blnCISDedn=0 " _
          & "AND tblAdditionDeduction.blnTax = 1  AND tblAdditionDeduction.blnAddition = 0 " _
          & "AND (tblEmployee.strCurTaxCode = 'CTI' Or tblEmployee.strCurTaxCode = 'CT0' " _
          & "or tblEmployee.strCurTaxCode = 'CT') " _
          & "AND tblEmployee.lngPKEmployee = " & CStr(vlngPKEmployee) & vstrSQLWhere
            .CommandText = strSQL
        End With


		' Open the recordset by executing the command.
		blnResult = mobjQtacDA.QtacGetRecordset(cmdTorteTec, rstRecords, 1)
        If (rstRecords.EOF And rstRecords.BOF) = False Then
            rstRecords.MoveFirst()
            Do While rstRecords.EOF = False
                TorteTecSelectAllowableTaxDed = TorteTecSelectAllowableTaxDed + rstRecords("SumOfdblAmount").Value
                rstRecords.MoveNext()
            Loop
        End If

PROC_EXIT:
		cmdTorteTec = Nothing
		rstRecords = Nothing
		Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectAllowableTaxDed"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

	Public Function TorteTecSelectNonTaxableAdd(ByVal vlngPKEmployee As Integer, ByVal vstrSQLWhere As String) As Double
		'---------------------------------------------------------------------------------------
		' Procedure : TorteTecSelectNonTaxableAdd
		'---------------------------------------------------------------------------------------
		Dim blnResult As Boolean
		Dim rstRecords As ADODB.Recordset
		Dim cmdTorteTec As ADODB.Command
		Dim strSQL As String

		On Error GoTo PROC_ERR

		rstRecords = New ADODB.Recordset
        With rstRecords
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
		
        cmdTorteTec = New ADODB.Command
		cmdTorteTec.CommandTimeout = TimeDelay

        With cmdTorteTec
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            strSQL = "SELECT tblEmployee.lngPKEmployee, tblEmployee.strCurTaxCode, " _
          & "tblLUPayFrequency.strPayFrequency, tblEmployee.lngLastPayWM, tblPay.lngPayWM, " _
          & "tblPay.lngPayStatus, tblEmployee.blnQPayMode, tblAdditionDeduction.blnCISDedn, " _
               & "tblPayAdditionDeduction.blnCISDedn, tblAdditionDeduction.blnTax, tblPay.dtmPayDate, " _
            & "Sum(tblPayAdditionDeduction.dblAmount) AS SumOfdblAmount, tblAdditionDeduction.blnAddition " _
        & "FROM tblEmployee INNER JOIN ((tblLUPayFrequency INNER JOIN tblPay ON " _
        & "tblLUPayFrequency.lngPKLUPayFrequency = tblPay.lngFKLUPayFrequency) " _
        & "INNER JOIN (tblAdditionDeduction INNER JOIN tblPayAdditionDeduction ON " _
        & "tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction) " _
        & "ON tblPay.lngPKPay = tblPayAdditionDeduction.lngFKPay) " _
        & "ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee " _
        & "GROUP BY tblEmployee.lngPKEmployee, tblEmployee.strCurTaxCode, " _
        & "tblLUPayFrequency.strPayFrequency, tblAdditionDeduction.blnTax, " _
                    & "tblAdditionDeduction.blnAddition, tblPay.lngPayWM, tblPay.dtmPayDate, " _
            & "tblPay.lngPayStatus, tblEmployee.blnQPayMode, tblAdditionDeduction.blnCISDedn, " _
          & "tblPayAdditionDeduction.blnCISDedn, tblEmployee.lngLastPayWM " _
          & "HAVING tblPay.lngPayStatus = 3 And tblEmployee.blnQPayMode = 1 AND tblPayAdditionDeduction.blnCISDedn=0 " _
          & "AND tblAdditionDeduction.blnTax = 0 AND tblAdditionDeduction.blnAddition = 1 " _
          & "AND (tblEmployee.strCurTaxCode = 'CTI' Or tblEmployee.strCurTaxCode = 'CT0' " _
          & "or tblEmployee.strCurTaxCode = 'CT') " _
          & "AND tblEmployee.lngPKEmployee = " & CStr(vlngPKEmployee) & vstrSQLWhere
            .CommandText = strSQL
        End With

		' Open the recordset by executing the command.
		blnResult = mobjQtacDA.QtacGetRecordset(cmdTorteTec, rstRecords, 1)
        If (rstRecords.EOF And rstRecords.BOF) = False Then
            rstRecords.MoveFirst()
            Do While rstRecords.EOF = False
                TorteTecSelectNonTaxableAdd = TorteTecSelectNonTaxableAdd + rstRecords("SumOfdblAmount").Value
                rstRecords.MoveNext()
            Loop
        End If

PROC_EXIT:
		cmdTorteTec = Nothing
		rstRecords = Nothing
		Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectNonTaxableAdd"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

	Public Function TorteTecSelectCompaniesBySection(ByRef rcolCompanys As clsCompanys, ByVal vlngSection As Integer) As Boolean
		'---------------------------------------------------------------------------------------
		' Procedure : TorteTecSelectCompaniesBySection
		' Date      : 08/10/2009
		'---------------------------------------------------------------------------------------
		Dim rstRecords As ADODB.Recordset
		Dim cmdTorteTec As ADODB.Command
		Dim strSQL As String

		On Error GoTo PROC_ERR

		rstRecords = New ADODB.Recordset
		cmdTorteTec = New ADODB.Command
        cmdTorteTec.CommandTimeout = TimeDelay
        rstRecords.LockType = ADODB.LockTypeEnum.adLockReadOnly

        With cmdTorteTec
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            strSQL = "SELECT tblCompany.* From tblCompany WHERE tblCompany.strTaxRef <> 'XXXXXXXXXXXXXXX' AND tblCompany.blnClosed=0 AND tblCompany.lngFKSection = " & vlngSection _
        & " ORDER BY tblCompany.strCompanyName;"

            .CommandText = strSQL
        End With


		TorteTecSelectCompaniesBySection = mobjQtacDA.QtacGetRecordset(cmdTorteTec, rstRecords, 1)

		If TorteTecSelectCompaniesBySection = True Then
			TorteTecSelectCompaniesBySection = CopyRstToCollForCompany(rstRecords, rcolCompanys)
		End If


PROC_EXIT:
		cmdTorteTec = Nothing
		rstRecords = Nothing
		Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectCompaniesBySection"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

	Public Function TorteTecSelectCompaniesbyClientCodeBySection(ByRef rcolCompanys As clsCompanys, ByVal vlngSection As Integer) As Boolean
		'---------------------------------------------------------------------------------------
		' Procedure : TorteTecSelectCompaniesbyClientCodeBySection
		' Date      : 08/10/2009
		'---------------------------------------------------------------------------------------
		Dim rstRecords As ADODB.Recordset
		Dim cmdTorteTec As ADODB.Command
		Dim strSQL As String

		On Error GoTo PROC_ERR

		rstRecords = New ADODB.Recordset
		cmdTorteTec = New ADODB.Command
        cmdTorteTec.CommandTimeout = TimeDelay
        rstRecords.LockType = ADODB.LockTypeEnum.adLockReadOnly

        With cmdTorteTec
            .let_ActiveConnection(mcnnTorteTec)
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            If vlngSection = glng_DUMMY_INDEX Then
                strSQL = "SELECT tblCompany.* From tblCompany WHERE tblCompany.strTaxRef <> 'XXXXXXXXXXXXXXX' AND tblCompany.blnClosed =0" _
            & " ORDER BY tblCompany.strClientNumber, tblCompany.strCompanyName;"
            Else
                strSQL = "SELECT tblCompany.* From tblCompany WHERE tblCompany.strTaxRef <> 'XXXXXXXXXXXXXXX' AND tblCompany.blnClosed =0 AND tblCompany.lngFKSection = " & vlngSection _
            & " ORDER BY tblCompany.strClientNumber, tblCompany.strCompanyName;"
            End If
            .CommandText = strSQL
        End With


		TorteTecSelectCompaniesbyClientCodeBySection = mobjQtacDA.QtacGetRecordset(cmdTorteTec, rstRecords, 1)

		If TorteTecSelectCompaniesbyClientCodeBySection = True Then
			TorteTecSelectCompaniesbyClientCodeBySection = CopyRstToCollForCompany(rstRecords, rcolCompanys)
		End If


PROC_EXIT:
		cmdTorteTec = Nothing
		rstRecords = Nothing
		Exit Function

PROC_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.TorteTecSelectCompaniesbyClientCodeBySection"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

End Class
