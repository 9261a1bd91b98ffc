Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmPayAdditionDeductions
	Inherits System.Windows.Forms.Form

    'UPGRADE_NOTE: GeneralFormat statement removed. Formatting performed at time of conversion. Click for more:'ms-help://MS.VSCC.1033/commoner/redir/redirect.htm?keyword="FBE99AD9-AAF9-418E-9D5A-2DBF8C7C12B5"'

	'local variables

	'constants for string comparisons

#Region "Private Subs"

	Private Function PopulateAdditionListView() As Boolean

		'******************************************************************************
		'Description:The purpose of this code is to populate the additions/deductions
		'listview with the employees current additions/deductions.
		'***************************************************************************
        Dim objTALMEVIKDepartment As clsDepartments
		Dim objAdditionDeduction As clsAdditionDeductions
		Dim lngCount As Integer
		Dim objControls As System.Windows.Forms.ListView
		Dim objItemx As System.Windows.Forms.ListViewItem
        Dim ObjSubItemX As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim dblVar As Double
        Dim dblPayRate As Double
		On Error GoTo PopulateAdditionListView_Error

        Dim objOldCursor As System.Windows.Forms.Cursor = Cursor.Current
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        objControls = Me.lvwAddition
		
		With objControls
			'Hide the list view whilst alterations are carried out
			.Visible = False
			'Set fullrowselect property to true
			.FullRowSelect = True
			'Clears all the entries currently in the list view.
			.Items.Clear()
            For lngCount = 1 To mcolPayAdditions.Count
                objAdditionDeduction = New clsAdditionDeductions
                PopulateAdditionListView = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", mcolPayAdditions(lngCount).FKAdditionDeduction, objAdditionDeduction)
                objItemx = Nothing
                If objAdditionDeduction.Count > 0 Then
                    objItemx = .Items.Insert(.Items.Count, Trim(objAdditionDeduction.Item(1).Description))
                    objItemx.Tag = CStr(objAdditionDeduction.Item(1).PKAdditionDeduction)

                    ObjSubItemX = objItemx.SubItems.Add("")
                    If objAdditionDeduction.Item(1).Tax = True Then
                        ObjSubItemX.Text = "Y"
                    End If

                    ObjSubItemX.Tag = CStr(mcolPayAdditions.Item(lngCount).PKPayAdditionDeduction)

                    ObjSubItemX = objItemx.SubItems.Add("")
                    If objAdditionDeduction.Item(1).NIC = True Then
                        ObjSubItemX.Text = "Y"
                    End If

                    ObjSubItemX = objItemx.SubItems.Add("")
                    If objAdditionDeduction.Item(1).Pension = True Then
                        ObjSubItemX.Text = "Y"
                    End If

                    ObjSubItemX = objItemx.SubItems.Add("")
                    If objAdditionDeduction.Item(1).GrossUp = True Then
                        ObjSubItemX.Text = "Y"
                    End If

                    ObjSubItemX = objItemx.SubItems.Add("")
                    If mcolPayAdditions.Item(lngCount).Hours = True Then
                        ObjSubItemX.Text = "Y"
                    End If

                    ObjSubItemX = objItemx.SubItems.Add("")
                    If objAdditionDeduction.Item(1).Holiday = True Then
                        ObjSubItemX.Text = "Y"
                    End If

                    ObjSubItemX = objItemx.SubItems.Add("")
                    If objAdditionDeduction.Item(1).HolidayCredits = True Then
                        ObjSubItemX.Text = "Y"
                    End If

                    ObjSubItemX = objItemx.SubItems.Add("")
                    If gobjGlobalData.CurrentConfiguration.UmbrellaCompany Then
                        If objAdditionDeduction.Item(1).UmbrellaExp = True Then
                            ObjSubItemX.Text = "Y"
                        End If
                    Else
                        If objAdditionDeduction.Item(1).CISDedn = True Then
                            ObjSubItemX.Text = "Y"
                        End If
                    End If

                    ObjSubItemX = objItemx.SubItems.Add("")
                    If objAdditionDeduction.Item(1).Var = True Then
                        dblVar = IIf(mcolPayAdditions.Item(lngCount).OriginalRateForVar = 0, mcolPayAdditions.Item(lngCount).Rate, mcolPayAdditions.Item(lngCount).OriginalRateForVar)
                        ObjSubItemX.Text = FormatString(dblVar, "###################0.0000")
                        ObjSubItemX.Tag = strVAR
                    Else
                        If objAdditionDeduction.Item(1).OptionalRate = 0 Then
                            If objAdditionDeduction.Item(1).Multiplier = 0 Then
                                ObjSubItemX.Text = " "
                            Else
                                If gobjGlobalData.CurrentEmployee.PayRate > 0 Then
                                    If gobjGlobalData.CurrentEmployee.Salaried = True Then
                                        dblPayRate = gobjGlobalData.CurrentEmployee.PayRate
                                        ObjSubItemX.Text = FormatString(dblPayRate, "###################0.0000")
                                    Else
                                        ObjSubItemX.Text = FormatString(gobjGlobalData.CurrentEmployee.PayRate, "#0.0000")
                                    End If
                                Else
                                    ObjSubItemX.Text = " "
                                End If
                            End If
                        Else
                            ObjSubItemX.Text = FormatString(objAdditionDeduction.Item(1).OptionalRate, "###################0.0000")
                        End If
                    End If
                    ObjSubItemX = objItemx.SubItems.Add("")
                    If objAdditionDeduction.Item(1).Multiplier = 0 Then
                        ObjSubItemX.Text = " "
                    Else
                        ObjSubItemX.Text = FormatString(objAdditionDeduction.Item(1).Multiplier, "#0.0000")
                    End If
                Else
                    ' No addition record: a blank row keeps each row at its collection index - 1.
                    objItemx = .Items.Insert(.Items.Count, "")
                    objItemx.Tag = CStr(mcolPayAdditions.Item(lngCount).FKAdditionDeduction)
                    ObjSubItemX = objItemx.SubItems.Add("")
                    ObjSubItemX.Tag = CStr(mcolPayAdditions.Item(lngCount).PKPayAdditionDeduction)
                    objItemx.SubItems.Add("")
                    objItemx.SubItems.Add("")
                    objItemx.SubItems.Add("")
                    objItemx.SubItems.Add("")
                    objItemx.SubItems.Add("")
                    objItemx.SubItems.Add("")
                    objItemx.SubItems.Add("")
                    objItemx.SubItems.Add(" ")
                    objItemx.SubItems.Add(" ")
                End If
                ObjSubItemX = objItemx.SubItems.Add("")
				If mcolPayAdditions.Item(lngCount).Hours = True Then
					If mcolPayAdditions.Item(lngCount).NumberOfHours = 0 Then
						ObjSubItemX.Text = " "
					Else
                        ObjSubItemX.Text = FormatString(mcolPayAdditions.Item(lngCount).NumberOfHours, mstr_CURRENCY_FORMAT)
                    End If
				Else
                    If mcolPayAdditions.Item(lngCount).Amount = 0 Then
                        ObjSubItemX.Text = " "
                    Else
                        ObjSubItemX.Text = FormatString(mcolPayAdditions.Item(lngCount).Amount, mstr_CURRENCY_FORMAT)
					End If
				End If
				If gobjGlobalData.Costing = qgCosting.qgCostingPayandBill Then
                        ObjSubItemX = objItemx.SubItems.Add("")
					ObjSubItemX.Text = PopulateCurrentCustomerCode(mcolPayAdditions.Item(lngCount).FKCustomer)
					ObjSubItemX.Tag = CStr(mcolPayAdditions.Item(lngCount).FKCustomer)
                        ObjSubItemX = objItemx.SubItems.Add("")
                        ObjSubItemX.Text = PopulateCurrentBillingRateCode(mcolPayAdditions.Item(lngCount).FKBillingRate)
                        ObjSubItemX.Tag = CStr(mcolPayAdditions.Item(lngCount).FKBillingRate)
                        ObjSubItemX = objItemx.SubItems.Add("")
                        ObjSubItemX.Text = mcolPayAdditions.Item(lngCount).PayandBillRef
				End If
                If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
                    objTALMEVIKDepartment = New clsDepartments
                    If gobjVELRERIX.TorteTecSelectEntity("Department", mcolPayAdditions(lngCount).FKDepartment, objTALMEVIKDepartment) = True Then
                        'Add the information to the listview

                        ObjSubItemX = objItemx.SubItems.Add("")
                        If objTALMEVIKDepartment.Item(1).DepartmentName = "" Then
                            ObjSubItemX.Text = " "
                            ObjSubItemX.Tag = CStr(objTALMEVIKDepartment.Item(1).PKDepartment)
                        Else
                            ObjSubItemX.Text = objTALMEVIKDepartment.Item(1).DepartmentName
                            ObjSubItemX.Tag = CStr(objTALMEVIKDepartment.Item(1).PKDepartment)
                        End If
                    Else
                        ObjSubItemX = objItemx.SubItems.Add("")
                        ObjSubItemX.Text = " "
                        ObjSubItemX.Tag = CStr(-1)
                    End If
                    'New field lvwAddition.columnheaders(10)
                    ObjSubItemX = objItemx.SubItems.Add("")
                    ObjSubItemX.Text = PopulateCurrentGLCode(mcolPayAdditions.Item(lngCount).FKGeneralLedger)
                    ObjSubItemX.Tag = CStr(mcolPayAdditions.Item(lngCount).FKGeneralLedger)
                End If
            Next lngCount
			
			'Make the list view visible again
			.Visible = True
			'Select the top item in the list
			If .Items.Count > 0 Then
				.FocusedItem = .Items.Item(0)
			End If
        End With

        Cursor.Current = objOldCursor
        objItemx = Nothing
        ObjSubItemX = Nothing
        PopulateAdditionListView = True

        Exit Function

