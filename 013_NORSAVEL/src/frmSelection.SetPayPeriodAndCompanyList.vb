' Supports the report selection form: it saves an edited National Insurance number, maps
' grouping-level text to qgLevelCbo values, enables controls from a comma-separated selection
' code, stops a grouping level from being picked twice, picks a default pay period and frequency
' option, fills the company list, and inverts the list's selection. Shared state lives in
' gObjReportValues (ReportId, SelectionCode, NINO) and gobjGlobalData (current company, employee,
' configuration, and the Bureau and Specialist flags). Both company-list routines change those
' flags for one call and restore them straight afterwards. Non-event routines rename a local error
' source and re-raise, while the Validating handlers show the error instead.
Imports VELRERIX

Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

    ' Variables for Report Selection

    Function UpdateEmployeeNINO() As Boolean

        ' ** Dont think we want to localise the following error messages

        On Error GoTo Err_Handler
        Dim strNINO As String

        With gObjReportValues

            ' The five text boxes are joined in order with nothing between them, and only the
            ' first and last parts are upper-cased. For example, "ab", "12", "34", "56", "c" gives
            ' "AB123456C". No length or format check is made here.
            strNINO = UCase(_txtNINo_0.Text) & _txtNINo_1.Text & _txtNINo_2.Text & _txtNINo_3.Text & UCase(_txtNINo_4.Text)

            ' The report value is set before the save, so it keeps the new number even if
            ' TorteTecUpdateEntity raises.
            .NINO = strNINO

            With gobjGlobalData
                ' The current employee object gets the same value that was just stored on the
                ' report values, and then the whole employee entity is written back. True is
                ' returned only if the update raises no error.
                .CurrentEmployee.NINumber = gObjReportValues.NINO
                gobjVELRERIX.TorteTecUpdateEntity("Employee", .CurrentEmployee)
            End With
        End With

        UpdateEmployeeNINO = True

        Exit Function

' The source is replaced only when it names this assembly, so errors from other components keep
' their own source. The error is then re-raised for the caller to handle.
Err_Handler:

        With Err()
            'This cope with error on maintenance control version whilst maintenance control not open
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.UpdateEmployeeNINO"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Matches the grouping combo text exactly against four names. Any other text falls through to
    ''' Exit Function, which returns the default (zero) value of qgLevelCbo.
    ''' </summary>
    Private Function ReturnLevelCboValue(ByVal vstrLevelValue As String) As qgLevelCbo

        On Error GoTo Err_Handler

        ' ** Dont think we want to localise the following error messages

        Select Case vstrLevelValue
            Case "Department" : Return qgLevelCbo.qgLevelCboDepartment
            Case "Division" : Return qgLevelCbo.qgLevelCboDivision
            Case "Location" : Return qgLevelCbo.qgLevelCboLocation
            Case "Company" : Return qgLevelCbo.qgLevelCboCompany
        End Select

        Exit Function

Err_Handler:

        With Err()
            'This cope with error on maintenance control version whilst maintenance control not open
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.ReturnLevelCboValue"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Splits the comma-separated selection code and passes each code to EnableControlsByCode,
    ''' along with a flag that starts as True. Whatever value that flag holds after the last call is
    ''' returned.
    ''' </summary>
    Function EnableControlsForReport(ByVal vstrSelectionCode As String) As Boolean

        On Error GoTo Err_Handler

        Dim blnOK As Boolean = True
        Dim strControlCode As String

        ' The loop ends only when the string is empty, so it relies on GetNextStr taking each code
        ' off the front of vstrSelectionCode.
        While Len(vstrSelectionCode) <> 0
            strControlCode = GetNextStr(vstrSelectionCode, ",")
            EnableControlsByCode(strControlCode, blnOK)
        End While

        EnableControlsForReport = blnOK
        Exit Function
Err_Handler:
        With Err()
            'This cope with error on maintenance control version whilst maintenance control not open
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.EnableControlsForReport"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Stops the level-2 grouping combo from repeating level 1 or level 3. Setting Cancel keeps
    ''' focus in the combo. For example, with both level 1 and level 2 set to "Department", the user
    ''' sees "You can not select Department twice."
    ''' </summary>
    Private Sub cboGroupbylvl2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboGroupbylvl2.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrorHandler

        ' "Company" is exempt, so it may appear at more than one level.
        If cboGroupbylvl2.Text <> "Company" Then
            If cboGroupbylvl2.Text = cboGroupbylvl1.Text Or cboGroupbylvl2.Text = cboGroupbylvl3.Text Then
                DisplayValidationMessage("You can not select " & cboGroupbylvl2.Text & " twice.")
                Cancel = True
            End If
        End If
        GoTo EventExit

