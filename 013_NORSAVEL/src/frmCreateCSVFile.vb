' Builds a CSV import file of pay items for the employees under the node selected in the main
' form's company tree. On load, Initialise reads that node's pay frequency and ticks the matching
' frequency option, whose CheckedChanged handler sets the week count and tax period and rebuilds
' the file name. Initialise then fills three checked lists (company additions, company deductions
' and a fixed set of other fields), each entry shown as a description and short code. Create File
' runs BuildShortCodes to turn the ticked items into header columns, then BuildImportFile writes
' the header and one row per chosen employee from BuildStringForEachEmployee to the path shown in
' lblDestination. Shared state lives in gobjGlobalData and in mstrPayFrequency, which filters the
' employee query.
Option Strict Off
Option Explicit On

Imports VELRERIX
Friend Class frmCreateCSVFile
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The values 0 and 1 are passed to frmAdditionsDeductions as StartTab, so it opens on the
	''' addition or the deduction tab.
	''' </summary>
	Private Enum qgTabNumberEnum
		qgTabAddition
		qgTabDeduction
	End Enum
	
	Private Const mstr_MODULE_NAME As String = "frmCreateCSVFile"
	''' <summary>
	''' Joins description and short code in every list entry. ReturnShortCode splits on its first
	''' occurrence, and the ItemCheck handlers treat an entry without it as having no short code.
	''' </summary>
	Private Const mstr_SEPARATOR As String = " --- "
	
	''' <summary>
	''' Backs Populated. It is False while the form is being filled or its lists are being ticked in
	''' bulk, and True once that work is done.
	''' </summary>
	Private mblnPopulated As Boolean
	
	Private mlngIndex As Integer
	''' <summary>
	''' These hold the values given to the fixed "other" entries in PopulateBureauListBox, each an
	''' offset from mlngIndex. The export reads only the entry text.
	''' </summary>
	Private mlngHoursItemData As Integer
	Private mlngHolidayHoursItemData As Integer
	Private mlngHolidayPayItemData As Integer
	Private mlngTaxCodeItemData As Integer
	Private mlngSalaryItemData As Integer
	Private mlngHourlyRateItemData As Integer
	Private mlngBankSortItemData As Integer
	Private mlngBankAccItemData As Integer
	Private mlngPayWMItemData As Integer
	Private mlngW1M1ItemData As Integer
	Private mlngHolidayDays As Integer
	Private mlngSTDHours As Integer
	Private mlngBasicThisPeriod As Integer
	''' <summary>
	''' Pay frequency name ("Weekly", "2-weekly", "4-weekly" or "Monthly") used to filter employees
	''' in BuildStringForEachEmployee. It is set by the frequency option handler, and by Initialise
	''' when the system date is not used.
	''' </summary>
	Private mstrPayFrequency As String
	Private mlngPayslipMsg As Integer
	
	Public Property Populated() As Boolean
		Get
			Populated = mblnPopulated
		End Get
		Set(ByVal Value As Boolean)
			mblnPopulated = Value
		End Set
	End Property
	
	Private Function Initialise() As Boolean
		
		' Errors whose source is the application are re-raised with this method's name, so
		' frmCreateCSVFile_Load can display where they began.
		On Error GoTo ErrLabel
		
		Dim objfrmMain As frmMain
		Dim objCompanyNode As System.Windows.Forms.TreeNode
		Dim blnOK As Boolean
		Dim lngLowestPayLevelOffset As Integer
		Dim strPayFrequency As String
		Dim lngPayFrequency As Integer
		Dim lngPayFrequencyN As Integer
		Dim lngPayPeriods As Integer
		Dim vntPayPeriodStartDate As Object
		Dim vntPayPeriodEndDate As Object
		Dim enmPayAction As modEnums.qgPayActionEnum
		Dim lngMostPopularPayPeriodNo As Integer
		Dim lngCurrentPayPeriodNo As Integer
		Dim enmPayNo As modEnums.qgDisplayLevelsEnum
		Dim lngPayIndex As Integer
		Dim enmDeptNo As modEnums.qgDisplayLevelsEnum
		Dim lngDeptIndex As Integer
		Dim enmDivNo As modEnums.qgDisplayLevelsEnum
		Dim lngDivIndex As Integer
		
		'UPGRADE_WARNING: Couldn't resolve default property of object objfrmMain. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		objfrmMain = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)
		
		DisplayFormIcon(Me)
		
		Populated = False
		' The selected node's Tag carries the pay, department and division levels. These decide
		' which pay frequency applies and, later, which employees are exported.
		objCompanyNode = objfrmMain.tvwCompany.SelectedNode
		blnOK = ExtractLevelsFromTag(objCompanyNode.Tag, enmPayNo, lngPayIndex, enmDeptNo, lngDeptIndex, enmDivNo, lngDivIndex)
		lngPayFrequency = ReturnLevelPayFrequency(enmPayNo, lngPayIndex, enmDeptNo, lngDeptIndex, enmDivNo, lngDivIndex, gobjGlobalData.CurrentCompany.PKCompany, 0, 1)
		' A result of -1 from the level lookup means no frequency is set at that level, so the
		' company's own frequency is used instead.
		If lngPayFrequency = - 1 Then
			lngPayFrequency = CInt(ReturnCompanyPayFrequency(gobjGlobalData.CurrentCompany.PKCompany))
		End If
		
		' Codes 2, 3, 4 and 1 map to weekly, 2-weekly, 4-weekly and monthly, and any other code
		' falls back to monthly. lngPayFrequencyN is the step between periods and lngPayPeriods
		' the highest period number allowed.
		Select Case lngPayFrequency
			' Ticking an option fires optPayFrequency_CheckedChanged when its value changes. That
			' handler sets mstrPayFrequency, txtNoWeeks and txtTaxWM and rebuilds the file name.
			Case 2
				strPayFrequency = "Weekly"
				lngPayFrequencyN = 1
				lngPayPeriods = 52
				'UPGRADE_WARNING: Couldn't resolve default property of object optPayFrequency(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				optPayFrequency.Item(1).Checked = True
			Case 3
				strPayFrequency = "2-weekly"
				lngPayFrequencyN = 2
				lngPayPeriods = 54
				'UPGRADE_WARNING: Couldn't resolve default property of object optPayFrequency(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				optPayFrequency.Item(2).Checked = True
			Case 4
				strPayFrequency = "4-weekly"
				lngPayFrequencyN = 4
				lngPayPeriods = 56
				'UPGRADE_WARNING: Couldn't resolve default property of object optPayFrequency(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				optPayFrequency.Item(3).Checked = True
			Case 1
				strPayFrequency = "Monthly"
				lngPayFrequencyN = 1
				lngPayPeriods = 12
				'UPGRADE_WARNING: Couldn't resolve default property of object optPayFrequency(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				optPayFrequency.Item(4).Checked = True
			Case Else
				strPayFrequency = "Monthly"
				lngPayFrequencyN = 1
				lngPayPeriods = 12
				'UPGRADE_WARNING: Couldn't resolve default property of object optPayFrequency(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				optPayFrequency.Item(4).Checked = True
		End Select
		
		' With the system date, the tax period set by the option handler stays. Otherwise it is
		' replaced by the period most employees of this frequency are on.
		If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
			'Do nothing
		Else
			
			' Returns most popular pay period records
			mstrPayFrequency = strPayFrequency
			' Set to Close before the call, which may change it. Only a non-Close result moves the
			' period on by one step, capped at the top period: weekly at 52 gives 53, capped to
			' 52; 4-weekly at 56 gives 60, capped to 56.
			enmPayAction = modEnums.qgPayActionEnum.qgPayActionClose
			blnOK = GetMostPopularPayPeriodForPayFreq(strPayFrequency, lngMostPopularPayPeriodNo, enmPayAction, 0)
			If blnOK Then
				If enmPayAction = modEnums.qgPayActionEnum.qgPayActionClose Then
					lngCurrentPayPeriodNo = lngMostPopularPayPeriodNo
				Else
					lngCurrentPayPeriodNo = lngMostPopularPayPeriodNo + lngPayFrequencyN
					If lngCurrentPayPeriodNo > lngPayPeriods Then
						lngCurrentPayPeriodNo = lngPayPeriods
					End If
				End If
				txtTaxWM.Text = CStr(lngCurrentPayPeriodNo)
			End If
		End If
		' Leavers are excluded by default; BuildStringForEachEmployee reads this box both as a
		' query flag and as a row filter.
		chkIncludeLeavers.CheckState = System.Windows.Forms.CheckState.Unchecked
		
		' The file name contains the tax period, so it is built only after txtTaxWM has its final
		' value; the three lists are filled afterwards.
		Call BuildFilePath()
		
		Call PopulateAddListBox()
		Call PopulateDedListBox()
		Call PopulateBureauListBox()
		
		objfrmMain = Nothing
		
		Populated = True
		
		Exit Function
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCreateCSVFile.Initialise"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
	''' <summary>
	''' Closing here discards any ticks; nothing else is saved.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Call Me.Close()
	End Sub
	
	Private Sub cmdCreateFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreateFile.Click
		
		On Error GoTo LocalErr
		
		Dim vBlnReturn As Boolean
		Dim lngColumnCount As Integer
		Dim strShortCodes As String
		
		' BuildShortCodes appends to both of these, so they start empty and zero for each click.
		strShortCodes = ""
		vBlnReturn = BuildShortCodes(strShortCodes, lngColumnCount)
		If vBlnReturn Then
			' BuildImportFile runs only when at least one item is ticked; a False from either step
			' means no file was written.
			vBlnReturn = BuildImportFile(lngColumnCount, strShortCodes)
			If vBlnReturn Then
				Call DisplayInformationMessage("Import File Created. " & vbNewLine & vbNewLine & _
				"If the file is opened in Excel make sure Employee Number " & vbNewLine & _
				"and any other fields are formatted appropriately before import.")
				' After a successful write, the Cancel button is relabelled Close and the form
				' stays open for another export.
				cmdCancel.Text = "Close"
			Else
				Call DisplayInformationMessage("Import File was not Created.")
			End If
		End If
		
		Exit Sub
		
LocalErr: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCreateCSVFile.cmdCreateFile_Click"
		End If
		Call DisplayErrorMessage(Err)
		
	End Sub
	
	Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
		
		On Error GoTo LocalErr
		
		Dim vBlnReturn As Boolean
		
		' frmSelectFolder exchanges the folder through gobjGlobalData.FilePath. The path is seeded
		' from the variant's stored folder here and read back after the dialog closes.
		gobjGlobalData.FilePath = gobjGlobalData.CurrentVariant.ImportFilePath
		
		With New frmSelectFolder
			With .cmdOK
				.Enabled = True
			End With
			
			With .filSelection
				.Pattern = "*.csv"
			End With
			
			.SetFileName = True
			.Text = "Select File location for creation of import file"
			Call .ShowDialog()
		End With
		
		gobjGlobalData.CurrentVariant.ImportFilePath = gobjGlobalData.FilePath
		
		' Only the folder changes; the file name from BuildFilePath is kept. The variant is then
		' saved so the chosen folder is remembered for later exports.
		lblDestination.Text = gobjGlobalData.CurrentVariant.ImportFilePath & "\" & gobjGlobalData.FileName
		
		vBlnReturn = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)
		
		Exit Sub
		
LocalErr: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCreateCSVFile.cmdSearch_Click"
		End If
		Call DisplayErrorMessage(Err)
		
	End Sub
	
	Private Sub frmCreateCSVFile_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		' F1 opens help for this form.
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			Call ShowHelp(Me)
		End If
	End Sub
	
	Private Sub frmCreateCSVFile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		On Error GoTo LocalErr
		
		' Any error raised during Initialise, or in the calls it makes, ends up in the handler
		' below and is displayed.
		Call Initialise()
		
		Exit Sub
		
LocalErr: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCreateCSVFile.Form_Load"
		End If
		Call DisplayErrorMessage(Err)
		
	End Sub
	
	Private Function PopulateAddListBox() As Boolean
		
		On Error GoTo ErrLabel
		
		Dim blnOK As Boolean
		Dim objAdditionsDeductions As clsAdditionDeductions
		Dim lngFKCompany As Integer
		Dim lngIndex As Integer
		Dim strText As String
		
		lngFKCompany = gobjGlobalData.CurrentCompany.PKCompany
		objAdditionsDeductions = New VELRERIX.clsAdditionDeductions
		
		blnOK = gobjVELRERIX.TorteTecSelectAdditionsForCompany(lngFKCompany, objAdditionsDeductions)
		
		With lstAddition
			Call .Items.Clear()
			
			' The collection is 1-based, and only modifiable additions are listed. The text is
			' "Description --- ShortDesc", or just the description when the short code is blank,
			' and the item value is the record key.
			For lngIndex = 1 To objAdditionsDeductions.Count
				If objAdditionsDeductions.Item(lngIndex).Modifiable Then
					If Len(Trim(objAdditionsDeductions.Item(lngIndex).ShortDesc)) > 0 Then
						strText = Trim(objAdditionsDeductions.Item(lngIndex).Description) & mstr_SEPARATOR & Trim(objAdditionsDeductions.Item(lngIndex).ShortDesc)
					Else
						strText = Trim(objAdditionsDeductions.Item(lngIndex).Description)
					End If
					Call .Items.Add(New DataItem(CStr(objAdditionsDeductions.Item(lngIndex).PKAdditionDeduction), strText))
				End If
			Next lngIndex
			
			' The first entry is selected only when the list is not empty, since setting index 0
			' on an empty list would fail.
			If lstAddition.Items.Count > 0 Then
				.SelectedIndex = 0
			End If
		End With
		
		Exit Function
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCreateCSVFile.PopulateAddListBox"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
	Private Function PopulateDedListBox() As Boolean
		
		On Error GoTo ErrLabel
		
		Dim blnOK As Boolean
		Dim objAdditionsDeductions As clsAdditionDeductions
		Dim lngFKCompany As Integer
		Dim lngIndex As Integer
		Dim strText As String
		
		lngFKCompany = gobjGlobalData.CurrentCompany.PKCompany
		objAdditionsDeductions = New VELRERIX.clsAdditionDeductions
		
		blnOK = gobjVELRERIX.TorteTecSelectDeductionsForCompany(lngFKCompany, objAdditionsDeductions)
		
		With lstDeduction
			Call .Items.Clear()
			
			' Unlike additions, every deduction returned is listed, whether modifiable or not.
			For lngIndex = 1 To objAdditionsDeductions.Count
				If Len(Trim(objAdditionsDeductions.Item(lngIndex).ShortDesc)) > 0 Then
					strText = Trim(objAdditionsDeductions.Item(lngIndex).Description) & mstr_SEPARATOR & Trim(objAdditionsDeductions.Item(lngIndex).ShortDesc)
				Else
					strText = Trim(objAdditionsDeductions.Item(lngIndex).Description)
				End If
				Call .Items.Add(New DataItem(CStr(objAdditionsDeductions.Item(lngIndex).PKAdditionDeduction), strText))
			Next lngIndex
			
		End With
		
		Exit Function
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCreateCSVFile.PopulateAddListBox"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
	Private Function PopulateBureauListBox() As Boolean
		
		On Error GoTo ErrLabel
		
		With lstBureau
			Call .Items.Clear()
			
			' Each entry's value is mlngIndex plus a fixed offset from 1 to 13. Its text ends in
			' the short code that becomes a CSV column header, and the order here is the order
			' these entries are scanned by BuildShortCodes.
			mlngHolidayPayItemData = mlngIndex + 1
			Call .Items.Add(New DataItem(CStr(mlngHolidayPayItemData), "Accrued Holiday Paid" & mstr_SEPARATOR & "HPAY"))
			
			mlngSalaryItemData = mlngIndex + 2
			Call .Items.Add(New DataItem(CStr(mlngSalaryItemData), "Annual Salary" & mstr_SEPARATOR & "SAL"))
			
			mlngBankAccItemData = mlngIndex + 3
			Call .Items.Add(New DataItem(CStr(mlngBankAccItemData), "Bank Account Number" & mstr_SEPARATOR & "ACC"))
			
			mlngBankSortItemData = mlngIndex + 4
			Call .Items.Add(New DataItem(CStr(mlngBankSortItemData), "Bank Sort Code" & mstr_SEPARATOR & "SORT"))
			
			mlngHolidayDays = mlngIndex + 5
			Call .Items.Add(New DataItem(CStr(mlngHolidayDays), "Holiday Days" & mstr_SEPARATOR & "HOL DAYS"))
			
			mlngHolidayHoursItemData = mlngIndex + 6
			Call .Items.Add(New DataItem(CStr(mlngHolidayHoursItemData), "Holiday Hours" & mstr_SEPARATOR & "HOL HOURS"))
			
			mlngHoursItemData = mlngIndex + 7
			Call .Items.Add(New DataItem(CStr(mlngHoursItemData), "Hours This Period" & mstr_SEPARATOR & "HOURS"))
			
			mlngHourlyRateItemData = mlngIndex + 8
			Call .Items.Add(New DataItem(CStr(mlngHourlyRateItemData), "Hourly Rate" & mstr_SEPARATOR & "HRRATE"))
			
			Call .Items.Add("Standard Hours" & mstr_SEPARATOR & "STD HRS")
			mlngSTDHours = mlngIndex + 9
			
			mlngTaxCodeItemData = mlngIndex + 10
			Call .Items.Add(New DataItem(CStr(mlngTaxCodeItemData), "Tax Code" & mstr_SEPARATOR & "TAX"))
			
			mlngW1M1ItemData = mlngIndex + 11
			Call .Items.Add(New DataItem(CStr(mlngW1M1ItemData), "W1M1" & mstr_SEPARATOR & "W1M1"))
			
			mlngBasicThisPeriod = mlngIndex + 12
			Call .Items.Add(New DataItem(CStr(mlngBasicThisPeriod), "Basic this Period" & mstr_SEPARATOR & "BASIC"))
			
			mlngPayslipMsg = mlngIndex + 13
			Call .Items.Add(New DataItem(CStr(mlngPayslipMsg), "Payslip Message" & mstr_SEPARATOR & "PAYSLIPMSG"))
			
			.SelectedIndex = 0
		End With
		
		Exit Function
		
ErrLabel: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCreateCSVFile.PopulateBureauListBox"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function
	
	Private Sub lstAddition_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lstAddition.ItemCheck
		
		On Error GoTo LocalErr
		
		Dim vResponse As String
		
		With lstAddition
			' This test runs on any change of check state here, including unticking. An entry with
			' no separator has no short code; the user may open frmAdditionsDeductions on the
			' Addition tab to add one, after which the list is refilled. Either way the change is
			' forced to Unchecked.
			If InStr(GetItemStringNET(lstAddition, eventArgs.Index), mstr_SEPARATOR) = 0 Then
				vResponse = CStr(MsgBox("To use this item a short code needs to be added." & vbNewLine & "Do you wish to do this now?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle))
				If vResponse = CStr(MsgBoxResult.Yes) Then
					With New frmAdditionsDeductions
						.StartPKCompany = gobjGlobalData.CurrentCompany.PKCompany
						.StartTab = qgTabNumberEnum.qgTabAddition
						Call .ShowDialog()
					End With
					Call PopulateAddListBox()
				End If
				eventArgs.NewValue = System.Windows.Forms.CheckState.Unchecked
			End If
		End With
		
		Exit Sub
		
LocalErr: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCreateCSVFile.lstAddition_ItemCheck"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Sub
	
	Private Sub lstDeduction_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lstDeduction.ItemCheck
		
		On Error GoTo LocalErr
		
		Dim vResponse As String
		
		With lstDeduction
			' Only ticking is tested here, so deduction entries can always be unticked. As with
			' additions, the list is refilled after the editor closes.
			If eventArgs.NewValue = System.Windows.Forms.CheckState.Checked Then
				
				If InStr(GetItemStringNET(lstDeduction, eventArgs.Index), mstr_SEPARATOR) = 0 Then
					vResponse = CStr(MsgBox("To use this item a short code needs to be added." & vbNewLine & "Do you wish to do this now?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle))
					
					If vResponse = CStr(MsgBoxResult.Yes) Then
						With New frmAdditionsDeductions
							.StartPKCompany = gobjGlobalData.CurrentCompany.PKCompany
							.StartTab = qgTabNumberEnum.qgTabDeduction
							Call .ShowDialog()
						End With
						Call PopulateDedListBox()
					End If
					eventArgs.NewValue = System.Windows.Forms.CheckState.Unchecked
				End If
			End If
		End With
		
		Exit Sub
		
LocalErr: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCreateCSVFile.lstAddition_ItemCheck"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Sub
	
	Public Function BuildShortCodes(ByRef rstrShortCodes As String, ByRef rlngColumnCount As Integer) As Boolean
		
		On Error GoTo LocalErr
		
		Dim lngIndex As Integer
		Dim blnOK As Boolean
		Dim blnSelections As Boolean
		Dim strItem As String
		Dim strShortCode As String
		
		blnSelections = False
		
		' Ticked items are collected in list order (additions, then deductions, then other
		' fields), which fixes the column order in the header. Each code is prefixed with a comma,
		' so ticking Overtime and Tax Code gives ",OT,TAX" and a count of 2.
		With lstAddition
			For lngIndex = 0 To .Items.Count - 1
				If .GetItemChecked(lngIndex) Then
					blnSelections = True
					blnOK = ReturnShortCode(GetItemStringNET(lstAddition, lngIndex), strShortCode)
					rstrShortCodes = rstrShortCodes & "," & strShortCode
					rlngColumnCount = rlngColumnCount + 1
				End If
			Next lngIndex
		End With
		
		With lstDeduction
			For lngIndex = 0 To .Items.Count - 1
				If .GetItemChecked(lngIndex) Then
					blnSelections = True
					blnOK = ReturnShortCode(GetItemStringNET(lstDeduction, lngIndex), strShortCode)
					rstrShortCodes = rstrShortCodes & "," & strShortCode
					rlngColumnCount = rlngColumnCount + 1
				End If
			Next lngIndex
		End With
		
		With lstBureau
			For lngIndex = 0 To .Items.Count - 1
				If .GetItemChecked(lngIndex) Then
					blnSelections = True
					blnOK = ReturnShortCode(GetItemStringNET(lstBureau, lngIndex), strShortCode)
					rstrShortCodes = rstrShortCodes & "," & strShortCode
					rlngColumnCount = rlngColumnCount + 1
				End If
			Next lngIndex
		End With
		
		' With nothing ticked, the user is told and False is returned, so cmdCreateFile_Click
		' writes nothing.
		If blnSelections = False Then
			strItem = "You must select at least one item"
			Call DisplayValidationMessage(strItem)
			BuildShortCodes = blnSelections
			Exit Function
		End If
		
		BuildShortCodes = blnSelections
		
		Exit Function
		
LocalErr: 
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "frmCreateCSVFile.BuildShortCodes"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Public Function ReturnShortCode(ByVal vstrDescName As String, ByRef rstrShortCodes As String) As Boolean
		
		On Error GoTo LocalErr
		
		Dim lngPosition As Integer
		
		' Worked example: for "Overtime --- OT" the separator starts at 9 and the length is 15, so
		' 15 - 9 - 5 + 1 = 2 characters are taken from the right, the text after the separator.
		' With no separator InStr gives 0, and the count becomes the length minus 4.
		lngPosition = InStr(vstrDescName, mstr_SEPARATOR)
		rstrShortCodes = RightString((vstrDescName), Len(vstrDescName) - lngPosition - Len(mstr_SEPARATOR) + 1)
		
		ReturnShortCode = True
		
		Exit Function
		
LocalErr: 
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "frmCreateCSVFile.ReturnShortCode"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Writes the whole file in one call to PrintVPRecord, after building the header and all
	''' employee rows in memory.
	''' </summary>
	Public Function BuildImportFile(ByVal vlngColumnNumber As Integer, ByVal vstrShortCodes As String) As Boolean
		
		On Error GoTo LocalErr
		
		Dim blnOK As Boolean
		Dim intAns As Integer
		Dim strRecord As String
		Dim strEmployeeLine As String
		Dim strPath As String
		Dim strFileName As String
		
		strEmployeeLine = ""
		' lblDestination holds the full target path set by BuildFilePath or cmdSearch_Click. It is
		' split here into folder and file name, and the folder is created when it does not exist.
		strPath = GetPathFromFileSpec(lblDestination.Text)
		strFileName = GetFileNameFromFileSpec(lblDestination.Text)
		
		If Not System.IO.Directory.Exists(strPath) Then
			System.IO.Directory.CreateDirectory(strPath)
		End If
		
		' Header line
		strRecord = "EMP NAME," & "EMP NO," & "TAXWM," & "NOWEEKS" & vstrShortCodes & "," & ";" & vbCrLf
		
		' With codes ",OT,TAX" the header reads "EMP NAME,EMP NO,TAXWM,NOWEEKS,OT,TAX,;". Rows are
		' built next; if the user stops that step, nothing is written.
		blnOK = BuildStringForEachEmployee(vlngColumnNumber, strEmployeeLine)
		If Not blnOK Then
			BuildImportFile = False
			Exit Function
		End If
		
		strRecord = strRecord & strEmployeeLine
		
		' Open the file
		strFileName = strPath & "\" & strFileName
		
		' An existing file is deleted and rewritten only on Yes. No returns False, and the caller
		' reports that the file was not created.
		If System.IO.File.Exists(strFileName) Then
			intAns = CInt(MsgBox("File already exists. Do you wish to continue?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle))
			If intAns = MsgBoxResult.Yes Then
				System.IO.File.Delete(strFileName)
				blnOK = PrintVPRecord(strRecord, strFileName)
			Else
				blnOK = False
			End If
		Else
			blnOK = PrintVPRecord(strRecord, strFileName)
		End If
		BuildImportFile = blnOK
		Exit Function
		
LocalErr: 
		' These two errors show a warning and return False instead of being re-raised, and the
		' cursor is put back to default.
		If Err.Number = 70 Then
			'Permission denied
			Call DisplayWarningMessage("Import File is in use.")
			BuildImportFile = False
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Function
		ElseIf Err.Number = 76 Then
			'Path not found
			Call DisplayWarningMessage("Unable to create file path.")
			BuildImportFile = False
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Function
		End If
		
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "frmCreateCSVFile.ReturnShortCode"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Appends one CSV row per exported employee to rstrEmployeeString, using the current tax
	''' period and week count from the form.
	''' </summary>
	Public Function BuildStringForEachEmployee(ByVal vlngColumnNumber As Integer, ByRef rstrEmployeeString As String) As Boolean
		
		On Error GoTo LocalErr
		
		Dim blnOK As Boolean
		Dim blnSelection As Boolean
		Dim lngActivePayrollStatus As Integer
		Dim lngDueToLeavePayrollStatus As Integer
		Dim lngLeftPayrollStatus As Integer
		Dim lngPayNo As Integer
		Dim lngPayIndex As Integer
		Dim lngDeptNo As Integer
		Dim lngDeptIndex As Integer
		Dim lngDivNo As Integer
		Dim lngDivIndex As Integer
		Dim lngResponse As Integer
		Dim objEmployeeForCompanys As clsEmployeesForCompanys
		Dim objEmployeesForCompany As clsEmployeesForCompany
		Dim objLUPayrollStatuss As clsLUPayrollStatuss
		Dim objFrmMain As frmMain
		Dim strPadString As String
		Dim objCompanyNode As System.Windows.Forms.TreeNode
		
		'UPGRADE_WARNING: Couldn't resolve default property of object objFrmMain. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		objFrmMain = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)
		strPadString = ""
		
		' Ticking Include Leavers both passes True into the employee query and lets employees with
		' Left status into the file.
		If chkIncludeLeavers.CheckState = System.Windows.Forms.CheckState.Checked Then
			blnSelection = True
		Else
			blnSelection = False
		End If
		
		objCompanyNode = objFrmMain.tvwCompany.SelectedNode
		' This uses the same tree-node levels as Initialise, so the employee query matches the
		' node the user selected.
		blnOK = ExtractLevelsFromTag((objCompanyNode.Tag), lngPayNo, lngPayIndex, lngDeptNo, lngDeptIndex, lngDivNo, lngDivIndex)
		
		objEmployeeForCompanys = New VELRERIX.clsEmployeesForCompanys
		
		' Employees are sorted by name and filtered by a pay frequency containing
		' mstrPayFrequency. If the query returns False, no rows are added and the function still
		' returns True, so only the header is written.
		If gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, True, objEmployeeForCompanys, 0, clsQTACBL.TorteTecSortEmployeeField.qsEmployeeName, blnSelection, clsQTACBL.TorteTecSearchField.qsPayFrequency, clsQTACBL.TorteTecSearchComparison.qsContains, mstrPayFrequency, lngPayNo, lngPayIndex, lngDeptNo, lngDeptIndex, lngDivNo, lngDivIndex, CType(0, clsQTACBL.qgDisplayLevelsEnum), 0, CType(0, clsQTACBL.enmEmployeeTypeSelection)) Then
			objLUPayrollStatuss = New VELRERIX.clsLUPayrollStatuss
			' Payroll status keys are looked up by their names, so rows can be chosen by status.
			Call SelectLUPayrollStatusRecords(objLUPayrollStatuss)
			Call IdentifyLUPayrollStatusRecord("Active", objLUPayrollStatuss, lngActivePayrollStatus)
			Call IdentifyLUPayrollStatusRecord("Due to Leave", objLUPayrollStatuss, lngDueToLeavePayrollStatus)
			Call IdentifyLUPayrollStatusRecord("Left", objLUPayrollStatuss, lngLeftPayrollStatus)
			
			For Each objEmployeesForCompany In objEmployeeForCompanys.CollectionObj
				' Setting blnOK to False marks a row to be written: Active and Due to Leave
				' always, Left only when leavers are included. Any other status is skipped.
				blnOK = True
				If objEmployeesForCompany.FKLUPayrollStatus = lngActivePayrollStatus Or objEmployeesForCompany.FKLUPayrollStatus = lngDueToLeavePayrollStatus Then
					blnOK = False
				End If
				If blnSelection And (objEmployeesForCompany.FKLUPayrollStatus = lngLeftPayrollStatus) Then
					blnOK = False
				End If
				
				If Not blnOK Then
					' The row is "Surname Forenames,StaffNo,TaxWM,NoWeeks", then padding from Pad
					' for the selected columns, then ",;". strPadString is passed back into Pad
					' each time, so it carries over between employees rather than restarting
					' empty.
					If Len(objEmployeesForCompany.StaffNo) > 0 Then
						rstrEmployeeString = rstrEmployeeString & objEmployeesForCompany.Surname & " " & objEmployeesForCompany.Forenames & "," & objEmployeesForCompany.StaffNo & "," & txtTaxWM.Text & "," & txtNoWeeks.Text
						strPadString = Pad(strPadString, ",", vlngColumnNumber, modEnums.qgPadDirectionEnum.qgPadDirectionright)
						rstrEmployeeString = rstrEmployeeString & strPadString & "," & ";" & vbCrLf
					Else
						' An employee without a staff number is left out of the file; answering
						' Yes carries on with the remaining employees.
						lngResponse = CInt(MsgBox("A staff number is required for Employee : " & objEmployeesForCompany.Surname & ", " & objEmployeesForCompany.Forenames & "." & vbNewLine & "No record will be created for this employee." & vbNewLine & "Do you wish to continue?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle))
						If lngResponse = MsgBoxResult.No Then
							' Answering No stops the export. The function returns False, so
							' no file is written.
							BuildStringForEachEmployee = False
							objFrmMain = Nothing
							Exit Function
						End If
					End If
				End If
			Next objEmployeesForCompany
		End If
		BuildStringForEachEmployee = True
		
		objFrmMain = Nothing
		Exit Function
		
LocalErr: 
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "frmCreateCSVFile.BuildStringForEachEmployee"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Private Sub optPayFrequency_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPayFrequency.CheckedChanged
		' CheckedChanged fires for the button being cleared as well as for the one being set; only
		' the newly checked button is acted on.
		If CBool(eventSender.Checked) Then
			Dim Index As Short = optPayFrequency.GetIndex(eventSender)
			
			Dim dtmDateOfPayslip As Date
			Dim intPayWM As Integer
			Dim blnOK As Boolean
			Dim intPayPeriodInterval As Integer
			
			On Error GoTo LocalErr
			
			' Today is the payslip date when the system date decides the tax period. The week
			' count box is shown for weekly frequencies and is emptied and hidden for monthly.
			dtmDateOfPayslip = Today
			txtNoWeeks.Visible = True
			lblNoWeeks.Visible = True
			
			Select Case Index
				Case 1 ' Weekly
					mstrPayFrequency = "Weekly"
					' The gobjGlobalData.PayFrequency value set here is what txtTaxWM_Validating
					' checks the tax period against.
					gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyWeekly
					txtNoWeeks.Text = CStr(1)
				Case 2 ' 2-weekly
					mstrPayFrequency = "2-weekly"
					gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequency2Weekly
					txtNoWeeks.Text = CStr(2)
				Case 3 ' 4-weekly
					mstrPayFrequency = "4-weekly"
					gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequency4Weekly
					txtNoWeeks.Text = CStr(4)
				Case 4 ' Monthly
					mstrPayFrequency = "Monthly"
					gobjGlobalData.PayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyMonthly
					txtNoWeeks.Text = ""
					txtNoWeeks.Visible = False
					lblNoWeeks.Visible = False
			End Select
			
			If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
				blnOK = GetPayWMFromPayslipDate(dtmDateOfPayslip, gobjGlobalData.PayFrequency, intPayWM)
				txtTaxWM.Text = CStr(intPayWM)
			Else
				' ReturnPayPeriodInterval re-ticks this frequency's option, which is already
				' checked, so no further CheckedChanged is raised. The next period is the current
				' employee's last period plus one step.
				blnOK = ReturnPayPeriodInterval(mstrPayFrequency, intPayPeriodInterval)
				intPayWM = CInt(gobjGlobalData.CurrentEmployee.LastTaxWM + intPayPeriodInterval)
				' Monthly over 12 falls back to 12 when the last period is past 12, else to the
				' last period: last 11 gives 12, which is shown; last 12 gives 13, so 12 is shown.
				' Other frequencies over 56 keep the last period, so weekly last 56 gives 57 and
				' 56 is shown.
				If mstrPayFrequency = "Monthly" And intPayWM > 12 Then
					If gobjGlobalData.CurrentEmployee.LastTaxWM > 12 Then
						txtTaxWM.Text = CStr(12)
					Else
						txtTaxWM.Text = CStr(gobjGlobalData.CurrentEmployee.LastTaxWM)
					End If
				ElseIf intPayWM > 56 Then
					txtTaxWM.Text = CStr(gobjGlobalData.CurrentEmployee.LastTaxWM)
				Else
					txtTaxWM.Text = CStr(intPayWM)
				End If
			End If
			' The file name includes the tax period, so it is rebuilt whenever the period changes.
			Call BuildFilePath()
			Exit Sub
			
LocalErr: 
			If Err.Source = My.Application.Info.AssemblyName Then
				Err.Source = "frmCreateCSVFile.optPayFrequency_Click"
			End If
			Err.Raise(Err.Number, Err.Source, Err.Description)
			
		End If
	End Sub
	
	Private Sub txtNoWeeks_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNoWeeks.Enter
		Call SelectText(txtNoWeeks, 0)
	End Sub
	
	Private Sub txtNoWeeks_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNoWeeks.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' ValidDigit returns 0 for a rejected key, and the key is then marked handled so it never
		' reaches the box.
		KeyAscii = ValidDigit(KeyAscii, False, False)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtNoWeeks_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNoWeeks.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		On Error GoTo LocalErr
		
		Dim lngValue As Integer
		
		Call FormatNumber_Renamed(txtNoWeeks, 0)
		
		' Checks that the week count is a whole multiple for 2-weekly and 4-weekly. CInt rounds
		' halves to even, so 7 / 2 = 3.5 becomes 4, 4 * 2 = 8 differs from 7, and the message
		' shows. Cancel is left unchanged, so this only warns and focus still moves on.
		If optPayFrequency.Item(2).Checked Then
			lngValue = CInt(CInt(txtNoWeeks.Text) / 2)
			If lngValue * 2 <> CInt(txtNoWeeks.Text) Then
				Call DisplayValidationMessage("Number of weeks not divisable by 2.")
			End If
		ElseIf optPayFrequency.Item(3).Checked Then 
			lngValue = CInt(CInt(txtNoWeeks.Text) / 4)
			If lngValue * 4 <> CInt(txtNoWeeks.Text) Then
				Call DisplayValidationMessage("Number of weeks not divisable by 4.")
			End If
		End If
		
		GoTo EventExitSub
		
LocalErr: 
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "frmCreateCSVFile.txtNoWeeks_Validate"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtTaxWM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxWM.Enter
		Call SelectText(txtTaxWM, 0)
	End Sub
	
	Private Sub txtTaxWM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxWM.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, False)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Keeps gobjGlobalData.FileName and lblDestination in step with the company, the selected
	''' node's names and the tax period.
	''' </summary>
	Private Sub BuildFilePath()
		
		On Error GoTo LocalErr
		
		Dim blnSuccess As Boolean
		Dim strDeptDivLoc As String
		Dim strFileName As String
		
		strDeptDivLoc = ""
		Call ReturnDeptDivLocString(strDeptDivLoc)
		
		' The name takes the form "<company> <names> TaxWM 5 Import File.csv"; characters not
		' allowed in file names are removed afterwards.
		strFileName = gobjGlobalData.CurrentCompany.CompanyName & " " & strDeptDivLoc & " TaxWM " & txtTaxWM.Text & " Import File.csv"
		Call RemoveIllegalFileNameCharacters(strFileName)
		gobjGlobalData.FileName = strFileName
		
		' With no stored folder, a "Pay Imports" folder under the application directory becomes
		' the default. It is saved on the variant, so later exports reuse it.
		If Len(gobjGlobalData.CurrentVariant.ImportFilePath) = 0 Then
			gobjGlobalData.CurrentVariant.ImportFilePath = My.Application.Info.DirectoryPath & "\Pay Imports"
			lblDestination.Text = gobjGlobalData.CurrentVariant.ImportFilePath & "\" & gobjGlobalData.FileName
			
			blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)
		Else
			lblDestination.Text = gobjGlobalData.CurrentVariant.ImportFilePath & "\" & gobjGlobalData.FileName
		End If
		
		Exit Sub
		
LocalErr: 
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "frmCreateCSVFile.BuildFilePath"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Sub
	
	Private Sub txtTaxWM_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTaxWM.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		On Error GoTo LocalErr
		
		Dim lngValue As Integer
		
		Call FormatNumber_Renamed(txtTaxWM, 0)
		
		lngValue = CInt(txtTaxWM.Text)
		' An invalid period keeps focus in the box, but the file name is still rebuilt from
		' whatever was typed.
		If Not ValidateWeeklyTaxPeriod(lngValue, gobjGlobalData.PayFrequency) Then
			Cancel = True
		End If
		
		Call BuildFilePath()
		
		GoTo EventExitSub
		
LocalErr: 
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "frmCreateCSVFile.txtTaxWM_Validate"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
EventExitSub: 
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Function SetPayFrequency(ByVal vlngFKLUPayFrequency As Integer, ByRef rlngPayPeriods As Integer) As Boolean
		
		On Error GoTo LocalErr
		
		Dim blnOK As Boolean
		Dim objLUPayFrequencys As New clsLUPayFrequencys
		Dim strPayFrequency As String
		
		blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, objLUPayFrequencys)
		
		If blnOK Then
			' The first record's frequency name gives the interval. ReturnPayPeriodInterval also
			' ticks the matching option, firing its CheckedChanged handler when the value changes.
			' The function returns True even when the lookup fails.
			strPayFrequency = objLUPayFrequencys.Item(1).PayFrequency
			blnOK = ReturnPayPeriodInterval(strPayFrequency, rlngPayPeriods)
		End If
		
		SetPayFrequency = True
		
		Exit Function
		
LocalErr: 
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "frmCreateCSVFile.SetPayFrequency"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Private Function ReturnPayPeriodInterval(ByVal vstrPayFrequency As String, ByRef rlngPayPeriods As Integer) As Boolean
		
		On Error GoTo LocalErr
		
		' Gives the step between periods for each frequency name. Quarterly, Half-Yearly and
		' Annual have no option of their own and tick Monthly. An unknown name leaves
		' rlngPayPeriods and the options unchanged.
		Select Case vstrPayFrequency
			Case "Weekly"
				optPayFrequency.Item(1).Checked = True
				rlngPayPeriods = 1
			Case "2-weekly"
				optPayFrequency.Item(2).Checked = True
				rlngPayPeriods = 2
			Case "4-weekly"
				optPayFrequency.Item(3).Checked = True
				rlngPayPeriods = 4
			Case "Monthly"
				optPayFrequency.Item(4).Checked = True
				rlngPayPeriods = 1
			Case "Quarterly"
				optPayFrequency.Item(4).Checked = True
				rlngPayPeriods = 3
			Case "Half-Yearly"
				optPayFrequency.Item(4).Checked = True
				rlngPayPeriods = 6
			Case "Annual"
				optPayFrequency.Item(4).Checked = True
				rlngPayPeriods = 1
		End Select
		
		ReturnPayPeriodInterval = True
		
		Exit Function
		
LocalErr: 
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "frmCreateCSVFile.ReturnPayPeriodInterval"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Private Function ReturnDeptDivLocString(ByRef rstrDeptDivLoc As String) As Boolean
		
		On Error GoTo LocalErr
		
		Dim blnOK As Boolean
		Dim objCompanyNode As System.Windows.Forms.TreeNode
		Dim objFrmMain As frmMain
		Dim strDeptDivLoc As String
		Dim strDeptName As String
		Dim strDivName As String
		Dim strLocName As String
		Dim strViewBy1 As String
		Dim strViewBy2 As String
		Dim strViewBy3 As String
		Dim enmPayNo As modEnums.qgDisplayLevelsEnum
		Dim lngPayIndex As Integer
		Dim enmDeptNo As modEnums.qgDisplayLevelsEnum
		Dim lngDeptIndex As Integer
		Dim enmDivNo As modEnums.qgDisplayLevelsEnum
		Dim lngDivIndex As Integer
		
		'UPGRADE_WARNING: Couldn't resolve default property of object objFrmMain. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		objFrmMain = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)
		
		strDeptName = ""
		strDivName = ""
		strLocName = ""
		
		strViewBy1 = ""
		strViewBy2 = ""
		strViewBy3 = ""
		
		blnOK = True
		
		objCompanyNode = objFrmMain.tvwCompany.SelectedNode
		blnOK = ExtractLevelsFromTag(objCompanyNode.Tag, enmPayNo, lngPayIndex, enmDeptNo, lngDeptIndex, enmDivNo, lngDivIndex)
		Call ReturnDeptDivLoc(enmPayNo, lngPayIndex, enmDeptNo, lngDeptIndex, enmDivNo, lngDivIndex, strDeptName, strDivName, strLocName)
		
		' Each ViewBy setting (1 to 3) puts its name in that slot. A later block overwrites an
		' earlier one for the same slot, so location wins over department, which wins over
		' division.
		With gobjGlobalData.CurrentCompany
			Select Case .ViewByDivision
				Case 1
					strViewBy1 = strDivName
				Case 2
					strViewBy2 = strDivName
				Case 3
					strViewBy3 = strDivName
			End Select
			
			Select Case .ViewByDepartment
				Case 1
					strViewBy1 = strDeptName
				Case 2
					strViewBy2 = strDeptName
				Case 3
					strViewBy3 = strDeptName
			End Select
			
			Select Case .ViewByLocation
				Case 1
					strViewBy1 = strLocName
				Case 2
					strViewBy2 = strLocName
				Case 3
					strViewBy3 = strLocName
			End Select
		End With
		
		' Trim strips only the ends, so an empty middle slot leaves a double space: filling slots
		' 1 and 3 with A and C gives "A  C".
		rstrDeptDivLoc = Trim(strViewBy1 & " " & strViewBy2 & " " & strViewBy3)
		
		ReturnDeptDivLocString = True
		
		objFrmMain = Nothing
		Exit Function
		
LocalErr: 
		If Err.Source = My.Application.Info.AssemblyName Then
			Err.Source = "frmCreateCSVFile.ReturnDeptDivLocString"
		End If
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	Private Sub chkSelectAllAdditions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAllAdditions.Click
		Dim lngCount As Integer
		
		On Error GoTo LocalErr
		
		' Populated is False while items are ticked in bulk. SetItemChecked raises ItemCheck for
		' each item, so every addition without a short code prompts once, whether being ticked or
		' unticked.
		Populated = False
		If chkSelectAllAdditions.CheckState = System.Windows.Forms.CheckState.Checked Then
			
			For lngCount = 0 To lstAddition.Items.Count - 1
				lstAddition.SetItemChecked(lngCount, True)
			Next 
			
			If lstAddition.Items.Count > 0 Then
				lstAddition.SelectedIndex = 0
			End If
			
		Else
			
			For lngCount = 0 To lstAddition.Items.Count - 1
				lstAddition.SetItemChecked(lngCount, False)
			Next 
			
			If lstAddition.Items.Count > 0 Then
				lstAddition.SelectedIndex = 0
			End If
			
		End If
		
		Populated = True
		
		Exit Sub
		
LocalErr: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCreateCSVFile.chkSelectAllAdditions_Click"
		End If
		Call DisplayErrorMessage(Err)
		
	End Sub
	
	Private Sub chkSelectAllDeductions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAllDeductions.Click
		Dim lngCount As Integer
		
		On Error GoTo LocalErr
		
		' Bulk ticking raises ItemCheck per item, so each deduction without a short code prompts;
		' bulk unticking does not prompt.
		Populated = False
		
		If chkSelectAllDeductions.CheckState = System.Windows.Forms.CheckState.Checked Then
			
			For lngCount = 0 To lstDeduction.Items.Count - 1
				lstDeduction.SetItemChecked(lngCount, True)
			Next 
			
			If lstDeduction.Items.Count > 0 Then
				lstDeduction.SelectedIndex = 0
			End If
			
		Else
			
			For lngCount = 0 To lstDeduction.Items.Count - 1
				lstDeduction.SetItemChecked(lngCount, False)
			Next 
			
			If lstDeduction.Items.Count > 0 Then
				lstDeduction.SelectedIndex = 0
			End If
			
		End If
		
		Populated = True
		
		Exit Sub
		
LocalErr: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCreateCSVFile.chkSelectAllDeductions_Click"
		End If
		Call DisplayErrorMessage(Err)
		
	End Sub
	
	Private Sub chkSelectAllOthers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAllOthers.Click
		Dim lngCount As Integer
		
		On Error GoTo LocalErr
		
		Populated = False
		
		' Every other-field entry carries a short code, so ticking them all never leaves an item
		' that cannot be exported.
		If chkSelectAllOthers.CheckState = System.Windows.Forms.CheckState.Checked Then
			
			For lngCount = 0 To lstBureau.Items.Count - 1
				lstBureau.SetItemChecked(lngCount, True)
			Next 
			
			If lstBureau.Items.Count > 0 Then
				lstBureau.SelectedIndex = 0
			End If
			
		Else
			
			For lngCount = 0 To lstBureau.Items.Count - 1
				lstBureau.SetItemChecked(lngCount, False)
			Next 
			
			If lstBureau.Items.Count > 0 Then
				lstBureau.SelectedIndex = 0
			End If
			
		End If
		
		Populated = True
		
		Exit Sub
		
LocalErr: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmCreateCSVFile.chkSelectAllOthers_Click"
		End If
		Call DisplayErrorMessage(Err)
		
	End Sub
	
	Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click
		
	End Sub
End Class
