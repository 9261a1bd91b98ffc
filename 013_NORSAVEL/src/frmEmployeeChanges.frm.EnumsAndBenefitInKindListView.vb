' Holds the form's private enumerations and the benefit-in-kind tab logic. That logic fills the
' list view with the current employee's benefit rows, then sends edit, double-click, add and
' delete actions either to dialog forms or to business-layer calls. The list view is the shared
' state between these routines. Each item's Tag carries the benefit record key, and its third
' column carries the benefit type value as text; the edit, add and delete routines read both back.
' Edit, add and delete paths that complete end by rebuilding the list, which also reselects the
' first row. Exceptions are caught in each routine and shown through the global message object.
Partial Friend Class frmEmployeeChanges
	Inherits System.Windows.Forms.Form
	
	Private Enum qgPayRate
		qgPayRateSalaried = 0
		qgPayRateHourly = 1
	End Enum
	
	' Tab enumeration (N.B. these must be in order of the tab's TabIndex property)
	Private Enum qgEmployeeFormTabsEnum
		''' <summary>
		''' Only the first member is numbered and the rest count up by one, ending at 11 for the
		''' benefits tab, so a new tab's member must be inserted at its matching position.
		''' </summary>
		qgEmployeeFormTabGeneral = 0
		qgEmployeeFormTabPersonal
		qgEmployeeFormTabTaxandNI
		qgEmployeeFormTabPayMethod
		qgEmployeeFormTabPayRates
		qgEmployeeFormTabAdditions
		qgEmployeeFormTabDeductions
		qgEmployeeFormTabAEOs
		qgEmployeeFormTabPension
		qgEmployeeFormTabAEPension
		qgEmployeeFormTabNotes
		qgEmployeeFormTabBenefitsInKind
	End Enum
	
	Private Enum qgTaxBasis
		qgTaxBasisCumulative = 0
		qgTaxBasisWM1
	End Enum
	
	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification
	End Enum
	
	Private Enum qgAEDateControl
		qgAEOptIn = 0
		qgAEOptOut
		qgAEPensionEndDate
		qgAEContractualEnrolment
	End Enum

	Private Enum qgBFNIColumn
		qgBFNIColumn1 = 0
		qgBFNIColumn2
		qgBFNIColumn3
		qgBFNIColumnAll
	End Enum
	