' An event handler has no caller to re-raise to, so the error is displayed instead.
ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmSelection.cboGroupbylvl2_Validate"
            DisplayErrorMessage(Err)
        End With
' Both the normal path and the error path pass through here, so the Cancel decision is always
' copied back to the event arguments.
EventExit:
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Mirror of the level-2 check, comparing level 3 with levels 1 and 2.
    ''' </summary>
    Private Sub cboGroupbylvl3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboGroupbylvl3.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo ErrorHandler

        If cboGroupbylvl3.Text <> "Company" Then
            If cboGroupbylvl3.Text = cboGroupbylvl1.Text Or cboGroupbylvl3.Text = cboGroupbylvl2.Text Then
                DisplayValidationMessage("You can not select " & cboGroupbylvl3.Text & " twice.")
                Cancel = True
            End If
        End If
        GoTo EventExit

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmSelection.cboGroupbylvl3_Validate"
            DisplayErrorMessage(Err)
        End With
EventExit:
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Picks the starting pay period for a pay frequency, checks the matching frequency option,
    ''' writes the period to cboStart, and returns it through rlngMostPopularPayPeriod.
    ''' </summary>
    Function SetPayPeriod(ByVal vstrPayFrequency As String, ByRef rlngMostPopularPayPeriod As Integer, ByVal vlngPKLUPayFrequency As Integer) As Boolean


        ' ** Don't want to localise this message

        Dim intActualMonthNumber As Integer

        Dim mcolCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim mcolCompanyFourWeeks As clsCompanyFourWeeks
        Dim mcolCompanyWeeks As clsCompanyWeeks
        Dim lPayFrequency As clsLUPayFrequencys
        Dim mobjCompanyTwoWeek As clsCompanyTwoWeek
        Dim mobjCompanyFourWeek As clsCompanyFourWeek
        Dim mobjCompanyWeek As clsCompanyWeek
        Dim strFolderLabel() As String
        Dim blnSystemDateForced As Boolean

        Dim tvw As New TreeView
        On Error GoTo Err_Handler
        Dim forms As FormCollection = Application.OpenForms

        ' The company tree is found by control names on the open main form. Its selected node's
        ' name decides whether an employee or a higher level is in context.
        tvw = DirectCast(forms.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany"), TreeView)
        Dim strLevel As String = CType(tvw.SelectedNode, System.Windows.Forms.TreeNode).Name()


        ' For an employee node, the employee's last paid week or month is used, and 0 becomes
        ' period 1.
        If strLevel.Substring(0, 3) = "Emp" Then
            intActualMonthNumber = gobjGlobalData.CurrentEmployee.LastPayWM
            If intActualMonthNumber = 0 Then
                intActualMonthNumber = 1
            End If
        Else
            ' For any other node, GetMostPopularPayPeriodForPayFreq supplies the period through
            ' intActualMonthNumber.
            GetMostPopularPayPeriodForPayFreq(vstrPayFrequency, intActualMonthNumber, qgPayActionEnum.qgPayActionNone, 0)
        End If
        'Changed MMOD5282
        Dim blnCurrentEntity As Boolean = gobjGlobalData.CurrentConfiguration.UseSystemDate
        ' for bacs transmition report it should select LU pay freq
        If gObjReportValues.ReportId = 82 Or gObjReportValues.ReportId = 129 Or gObjReportValues.ReportId = 133 Or gObjReportValues.ReportId = 170 Then
            lPayFrequency = New clsLUPayFrequencys
            ' This block runs only for report ids 82, 129, 133 and 170, and only if the pay
            ' frequency lookup loads. It may turn a week-based period into a month number.
            If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecSpecifiedFields, lPayFrequency, False, False) Then
                ' UseSystemDate is forced on while the week rows are read and converted.
                ' blnSystemDateForced tells the error handler that it must restore the saved
                ' setting.
                gobjGlobalData.CurrentConfiguration.UseSystemDate = True
                blnSystemDateForced = True
                ' Only the first lookup row whose name equals the requested frequency is used
                ' (Exit For below). A "Monthly" match leaves the period unchanged.
                For Each objLUPayFrequency As clsLUPayFrequency In lPayFrequency.CollectionObj
                    If objLUPayFrequency.PayFrequency = vstrPayFrequency Then
                        Select Case objLUPayFrequency.PayFrequency
                            Case "Weekly", "2-weekly", "4-weekly"
                                Select Case objLUPayFrequency.PayFrequency
                                    Case "Weekly"
                                        mcolCompanyWeeks = New clsCompanyWeeks
                                        If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, mcolCompanyWeeks) Then
                                            For Each mobjCompanyWeek In mcolCompanyWeeks.CollectionObj
                                                ' The company week row whose WeekNumber equals the
                                                ' current period supplies the pay date to convert.
                                                ' If no row matches, the period stays as it was.
                                                If mobjCompanyWeek.WeekNumber = intActualMonthNumber Then
                                                    ReDim strFolderLabel(4)
                                                    ' Day and month are padded to two digits and the
                                                    ' year is appended, so day 5 and month 3 give
                                                    ' "05/03/" followed by the year. CDate parses this
                                                    ' text using the current culture's date order, and
                                                    ' ReturnMonthFromPayslipDate writes the result into
                                                    ' intActualMonthNumber.
                                                    strFolderLabel(0) = Format(mobjCompanyWeek.PayDate.Day, "00")
                                                    strFolderLabel(1) = "/"
                                                    strFolderLabel(2) = Format(mobjCompanyWeek.PayDate.Month, "00")
                                                    strFolderLabel(3) = "/"
                                                    strFolderLabel(4) = mobjCompanyWeek.PayDate.Year
                                                    ReturnMonthFromPayslipDate(CDate(String.Concat(strFolderLabel)), intActualMonthNumber)
                                                    Exit For
                                                End If
                                            Next mobjCompanyWeek
                                        End If
                                    Case "2-weekly"

                                        mcolCompanyTwoWeeks = New clsCompanyTwoWeeks
                                        If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, mcolCompanyTwoWeeks) Then
                                            For Each mobjCompanyTwoWeek In mcolCompanyTwoWeeks.CollectionObj
                                                If mobjCompanyTwoWeek.WeekNumber = intActualMonthNumber Then
                                                    ReDim strFolderLabel(4)
                                                    strFolderLabel(0) = Format(mobjCompanyTwoWeek.PayDate.Day, "00")
                                                    strFolderLabel(1) = "/"
                                                    strFolderLabel(2) = Format(mobjCompanyTwoWeek.PayDate.Month, "00")
                                                    strFolderLabel(3) = "/"
                                                    strFolderLabel(4) = mobjCompanyTwoWeek.PayDate.Year
                                                    ReturnMonthFromPayslipDate(CDate(String.Concat(strFolderLabel)), intActualMonthNumber)
                                                    Exit For
                                                End If
                                            Next mobjCompanyTwoWeek
                                        End If
                                    Case "4-weekly"
                                        mcolCompanyFourWeeks = New clsCompanyFourWeeks
                                        If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, mcolCompanyFourWeeks) Then
                                            For Each mobjCompanyFourWeek In mcolCompanyFourWeeks.CollectionObj
                                                If mobjCompanyFourWeek.WeekNumber = intActualMonthNumber Then
                                                    ReDim strFolderLabel(4)
                                                    strFolderLabel(0) = Format(mobjCompanyFourWeek.PayDate.Day, "00")
                                                    strFolderLabel(1) = "/"
                                                    strFolderLabel(2) = Format(mobjCompanyFourWeek.PayDate.Month, "00")
                                                    strFolderLabel(3) = "/"
                                                    strFolderLabel(4) = mobjCompanyFourWeek.PayDate.Year
                                                    ReturnMonthFromPayslipDate(CDate(String.Concat(strFolderLabel)), intActualMonthNumber)
                                                    Exit For
                                                End If
                                            Next mobjCompanyFourWeek
                                        End If
                                End Select
                        End Select
                        Exit For
                    End If
                Next objLUPayFrequency
                'Changed MMOD5282
                gobjGlobalData.CurrentConfiguration.UseSystemDate = blnCurrentEntity
                blnSystemDateForced = False
            End If

        End If

        ' Checks the option button for the frequency and replaces out-of-range periods. Weekly
        ' below 1 becomes 1, Monthly outside 1 to 12 becomes 1, 2-weekly below 1 becomes 2, and
        ' 4-weekly below 1 becomes 4. For example, 2-weekly with 0 gives 2. An unlisted frequency
        ' keeps its value and no option is checked.
        Select Case vstrPayFrequency
            Case "Weekly"
                optPayFrequency(1).Checked = True
                If intActualMonthNumber < 1 Then
                    intActualMonthNumber = 1
                End If
            Case "Monthly"
                optPayFrequency(4).Checked = True
                If intActualMonthNumber < 1 Or intActualMonthNumber > 12 Then
                    intActualMonthNumber = 1
                End If
            Case "2-weekly"
                optPayFrequency(2).Checked = True
                If intActualMonthNumber < 1 Then
                    intActualMonthNumber = 2
                End If
            Case "4-weekly"
                optPayFrequency(3).Checked = True
                If intActualMonthNumber < 1 Then
                    intActualMonthNumber = 4
                End If
        End Select

        ' The same value is shown in cboStart and handed back to the caller.
        cboStart.Text = CStr(intActualMonthNumber)
        rlngMostPopularPayPeriod = intActualMonthNumber

        SetPayPeriod = True

        mcolCompanyWeeks = Nothing
        mobjCompanyWeek = Nothing
        mcolCompanyTwoWeeks = Nothing
        mobjCompanyTwoWeek = Nothing
        mcolCompanyFourWeeks = Nothing
        mobjCompanyFourWeek = Nothing
        Exit Function


Err_Handler:

        ' Restores UseSystemDate only if the error happened while it was forced, so the handler
        ' does not overwrite a setting it never changed.
        If blnSystemDateForced Then gobjGlobalData.CurrentConfiguration.UseSystemDate = blnCurrentEntity
        With Err()
            'This cope with error on maintenance control version whilst maintenance control not open
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.SetPayPeriod"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Fills lstCompany from the companies the user can view, after filtering for reports 114, 129
    ''' and 130. It selects the current company if it is listed, and leaves the form-level
    ''' mobjCompany set to the first company in the collection.
    ''' </summary>
    Private Sub PopulateCompanyList()

        On Error GoTo Err_Handler

        Dim intListIndex As Integer
        Dim lngCompanyIndexSelected As Long
        Dim lngCompanyIndex As Integer
        Dim mcolEmployeesForCompanys As clsEmployeesForCompanys
        Dim mblnIncludeEmptyCompanys As Boolean
        Dim mlngSelectedPKCompany As Long
        Dim mblnOK As Boolean
        Dim objDataItem As DataItem
        Dim objclsCompanyExtension As clsCompanyExtensions
        Dim eCursor As Cursor = Cursor.Current

        ' You do not want to display pension scheme companys for Bacs and Deptember.
        Cursor.Current = Cursors.WaitCursor
        ' Fills the form-level collection, so other routines of the form see this list.
        mcolCompanys = New clsCompanys
        lngCompanyIndexSelected = 0
        lngCompanyIndex = 0
        Dim blnOK1, blnOK2 As Boolean
        Dim strBureauSpecialist As String
        Dim blnCheckBureau, blnCheckSpecialist As Boolean
        blnCheckBureau = gobjGlobalData.Bureau
        blnCheckSpecialist = gobjGlobalData.Specialist
        ' For selection codes containing "70" (a substring test, so "170" matches too), when the
        ' selected section item has ID -99, the Bureau and Specialist flags are cleared so the
        ' company query runs without them.
        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (InStr(gObjReportValues.SelectionCode, "70") > 0) Then
            ' Hide this option for Bacs Deduction List because info provided only for an individial company
            objDataItem = cboSection.Items(cboSection.SelectedIndex)
            If objDataItem.ID = -99 Then
                gobjGlobalData.Bureau = False
                gobjGlobalData.Specialist = False
            End If
        End If
        blnOK2 = ReturnCompaniesUserCanView(mcolCompanys)
        ' The saved flags are put back right after the query, so the change only affects
        ' ReturnCompaniesUserCanView.
        gobjGlobalData.Bureau = blnCheckBureau
        gobjGlobalData.Specialist = blnCheckSpecialist
        With lstCompany
            .Items.Clear()
            For Each mobjCompany In mcolCompanys.CollectionObj

                ' For report 114, a company is listed only if
                ' TorteTecSelectEntitiesForCompany-style employee selection returns at most two
                ' employees.
                If gObjReportValues.ReportId = 114 Then
                    mcolEmployeesForCompanys = New clsEmployeesForCompanys
                    If gobjVELRERIX.TorteTecSelectEmployeesForCompany(mobjCompany.PKCompany, True, mcolEmployeesForCompanys) Then
                        If mcolEmployeesForCompanys.Count > 2 Then
                            mblnOK = False
                        Else
                            mblnOK = True
                        End If
                    End If
                Else
                    mblnOK = True
                End If
                ' For reports 129 and 130, this overrides the earlier result. A company is listed
                ' only if its first CompanyExtension row has a ContractorUTR above zero.
                If gObjReportValues.ReportId = 129 Or gObjReportValues.ReportId = 130 Then 'bacs contractor payments
                    mblnOK = False
                    objclsCompanyExtension = New clsCompanyExtensions
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "company", mobjCompany.PKCompany, objclsCompanyExtension) Then
                        If objclsCompanyExtension.Item(1).ContractorUTR > 0 Then
                            mblnOK = True
                        End If
                    End If
                End If

                If mblnOK Then
                    If Len(mobjCompany.ClientNumber) > 0 Then
                        .Items.Add(New DataItem(mobjCompany.PKCompany, mobjCompany.ClientNumber & " " & mobjCompany.CompanyName))
                    Else
                        .Items.Add(New DataItem(mobjCompany.PKCompany, mobjCompany.CompanyName))
                    End If
                    ' lngCompanyIndex counts only the items actually added, so it matches the list
                    ' position. For example, if A is skipped and B and C are added with C current,
                    ' C sits at index 1 and becomes the selection.
                    If gobjGlobalData.CurrentCompany.PKCompany = mobjCompany.PKCompany Then
                        lngCompanyIndexSelected = lngCompanyIndex
                    End If
                    lngCompanyIndex = lngCompanyIndex + 1
                End If
            Next mobjCompany
            ' A current company at index 0, or no match at all, both end up selecting the first
            ' item.
            If lngCompanyIndexSelected > 0 Then
                If .Items.Count > 0 Then .SelectedIndex = lngCompanyIndexSelected
            Else
                If .Items.Count > 0 Then .SelectedIndex = 0
            End If
        End With ' lstCompany

        If mcolCompanys.Count > 0 Then
            ' Item is one-based here. This is the first company in the collection, not necessarily
            ' the one selected in the list.
            mobjCompany = mcolCompanys.Item(1)
        End If
        Cursor.Current = eCursor
        Exit Sub

