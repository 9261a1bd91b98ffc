' Moves auto-enrolment letter settings, pension export definitions and pension export detail rows
' between their business objects and ADODB. Each Append function adds one input parameter per
' field to a caller's Command, in a fixed order that sets the parameter positions. Each Copy
' function walks a recordset from its first row and turns each row into a new item in a fresh
' collection. Database nulls become -1 for key fields, "" for text and False for flags. Errors are
' re-raised, with this class's method name put in as the source when the error came from the
' application itself.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum

Partial Public Class clsQTACBL


	''' <summary>
	''' Appends 12 input parameters for a CompanyAELetters object to rcmdTorteTec, after any
	''' parameters the caller has already added. The caller builds the command text, so the Append
	''' order below must match its parameter positions. Returns True on success. A failure never
	''' returns False; it raises the error instead.
	''' </summary>
	Private Function AppendCompanyAELettersQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjCompanyAELetters As clsCompanyAELetters) As Boolean
        On Error GoTo ErrLabel

        With rcmdTorteTec
			' For fixed-size types such as adInteger and adBoolean the size argument is 0. Only
			' the adVarChar parameters give a maximum length.
			.Parameters.Append(.CreateParameter("lngFKPensionFund:", adInteger, adParamInput, 0, vobjCompanyAELetters.FKPensionFund))
			.Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, 0, vobjCompanyAELetters.FKCompany))
			.Parameters.Append(.CreateParameter("lngFKGeneralAEQueries:", adInteger, adParamInput, 0, vobjCompanyAELetters.FKGeneralAEQueries))
			.Parameters.Append(.CreateParameter("lngFKSignatoryAELetters:", adInteger, adParamInput, 0, vobjCompanyAELetters.FKSignatoryAELetters))
			.Parameters.Append(.CreateParameter("lngFKEmpOptOut:", adInteger, adParamInput, 0, vobjCompanyAELetters.FKEmpOptOut))
			.Parameters.Append(.CreateParameter("lngFKEmpOptIn:", adInteger, adParamInput, 0, vobjCompanyAELetters.FKEmpOptIn))
			.Parameters.Append(.CreateParameter("blnApplyDCPhasing:", adBoolean, adParamInput, 0, vobjCompanyAELetters.ApplyDCPhasing))
			' A Nothing string is replaced with "" so the parameter always carries a string value.
			' The assignment writes back to the caller's object, so HowToOptOut stays "" after
			' this call.
			If vobjCompanyAELetters.HowToOptOut Is Nothing Then
				vobjCompanyAELetters.HowToOptOut = ""
			End If
			' Declared length is 255 here but 600 for HowToOptInNewEmp below. A change to either
			' column's width needs the matching size changed here.
			.Parameters.Append(.CreateParameter("strHowToOptOut:", adVarChar, adParamInput, 255, vobjCompanyAELetters.HowToOptOut))
			If vobjCompanyAELetters.HowToOptInNewEmp Is Nothing Then
				vobjCompanyAELetters.HowToOptInNewEmp = ""
			End If
			.Parameters.Append(.CreateParameter("strHowToOptInNewEmp:", adVarChar, adParamInput, 600, vobjCompanyAELetters.HowToOptInNewEmp))
			.Parameters.Append(.CreateParameter("blnEmpRejoinOnceIn12months:", adBoolean, adParamInput, 0, vobjCompanyAELetters.EmpRejoinOnceIn12months))
			.Parameters.Append(.CreateParameter("blnEmailLettersToEmployees:", adBoolean, adParamInput, 0, vobjCompanyAELetters.EmailLettersToEmployees))
		End With

        AppendCompanyAELettersQueryParams = True

		Exit Function

