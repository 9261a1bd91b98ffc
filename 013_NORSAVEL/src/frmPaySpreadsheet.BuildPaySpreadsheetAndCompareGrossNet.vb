' Produces the pay spreadsheet, its output file name, and the pension and gross/net report data
' for a payroll form. BuildPaySpreadsheet calls BuildTitles and then BuildPayFile, either for the
' current company or for each company selected in the list. ReturnFileName builds the CSV name
' from the report type and the form's filter controls and stores it in gobjGlobalData. The
' recordset builders take a base query from GetSQL, append WHERE text through BuildWhereSQL and an
' ORDER BY, and open a read-only recordset. The two string builders read the pension export rows,
' sum contributions per employee and append comma-separated lines to the caller's text; every
' method re-raises any error it meets.
Option Strict Off
Option Explicit On
Imports VELRERIX
Imports ADODB
Partial Friend Class frmPaySpreadsheet
	Inherits System.Windows.Forms.Form

	
	''' <summary>
	''' Returns True whenever no error occurs, even if no pay file was written; whether a file was
	''' made is told to the user only through DisplayInformationMessage. Because errors are
	''' re-raised, a caller gets an exception rather than a False result.
	''' </summary>
	Public Function BuildPaySpreadsheet(ByRef rstrOneSpreadsheetToPrint As String, ByVal vblnIncludeHoursOnPaySpreadsheet As Boolean) As Boolean
		
		On Error GoTo ErrHand
		
		' The title collections are created once and passed to every BuildTitles and BuildPayFile
		' call, so the multi-company loop reuses the same objects for each company.
		Dim objTitleAdditions As clsAdditionDeductions
		Dim objTitleDeductions As clsAdditionDeductions
		Dim objTitlePension As clsPensionFunds
		
		Dim objCompanys As clsCompanys
		Dim intCount As Integer
		Dim rlngIndex As Integer
		Dim objDataItem As DataItem
		
		Dim rstrAdditionTitles As String
		Dim rstrDeductionTitles As String
		Dim rstrPensionTitles As String
		
		Dim lngIDX As Long
        Dim blnAtLeastOnePaySpreadsheetCreated As Boolean


		rstrAdditionTitles = ""
		rstrDeductionTitles = ""
		rstrPensionTitles = ""
		
		'ADDITIONS
		objTitleAdditions = New clsAdditionDeductions
		objTitleDeductions = New clsAdditionDeductions
		objTitlePension = New clsPensionFunds
		
		' Without the global spreadsheet flag only the current company is processed, using its key
		' and name from gobjGlobalData.
		If Not gobjGlobalData.GlobalSpreadsheet Then			
            If BuildTitles(rstrAdditionTitles, rstrDeductionTitles, rstrPensionTitles, objTitleAdditions, objTitleDeductions, objTitlePension, CInt(gobjGlobalData.CurrentCompany.PKCompany), vblnIncludeHoursOnPaySpreadsheet) Then
                If BuildPayFile(rstrAdditionTitles, rstrDeductionTitles, rstrPensionTitles, objTitleAdditions, objTitleDeductions, objTitlePension, CInt(gobjGlobalData.CurrentCompany.PKCompany), gobjGlobalData.CurrentCompany.CompanyName, rstrOneSpreadsheetToPrint, vblnIncludeHoursOnPaySpreadsheet) Then
                    DisplayInformationMessage("Pay File Created. ")
                    cmdCancel.Text = "Close"
                Else
                    DisplayInformationMessage("Pay File was not Created.")
                End If
            End If
		Else

			objCompanys = New clsCompanys
			' intCount advances for every list item, selected or not, so the bar counts all items;
			' once a selected item is reached the maximum is narrowed to the item count, which
			' still covers the final intCount.
			prgPay.Maximum = lstCompany.Items.Count + 1
			
			For lngIDX = 0 To lstCompany.Items.Count - 1
				
				If lstCompany.GetSelected(CInt(lngIDX)) Then
					
					' Each list entry is a DataItem whose ID serves as the company key and whose
					' Value is passed to BuildPayFile as the company name.
					objDataItem = lstCompany.Items(CInt(lngIDX))
					
					prgPay.Maximum = lstCompany.Items.Count
					
					' When all companies go into one spreadsheet, addition and deduction titles
					' keep building up from earlier companies so the shared header covers them
					' all; pension titles are reset for every company.
					If Not Me.OneSpreadsheet Then
						rstrAdditionTitles = ""
						rstrDeductionTitles = ""
					End If
					rstrPensionTitles = ""
					
                    If BuildTitles(rstrAdditionTitles, rstrDeductionTitles, rstrPensionTitles, objTitleAdditions, objTitleDeductions, objTitlePension, CInt(objDataItem.ID), vblnIncludeHoursOnPaySpreadsheet) Then
                        If BuildPayFile(rstrAdditionTitles, rstrDeductionTitles, rstrPensionTitles, objTitleAdditions, objTitleDeductions, objTitlePension, CInt(objDataItem.ID), objDataItem.Value, rstrOneSpreadsheetToPrint, vblnIncludeHoursOnPaySpreadsheet) Then
                            blnAtLeastOnePaySpreadsheetCreated = True
                        End If
                    End If
					
				End If
				
				' DoEvents lets the form repaint the progress bar and respond to the user between
				' companies.
				System.Windows.Forms.Application.DoEvents()
				intCount = intCount + 1
				prgPay.Value = intCount
			Next lngIDX
			
			' A single successful company is enough for the success message; companies that failed
			' are not reported separately.
			If blnAtLeastOnePaySpreadsheetCreated Then
				DisplayInformationMessage("Pay File was Created.")
				cmdCancel.Text = "Close"
			Else
				DisplayInformationMessage("Pay File was not Created.")
			End If
			
		End If
		
		BuildPaySpreadsheet = True
		
		Exit Function
ErrHand: 
		BuildPaySpreadsheet = False
		With Err
			' A generic assembly source is replaced by the method name so the origin survives as
			' the error travels up to the caller.
			If .Source = My.Application.Info.AssemblyName Then .Source = "frmPaySpreadsheet.BuildPaySpreadsheet"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Builds the file name into rstrFileName and also copies it to gobjGlobalData.FileName. If the
	''' report id matches no case, rstrFileName keeps whatever the caller passed in and that value
	''' is stored.
	''' </summary>
	Public Function ReturnFileName(ByRef rstrFileName As String, ByVal vstrPensionFundName As String) As Boolean
		
		Dim rstrCompanyName As String
		
		Dim rstrFilterText As String
		Dim rstrLocationFilter As String
		
		Dim rstrFilterName As String
		
		Dim objDepartments As clsDepartments
		Dim objDivisions As clsDivisions
		Dim objLocations As clsLocations
		
		
		rstrFilterName = ""
		rstrCompanyName = ""
		
        On Error GoTo ErrHand
        ' A selected company in the list takes priority; with an empty list or no selection the
        ' current company's name is used.
        If (lstCompany.Items.Count > 0) And (lstCompany.SelectedItems.Count > 0) Then
            rstrCompanyName = lstCompany.SelectedItem.ToString
        Else
            rstrCompanyName = gobjGlobalData.CurrentCompany.CompanyName
        End If
		
		
		Select Case gObjReportValues.ReportId
			
			Case enumReports.enumPayrollSpreadSheet
				If Me.OneSpreadsheet Then
					' The section text "(None)" means no section was chosen, so the combined name
					' starts with All Companies instead of the section name.
					If cboSection.Text = "(None)" Then
						' With the all-pay-frequency box checked, the name uses a fixed range text
						' in place of the start and end combos and leaves out mstrPayFrequency.
						If chkAllPayFreq(0).CheckState = System.Windows.Forms.CheckState.Checked Then
							rstrFileName = "All Companies 1 - 56  Pay SpreadSheet.csv"
						Else
							rstrFileName = "All Companies " & mstrPayFrequency & " " & cboStart.Text & " - " & cboEnd.Text & " Pay SpreadSheet.csv"
						End If
					Else
						If chkAllPayFreq(0).CheckState = System.Windows.Forms.CheckState.Checked Then
							rstrFileName = cboSection.Text & " 1 - 56  Pay SpreadSheet.csv"
						Else
							rstrFileName = cboSection.Text & " " & mstrPayFrequency & " " & cboStart.Text & " - " & cboEnd.Text & " Pay SpreadSheet.csv"
						End If
					End If
				Else
					
					If cboSection.Text = "(None)" Then
						If chkAllPayFreq(0).CheckState = System.Windows.Forms.CheckState.Checked Then
							rstrFileName = rstrCompanyName & " 1 - 56 Pay SpreadSheet.csv"
						Else
							' Department, division and location are each looked up only when their
							' key is above zero, and the first item of the returned collection
							' gives the name; a failed lookup leaves the filter name as it was.
							If gObjReportValues.PKDepartment > 0 Then
								
								objDepartments = New clsDepartments
								
								If gobjVELRERIX.TorteTecSelectEntity("Department", gObjReportValues.PKDepartment, objDepartments) Then
									rstrFilterName = objDepartments.Item(1).DepartmentName
								End If
								
							End If
							
							If gObjReportValues.PKDivision > 0 Then
								objDivisions = New clsDivisions
								
								If gobjVELRERIX.TorteTecSelectEntity("Division", gObjReportValues.PKDivision, objDivisions) Then
									rstrFilterName = rstrFilterName & " " & objDivisions.Item(1).DivisionName
								End If
								
								
							End If
							
							If gObjReportValues.PKLocation > 0 Then
								objLocations = New clsLocations
								
								If gobjVELRERIX.TorteTecSelectEntity("Location", gObjReportValues.PKLocation, objLocations) Then
									rstrFilterName = rstrFilterName & " " & objLocations.Item(1).LocationName
								End If
								
							End If
							
							' With no department, division or location set, rstrFilterName stays
							' empty and the name gets two spaces between the pay frequency and the
							' start period, for example company, frequency, two spaces, then 1 - 3
							' Pay SpreadSheet.csv for periods 1 to 3.
							rstrFileName = rstrCompanyName & " " & mstrPayFrequency & " " & rstrFilterName & " " & cboStart.Text & " - " & cboEnd.Text & " Pay SpreadSheet.csv"
						End If
					Else
						If chkAllPayFreq(0).CheckState = System.Windows.Forms.CheckState.Checked Then
							rstrFileName = rstrCompanyName & " " & cboSection.Text & " 1 - 56 Pay SpreadSheet.csv"
						Else
							rstrFileName = rstrCompanyName & " " & cboSection.Text & " " & mstrPayFrequency & " " & cboStart.Text & " - " & cboEnd.Text & " Pay SpreadSheet.csv"
						End If
					End If
					
				End If
				' For a single-employee run the name built above is discarded and replaced by one
				' that carries the current employee's staff number, surname and forenames.
				If EmployeeOnly Then
					rstrFileName = rstrCompanyName & " " & mstrPayFrequency & " " & cboStart.Text & " - " & cboEnd.Text & " " & gobjGlobalData.CurrentEmployee.StaffNo & " " & gobjGlobalData.CurrentEmployee.Surname & " " & gobjGlobalData.CurrentEmployee.Forenames & " Pay Spreadsheet.csv"
				End If
				
			Case enumReports.enumCostingReport
				
				rstrFileName = rstrCompanyName & " " & mstrPayFrequency & " " & cboStart.Text & " - " & cboEnd.Text & " Employee Cost.csv"
				
			Case enumReports.enumPensionsUploadSpreadSheet
				
				' A non-empty client number replaces the company name at the front of the pension
				' export name.
				If Len(gobjGlobalData.CurrentCompany.ClientNumber) > 0 Then
					rstrFileName = gobjGlobalData.CurrentCompany.ClientNumber & " " & vstrPensionFundName & " " & cboStart.Text & " - " & cboEnd.Text & " Pension submission Export.csv"
				Else
					rstrFileName = rstrCompanyName & " " & vstrPensionFundName & " " & cboStart.Text & " - " & cboEnd.Text & " Pension submission Export.csv"
				End If
				
		End Select
		
		gobjGlobalData.FileName = rstrFileName
		ReturnFileName = True

		Exit Function
