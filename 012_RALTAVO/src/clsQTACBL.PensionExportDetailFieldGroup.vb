' Converts between ADO data and the pension-export detail, field and group objects, the
' beneficiary-type objects and the automated-report objects. The CopyRstToColl functions rewind a
' Recordset, add one item per row to a new typed collection and hand that collection back through
' rcol. The Append…QueryParams functions push an object's properties onto an ADODB.Command as
' input parameters, in the sequence the command expects. Database nulls become -1 for numeric
' properties and an empty string for text properties, and Nothing strings are replaced by an empty
' string before they are sent. Errors are re-raised with the function's name as their source.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY
Imports ADODB

Partial Public Class clsQTACBL

#Region "Pension Export Details"

	''' <summary>
	''' Builds a clsPensionExportDetails from every row of rst and returns it through rcol. The
	''' result is True when rst had at least one row and False when it was empty. With Option Strict
	''' Off, each Field.Value (an Object) is converted implicitly to the property's type.
	''' </summary>
	Private Function CopyRstToCollForPensionExportDetail(ByRef rst As ADODB.Recordset, ByRef rcol As clsPensionExportDetails) As Boolean
		On Error GoTo LocalError

		Dim objItem As clsPensionExportDetail
		Dim objChild As clsPensionExportDetails

		' The collection is created before rst is checked, so an empty recordset still hands back
		' an empty collection, not Nothing.
		objChild = New clsPensionExportDetails
		CopyRstToCollForPensionExportDetail = False
		objItem = New clsPensionExportDetail

		With rst
			' An empty recordset is positioned at both BOF and EOF, so testing BOF alone is enough
			' to detect it.
			If (Not .BOF) Then

				' Rewinding first means every row is copied, even if the caller left the cursor
				' part-way through.
				.MoveFirst()
				Do While Not .EOF
					' Add creates the item inside the collection and returns it, so the
					' assignments below fill the stored item directly.
					objItem = objChild.Add("")
					' A null numeric column becomes -1. For example, a row whose lngRowOrder is
					' null yields RowOrder = -1, while a stored 3 stays 3.
					If IsDBNull(rst.Fields("lngPKPensionExportDetail").Value) Then
						objItem.PKPensionExportDetail = -1
					Else
						objItem.PKPensionExportDetail = rst.Fields("lngPKPensionExportDetail").Value
					End If
					If IsDBNull(rst.Fields("lngFKPensionExport").Value) Then
						objItem.FKPensionExport = -1
					Else
						objItem.FKPensionExport = rst.Fields("lngFKPensionExport").Value
					End If
					If IsDBNull(rst.Fields("lngFKPensionExportField").Value) Then
						objItem.FKPensionExportField = -1
					Else
						objItem.FKPensionExportField = rst.Fields("lngFKPensionExportField").Value
					End If
					' A null text column becomes an empty string, so callers never see DBNull in
					' string properties.
					If IsDBNull(rst.Fields("strColumnName").Value) Then
						objItem.ColumnName = ""
					Else
						objItem.ColumnName = rst.Fields("strColumnName").Value
					End If
					If IsDBNull(rst.Fields("strDefaultValue").Value) Then
						objItem.DefaultValue = ""
					Else
						objItem.DefaultValue = rst.Fields("strDefaultValue").Value
					End If
					If IsDBNull(rst.Fields("lngRowOrder").Value) Then
						objItem.RowOrder = -1
					Else
						objItem.RowOrder = rst.Fields("lngRowOrder").Value
					End If
					If IsDBNull(rst.Fields("lngRowTypeEnum").Value) Then
						objItem.RowTypeEnum = -1
					Else
						objItem.RowTypeEnum = rst.Fields("lngRowTypeEnum").Value
					End If
					If IsDBNull(rst.Fields("lngFKPensionExportGroup").Value) Then
						objItem.FKPensionExportGroup = -1
					Else
						objItem.FKPensionExportGroup = rst.Fields("lngFKPensionExportGroup").Value
					End If
					If IsDBNull(rst.Fields("strFormat").Value) Then
						objItem.Format = ""
					Else
						objItem.Format = rst.Fields("strFormat").Value
					End If
					.MoveNext()
				Loop
				objItem = Nothing
				CopyRstToCollForPensionExportDetail = True

			Else

				' rcol is still assigned below, so the caller gets an empty collection together
				' with False.
				CopyRstToCollForPensionExportDetail = False

			End If
		End With
		' rcol is set only on the normal path. If an error is re-raised, the caller's collection
		' is left untouched.
		rcol = objChild
		objItem = Nothing
		objChild = Nothing

		Exit Function
LocalError:
		With Err
			' ADO error 3265 means the named field is not in the recordset. Resume Next lets the
			' copy carry on, so a query that omits a column still loads the other columns.
			If Err.Number = 3265 Then
				Resume Next
			End If
			' The source is replaced only when it is the application title, compared
			' case-insensitively. Errors raised by other components keep their own source.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.CopyRstToCollForPensionExportDetail"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

    ''' <summary>
    ''' Appends the field's nine input parameters to rcmdTorteTec. Their order must match the order in
    ''' which the save query expects them. Text uses adVarChar (200) with the given maximum length,
    ''' numbers use adInteger (3), and every parameter is input (1).
    ''' </summary>
    Private Function AppendPensionExportFieldQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPensionExportField As clsPensionExportField) As Boolean
        On Error GoTo LocalError

        With rcmdTorteTec

            ' CreateParameter receives an empty string instead of Nothing. The replacement is
            ' written back onto the passed object.
            If vobjPensionExportField.FieldDescription Is Nothing Then
                vobjPensionExportField.FieldDescription = ""
            End If
            .Parameters.Append(.CreateParameter("strFieldDescription:", 200, 1, 100, vobjPensionExportField.FieldDescription))

            If vobjPensionExportField.FieldName Is Nothing Then
                vobjPensionExportField.FieldName = ""
            End If
            .Parameters.Append(.CreateParameter("strFieldName:", 200, 1, 1000, vobjPensionExportField.FieldName))

            If vobjPensionExportField.Table Is Nothing Then
                vobjPensionExportField.Table = ""
            End If
            .Parameters.Append(.CreateParameter("strTable:", 200, 1, 50, vobjPensionExportField.Table))

            ' Integer properties are sent as they are, with no null mapping. A -1 that a copy
            ' function stored for a null column is therefore sent back as -1.
            .Parameters.Append(.CreateParameter("lngFieldOrder:", 3, 1, , vobjPensionExportField.FieldOrder))

            .Parameters.Append(.CreateParameter("lngSection:", 3, 1, , vobjPensionExportField.Section))

            .Parameters.Append(.CreateParameter("lngCategory:", 3, 1, , vobjPensionExportField.Category))

            .Parameters.Append(.CreateParameter("lngGroup:", 3, 1, , vobjPensionExportField.Group))

            If vobjPensionExportField.Format Is Nothing Then
                vobjPensionExportField.Format = ""
            End If
            .Parameters.Append(.CreateParameter("strFormat:", 200, 1, 50, vobjPensionExportField.Format))

            If vobjPensionExportField.FieldLongDescription Is Nothing Then
                vobjPensionExportField.FieldLongDescription = ""
            End If
            .Parameters.Append(.CreateParameter("strFieldLongDescription:", 200, 1, 500, vobjPensionExportField.FieldLongDescription))

        End With

        AppendPensionExportFieldQueryParams = True

        Exit Function