#Region "Benefit In Kind List View Functions"

	''' <summary>
	''' Reloads lvwBenefitInKind from the database for the current employee. It always returns True,
	''' so failures surface only through the Catch.
	''' </summary>
	Private Function PopulateBenefitInKindListView() As Boolean
		
		Dim blnRtn As Boolean = True
		Dim objBLL As BRASAVEL.clsEmployeeBenefitInKind = New BRASAVEL.clsEmployeeBenefitInKind()
		Dim objDataRow As DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow
		Dim objDataTable As DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable = New DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable()
		Dim objItem As System.Windows.Forms.ListViewItem
		Dim objSubItem As ListViewItem.ListViewSubItem
		Dim objEnumConversion As GalneRen.Payroll.EnumConversion.clsEnumConversion = New GalneRen.Payroll.EnumConversion.clsEnumConversion()
		Dim strNumericDescription As String = ""
		Dim intRowCount As Integer = 0
		Dim strDescription As String = ""
		
		Try
			' An employee key of zero or less skips the reload, so the list keeps whatever items
			' it already had.
			If gobjGlobalData.CurrentEmployee.PKEmployee > 0 Then

				objBLL.GetRowsByFKEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objDataTable)
				With Me.lvwBenefitInKind
					' The list is hidden while it is cleared and refilled, then shown again after
					' the loop.
					.Visible = False
					.Items.Clear()

					'Set the full row selection for each item
					.FullRowSelect = True

					For Each objDataRow In objDataTable
						' Converts the stored type value into its display name, returned through
						' strDescription, which becomes the first column.
						objEnumConversion.GetBenefitInKindTypeConstantFromEnum(objDataRow.lngenmBenefitInKindType, strDescription)
						' Inserting at the running count places each row after the previous one,
						' so the list keeps the data table's order.
						objItem = .Items.Insert(intRowCount, Trim(strDescription))
						'Store the employee benefit in kind record
						objItem.Tag = objDataRow.lngPKEmployeeBenefitInKind
						'Annual taxable benefit and the benefit in kind type
						objSubItem = objItem.SubItems.Add("")
						' Column 1 shows the annual taxable benefit formatted with the form's
						' currency format.
						objSubItem.Text = objDataRow.dblAnnualTaxableBenefit.ToString(mstr_CURRENCY_FORMAT)
						objSubItem = objItem.SubItems.Add("")
						' Column 2 holds the raw type value as text. The edit and delete routines
						' read SubItems(2) and convert it with CInt to choose their branch, so its
						' position and numeric text must stay as written.
						objSubItem.Text = objDataRow.lngenmBenefitInKindType.ToString()

						intRowCount = intRowCount + 1
					Next 'Row
					.Visible = True

					' Preselecting the first row gives the edit and delete buttons a selection
					' straight after loading.
					If .Items.Count > 0 Then
						.Items.Item(0).Selected = True
					End If

				End With
				
			End If 
			
			objItem = Nothing
			objSubItem = Nothing
			
		Catch ex As Exception
			gobjMessage.DisplayExceptionError(ex)
		End Try
		
		Return blnRtn
		
	End Function
	
	Private Sub btnEditBenefitInKind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditBenefitInKind.Click
		
		Try			 
			
			'Does the listview have a selected row
			If lvwBenefitInKind.SelectedItems.Count > 0 Then
				BenefitInKindEdit()
			Else
				DisplayWarningMessage("A Benefit in kind row has not been selected.")
			End If			
			
		Catch ex As Exception
			gobjMessage.DisplayExceptionError(ex)
		End Try
		
	End Sub

	''' <summary>
	''' Opens the dialog matching the row's benefit type, then reloads the list so changes made in
	''' the dialog appear. It also stores the current employee key in mlngPKEmployee, which
	''' BenefitInKindAdd reads.
	''' </summary>
	Private Function BenefitInKindEdit() As Boolean
		Dim blnRtn As Boolean = True

		Dim intEnumVal As GalneRen.Payroll.Enums.BenefitsInKindType
		Dim intEmployeeBenefitInKind As Integer


		Try

			mlngPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
			
			'Get the employee benefit in kind record
				
			If lvwBenefitInKind.SelectedItems.Count > 0 Then
				' Tag gives the benefit record key, and SubItems(2) gives the type value written
				' by PopulateBenefitInKindListView.
				intEmployeeBenefitInKind = CInt(lvwBenefitInKind.SelectedItems(0).Tag)
				intEnumVal = CInt(lvwBenefitInKind.SelectedItems(0).SubItems(2).Text)
			Else
				' Without a selection the first row is used; with no rows at all this indexing
				' throws and the Catch reports it.
				intEmployeeBenefitInKind = CInt(lvwBenefitInKind.Items(0).Tag)
				intEnumVal = CInt(lvwBenefitInKind.Items(0).SubItems(2).Text)
			End If
			Select Case intEnumVal
				' Car fuel benefits open the car form, which receives only the employee key, not
				' the benefit record key.
				Case GalneRen.Payroll.Enums.BenefitsInKindType.CarFuelBenefit
					
					Dim objFrmBenefitInKindCar As New frmBenefitInKindCar
					
					With objFrmBenefitInKindCar
						
						.PKEmployee = mlngPKEmployee
						.ShowDialog()
						
					End With
					objFrmBenefitInKindCar = Nothing
				Case Else
					
					' All other types open the generic form with both the employee key and the
					' chosen benefit record key.
					Dim objFrmBenefitInKindType As New frmBenefitInKindType
					
					With objFrmBenefitInKindType
						
						.PKEmployee = mlngPKEmployee
						.PKEmployeeBenefitInKind = intEmployeeBenefitInKind
						.ShowDialog()
						
					End With
					objFrmBenefitInKindType = Nothing

			End Select
			'Rebuild the form
			PopulateBenefitInKindListView()
		Catch ex As Exception
			gobjMessage.DisplayExceptionError(ex)
		End Try

		Return blnRtn

	End Function
	
	''' <summary>
	''' Opens the generic benefit form with the selected or first row's key, which stays 0 on an
	''' empty list. It uses mlngPKEmployee as it stands, without refreshing it from the current
	''' employee as BenefitInKindEdit does, and reloads the list after the dialog closes.
	''' </summary>
	Private Function BenefitInKindAdd() As Boolean
		Dim blnRtn As Boolean = True
		Dim objFrmBenefitInKindType As frmBenefitInKindType
		Dim intEmployeeBenefitInKind As Integer
		
		Try			
			
			If lvwBenefitInKind.SelectedItems.Count > 0 Then
				intEmployeeBenefitInKind = CInt(lvwBenefitInKind.SelectedItems(0).Tag)
			ElseIf lvwBenefitInKind.Items.Count > 0 Then
				intEmployeeBenefitInKind = CInt(lvwBenefitInKind.Items(0).Tag)
			End If
			
			objFrmBenefitInKindType = New frmBenefitInKindType()

			With objFrmBenefitInKindType
				
				.PKEmployee = mlngPKEmployee
				.PKEmployeeBenefitInKind = intEmployeeBenefitInKind
				.ShowDialog()
				
			End With
			
			PopulateBenefitInKindListView()
			objFrmBenefitInKindType = Nothing			
			
		Catch ex As Exception
			gobjMessage.DisplayExceptionError(ex)
		End Try
		
		Return blnRtn
		
	End Function
	
	''' <summary>
	''' Deletion needs a selected row and a check that no pay exists for that benefit record. Only
	''' then does BenefitInKindDelete run, and it reads the selection again itself.
	''' </summary>
	Private Sub btnDeleteBenefitInKind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteBenefitInKind.Click
		Dim blnRtn As Boolean = True
		Dim intEmployeeBenefitInKind As Integer
		
		Try			
			
			'Get the employee benefit in kind record
			If lvwBenefitInKind.SelectedItems.Count > 0 Then
				intEmployeeBenefitInKind = CInt(lvwBenefitInKind.SelectedItems(0).Tag)

				'If it is then try deleting
				'If not warn it cannot be deleted.

				If BenefitInKindIsDeletable(intEmployeeBenefitInKind) Then
					BenefitInKindDelete()
				Else
					DisplayWarningMessage("This record cannot be deleted because the employee has already been paid with this benefit in kind.")
				End If
			Else
				DisplayWarningMessage("A Benefit in kind row has not been selected.")
			End If
			
		Catch ex As Exception
			gobjMessage.DisplayExceptionError(ex)
		End Try
	End Sub

	''' <summary>
	''' Deletes the selected benefit row, except a car fuel benefit that still has car records. In
	''' that case the user is told the cars must be removed one by one, and the editor opens
	''' instead. Returns True in all cases.
	''' </summary>
	Private Function BenefitInKindDelete() As Boolean
		Dim blnRtn As Boolean = True

		Dim objBLLBenefitInKind As New BRASAVEL.clsEmployeeBenefitInKind()
		Dim objBLLCarBenefitInKind As New BRASAVEL.clsEmployeeCarBenefitInKind()
		Dim objBLLLoanBenefitInKind As New BRASAVEL.clsEmployeeLoanBenefitInKind()
		Dim objFrmDisplayMessage As New NORMEVEX.frmDisplayMessage()

		Dim objDataTableEmployeeCarBenefitInKind As New DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable()
		Dim objDataTableEmployeeLoanBenefitInKind As New DORVAVO.Datasets.Standard.dstEmployeeLoanBenefitInKind.tblEmployeeLoanBenefitInKindDataTable()
		Dim intRowCount As Integer = 0
		Dim intEnumVal As Integer
		Dim intEmployeeBenefitInKind As Integer

		Try			
			
			'Get the employee benefit in kind record
			If lvwBenefitInKind.SelectedItems.Count > 0 Then
				intEmployeeBenefitInKind = CInt(lvwBenefitInKind.SelectedItems(0).Tag)
				intEnumVal = CInt(lvwBenefitInKind.SelectedItems(0).SubItems(2).Text)
			
				If intEnumVal = GalneRen.Payroll.Enums.BenefitsInKindType.CarFuelBenefit Then
					'If it is a car fuel benifit then get the car fuel benefits for the employee.
					If intEnumVal = GalneRen.Payroll.Enums.BenefitsInKindType.CarFuelBenefit Then
						' The count of the employee's car rows decides whether the record can be
						' removed directly.
						objBLLCarBenefitInKind.GetRowsByFKEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objDataTableEmployeeCarBenefitInKind)
						intRowCount = objDataTableEmployeeCarBenefitInKind.Rows.Count
					Else
						objBLLLoanBenefitInKind.GetRowsByFKEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objDataTableEmployeeLoanBenefitInKind)
						intRowCount = objDataTableEmployeeLoanBenefitInKind.Rows.Count
					End If

					' For example, an employee with two cars gives a count of 2, so the guidance
					' message is shown and the car editor opens rather than deleting.
					If intRowCount > 0 Then
						'If there are car details, then give guidance.
						With objFrmDisplayMessage
							If intEnumVal = GalneRen.Payroll.Enums.BenefitsInKindType.CarFuelBenefit Then
								.strFormTitle = "Delete cars"
								.strMessage = "Each car will need to be deleted individually."
							Else
								.strFormTitle = "Delete loans"
								.strMessage = "Each loan will need to be deleted individually."
							End If
							.strHyperlink = ""
							.ShowDialog()
						End With
						BenefitInKindEdit()
					Else
						'Delete the Employee's Benfit in kind record
						objBLLBenefitInKind.DeleteEmployeeBenefitInKindRow(intEmployeeBenefitInKind)
						PopulateBenefitInKindListView()
					End If
				Else
					' Non-car types are deleted without checking any detail rows, then the list is
					' rebuilt.
					objBLLBenefitInKind.DeleteEmployeeBenefitInKindRow(intEmployeeBenefitInKind)
					PopulateBenefitInKindListView()
				End If
	
			Else
				DisplayWarningMessage("A Benefit in kind row has not been selected.")
			End If
			
		Catch ex As Exception
			gobjMessage.DisplayExceptionError(ex)
		End Try

		Return blnRtn

	End Function

	''' <summary>
	''' Returns True only when the pay lookup reports False, meaning no pay rows exist for this
	''' benefit record. If the lookup throws, the result stays False and the caller refuses the
	''' delete.
	''' </summary>
	Private Function BenefitInKindIsDeletable(ByVal lngFKEmployeeBenefitInKind As Object) As Boolean
		'Open the data table with the employee benefit in kind.

		'find out if the employee has pay for that row.

		'if there is pay return false, else
		'return true

		Dim blnRtn As Boolean = False
		Dim objBLL As New BRASAVEL.clsPayBenefitInKind()
		Dim objDataTable As New DORVAVO.Datasets.Standard.dstPayBenefitInKind.tblPayBenefitInKindDataTable()

		Try
			If objBLL.GetPayBenefitInKindRowsForActiveEmployeeBenefitInKind(lngFKEmployeeBenefitInKind, objDataTable) = True Then
				'The employee has pay for this benefit in kind item
			Else
				'The employee doesn't have pay for this benefit in kind item 
				blnRtn = True
			End If
		Catch ex As Exception
			gobjMessage.DisplayExceptionError(ex)
		End Try

		Return blnRtn

	End Function

	''' <summary>
	''' Acts like the Edit button but without its selection check, so BenefitInKindEdit falls back
	''' to the first row when nothing is selected.
	''' </summary>
	Private Sub lvwBenefitInKind_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwBenefitInKind.DoubleClick
		Try
			'Call the edit part of the program
			BenefitInKindEdit()

		Catch ex As Exception
			gobjMessage.DisplayExceptionError(ex)
		End Try
	End Sub
#End Region
End Class
