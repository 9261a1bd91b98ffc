' Read-only database access: each public function builds a keyset, read-only ADODB recordset and a
' stored-procedure command on mcnnTorteTec with the shared TimeDelay timeout. It appends input
' parameters and passes command and recordset to mobjTalmevikDA.TalmevikGetRecordset to fill the
' recordset. Most functions then return True only when at least one row came back. The company
' total functions copy one field of the first row into a ByRef argument, using 0 for a null field
' or an empty result. The private helpers bind an RTI details object's values as parameters and
' copy recordset rows into a clsRTIDetailss collection, and each error handler re-raises with the
' method name as source.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class clsQTACBL
	
	Public Function TALMEVIKSelectP46VariantForEmployeeRst(ByVal vlngFKEmployee As Integer, ByVal vstrStatus As String, ByRef rRst As ADODB.Recordset, ByVal vintSelectOption As qgP46SelectOptions) As Boolean

		Dim blnOK As Boolean
		Dim cmdQGEns As ADODB.Command
		
		On Error GoTo ErrHandler
		
		' The caller's rRst is replaced by a new recordset on every call. A keyset cursor reports
		' an actual RecordCount, which the test after the fetch depends on.
		rRst = New ADODB.Recordset
		With rRst
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With 'ensurerst
		cmdQGEns = New ADODB.Command
		cmdQGEns.CommandTimeout = TimeDelay
		With cmdQGEns
			.ActiveConnection = mcnnTorteTec
			'OK SELECT ALL
			Select Case vintSelectOption
				Case qgP46SelectOptions.qgP46
					.CommandText = "qrySelectP46DeclarationForEmployee"
				Case qgP46SelectOptions.qgP46ExPat
					.CommandText = "qrySelectP46ExPatDeclarationForEmployee"
				Case qgP46SelectOptions.qgP46Pension
					.CommandText = "qrySelectP46PensionForEmployee"
			End Select
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
			' ADO binds stored-procedure parameters in append order, so this sequence must match
			' the procedure's parameter list. The size of 0 is ignored for the fixed-length
			' integer type.
			.Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKEmployee))
			' The status goes as a varchar of size 1, so the procedure receives a one-character
			' code.
			.Parameters.Append(.CreateParameter("strStatus:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1, vstrStatus))
		End With 'cmdQGEns
		blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdQGEns, rRst, 1)
		' The result reflects only whether rows came back. An empty result gives False, but the
		' caller still receives the empty recordset through rRst.
		If rRst.RecordCount > 0 Then
			TALMEVIKSelectP46VariantForEmployeeRst = True
		Else
			TALMEVIKSelectP46VariantForEmployeeRst = False
		End If
		cmdQGEns = Nothing
		Exit Function
		
ErrHandler: 
		With Err
			' Only a source equal to the application title is replaced, so an error already
			' carrying a more specific source from deeper code keeps it. UCase makes the
			' comparison case-insensitive.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TALMEVIKSelectP46VariantForEmployeeRst"
			' Re-raising passes the original number and description to the caller, so this path
			' never returns a value.
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	
	Public Function TALMEVIKSelectRTIFPSNILettersAndValues(ByVal vlngPKEmployee As Integer, ByVal vlngTaxWM As Integer, ByVal vlngFKLUPayFrequency As Integer, ByRef rRst As ADODB.Recordset) As Boolean
		Dim blnOK As Boolean
		Dim cmdQGEns As ADODB.Command
		
		On Error GoTo ErrHandler
		
		rRst = New ADODB.Recordset
		With rRst
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With 'ensurerst
		cmdQGEns = New ADODB.Command
		cmdQGEns.CommandTimeout = TimeDelay
		With cmdQGEns
			.ActiveConnection = mcnnTorteTec
			' The procedure takes the employee key, vlngTaxWM and the pay frequency key, all as
			' integer inputs in that order.
			.CommandText = "qryReportP11NIRTI"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
			.Parameters.Append(.CreateParameter("lngPKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngPKEmployee))
			.Parameters.Append(.CreateParameter("lngTaxWM:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngTaxWM))
			.Parameters.Append(.CreateParameter("lngFKLUPayFrequency:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKLUPayFrequency))
		End With 'cmdQGEns
		blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdQGEns, rRst, 1)
		' As in the P46 lookup, True means at least one row. The rows stay in rRst for the caller
		' to read.
		If rRst.RecordCount > 0 Then
			TALMEVIKSelectRTIFPSNILettersAndValues = True
		Else
			TALMEVIKSelectRTIFPSNILettersAndValues = False
		End If
		cmdQGEns = Nothing
		Exit Function
		
ErrHandler: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TALMEVIKSelectRTIFPSNILettersAndValues"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	
	Public Function TALMEVIKSelectPendingSubmissionsForCompany(ByVal vlngFKCompany As Integer, ByVal vstrStatus As String, ByRef rRst As ADODB.Recordset) As Boolean

		Dim blnOK As Boolean
		Dim cmdQGEns As ADODB.Command
		
		On Error GoTo ErrHandler
		
		rRst = New ADODB.Recordset
		With rRst
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With 'ensurerst
		cmdQGEns = New ADODB.Command
		cmdQGEns.CommandTimeout = TimeDelay
		With cmdQGEns
			.ActiveConnection = mcnnTorteTec
			' Company key and a one-character status are the only filters sent. The matching rows
			' are left in rRst.
			.CommandText = "qrySelectPendingSubmissionsForCompany"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
			.Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
			.Parameters.Append(.CreateParameter("strStatus:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1, vstrStatus))
		End With 'cmdQGEns
		blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdQGEns, rRst, 1)
		If rRst.RecordCount > 0 Then
			TALMEVIKSelectPendingSubmissionsForCompany = True
		Else
			TALMEVIKSelectPendingSubmissionsForCompany = False
		End If
		cmdQGEns = Nothing
		Exit Function
		
ErrHandler: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TALMEVIKSelectPendingSubmissionsForCompany"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	
	
	Public Function TALMEVIKSelectCompanyTotalTaxAndNI(ByVal vlngFKCompany As Integer, ByRef rdblTotalTaxAndNI As Integer) As Boolean
		Dim blnOK As Boolean
		Dim rsttemp As ADODB.Recordset
		Dim cmdQGEns As ADODB.Command
		
		On Error GoTo ErrHandler
		
		rsttemp = New ADODB.Recordset
		With rsttemp
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With 'ensurerst
		cmdQGEns = New ADODB.Command
		cmdQGEns.CommandTimeout = TimeDelay
		With cmdQGEns
			.ActiveConnection = mcnnTorteTec
			.CommandText = "qrySelectCompanyTotalTaxAndNI"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
			.Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
			' The output parameter is appended, but the value handed back to the caller is read
			' from the first row's field below.
			.Parameters.Append(.CreateParameter("dblTotalTaxAndNI:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamOutput, 0, rdblTotalTaxAndNI))
		End With 'cmdQGEns
		blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdQGEns, rsttemp, 1)
		If rsttemp.RecordCount > 0 Then
			rsttemp.MoveFirst()
			' A NULL total is turned into 0 so the caller always receives a number.
			If IsDBNull(rsttemp.Fields("dblTotalTaxAndNIForCompany").Value) Then
				rdblTotalTaxAndNI = 0
			Else
				' The field is converted into the Integer argument under Option Strict Off. A
				' fractional total such as 1234.56 arrives as 1235, because conversion to Integer
				' rounds, with halves going to even (2.5 gives 2).
				rdblTotalTaxAndNI = rsttemp.Fields("dblTotalTaxAndNIForCompany").Value
			End If
			TALMEVIKSelectCompanyTotalTaxAndNI = True
		Else
			' An empty result also writes 0, so the caller never keeps its input value. False
			' tells "no row" apart from a genuine zero total.
			rdblTotalTaxAndNI = 0
			TALMEVIKSelectCompanyTotalTaxAndNI = False
		End If
		cmdQGEns = Nothing
		Exit Function
		
ErrHandler: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TALMEVIKSelectCompanyTotalTaxAndNI"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Public Function TALMEVIKSelectCompanyTotalTax(ByVal vlngFKCompany As Integer, ByRef rdblTotalTax As Integer) As Boolean
		Dim blnOK As Boolean
		Dim rsttemp As ADODB.Recordset
		Dim cmdQGEns As ADODB.Command
		
		On Error GoTo ErrHandler
		
		rsttemp = New ADODB.Recordset
		With rsttemp
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With 'ensurerst
		cmdQGEns = New ADODB.Command
		cmdQGEns.CommandTimeout = TimeDelay
		With cmdQGEns
			.ActiveConnection = mcnnTorteTec
			.CommandText = "qrySelectCompanyTotalTax"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
			.Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
			.Parameters.Append(.CreateParameter("dblTotalTax:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamOutput, 0, rdblTotalTax))
		End With 'cmdQGEns
		blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdQGEns, rsttemp, 1)
		If rsttemp.RecordCount > 0 Then
			rsttemp.MoveFirst()
            ' This procedure's column is read by a name with a leading @, unlike the combined tax
            ' and NI column.
            If IsDBNull(rsttemp.Fields("@dblTotalTaxForCompany").Value) Then
                rdblTotalTax = 0
            Else
                ' Same Integer conversion as the combined total, so fractional amounts are rounded
                ' on assignment.
                rdblTotalTax = rsttemp.Fields("@dblTotalTaxForCompany").Value
            End If
			TALMEVIKSelectCompanyTotalTax = True
		Else
			rdblTotalTax = 0
			TALMEVIKSelectCompanyTotalTax = False
		End If
		rsttemp = Nothing
		cmdQGEns = Nothing
		Exit Function
		
ErrHandler: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TALMEVIKSelectCompanyTotalTax"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Public Function TALMEVIKSelectCompanyTotalNI(ByVal vlngFKCompany As Integer, ByRef rdblTotalNI As Integer) As Boolean
		Dim blnOK As Boolean
		Dim rsttemp As ADODB.Recordset
		Dim cmdQGEns As ADODB.Command
		
		On Error GoTo ErrHandler
		
		rsttemp = New ADODB.Recordset
		With rsttemp
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With 'ensurerst
		cmdQGEns = New ADODB.Command
		cmdQGEns.CommandTimeout = TimeDelay
		With cmdQGEns
			.ActiveConnection = mcnnTorteTec
			.CommandText = "qrySelectCompanyTotalNI"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
			.Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
			.Parameters.Append(.CreateParameter("dblTotalNI:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamOutput, 0, rdblTotalNI))
		End With 'cmdQGEns
		blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdQGEns, rsttemp, 1)
		If rsttemp.RecordCount > 0 Then
			rsttemp.MoveFirst() 'the first record is all thats required.
            ' The column name again carries a leading @, and NULL becomes 0 as in the tax-only
            ' total.
            If IsDBNull(rsttemp.Fields("@dblTotalNIForCompany").Value) Then
                rdblTotalNI = 0
            Else
                rdblTotalNI = rsttemp.Fields("@dblTotalNIForCompany").Value
            End If
			TALMEVIKSelectCompanyTotalNI = True
		Else
			' No rows gives 0 and False, matching the other total functions.
			rdblTotalNI = 0
			TALMEVIKSelectCompanyTotalNI = False
		End If
		cmdQGEns = Nothing
		rsttemp = Nothing
		Exit Function
		
ErrHandler: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TALMEVIKSelectCompanyTotalNI"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	
	Public Function TALMEVIKSelectCompanyPayBetweenDates(ByVal vlngFKCompany As Integer, ByVal vdtmPayDateFrom As DateTime, ByVal vdtmPayDateTo As DateTime, ByRef rRst As ADODB.Recordset) As Boolean

		Dim blnOK As Boolean
		Dim cmdQGEns As ADODB.Command
		
        On Error GoTo ErrHandler
		
		rRst = New ADODB.Recordset
		With rRst
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With 'ensurerst
		cmdQGEns = New ADODB.Command
		cmdQGEns.CommandTimeout = TimeDelay
		With cmdQGEns
			.ActiveConnection = mcnnTorteTec
			.CommandText = "qrySelectCompanyPayBetweenPayDates"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
			.Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
			' Both dates are sent as adDate inputs; whether the range includes its end dates is
			' decided by the procedure.
			.Parameters.Append(.CreateParameter("dtmPaydateFrom:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vdtmPayDateFrom))
			.Parameters.Append(.CreateParameter("dtmPaydateTo:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vdtmPayDateTo))
		End With 'cmdQGEns
		blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdQGEns, rRst, 1)
		' True only when pay rows exist in the range; the rows themselves are returned through
		' rRst.
		If rRst.RecordCount > 0 Then
			TALMEVIKSelectCompanyPayBetweenDates = True
		Else
			TALMEVIKSelectCompanyPayBetweenDates = False
		End If
		cmdQGEns = Nothing
		Exit Function
		
ErrHandler: 
		With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TALMEVIKSelectCompanyPayBetweenDates"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Public Function TALMEVIKSelectCompaniesWithSameTaxRef(ByVal vlngFKTaxDistrict As Integer, ByVal vstrTaxRef As String, ByRef rcolCompanys As clsCompanys) As Boolean
		Dim blnOK As Boolean
		Dim cmdQGEns As ADODB.Command
		Dim rst As ADODB.Recordset
		
		On Error GoTo ErrHandler
		
		rst = New ADODB.Recordset
		With rst
			.CursorLocation = CursorLocationProperty
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
		End With 'ensurerst
		cmdQGEns = New ADODB.Command
		cmdQGEns.CommandTimeout = TimeDelay
		With cmdQGEns
			.ActiveConnection = mcnnTorteTec
			.CommandText = "qrySelectCompaniesWithSameTaxRef"
			.CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
			.Parameters.Append(.CreateParameter("lngFKTaxDistrict:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKTaxDistrict))
			' The tax reference is sent with size 15, alongside the tax district key.
			.Parameters.Append(.CreateParameter("strTaxRef:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 15, vstrTaxRef))
		End With 'cmdQGEns
		blnOK = mobjTalmevikDA.TalmevikGetRecordset(cmdQGEns, rst, 1)
		
		' Rows are copied only when the data-access call reports success. The function then
		' returns the copy helper's result rather than a row count.
		If blnOK = True Then
			blnOK = CopyRstToCollForCompany(rst, rcolCompanys)
		End If
		cmdQGEns = Nothing
        rst = Nothing
		' On a failed fetch this is the fetch's False, and rcolCompanys is left untouched by this
		' function.
		TALMEVIKSelectCompaniesWithSameTaxRef = blnOK
		Exit Function
		
ErrHandler: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.TALMEVIKSelectCompaniesWithSameTaxRef"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Private Function AppendRTIDetailsQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjRTIDetails As clsRTIDetails) As Boolean
		
		On Error GoTo ErrHandler
		
		With rcmdTorteTec
			.Parameters.Append(.CreateParameter("lngFKRTILog:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjRTIDetails.FKRTILog))
			' A Nothing name is replaced by an empty string on the passed object itself. The
			' caller's object changes as a side effect, and the parameter never receives Nothing.
			If vobjRTIDetails.CompanyNames Is Nothing Then
				vobjRTIDetails.CompanyNames = ""
			End If
			' The size 1073741823 is 2^30 - 1, so long lists of company names are passed without
			' being cut short.
			.Parameters.Append(.CreateParameter("strCompanyNames:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1073741823, vobjRTIDetails.CompanyNames))
		End With
		
		AppendRTIDetailsQueryParams = True
		
		Exit Function
		
ErrHandler: 
		With Err
			' Here the source is compared with the assembly name, case-sensitively, unlike the
			' title comparison used by the public functions.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsQTACBL.AppendRTIDetailsQueryParams"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
	Private Function CopyRstToCollForRTIDetails(ByRef rst As ADODB.Recordset, ByRef rcol As clsRTIDetailss) As Boolean
		
		On Error GoTo ErrHandler
		
		Dim mobjRTIDetailss As clsRTIDetailss
		Dim mobjRTIDetails As clsRTIDetails
		' A new collection is always built and assigned to rcol at the end. The caller's earlier
		' collection is replaced even when no rows are found.
		mobjRTIDetailss = New clsRTIDetailss
		mobjRTIDetails = New clsRTIDetails
		With rst
			' BOF on the freshly filled recordset means it has no rows. In that case the function
			' returns False with an empty collection.
			If Not .BOF Then
				.MoveFirst()
				While Not .EOF
					' Add("") creates an item with an empty key and returns it, so each row fills
					' its own new item in place.
					mobjRTIDetails = mobjRTIDetailss.Add("")
					If IsDBNull(.Fields("lngPKRTIDetails").Value) Then
						' A NULL primary key is stored as -1, and a NULL log key below gets the
						' same treatment.
						mobjRTIDetails.PKRTIDetails = -1
					Else
						mobjRTIDetails.PKRTIDetails = CLng(.Fields("lngPKRTIDetails").Value)
					End If
					If IsDBNull(.Fields("lngFKRTILog").Value) Then
						mobjRTIDetails.FKRTILog = -1
					Else
						mobjRTIDetails.FKRTILog = CLng(.Fields("lngFKRTILog").Value)
					End If
					'---------
					If IsDBNull(.Fields("strCompanyNames").Value) Then
						' A NULL company name list becomes an empty string, keeping the property a
						' non-Nothing string.
						mobjRTIDetails.CompanyNames = ""
					Else
						mobjRTIDetails.CompanyNames = CStr(.Fields("strCompanyNames").Value)
					End If
					' Advancing before the loop test ensures every row is visited once and the
					' loop ends at EOF.
					.MoveNext()
				End While
				mobjRTIDetails = Nothing
				CopyRstToCollForRTIDetails = True
			Else
				CopyRstToCollForRTIDetails = False
			End If
		End With 'rst
		rcol = mobjRTIDetailss
		mobjRTIDetails = Nothing
		mobjRTIDetailss = Nothing
		
		Exit Function
		
ErrHandler: 
		' Resume Next continues after the statement that failed. A missing column therefore leaves
		' that property unassigned from the row, and copying carries on.
		With Err
			'error 3265 means the source column is not found, which is OK
			If Err.Number = 3265 Then Resume Next
            ' Any other error is relabelled and re-raised before rcol is assigned, so the caller's
            ' collection stays as it was.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "clsQTACBL.CopyRstToCollForRTIDetails"
			.Raise(.Number, .Source, .Description)
		End With
		
	End Function
	
End Class
