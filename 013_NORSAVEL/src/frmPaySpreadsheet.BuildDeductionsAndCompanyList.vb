' Builds a pay record's deduction amounts as a comma-prefixed text row, copies the form's
' selection controls into the shared gObjReportValues object, fills the company list, and keeps
' cmdCreateFile enabled only while the list has a selection. PrepareReportValues splits the
' selection code and passes each element to PopRptValByCode, which reads the controls for that
' code. PopulateCompanyList refills lstCompany and selects the current company. The select,
' deselect and invert buttons and the list's change event then set cmdCreateFile. Each handler
' re-raises its error, first renaming the source when it names the application.
Option Strict Off
Option Explicit On
Partial Friend Class frmPaySpreadsheet
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Appends one amount per entry of vcolDeds to rstrDeductions, in collection order, and returns
	''' the result of the recordset select. rstrDeductions is added to, not reset, so any text it
	''' holds on entry stays at the front of the row.
	''' </summary>
	Public Function BuildDeductions(ByRef rstrDeductions As String, ByVal vlngPKPay As Integer, ByRef rcolDeductions As VELRERIX.clsAdditionDeductions, ByVal vcolDeds As Collection) As Boolean
		
		Dim adblCost() As Double
		Dim strWhereClause As String
		Dim objData As ADODB.Recordset
		Dim strSQL As String
		Dim i As Integer
		Dim blnRecord As Boolean
		
		On Error GoTo procError
		
		strWhereClause = ""
		' The pay key is stored on the shared report values before the query text and its where
		' clause are built.
		gObjReportValues.FKPay = vlngPKPay
		
		strSQL = GetSQL("qryPayAdditionDeductionSS", mcnnTorteTec, modEnums.qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
		
		' Each call may add a condition for its code to strWhereClause, which is then appended
		' after the query text.
		Call BuildWhereSQL(strWhereClause, "44", strSQL)
		Call BuildWhereSQL(strWhereClause, "62", strSQL)
		
		strSQL = strSQL & strWhereClause
		
		objData = New ADODB.Recordset
		objData.LockType = ADODB.LockTypeEnum.adLockReadOnly
		
		BuildDeductions = gobjVELRERIX.TorteTecSelectRecordset(strSQL, objData, ADODB.LockTypeEnum.adLockReadOnly)
		
		If objData.RecordCount > 0 Then
			objData.MoveFirst()
			' The array is sized 0 to Count, and only slots 1 to Count are read below, one per
			' deduction.
			ReDim adblCost(vcolDeds.Count)
			Do While Not objData.EOF
				' Each row's amount and description are passed with adblCost to
				' ReturnDeductionValue, and the loop afterwards reads amounts from adblCost.
				Call ReturnDeductionValue(vcolDeds, adblCost, objData.Fields("dblAmount").Value, objData.Fields("strDescription").Value)
				objData.MoveNext()
			Loop 
			
			For i = 1 To vcolDeds.Count
				rstrDeductions = rstrDeductions & FormatString(adblCost(i), "0.00") & ","
			Next i
			
			' The trailing comma is dropped and a leading comma is added so the row can follow
			' other columns. For example, amounts 12.5 and 0 give "12.50,0.00," and then
			' ",12.50,0.00". An empty vcolDeds leaves the text empty here.
			If Len(rstrDeductions) > 0 Then
				rstrDeductions = "," & LeftString(rstrDeductions, Len(rstrDeductions) - 1)
			Else
				rstrDeductions = ""
			End If 
			
		Else
			' With no rows, each deduction still gets a column. For example, three deductions give
			' ",0.00,0.00,0.00".
			For i = 1 To vcolDeds.Count
				rstrDeductions = rstrDeductions & "0.00,"
			Next i
			
			If Len(rstrDeductions) > 0 Then
				rstrDeductions = "," & LeftString(rstrDeductions, Len(rstrDeductions) - 1)
			End If
			
		End If 
		
		objData.Close()
		Exit Function
		
procError: 
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPaySpreadsheet.BuildDeductions"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
	''' <summary>
	''' Consumes the comma-separated selection code one element at a time. The loop ends only when
	''' GetNextStr has emptied strSelectionCode.
	''' </summary>
	Private Function PrepareReportValues() As Boolean
		
		Dim strSelectionCode As String
		Dim strCurrentElement As String
		
        On Error GoTo procError

        strSelectionCode = gObjReportValues.SelectionCode

        Do While Len(strSelectionCode) <> 0
            strCurrentElement = GetNextStr(strSelectionCode, ",")
            Call PopRptValByCode(strCurrentElement)
        Loop

        ' For these two reports, the company and tax period values are read again whatever the
        ' selection code held.
        If ((gObjReportValues.ReportId = 82) Or (gObjReportValues.ReportId = 129)) Then
            'first call is so that all the companies populated regarldess of the
            'clientcode/company name
            Call PopRptValByCode("03")

            'the global report values class object should call the properties
            'of each company to populate the customized(i.e. client number) company
            'in the serialised report values object
            Call PopRptValByCode("04")
        End If

        Exit Function

procError: 
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmPaySpreadsheet.PrepareReportValues"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
	
	''' <summary>
	''' Codes that read the same controls share a Case. Codes 01, 02, 05, 07, 08, 60 and any
	''' unmatched code change nothing.
	''' </summary>
	Private Function PopRptValByCode(ByVal vstrCode As String) As Boolean
		
		'declarations
		Dim objData As DataItem
		Dim i As Integer
		Dim strPayFrequencyPK As String
		
		strPayFrequencyPK = ""
        
        On Error GoTo procError
        Select Case vstrCode
            Case "01" 'Company name
            Case "02" 'Client number
            Case "03", "36", "109" 'Company PK
                ' When the all-frequencies box is clear, each checked option whose key lookup
                ' succeeds overwrites PayFrequency, so the last one checked in index order wins.
                If chkAllPayFreq((ControlIndex)).Checked = 0 Then
                    With optPayFrequency
                        For i = 1 To .Count
                            If .Item(i).Checked Then
                                If GetPayFreqPK(i, strPayFrequencyPK) Then
                                    gObjReportValues.PayFrequency = strPayFrequencyPK
                                End If
                            End If
                        Next i
                    End With
                End If
            Case "04", "59"
                ' An empty combo keeps the earlier period value. Text that CInt cannot convert
                ' raises an error and goes to procError.
                If cboStart.Text <> "" Then
                    gObjReportValues.TaxPeriodStart = CInt(cboStart.Text)
                End If
                If cboEnd.Text <> "" Then
                    gObjReportValues.TaxPeriodEnd = CInt(cboEnd.Text)
                End If
            Case "05"
            Case "06"

                If chkIncLeavers((ControlIndex)).Checked Then
                    gObjReportValues.IncLeavers = True
                Else
                    gObjReportValues.IncLeavers = False
                End If
            Case "07"
            Case "08"

            Case "67"
                ' A date is stored only when the text parses, otherwise the previous value
                ' remains.
                If IsDate(mecSelectionDate.Text) Then
                    gObjReportValues.SelectionDate = CDate(mecSelectionDate.Text)
                End If
            Case "60"
            Case "50"

                ' Selected company IDs are appended to whatever MultipleCompanies already holds,
                ' with the first one added without a comma. For example, IDs 5 and 9 added to an
                ' empty value give "5,9".
                For i = 0 To (lstCompany.SelectedItems.Count - 1)
                    If (Len(gObjReportValues.MultipleCompanies) = 0) Then
                        objData = lstCompany.SelectedItems.Item(i)
                        gObjReportValues.MultipleCompanies = CStr(objData.ID)
                    Else
                        objData = lstCompany.SelectedItems.Item(i)
                        gObjReportValues.MultipleCompanies = gObjReportValues.MultipleCompanies & "," & CStr(objData.ID)
                    End If
                Next i
            Case Else
        End Select
        Exit Function

procError: 
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmPaySpreadsheet.PopRptValByCode"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
	
	Private Sub PopulateCompanyList()
		
		'declarations
        Dim intCounter As Integer
		Dim intSelectedCompanyIndex As Integer
		Dim intSelectedListIndex As Integer
        Dim objData As DataItem
        Dim blnBureau As Boolean
        Dim blnSpecialist As Boolean
        Dim blnGetCompanies As Boolean
		
		On Error GoTo procError
		
        Dim saveCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		mcolCompanys = New VELRERIX.clsCompanys
		
        blnBureau = gobjGlobalData.Bureau
        blnSpecialist = gobjGlobalData.Specialist
		
        ' When the selection code contains "70" and the chosen section has ID -99, the bureau and
        ' specialist flags are cleared only for the company lookup below. They are restored right
        ' after it.
        If (gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True) And InStr(gObjReportValues.SelectionCode, "70") > 0 Then
            objData = cboSection.Items.Item(cboSection.SelectedIndex)
            If objData.ID = -99 Then
                gobjGlobalData.Bureau = False
                gobjGlobalData.Specialist = False
            End If
        End If
        blnGetCompanies = ReturnCompaniesUserCanView(mcolCompanys)
        gobjGlobalData.Bureau = blnBureau
        gobjGlobalData.Specialist = blnSpecialist
        With lstCompany
            .Items.Clear()
            ' Closed companies are left out of the list but still counted by intCounter. So
            ' intSelectedCompanyIndex is the 1-based position in mcolCompanys, while
            ' intSelectedListIndex is the 1-based position in the list. For example, with A
            ' closed, then B, then C as the current company, they are 3 and 2, and the list
            ' selects index 1.
            For Each mobjCompany In mcolCompanys.CollectionObj
                If Not mobjCompany.Closed Then
                    ' The client number is shown instead of the name only when the global setting
                    ' asks for it and the company has one.
                    If gobjGlobalData.CompanyClientCode And Len(mobjCompany.ClientNumber) > 0 Then
                        .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.ClientNumber))
                    Else
                        .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.CompanyName))
                    End If
                End If
                If mobjCompany.PKCompany = gobjGlobalData.CurrentCompany.PKCompany Then
                    intSelectedCompanyIndex = intCounter + 1
                    If Not mobjCompany.Closed Then intSelectedListIndex = .Items.Count
                End If
                intCounter = intCounter + 1
            Next mobjCompany
            If .Items.Count > 0 Then
                ' Zero means the current company was not found or is closed, so the first item is
                ' chosen.
                If intSelectedListIndex = -1 Or intSelectedListIndex = 0 Then
                    .SelectedIndex = 0
                Else
                    If .Items.Count = 1 Then
                        .SelectedIndex = 0
                    Else
                        .SelectedIndex = intSelectedListIndex - 1
                    End If
                End If
            End If
        End With
        ' mobjCompany is set to the current company's entry. If it was not found, mobjCompany
        ' keeps the last company from the loop.
        If mcolCompanys.Count > 0 AndAlso intSelectedCompanyIndex > 0 Then
            mobjCompany = mcolCompanys.Item(intSelectedCompanyIndex)
        End If
        System.Windows.Forms.Cursor.Current = saveCursor

        Exit Sub

procError: 
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmPaySpreadsheet.PopulateCompanyList"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub
	
''' <summary>
''' Selects every item and enables the create button directly, without the list scan.
''' </summary>
Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click
    Dim i As Integer
		
		On Error GoTo procError
		
		
        For i = 0 To lstCompany.Items.Count - 1
            lstCompany.SetSelected(i, True)
        Next i
        cmdCreateFile.Enabled = True
		
		Exit Sub
		