LocalError:
        With Err
            ' Unlike the copy functions, this handler compares the source with the assembly name,
            ' and the comparison is case-sensitive.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsQTACBL.AppendPensionExportFieldQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        AppendPensionExportFieldQueryParams = False

    End Function

#End Region

#Region "Pension Export Fields"

	''' <summary>
	''' Builds a clsPensionExportFields from every row of rst, returning True for a non-empty
	''' recordset and False for an empty one. The new collection goes to rcol in both cases. It
	''' follows the same null rules as the detail copy: numeric columns become -1 and text columns
	''' become an empty string.
	''' </summary>
	Private Function CopyRstToCollForPensionExportField(ByRef rst As ADODB.Recordset, ByRef rcol As clsPensionExportFields) As Boolean
		On Error GoTo LocalError

		Dim objItem As clsPensionExportField
		Dim objChild As clsPensionExportFields

		objChild = New clsPensionExportFields
		CopyRstToCollForPensionExportField = False
		objItem = New clsPensionExportField

		With rst
			If (Not .BOF) Then

				' Rewinds so that all rows are included, whatever the cursor position on entry.
				.MoveFirst()
				Do While Not .EOF
					objItem = objChild.Add("")
					If IsDBNull(rst.Fields("lngPKPensionExportField").Value) Then
						objItem.PKPensionExportField = -1
					Else
						objItem.PKPensionExportField = rst.Fields("lngPKPensionExportField").Value
					End If
					If IsDBNull(rst.Fields("strFieldDescription").Value) Then
						objItem.FieldDescription = ""
					Else
						objItem.FieldDescription = rst.Fields("strFieldDescription").Value
					End If
					If IsDBNull(rst.Fields("strFieldName").Value) Then
						objItem.FieldName = ""
					Else
						objItem.FieldName = rst.Fields("strFieldName").Value
					End If
					If IsDBNull(rst.Fields("strTable").Value) Then
						objItem.Table = ""
					Else
						objItem.Table = rst.Fields("strTable").Value
					End If
					If IsDBNull(rst.Fields("lngFieldOrder").Value) Then
						objItem.FieldOrder = -1
					Else
						objItem.FieldOrder = rst.Fields("lngFieldOrder").Value
					End If
					If IsDBNull(rst.Fields("lngSection").Value) Then
						objItem.Section = -1
					Else
						objItem.Section = rst.Fields("lngSection").Value
					End If
					If IsDBNull(rst.Fields("lngCategory").Value) Then
						objItem.Category = -1
					Else
						objItem.Category = rst.Fields("lngCategory").Value
					End If
					If IsDBNull(rst.Fields("lngGroup").Value) Then
						objItem.Group = -1
					Else
						objItem.Group = rst.Fields("lngGroup").Value
					End If
					If IsDBNull(rst.Fields("strFormat").Value) Then
						objItem.Format = ""
					Else
						objItem.Format = rst.Fields("strFormat").Value
					End If
					' A null long description becomes an empty string, matching the 500-character
					' text parameter this field is saved with.
					If IsDBNull(rst.Fields("strFieldLongDescription").Value) Then
						objItem.FieldLongDescription = ""
					Else
						objItem.FieldLongDescription = rst.Fields("strFieldLongDescription").Value
					End If
					.MoveNext()
				Loop
				objItem = Nothing
				CopyRstToCollForPensionExportField = True

			Else

				CopyRstToCollForPensionExportField = False

			End If
		End With
		rcol = objChild
		objItem = Nothing
		objChild = Nothing

		Exit Function