ErrHand: 
		ReturnFileName = False
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "frmPaySpreadsheet.ReturnFileName"
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
		
	End Function


	' La function crée un recordset avec tous les employés qui ont un différence entre leur dernier paye avant Br est le montant pour le mois
    Public Function BuildrstCompareGrossNet(ByRef rrstCompareGrossNet As ADODB.Recordset) As Boolean
        ' The stored query text comes first, then every WHERE fragment, then an ORDER BY on
        ' company name, surname, forenames and lngTaxWm.
        On Error GoTo ErrHand

        Dim lblnOK As Boolean
        Dim rstrSQL As String
        Dim rstrOrderBySQL As String
        Dim rstrWhereSQL As String

        lblnOK = False
        rstrWhereSQL = ""

        ' GetSQL returns the base text for qryReportCompareGrossNet over mcnnTorteTec; the filter
        ' and sort text is appended to it as plain strings.
        rstrSQL = GetSQL("qryReportCompareGrossNet", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        BuildWhereSQL(rstrWhereSQL, "02", rstrSQL)
        BuildWhereSQL(rstrWhereSQL, "03", rstrSQL)

        '09.11.2012 TASK: 128
        'The Compare Net Gross Report has the follow change: It will be withe a historic only not with
        'the your on cours one.
        'CODE IN SERVER MIGRATION
        If gObjReportValues.TaxPeriodEnd = 1 Then gObjReportValues.TaxPeriodStart = gObjReportValues.TaxPeriodEnd
        ' SuppressSuperceded is set to True on the shared gObjReportValues before clauses 04
        ' onward are added. Like the TaxPeriodStart change above, it stays in place after this
        ' function returns, so an end period of 1 also leaves the start period at 1 for any later
        ' report using that object.
        gObjReportValues.SuppressSuperceded = True
        'END CODE IN SERVER MIGRATION

        BuildWhereSQL(rstrWhereSQL, "04", rstrSQL)
        BuildWhereSQL(rstrWhereSQL, "06", rstrSQL)
        BuildWhereSQL(rstrWhereSQL, "39", rstrSQL)

        BuildWhereSQL(rstrWhereSQL, "35", rstrSQL)

        rstrOrderBySQL = " ORDER BY strCompanyName, strSurname, strForenames, lngTaxWm "

        rstrSQL = rstrSQL & rstrWhereSQL & rstrOrderBySQL

        rrstCompareGrossNet = New ADODB.Recordset
        rrstCompareGrossNet.LockType = ADODB.LockTypeEnum.adLockReadOnly
        ' The select result goes into lblnOK but does not change the return value; the function
        ' returns True whenever nothing raises.
        lblnOK = gobjVELRERIX.TorteTecSelectRecordset(rstrSQL, rrstCompareGrossNet, ADODB.LockTypeEnum.adLockReadOnly)

        BuildrstCompareGrossNet = True

        Exit Function
ErrHand:
        BuildrstCompareGrossNet = False
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmPaySpreadsheet.BuildrstCompareGrossNet"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    'TASK SP104: 28/09/2006
	' La function crée un recordset avec le nombre d'employés par Pension Fund for the employee costs stats
    Public Function BuildrstPenionSchemeCount(ByRef rrstPenSchemeCount As ADODB.Recordset) As Boolean
        ' Adds only the 02 clause and no ORDER BY, so rows come back in whatever order the query
        ' gives; as above, True is returned whenever no error is raised.
        On Error GoTo ErrHand

        Dim lblnOK As Boolean
        Dim rstrSQL As String
        Dim rstrWhereSQL As String

        lblnOK = False
        rstrWhereSQL = ""

        rstrSQL = GetSQL("qryReportPenSchemeCount", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        BuildWhereSQL(rstrWhereSQL, "02", rstrSQL)
        rstrSQL = rstrSQL & rstrWhereSQL

        rrstPenSchemeCount = New ADODB.Recordset
        rrstPenSchemeCount.LockType = ADODB.LockTypeEnum.adLockReadOnly
        lblnOK = gobjVELRERIX.TorteTecSelectRecordset(rstrSQL, rrstPenSchemeCount, ADODB.LockTypeEnum.adLockReadOnly)

        BuildrstPenionSchemeCount = True
        Exit Function
ErrHand:
        BuildrstPenionSchemeCount = False
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmPaySpreadsheet.BuildrstPenionSchemeCount"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
	''' <summary>
	''' Reads the pension export rows for the given fund from BuildrstPenSubExport. For each
	''' employee group it appends a line of surname, NI number, summed dblMPEE, summed dblMPER and
	''' leave date. Each line starts with a newline, so the text gains a line break before the first
	''' record. Returns True only if at least one row was read; with no rows the result stays False
	''' without error.
	''' </summary>
	Public Function BuildStringCompareGrossNet(ByRef rstrFileText As String, ByVal vstrPensionFundName As String) As Boolean
		On Error GoTo ErrHand		

		Dim rstrSQL As String
		Dim rrstPenSubExport As ADODB.Recordset
        Dim rstrEmpName As String
		Dim rstrNatIns As String
        Dim rstrStaffNo As String
        Dim rstrLeaveDate As String
        Dim rdblSumMPEE As Double
        Dim rdblSumMPER As Double
        Dim rlngPayWM As Integer
        Dim rblnFirstTimeThrough As Boolean


		rstrEmpName = ""
		rstrStaffNo = ""
		rstrLeaveDate = ""
		rstrNatIns = ""
        rrstPenSubExport = New ADODB.Recordset
        rblnFirstTimeThrough = False

        If BuildrstPenSubExport(rrstPenSubExport, vstrPensionFundName) Then	
            ' rblnFirstTimeThrough marks the first row so that row cannot trigger the
            ' repeated-period break. It is cleared after every row, so after the loop it is False
            ' only if some row was read.
            rblnFirstTimeThrough = True
            While Not rrstPenSubExport.EOF
                ' A group ends when surname plus staff number changes, or when the same employee
                ' repeats the previous row's lngPayWM. Example: rows surname A staff 1 period 5
                ' (10, 20), A staff 1 period 6 (10, 20), then surname B give the line A,NI,20,40,
                ' when the B row arrives; if the second A row had also been period 5, two A lines
                ' of 10,20 would be written.
                If rrstPenSubExport.Fields("strSurname").Value & rrstPenSubExport.Fields("strStaffNO").Value <> rstrEmpName & rstrStaffNo Or (rrstPenSubExport.Fields("strSurname").Value & rrstPenSubExport.Fields("strStaffNO").Value = rstrEmpName & rstrStaffNo And rrstPenSubExport.Fields("lngPayWM").Value = rlngPayWM And rblnFirstTimeThrough = False) Then
                    ' Nothing is written before the first group has been read, because the held
                    ' name and NI number are still empty.
                    If Len(rstrEmpName) > 0 Or Len(rstrNatIns) > 0 Then
                        rstrFileText = rstrFileText & vbNewLine & rstrEmpName & "," & rstrNatIns & "," & rdblSumMPEE & "," & rdblSumMPER & "," & rstrLeaveDate
                        rdblSumMPEE = 0
                        rdblSumMPER = 0
                    End If
                End If
                rblnFirstTimeThrough = False
                ' Each running total is formatted to two decimals and then converted back to
                ' Double, so the sums are rounded at every step.
                rdblSumMPEE = FormatString(CStr(rdblSumMPEE + rrstPenSubExport.Fields("dblMPEE").Value), "################0.00")
                rdblSumMPER = FormatString(CStr(rdblSumMPER + rrstPenSubExport.Fields("dblMPER").Value), "################0.00")
                rstrNatIns = rrstPenSubExport.Fields("strNINumber").Value
                rstrStaffNo = rrstPenSubExport.Fields("strStaffNo").Value
                rstrEmpName = rrstPenSubExport.Fields("strSurname").Value
                rlngPayWM = rrstPenSubExport.Fields("lngPayWM").Value
                ' mstrSchemeName is a form field and ends up holding the fund name from the last
                ' row read.
                mstrSchemeName = rrstPenSubExport.Fields("strPensionFundName").Value
                ' The date 01/01/1800 is treated as no leave date and written as an empty field.
                If rrstPenSubExport.Fields("dtmLeaveDate").Value = "01/01/1800" Then
                    rstrLeaveDate = ""
                Else
                    rstrLeaveDate = FormatString(CStr(rrstPenSubExport.Fields("dtmLeaveDate").Value), "dd/MM/yyyy")
                End If
                BuildStringCompareGrossNet = True
                rrstPenSubExport.MoveNext()
            End While
            If rrstPenSubExport.State = ADODB.ObjectStateEnum.adStateOpen Then rrstPenSubExport.Close()
        End If
        ' Writes the last group, which the loop never writes because no following row comes to
        ' trigger a break.
        If rblnFirstTimeThrough = False Then
            If Len(rstrEmpName) > 0 Or Len(rstrNatIns) > 0 Then
                rstrFileText = rstrFileText & vbNewLine & rstrEmpName & "," & rstrNatIns & "," & rdblSumMPEE & "," & rdblSumMPER & "," & rstrLeaveDate
            End If
        End If

		Exit Function
ErrHand: 
        BuildStringCompareGrossNet = False
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "frmPaySpreadsheet.BuildStringCompareGrossNet"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

    ''' <summary>
    ''' Uses the same grouping, rounding and final write as BuildStringCompareGrossNet, with an
    ''' extra summed dblEmpAVCValue column placed before the leave date. The AVC total is reset
    ''' together with the other sums whenever a line is written.
    ''' </summary>
    Public Function BuildStringPenSubExport(ByRef rstrFileText As String, ByVal vstrPensionFundName As String) As Boolean
        On Error GoTo ErrHand

        Dim rstrSQL As String
        Dim rrstPenSubExport As ADODB.Recordset
        Dim rstrEmpName As String
        Dim rstrNatIns As String
        Dim rstrStaffNo As String
        Dim rstrLeaveDate As String
        Dim rdblSumMPEE As Double
        Dim rdblSumMPER As Double
        Dim rdblEmpAVCValue As Double
        Dim rlngPayWM As Integer
        Dim rblnFirstTimeThrough As Boolean


        rstrEmpName = ""
        rstrStaffNo = ""
        rstrNatIns = ""
        rstrLeaveDate = ""
        rrstPenSubExport = New ADODB.Recordset
        rblnFirstTimeThrough = False

        If BuildrstPenSubExport(rrstPenSubExport, vstrPensionFundName) Then
            rblnFirstTimeThrough = True
            While Not rrstPenSubExport.EOF
                If rrstPenSubExport.Fields("strSurname").Value & rrstPenSubExport.Fields("strStaffNO").Value <> rstrEmpName & rstrStaffNo Or (rrstPenSubExport.Fields("strSurname").Value & rrstPenSubExport.Fields("strStaffNO").Value = rstrEmpName & rstrStaffNo And rrstPenSubExport.Fields("lngPayWM").Value = rlngPayWM And rblnFirstTimeThrough = False) Then
                    If Len(rstrEmpName) > 0 Or Len(rstrNatIns) > 0 Then
                        rstrFileText = rstrFileText & vbNewLine & rstrEmpName & "," & rstrNatIns & "," & rdblSumMPEE & "," & rdblSumMPER & "," & rdblEmpAVCValue & "," & rstrLeaveDate
                        rdblSumMPEE = 0
                        rdblSumMPER = 0
                        rdblEmpAVCValue = 0
                    End If
                End If
                rblnFirstTimeThrough = False
                rdblSumMPEE = FormatString(CStr(rdblSumMPEE + rrstPenSubExport.Fields("dblMPEE").Value), "################0.00")
                rdblSumMPER = FormatString(CStr(rdblSumMPER + rrstPenSubExport.Fields("dblMPER").Value), "################0.00")
                rdblEmpAVCValue = FormatString(CStr(rdblEmpAVCValue + rrstPenSubExport.Fields("dblEmpAVCValue").Value), "################0.00")
                rstrNatIns = rrstPenSubExport.Fields("strNINumber").Value
                rstrStaffNo = rrstPenSubExport.Fields("strStaffNo").Value
                rstrEmpName = rrstPenSubExport.Fields("strSurname").Value
                rlngPayWM = rrstPenSubExport.Fields("lngPayWM").Value
                mstrSchemeName = rrstPenSubExport.Fields("strPensionFundName").Value
                If rrstPenSubExport.Fields("dtmLeaveDate").Value = "01/01/1800" Then
                    rstrLeaveDate = ""
                Else
                    rstrLeaveDate = FormatString(CStr(rrstPenSubExport.Fields("dtmLeaveDate").Value), "dd/MM/yyyy")
                End If
                BuildStringPenSubExport = True
                rrstPenSubExport.MoveNext()
            End While
            If rrstPenSubExport.State = ADODB.ObjectStateEnum.adStateOpen Then rrstPenSubExport.Close()
        End If
        ' Writes the group still held after the loop in the same six-column layout as the lines
        ' written inside it.
        If rblnFirstTimeThrough = False Then
            If Len(rstrEmpName) > 0 Or Len(rstrNatIns) > 0 Then
                rstrFileText = rstrFileText & vbNewLine & rstrEmpName & "," & rstrNatIns & "," & rdblSumMPEE & "," & rdblSumMPER & "," & rdblEmpAVCValue & "," & rstrLeaveDate
            End If
        End If

        Exit Function
ErrHand:
        BuildStringPenSubExport = False
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmPaySpreadsheet.BuildStringPenSubExport"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
	''' <summary>
	''' Limits the rows to one pension fund and sorts them by the company's sort setting. The string
	''' builders start a new line whenever the employee key changes, so rows for one employee that
	''' are not next to each other give more than one line.
	''' </summary>
	Public Function BuildrstPenSubExport(ByRef rrstPenSubExport As ADODB.Recordset, ByVal vstrPensionFundName As String) As Boolean
		
		On Error GoTo ErrHand
		
		Dim lblnOK As Boolean
		Dim rstrSQL As String
		Dim rstrOrderBySQL As String
		
		Dim rstrWhereSQL As String

		rstrOrderBySQL = ""
        lblnOK = False
		
		rstrWhereSQL = ""
		
		rstrSQL = GetSQL("qryReportPenSubExport", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
		
		BuildWhereSQL(rstrWhereSQL, "03", rstrSQL)
		
		BuildWhereSQL(rstrWhereSQL, "02", rstrSQL)
		
        BuildWhereSQL(rstrWhereSQL, "06", rstrSQL)
        BuildWhereSQL(rstrWhereSQL, "18", rstrSQL) 'pay freq filter
		
		BuildWhereSQL(rstrWhereSQL, "04", rstrSQL)
        BuildWhereSQL(rstrWhereSQL, "41", rstrSQL)

		
        ' Single quotes in the fund name are doubled, so a fund called Staff's Fund becomes the
        ' literal 'Staff''s Fund' in the SQL text.
        rstrWhereSQL = rstrWhereSQL & " and tblPensionFund.strPensionFundName = '" & Replace(vstrPensionFundName, "'", "''") & "'"


        ' Sorting by staff name takes priority over sorting by staff number; with neither flag set
        ' no ORDER BY is added.
        If gobjGlobalData.CurrentCompany.SortByStaffName Then
            rstrOrderBySQL = " ORDER BY strSurname,strForenames,strPensionFundName"
        Else
            If gobjGlobalData.CurrentCompany.SortByStaffNumber Then
                rstrOrderBySQL = " ORDER BY strStaffNo,strPensionFundName"
            End If
        End If
		
		rstrSQL = rstrSQL & rstrWhereSQL & rstrOrderBySQL

		rrstPenSubExport = New ADODB.Recordset
		rrstPenSubExport.LockType = ADODB.LockTypeEnum.adLockReadOnly
		' The recordset is opened read-only, and the function returns True whenever this call does
		' not raise, whatever lblnOK holds.
		lblnOK = gobjVELRERIX.TorteTecSelectRecordset(rstrSQL, rrstPenSubExport, ADODB.LockTypeEnum.adLockReadOnly)

		BuildrstPenSubExport = True
		
		Exit Function
ErrHand: 
		BuildrstPenSubExport = False
		
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "frmPaySpreadsheet.BuildrstPenSubExport"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
End Class