procError: 
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = "frmPaySpreadsheet.cmdSelectAll_Click"
		End If 
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Sub

''' <summary>
''' Clears every selection, so the create button is disabled directly.
''' </summary>
Private Sub cmdDeselectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeselectAll.Click
    Dim i As Integer
		
		On Error GoTo procError
		
		
        For i = 0 To lstCompany.Items.Count - 1
            lstCompany.SetSelected(i, False)
        Next i
        cmdCreateFile.Enabled = False
		
		Exit Sub
		
procError: 
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = "frmPaySpreadsheet.cmdDeselectAll_Click"
		End If 
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Sub

''' <summary>
''' Flips each item's selection. The result may be empty, so the button state is recalculated from
''' the list afterwards.
''' </summary>
Private Sub cmdInverseSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInverseSelection.Click
    Dim i As Integer
		
		On Error GoTo procError
		
        For i = 0 To lstCompany.Items.Count - 1
            If lstCompany.GetSelected(i) = False Then
                lstCompany.SetSelected(i, True)
            Else
                lstCompany.SetSelected(i, False)

            End If
        Next i
		
		Call EnableCompanyList()
		
		Exit Sub
		
procError: 
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = "frmPaySpreadsheet.cmdInverseSelection_Click"
		End If 
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Sub
	
	''' <summary>
	''' Enables the create button if at least one item is selected. Every item is checked, and no
	''' item stops the loop early.
	''' </summary>
	Private Sub EnableCompanyList()
		
        Dim i As Integer
		
		On Error GoTo procError
		
        cmdCreateFile.Enabled = False
        For i = 0 To lstCompany.Items.Count - 1
            If lstCompany.GetSelected(i) = True Then
                cmdCreateFile.Enabled = True
            End If
        Next i
		
		Exit Sub
		
procError: 
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = "frmPaySpreadsheet.EnableCompanyList"
		End If 
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Sub
	
Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged
		
		On Error GoTo procError
		
        ' The file destination is reset only once the Populated flag is set.
        If Populated Then
            Call SetFileDestination()
        End If
		
        ' Whether the create button is enabled is worked out again from the list on every
        ' selection change.
        Call EnableCompanyList()

		Exit Sub
		
procError: 
		If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
			Err.Source = "frmPaySpreadsheet."
		End If 
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Sub
End Class