LocalError:
		With Err
			' A column missing from the query (ADO error 3265) is skipped, so the copy goes on and
			' that property keeps the value the new item started with.
			If Err.Number = 3265 Then
				Resume Next
			End If
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.CopyRstToCollForPensionExportField"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

#End Region

#Region "Pension Export Groups"

	''' <summary>
	''' Appends two input parameters in this order: strRowGroup as text (adVarChar, size 50), then
	''' lngRowOrder as an integer (adInteger). The command must expect them in the same sequence.
	''' Returns True once both are added, and any error is re-raised to the caller.
	''' </summary>
	Private Function AppendPensionExportGroupQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPensionExportGroup As clsPensionExportGroup) As Boolean
        On Error GoTo LocalError

        With rcmdTorteTec

            ' Replaces a Nothing RowGroup with an empty string so the text parameter always gets a
            ' string value.
            If vobjPensionExportGroup.RowGroup Is Nothing Then
                vobjPensionExportGroup.RowGroup = ""
            End If
            .Parameters.Append(.CreateParameter("strRowGroup:", 200, 1, 50, vobjPensionExportGroup.RowGroup))

            .Parameters.Append(.CreateParameter("lngRowOrder:", 3, 1, , vobjPensionExportGroup.RowOrder))


        End With

        AppendPensionExportGroupQueryParams = True


        Exit Function
LocalError:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsQTACBL.AppendPensionExportGroupQueryParams"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        AppendPensionExportGroupQueryParams = False

    End Function

	''' <summary>
	''' Copies each row of rst into a new clsPensionExportGroups, with primary key, RowGroup and
	''' RowOrder. Null keys and orders become -1, and a null RowGroup becomes an empty string.
	''' Returns False for an empty recordset, but rcol still receives the empty collection.
	''' </summary>
	Private Function CopyRstToCollForPensionExportGroup(ByRef rst As ADODB.Recordset, ByRef rcol As clsPensionExportGroups) As Boolean
		On Error GoTo LocalError

		Dim objItem As clsPensionExportGroup
		Dim objChild As clsPensionExportGroups

		objChild = New clsPensionExportGroups
		CopyRstToCollForPensionExportGroup = False
		objItem = New clsPensionExportGroup

		With rst
			If (Not .BOF) Then

				.MoveFirst()
				Do While Not .EOF
					objItem = objChild.Add("")
					If IsDBNull(rst.Fields("lngPKPensionExportGroup").Value) Then
						objItem.PKPensionExportGroup = -1
					Else
						objItem.PKPensionExportGroup = rst.Fields("lngPKPensionExportGroup").Value
					End If
					If IsDBNull(rst.Fields("strRowGroup").Value) Then
						objItem.RowGroup = ""
					Else
						objItem.RowGroup = rst.Fields("strRowGroup").Value
					End If
					If IsDBNull(rst.Fields("lngRowOrder").Value) Then
						objItem.RowOrder = -1
					Else
						objItem.RowOrder = rst.Fields("lngRowOrder").Value
					End If
					.MoveNext()
				Loop
				objItem = Nothing
				CopyRstToCollForPensionExportGroup = True

			Else

				CopyRstToCollForPensionExportGroup = False

			End If
		End With
		rcol = objChild
		objItem = Nothing
		objChild = Nothing

		Exit Function