PopulateAdditionListView_Error:
        Me.lvwAddition.Visible = True
        Cursor.Current = objOldCursor
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulateAdditionListView"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

	Private Function PopulateCurrentGLCode(ByVal vlngPKGeneralLedger As Integer) As String

		'******************************************************************************
		'Description: This function shall, given the pk of the general ledger return the
        'gl code.
        ' **************************************************************************************************


        Dim objGeneralLedger As clsGeneralLedger
        On Error GoTo PopulateCurrentGLCode_Error

        PopulateCurrentGLCode = ""


        For Each objGeneralLedger In mcolGeneralLedgers.CollectionObj
            With objGeneralLedger
                If .PKGeneralLedger = vlngPKGeneralLedger Then
                    PopulateCurrentGLCode = .GLCode
                    Exit For
                End If
            End With
        Next

        objGeneralLedger = Nothing

        Exit Function

PopulateCurrentGLCode_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulateCurrentGLCode"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function PopulateAEOListView() As Boolean

        '******************************************************************************
        'Description:The purpose of this code is to populate the AEO
        'listview with the employees current AEOS.
        '***************************************************************************
        Dim objLUAEO As clsLUAEOs
        Dim lngCount As Integer
        Dim objControls As System.Windows.Forms.ListView
        Dim objItemx As System.Windows.Forms.ListViewItem
        Dim ObjSubItemX As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim dblCFDeficit, dblCFPER As Double
        On Error GoTo PopulateAEOListView_Error


        Dim objOldCursor As System.Windows.Forms.Cursor = Cursor.Current
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        objControls = Me.lvwAEO
		
		With objControls
			'Hide the list view whilst the additions are loaded
			.Visible = False
			'Clears all the entries currently in the list view.
			.Items.Clear()
			
			For lngCount = 1 To mcolPayAEOs.Count
				objLUAEO = New clsLUAEOs
				PopulateAEOListView = gobjVELRERIX.TorteTecSelectEntity("LUAEO", mcolPayAEOs(lngCount).FKLUAEO, objLUAEO)
                objItemx = Nothing
                If objLUAEO.Count > 0 Then
                    objItemx = .Items.Insert(.Items.Count, Trim(objLUAEO.Item(1).Description))
                    objItemx.Tag = CStr(objLUAEO.Item(1).PKLUAEO)
                End If
                If objItemx Is Nothing Then Continue For

                ObjSubItemX = objItemx.SubItems.Add("")
                If mcolPayAEOs.Item(lngCount).Amount = 0 Then
                    ObjSubItemX.Text = " "
                Else
                    ObjSubItemX.Text = FormatString(mcolPayAEOs.Item(lngCount).Amount, mstr_CURRENCY_FORMAT)
                End If

                ObjSubItemX.Tag = CStr(mcolPayAEOs.Item(lngCount).PKPayAEO)

                Call ReturnPreviousAEOCFs(dblCFDeficit, dblCFPER, mcolPayAEOs.Item(lngCount).FKEmployeeAEO)

                ObjSubItemX = objItemx.SubItems.Add("")
                If dblCFDeficit = 0 Then
                    ObjSubItemX.Text = " "
                Else
                    ObjSubItemX.Text = FormatString(dblCFDeficit, mstr_CURRENCY_FORMAT)
                End If

                ObjSubItemX = objItemx.SubItems.Add("")
                If dblCFPER = 0 Then
                    ObjSubItemX.Text = " "
                Else
                    ObjSubItemX.Text = FormatString(dblCFPER, mstr_CURRENCY_FORMAT)
                End If
            Next lngCount
			
			'Make the list view visible again
			.Visible = True
			'Select the top item in the list
			If .Items.Count > 0 Then
				.FocusedItem = .Items.Item(0)
			End If
        End With

        Call EnableAEOControls()

        Cursor.Current = objOldCursor
        objItemx = Nothing
        ObjSubItemX = Nothing
        PopulateAEOListView = True

        Exit Function

PopulateAEOListView_Error:
        Me.lvwAEO.Visible = True
        Cursor.Current = objOldCursor
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulateAEOListView"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function ReturnPreviousAEOCFs(ByRef rdblCFDeficit As Double, ByRef rdblCFPER As Double, ByVal vlngFKEmployeeAEO As Integer) As Boolean

        ''******************************************************************************
        ''Description:The purpose of this code is to return the carried forward
        ''deficit and protected earnings amounts of the employee AEO.
        ''***************************************************************************
        Dim objAEOs As clsPayAEOs
        On Error GoTo ReturnPreviousAEOCFs_Error

        rdblCFDeficit = 0
        rdblCFPER = 0

        objAEOs = New clsPayAEOs


        If gobjVELRERIX.TorteTecSelectEntityByFK("PayAEO", "EmployeeAEO", vlngFKEmployeeAEO, objAEOs, "") = True Then
            ReturnPreviousAEOCFs = True
            With objAEOs
                rdblCFDeficit = .Item(.Count).CFDeficitAmount
                rdblCFPER = .Item(.Count).CFPERAmount
            End With
        End If

        Exit Function

ReturnPreviousAEOCFs_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.ReturnPreviousAEOCFs"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


#End Region


End Class