Err_Handler:

        With Err()
            'This cope with error on maintenance control version whilst maintenance control not open
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmSelection.PopulateCompanyList"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
    ''' <summary>
    ''' Same job as PopulateCompanyList, but it reads companies from a recordset, formats the
    ''' display text from configuration, and loads the full Company entity only for the selected
    ''' row.
    ''' </summary>
    Private Sub PopulateCompanyListFaster()

        Dim strClientNumber, strCompanyName As String
        strClientNumber = ""
        strCompanyName = ""
        On Error GoTo Err_Handler
        Dim intListIndex As Integer
        Dim lngCompanyIndexSelected As Long
        Dim lngCompanyIndex As Integer
        Dim mrstEmployeesForCompanys As ADODB.Recordset
        Dim mblnIncludeEmptyCompanys As Boolean
        Dim mlngCompanyPK As Integer
        Dim mblnOK As Boolean
        ' This local collection hides the form-level mcolCompanys, so the form's collection is
        ' left untouched. Only mobjCompany is updated.
        Dim mcolCompanys As clsCompanys
        Dim objDataItem As DataItem
        Dim objclsCompanyExtension As clsCompanyExtensions
        Dim eCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Dim rstAllCompanysForUser As ADODB.Recordset = New ADODB.Recordset()
        ' You do not want to display pension scheme companys for Bacs and Deptember.

        lngCompanyIndexSelected = 0
        lngCompanyIndex = 0
        Dim blnOK1, blnOK2 As Boolean
        Dim strBureauSpecialist As String
        Dim blnCheckBureau, blnCheckSpecialist As Boolean
        blnCheckBureau = gobjGlobalData.Bureau
        blnCheckSpecialist = gobjGlobalData.Specialist
        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And (InStr(gObjReportValues.SelectionCode, "70") > 0) Then
            ' Hide this option for Bacs Deduction List because info provided only for an individial company
            objDataItem = cboSection.Items(cboSection.SelectedIndex)
            If objDataItem.ID = -99 Then
                gobjGlobalData.Bureau = False
                gobjGlobalData.Specialist = False
            End If
        End If
        blnOK2 = ReturnCompaniesUserCanViewFaster(rstAllCompanysForUser)
        gobjGlobalData.Specialist = blnCheckSpecialist
        gobjGlobalData.Bureau = blnCheckBureau
        With lstCompany
            .Items.Clear()
            ' BOF and EOF are both true only for an empty recordset, and then the list stays
            ' empty.
            If Not (rstAllCompanysForUser.BOF And rstAllCompanysForUser.EOF) Then

                rstAllCompanysForUser.MoveFirst()
                While Not (rstAllCompanysForUser.EOF)

                    mlngCompanyPK = CInt(rstAllCompanysForUser.Fields("lngPKCompany").Value)
                    If gObjReportValues.ReportId = 114 Then
                        mrstEmployeesForCompanys = New ADODB.Recordset
                        ' The employee count for report 114 uses the pension-scheme selection
                        ' option, and a count above two excludes the company.
                        If gobjVELRERIX.TALMEVIKSelectEmployeesForCompanyRst(mlngCompanyPK, True, mrstEmployeesForCompanys, clsQTACBL.qgEmployeesForCompanySelectOptions.qgEmployeesForPension) Then ' pension scheme employee reports
                            If mrstEmployeesForCompanys.RecordCount > 2 Then
                                mblnOK = False
                            Else
                                mblnOK = True
                            End If
                        End If
                    Else
                        mblnOK = True
                    End If
                    If gObjReportValues.ReportId = 129 Or gObjReportValues.ReportId = 130 Then 'bacs contractor payments and contractor job details
                        mblnOK = False
                        objclsCompanyExtension = New clsCompanyExtensions
                        If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "company", mlngCompanyPK, objclsCompanyExtension) Then
                            If objclsCompanyExtension.Item(1).ContractorUTR > 0 Then
                                mblnOK = True
                            End If
                        End If
                    End If

                    If mblnOK Then
                        strClientNumber = CStr(rstAllCompanysForUser.Fields("strClientNumber").Value)
                        strCompanyName = CStr(rstAllCompanysForUser.Fields("strCompanyName").Value)


                        ' Display text depends on configuration. With ClientCodeSet, only the
                        ' client number is shown, and a company with no client number is not
                        ' added. Otherwise, with CompRefInCompCbo, it is "number name" (or just
                        ' the name), and in any other case it is "name number".
                        If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
                            If Len(strClientNumber) > 0 Then .Items.Add(New DataItem(mlngCompanyPK, strClientNumber))

                        Else
                            If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo Then ' use client number (6) and comp name (30)
                                If Len(strClientNumber) > 0 Then
                                    .Items.Add(New DataItem(mlngCompanyPK, strClientNumber & " " & strCompanyName))
                                Else
                                    .Items.Add(New DataItem(mlngCompanyPK, strCompanyName))
                                End If

                            Else ' company first
                                .Items.Add(New DataItem(mlngCompanyPK, strCompanyName & " " & strClientNumber))
                            End If
                        End If

                        ' lngCompanyIndex holds the item count before this row. The "<
                        ' Items.Count" test is true only if this row was really added. For
                        ' example, with two items already listed, the current company is selected
                        ' at index 2 only if the count is now 3.
                        If rstAllCompanysForUser.Fields("lngPKCompany").Value = gobjGlobalData.CurrentCompany.PKCompany And lngCompanyIndex < .Items.Count Then
                            lngCompanyIndexSelected = lngCompanyIndex
                        End If
                        lngCompanyIndex = .Items.Count
                    End If
                    rstAllCompanysForUser.MoveNext()
                End While

            End If
            If lngCompanyIndexSelected > 0 Then
                If .Items.Count > 0 Then .SelectedIndex = lngCompanyIndexSelected
            Else
                If .Items.Count > 0 Then .SelectedIndex = 0 : lngCompanyIndexSelected = 0
            End If
        End With ' lstCompany

        ' The full Company entity is loaded for the selected list item's ID and becomes
        ' mobjCompany. If nothing is listed, mobjCompany keeps its previous value.
        If rstAllCompanysForUser.RecordCount > 0 And lstCompany.Items.Count > 0 Then
            objDataItem = lstCompany.Items.Item(lngCompanyIndexSelected)
            mlngCompanyPK = objDataItem.ID
            mcolCompanys = New clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", mlngCompanyPK, mcolCompanys) Then
                mobjCompany = mcolCompanys.Item(1)
            End If
        End If
        Cursor.Current = eCursor
        Exit Sub

Err_Handler:

        With Err()
            'This cope with error on maintenance control version whilst maintenance control not open
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmSelection.PopulateCompanyListFaster"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
    ''' <summary>
    ''' Flips the selection state of every item in lstCompany, then lets EnableCompanyList refresh
    ''' any controls that depend on the selection.
    ''' </summary>
    Private Sub cmdInverseSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInverseSelection.Click

        On Error GoTo Err_Handler

        Dim lngIndex As Integer
        With lstCompany
            For lngIndex = 0 To .Items.Count - 1
                If .GetSelected(lngIndex) = False Then .SetSelected(lngIndex, True) Else .SetSelected(lngIndex, False)
            Next lngIndex
        End With
        EnableCompanyList()
        Exit Sub

Err_Handler:

        With Err()
            'This cope with error on maintenance control version whilst maintenance control not open
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmSelection.cmdInverseSelection_Click"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

End Class