ErrLabel:
		' The source is replaced only when it equals the assembly name, so errors raised by ADO
		' keep their own source. Number and description pass through unchanged.
		If VB.Err.Source = My.Application.Info.AssemblyName Then VB.Err.Source = "clsQTACBL.AppendCompanyAELettersQueryParams"
		VB.Err.Raise(VB.Err.Number, VB.Err.Source, VB.Err.Description)
	End Function

	''' <summary>
	''' Fills rcol with one CompanyAELetters item per recordset row. It returns True when the
	''' recordset has rows and False when it is empty. rcol is assigned only after the loop, so if
	''' an error is raised the caller's rcol is left untouched.
	''' </summary>
	Private Function CopyRstToCollForCompanyAELetters(ByRef rst As ADODB.Recordset, ByRef rcol As clsCompanyAELetterss) As Boolean
        On Error GoTo ErrLabel

        ' The collection is built locally and handed over at the end. An empty recordset therefore
        ' still leaves rcol holding a new, empty collection rather than its old contents.
        Dim objCompanyAELetterss As New clsCompanyAELetterss
		Dim objCompanyAELetters As New clsCompanyAELetters

        With rst
            ' BOF is true on an empty recordset, which takes the False branch. Otherwise MoveFirst
            ' rewinds, so rows already read by the caller are still copied.
            If Not .BOF Then
                .MoveFirst()

                Do While Not .EOF
                    ' The object returned by Add is the item stored in the collection, so filling
                    ' its properties below fills the collection entry.
                    objCompanyAELetters = objCompanyAELetterss.Add("")
                    ' Integer key columns that are NULL are stored as -1. For example, a row whose
                    ' lngFKEmpOptOut is NULL gives FKEmpOptOut = -1, not 0.
                    If IsDBNull(.Fields("lngPKCompanyAELetters").Value) Then
                        objCompanyAELetters.PKCompanyAELetters = -1
                    Else
                        objCompanyAELetters.PKCompanyAELetters = .Fields("lngPKCompanyAELetters").Value
                    End If
                    If IsDBNull(.Fields("lngFKPensionFund").Value) Then
                        objCompanyAELetters.FKPensionFund = -1
                    Else
                        objCompanyAELetters.FKPensionFund = .Fields("lngFKPensionFund").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        objCompanyAELetters.FKCompany = -1
                    Else
                        objCompanyAELetters.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngFKGeneralAEQueries").Value) Then
                        objCompanyAELetters.FKGeneralAEQueries = -1
                    Else
                        objCompanyAELetters.FKGeneralAEQueries = .Fields("lngFKGeneralAEQueries").Value
                    End If
                    If IsDBNull(.Fields("lngFKSignatoryAELetters").Value) Then
                        objCompanyAELetters.FKSignatoryAELetters = -1
                    Else
                        objCompanyAELetters.FKSignatoryAELetters = .Fields("lngFKSignatoryAELetters").Value
                    End If
                    If IsDBNull(.Fields("lngFKEmpOptOut").Value) Then
                        objCompanyAELetters.FKEmpOptOut = -1
                    Else
                        objCompanyAELetters.FKEmpOptOut = .Fields("lngFKEmpOptOut").Value
                    End If
                    If IsDBNull(.Fields("lngFKEmpOptIn").Value) Then
                        objCompanyAELetters.FKEmpOptIn = -1
                    Else
                        objCompanyAELetters.FKEmpOptIn = .Fields("lngFKEmpOptIn").Value
                    End If
                    ' Flag columns that are NULL become False, and text columns that are NULL
                    ' become "". A round trip through the Append function therefore writes False
                    ' or "" back, not NULL.
                    If IsDBNull(.Fields("blnApplyDCPhasing").Value) Then
                        objCompanyAELetters.ApplyDCPhasing = False
                    Else
                        objCompanyAELetters.ApplyDCPhasing = .Fields("blnApplyDCPhasing").Value
                    End If
                    If IsDBNull(.Fields("strHowToOptOut").Value) Then
                        objCompanyAELetters.HowToOptOut = ""
                    Else
                        objCompanyAELetters.HowToOptOut = .Fields("strHowToOptOut").Value
                    End If
                    If IsDBNull(.Fields("strHowToOptInNewEmp").Value) Then
                        objCompanyAELetters.HowToOptInNewEmp = ""
                    Else
                        objCompanyAELetters.HowToOptInNewEmp = .Fields("strHowToOptInNewEmp").Value
                    End If
                    If IsDBNull(.Fields("blnEmpRejoinOnceIn12months").Value) Then
                        objCompanyAELetters.EmpRejoinOnceIn12months = False
                    Else
                        objCompanyAELetters.EmpRejoinOnceIn12months = .Fields("blnEmpRejoinOnceIn12months").Value
                    End If
                    If IsDBNull(.Fields("blnEmailLettersToEmployees").Value) Then
                        objCompanyAELetters.EmailLettersToEmployees = False
                    Else
                        objCompanyAELetters.EmailLettersToEmployees = .Fields("blnEmailLettersToEmployees").Value
                    End If

                    ' Without MoveNext the loop would never reach EOF.
                    .MoveNext()
				Loop
				objCompanyAELetters = Nothing

                CopyRstToCollForCompanyAELetters = True
			Else
				CopyRstToCollForCompanyAELetters = False
			End If
		End With

		rcol = objCompanyAELetterss

		objCompanyAELetters = Nothing
		objCompanyAELetterss = Nothing
		Exit Function

ErrLabel:
		' Error 3265 is raised when a named column is absent from the recordset. Resuming lets the
		' copy carry on with the remaining fields and rows, so a query that leaves out a column
		' still loads.
		If VB.Err.Number = 3265 Then
			'Item cannot be found in the collection corresponding to the requested
			'name or ordinal.
			Resume Next
		End If
		' This handler compares upper-cased text against the application title, while the Append
		' handlers compare against the assembly name. Which errors get renamed can therefore
		' differ between the two kinds of function.
		If UCase(VB.Err.Source) = UCase(My.Application.Info.Title) Then VB.Err.Source = "clsQTACBL.CopyRstToCollForCompanyAELetters"
		VB.Err.Raise(VB.Err.Number, VB.Err.Source, VB.Err.Description)
	End Function


	''' <summary>
	''' Appends 13 input parameters for a PensionExport object, in the order the caller's command
	''' expects. Like the letters version, it writes "" back into any Nothing string property of the
	''' object passed in.
	''' </summary>
	Private Function AppendPensionExportQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjPensionExport As clsPensionExport) As Boolean
        On Error GoTo ErrLabel

		With rcmdTorteTec
			.Parameters.Append(.CreateParameter("lngFKBeneficiary:", adInteger, adParamInput, 0, vobjPensionExport.FKBeneficiary))
			If vobjPensionExport.FileDefinitionName Is Nothing Then
				vobjPensionExport.FileDefinitionName = ""
			End If
			.Parameters.Append(.CreateParameter("strFileDefinitionName:", adVarChar, adParamInput, 100, vobjPensionExport.FileDefinitionName))
			If vobjPensionExport.SQL Is Nothing Then
				vobjPensionExport.SQL = ""
			End If
			' SQL, SQLHeader, SQLTrailer and SQLFrom are each declared 4000 long, SQLWhere 1000,
			' and SQLOrderBy and SQLGroupBy 100. Each size must stay in step with its column.
			.Parameters.Append(.CreateParameter("strSQL:", adVarChar, adParamInput, 4000, vobjPensionExport.SQL))
			If vobjPensionExport.ExportFolder Is Nothing Then
				vobjPensionExport.ExportFolder = ""
			End If
			.Parameters.Append(.CreateParameter("strExportFolder:", adVarChar, adParamInput, 200, vobjPensionExport.ExportFolder))
			If vobjPensionExport.Delimiter Is Nothing Then
				vobjPensionExport.Delimiter = ""
			End If
			' Delimiter is declared one character long, so only a single-character delimiter fits.
			.Parameters.Append(.CreateParameter("strDelimiter:", adVarChar, adParamInput, 1, vobjPensionExport.Delimiter))
			If vobjPensionExport.SourceQuery Is Nothing Then
				vobjPensionExport.SourceQuery = ""
			End If
			.Parameters.Append(.CreateParameter("strSourceQuery:", adVarChar, adParamInput, 100, vobjPensionExport.SourceQuery))
			If vobjPensionExport.SQLHeader Is Nothing Then
				vobjPensionExport.SQLHeader = ""
			End If
			.Parameters.Append(.CreateParameter("strSQLHeader:", adVarChar, adParamInput, 4000, vobjPensionExport.SQLHeader))
			If vobjPensionExport.SQLTrailer Is Nothing Then
				vobjPensionExport.SQLTrailer = ""
			End If
			.Parameters.Append(.CreateParameter("strSQLTrailer:", adVarChar, adParamInput, 4000, vobjPensionExport.SQLTrailer))
			If vobjPensionExport.SQLFrom Is Nothing Then
				vobjPensionExport.SQLFrom = ""
			End If
			.Parameters.Append(.CreateParameter("strSQLFrom:", adVarChar, adParamInput, 4000, vobjPensionExport.SQLFrom))
			If vobjPensionExport.SQLWhere Is Nothing Then
				vobjPensionExport.SQLWhere = ""
			End If
			.Parameters.Append(.CreateParameter("strSQLWhere:", adVarChar, adParamInput, 1000, vobjPensionExport.SQLWhere))
			If vobjPensionExport.SQLOrderBy Is Nothing Then
				vobjPensionExport.SQLOrderBy = ""
			End If
			.Parameters.Append(.CreateParameter("strSQLOrderBy:", adVarChar, adParamInput, 100, vobjPensionExport.SQLOrderBy))
			If vobjPensionExport.SQLGroupBy Is Nothing Then
				vobjPensionExport.SQLGroupBy = ""
			End If
			.Parameters.Append(.CreateParameter("strSQLGroupBy:", adVarChar, adParamInput, 100, vobjPensionExport.SQLGroupBy))
			' UseStaffNo is a Boolean and has no Nothing check; a False value is sent as is.
			.Parameters.Append(.CreateParameter("blnUseStaffNo:", adBoolean, adParamInput, 0, vobjPensionExport.UseStaffNo))
		End With

        AppendPensionExportQueryParams = True

		Exit Function