LocalError:
		With Err
			' ADO error 3265 (field not found) resumes after the failing statement, so one absent
			' column does not stop the rest of the rows from loading.
			If Err.Number = 3265 Then
				Resume Next
			End If
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.CopyRstToCollForPensionExportGroup"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

#End Region

#Region "Beneficiary Type"

	''' <summary>
	''' Appends a single input parameter, strBeneficiaryType, as adVarChar with size 50. The command
	''' is expected to take this text as its only value from this object.
	''' </summary>
	Private Function AppendBeneficiaryTypeQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjBeneficiaryType As clsBeneficiaryType) As Boolean
		On Error GoTo LocalError

		With rcmdTorteTec

			' Replaces a Nothing BeneficiaryType with an empty string before it is sent.
			If vobjBeneficiaryType.BeneficiaryType Is Nothing Then
				vobjBeneficiaryType.BeneficiaryType = ""
			End If
			.Parameters.Append(.CreateParameter("strBeneficiaryType:", 200, 1, 50, vobjBeneficiaryType.BeneficiaryType))


		End With

		AppendBeneficiaryTypeQueryParams = True


		Exit Function
LocalError:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsQTACBL.AppendBeneficiaryTypeQueryParams"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		AppendBeneficiaryTypeQueryParams = False

	End Function

	''' <summary>
	''' Fills a new clsBeneficiaryTypes with one item per row, holding the primary key and the type
	''' text. A null key becomes -1 and null text becomes an empty string. Returns True if rows were
	''' found, otherwise False with an empty collection in rcol.
	''' </summary>
	Private Function CopyRstToCollForBeneficiaryType(ByRef rst As ADODB.Recordset, ByRef rcol As clsBeneficiaryTypes) As Boolean
		On Error GoTo LocalError

		Dim objItem As clsBeneficiaryType
		Dim objChild As clsBeneficiaryTypes

		objChild = New clsBeneficiaryTypes
		CopyRstToCollForBeneficiaryType = False
		objItem = New clsBeneficiaryType

		With rst
			If (Not .BOF) Then

				' Starts from the first row so no rows are skipped.
				.MoveFirst()
				Do While Not .EOF
					objItem = objChild.Add("")
					If IsDBNull(rst.Fields("lngPKBeneficiaryType").Value) Then
						objItem.PKBeneficiaryType = -1
					Else
						objItem.PKBeneficiaryType = rst.Fields("lngPKBeneficiaryType").Value
					End If
					If IsDBNull(rst.Fields("strBeneficiaryType").Value) Then
						objItem.BeneficiaryType = ""
					Else
						objItem.BeneficiaryType = rst.Fields("strBeneficiaryType").Value
					End If
					.MoveNext()
				Loop
				objItem = Nothing
				CopyRstToCollForBeneficiaryType = True

			Else

				CopyRstToCollForBeneficiaryType = False

			End If
		End With
		rcol = objChild
		objItem = Nothing
		objChild = Nothing

		Exit Function
LocalError:
		With Err
			' A missing column (ADO error 3265) does not end the copy, because execution resumes
			' after the statement that failed.
			If Err.Number = 3265 Then
				Resume Next
			End If
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.CopyRstToCollForBeneficiaryType"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

#End Region

#Region "Automated Reports"

	''' <summary>
	''' Appends five input parameters in this order: company, pay frequency, report ID, the YTD flag
	''' and the report action. The command's own parameter sequence must match. None of these
	''' properties is checked for Nothing, since all of them are passed as numeric or Boolean
	''' values.
	''' </summary>
	Private Function AppendAutomatedReportQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjAutomatedReport As clsAutomatedReport) As Boolean
		On Error GoTo LocalError

		With rcmdTorteTec

			.Parameters.Append(.CreateParameter("lngFKCompany:", 3, 1, , vobjAutomatedReport.FKCompany))

			.Parameters.Append(.CreateParameter("lngFKPayFrequency:", 3, 1, , vobjAutomatedReport.FKPayFrequency))

			.Parameters.Append(.CreateParameter("lngFKReportID:", 3, 1, , vobjAutomatedReport.FKReportID))

			' Type 11 is adBoolean, so YTD travels as a true/false value rather than as an integer
			' like the other four parameters.
			.Parameters.Append(.CreateParameter("blnYTD:", 11, 1, , vobjAutomatedReport.YTD))

			.Parameters.Append(.CreateParameter("lngReportAction:", 3, 1, , vobjAutomatedReport.ReportAction))


		End With

		AppendAutomatedReportQueryParams = True


		Exit Function
LocalError:
		With Err
			' The source is renamed to this function only when the error came from this assembly,
			' so callers can tell where the parameter build failed.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsQTACBL.AppendAutomatedReportQueryParams"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		AppendAutomatedReportQueryParams = False

	End Function

#End Region

End Class