ErrLabel:
		If VB.Err.Source = My.Application.Info.AssemblyName Then VB.Err.Source = "clsQTACBL.AppendPensionExportQueryParams"
		VB.Err.Raise(VB.Err.Number, VB.Err.Source, VB.Err.Description)
	End Function

	''' <summary>
	''' Works the same way as the letters copy: a fresh collection, -1 for NULL keys, "" for NULL
	''' text and False for a NULL flag. It returns False only for an empty recordset and hands the
	''' collection to rcol only after every row is read.
	''' </summary>
	Private Function CopyRstToCollForPensionExport(ByRef rst As ADODB.Recordset, ByRef rcol As clsPensionExports) As Boolean
        On Error GoTo ErrLabel

        Dim objPensionExports As New clsPensionExports
        Dim objPensionExport As New clsPensionExport

		With rst
			' An empty recordset skips the loop and returns False, but rcol still receives the
			' new, empty collection below.
			If Not .BOF Then
				.MoveFirst()

				Do While Not .EOF
					objPensionExport = objPensionExports.Add("")
					' A NULL primary key gives PKPensionExport = -1, the same marker used for the
					' foreign key.
					If IsDBNull(.Fields("lngPKPensionExport").Value) Then
						objPensionExport.PKPensionExport = -1
					Else
						objPensionExport.PKPensionExport = .Fields("lngPKPensionExport").Value
					End If
					If IsDBNull(.Fields("lngFKBeneficiary").Value) Then
						objPensionExport.FKBeneficiary = -1
					Else
						objPensionExport.FKBeneficiary = .Fields("lngFKBeneficiary").Value
					End If
					If IsDBNull(.Fields("strFileDefinitionName").Value) Then
						objPensionExport.FileDefinitionName = ""
					Else
						objPensionExport.FileDefinitionName = .Fields("strFileDefinitionName").Value
					End If
					' Each SQL fragment is copied as a separate string. A NULL fragment becomes
					' "", so code that joins the fragments sees empty text rather than a null.
					If IsDBNull(.Fields("strSQL").Value) Then
						objPensionExport.SQL = ""
					Else
						objPensionExport.SQL = .Fields("strSQL").Value
					End If
					If IsDBNull(.Fields("strExportFolder").Value) Then
						objPensionExport.ExportFolder = ""
					Else
						objPensionExport.ExportFolder = .Fields("strExportFolder").Value
					End If
					If IsDBNull(.Fields("strDelimiter").Value) Then
						objPensionExport.Delimiter = ""
					Else
						objPensionExport.Delimiter = .Fields("strDelimiter").Value
					End If
					If IsDBNull(.Fields("strSourceQuery").Value) Then
						objPensionExport.SourceQuery = ""
					Else
						objPensionExport.SourceQuery = .Fields("strSourceQuery").Value
					End If
					If IsDBNull(.Fields("strSQLHeader").Value) Then
						objPensionExport.SQLHeader = ""
					Else
						objPensionExport.SQLHeader = .Fields("strSQLHeader").Value
					End If
					If IsDBNull(.Fields("strSQLTrailer").Value) Then
						objPensionExport.SQLTrailer = ""
					Else
						objPensionExport.SQLTrailer = .Fields("strSQLTrailer").Value
					End If
					If IsDBNull(.Fields("strSQLFrom").Value) Then
						objPensionExport.SQLFrom = ""
					Else
						objPensionExport.SQLFrom = .Fields("strSQLFrom").Value
					End If
					If IsDBNull(.Fields("strSQLWhere").Value) Then
						objPensionExport.SQLWhere = ""
					Else
						objPensionExport.SQLWhere = .Fields("strSQLWhere").Value
					End If
					If IsDBNull(.Fields("strSQLOrderBy").Value) Then
						objPensionExport.SQLOrderBy = ""
					Else
						objPensionExport.SQLOrderBy = .Fields("strSQLOrderBy").Value
					End If
					If IsDBNull(.Fields("strSQLGroupBy").Value) Then
						objPensionExport.SQLGroupBy = ""
					Else
						objPensionExport.SQLGroupBy = .Fields("strSQLGroupBy").Value
					End If
					If IsDBNull(.Fields("blnUseStaffNo").Value) Then
						objPensionExport.UseStaffNo = False
					Else
						objPensionExport.UseStaffNo = .Fields("blnUseStaffNo").Value
					End If

					.MoveNext()
				Loop
				objPensionExport = Nothing

				CopyRstToCollForPensionExport = True
			Else
				CopyRstToCollForPensionExport = False
			End If
		End With

		rcol = objPensionExports

		objPensionExport = Nothing
		objPensionExports = Nothing
		Exit Function

ErrLabel:
		' As in the letters copy, a missing column skips only that field's assignment and does not
		' abort the rest of the row.
		If VB.Err.Number = 3265 Then
			'Item cannot be found in the collection corresponding to the requested
			'name or ordinal.
			Resume Next
		End If
		If UCase(VB.Err.Source) = UCase(My.Application.Info.Title) Then VB.Err.Source = "clsQTACBL.CopyRstToCollForPensionExport"
		VB.Err.Raise(VB.Err.Number, VB.Err.Source, VB.Err.Description)
	End Function


    ''' <summary>
    ''' Appends 9 input parameters for one PensionExportDetail: the two foreign keys, ColumnName,
    ''' DefaultValue, RowOrder, RowTypeEnum, FKPensionExportGroup and Format. String properties that
    ''' are Nothing are set to "" on the object itself before being sent.
    ''' </summary>
    Private Function AppendPensionExportDetailQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjPensionExportDetail As clsPensionExportDetail) As Boolean
        On Error GoTo ErrLabel

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKPensionExport:", adInteger, adParamInput, 0, vobjPensionExportDetail.FKPensionExport))
            .Parameters.Append(.CreateParameter("lngFKPensionExportField:", adInteger, adParamInput, 0, vobjPensionExportDetail.FKPensionExportField))
            If vobjPensionExportDetail.ColumnName Is Nothing Then
                vobjPensionExportDetail.ColumnName = ""
            End If
            .Parameters.Append(.CreateParameter("strColumnName:", adVarChar, adParamInput, 100, vobjPensionExportDetail.ColumnName))
            If vobjPensionExportDetail.DefaultValue Is Nothing Then
                vobjPensionExportDetail.DefaultValue = ""
            End If
            .Parameters.Append(.CreateParameter("strDefaultValue:", adVarChar, adParamInput, 50, vobjPensionExportDetail.DefaultValue))
            ' RowOrder and RowTypeEnum go out as plain integers. Whatever numeric value the object
            ' holds is sent without a range check here.
            .Parameters.Append(.CreateParameter("lngRowOrder:", adInteger, adParamInput, 0, vobjPensionExportDetail.RowOrder))
            .Parameters.Append(.CreateParameter("lngRowTypeEnum:", adInteger, adParamInput, 0, vobjPensionExportDetail.RowTypeEnum))
            .Parameters.Append(.CreateParameter("lngFKPensionExportGroup:", adInteger, adParamInput, 0, vobjPensionExportDetail.FKPensionExportGroup))
            If vobjPensionExportDetail.Format Is Nothing Then
                vobjPensionExportDetail.Format = ""
            End If
            ' Format is declared only 20 long, the shortest text parameter in this method.
            .Parameters.Append(.CreateParameter("strFormat:", adVarChar, adParamInput, 20, vobjPensionExportDetail.Format))
        End With

        AppendPensionExportDetailQueryParams = True

        Exit Function

ErrLabel:
        If VB.Err.Source = My.Application.Info.AssemblyName Then VB.Err.Source = "clsQTACBL.AppendPensionExportDetailQueryParams"
        ' Re-raises with the same number and description, so the caller sees the original ADO
        ' error unless it was raised by this assembly.
        VB.Err.Raise(VB.Err.Number, VB.Err.Source, VB.Err.Description)
    End Function


End Class
