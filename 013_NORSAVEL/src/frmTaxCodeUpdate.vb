' Runs a once-per-tax-year uplift of employee tax codes for companies the user chooses. On load,
' PopulateCompanyList fills lstCompany with viewable companies not yet marked as uplifted. The
' Add, Remove and Select All buttons move entries between lstCompany and lstSelected, and
' EnableControls re-gates the buttons after each move. Update walks every employee of each
' selected company, rewrites its tax code, logs old and new codes as TempTaxCodeUplift rows, and
' marks the company uplifted. The user is then offered the audit report, after which the
' tempTaxCodeUplift entities are purged, so the report can only be run before that purge.
Option Strict Off
Option Explicit On

Imports VELRERIX.clsQTACBL
Friend Class frmTaxCodeUpdate
    Inherits System.Windows.Forms.Form
	
	' When a new taxcode for 2002 was implemented the following are the
	' increases by tax code in pence:
	' A: 2,  H:4,  P:7,  P90:7, V:7,  V90:7, S:2,  S90:2,
	' T:2,  L:2,  SH:4, SP:7, S90H:4, NT:0, 0T:0
	
	' --- Constants Declarations ---------------------------------------------------------
	
	Private Const mstr_MODULE_NAME As String = "frmTaxCodeUpdate"
	
	''' <summary>
	''' Added to the numeric part of codes ending in A or H by UpdateEmployeeTaxCode; codes with any
	''' other final letter are saved unchanged.
	''' </summary>
	Private Const mlng_TAX_CODE_A_INCREASE As Integer = 2
	Private Const mlng_TAX_CODE_H_INCREASE As Integer = 4
	
	' --- Private Variable Declarations --------------------------------------------------
	
	Private mcolCompanys As VELRERIX.clsCompanys
	
	' --- Functions and Subroutines ------------------------------------------------------
	
    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        On Error GoTo ErrLabel
        ' The company list is the source and the selected list the destination here;
        ' cmdRemove_Click makes the same call with the two lists swapped.
        TransferListItems(lstCompany, lstSelected)
        EnableControls()

        Exit Sub

ErrLabel:
        ' Errors still carrying the project's default source name are relabelled with this
        ' method's name so the message shows where they arose; event handlers display the error,
        ' while helper methods re-raise it to their caller.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmTaxCodeUpdate.cmdAdd_Click"

        DisplayErrorMessage(Err)
    End Sub
	
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
	
    Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
        On Error GoTo ErrLabel
        TransferListItems(lstSelected, lstCompany)
        EnableControls()

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmTaxCodeUpdate.Initialise"

        Err.Raise(Number:=Err.Number, Source:=Err.Source, Description:=Err.Description)
    End Sub
	
    Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click
        On Error GoTo ErrLabel
        Dim i As Integer
        Dim itmData As DataItem

        ' Copies every entry, keeping its ID (the company key) and display text, so UpdateTaxCode
        ' can later read the key back from lstSelected.
        For i = 0 To lstCompany.Items.Count - 1
            itmData = lstCompany.Items.Item(i)
            Me.lstSelected.Items.Add(New DataItem(itmData.ID, GetItemStringNET(lstCompany, i)))
        Next i

        ' The source list is cleared only after the copy loop finishes, so no company ends up in
        ' both lists.
        lstCompany.Items.Clear()

        EnableControls()

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmTaxCodeUpdate.cmdSelectAll_Click"

        DisplayErrorMessage(Err)
    End Sub
	
    Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.Click
        On Error GoTo ErrLabel
        Dim lngReturnVal As Boolean
        Dim strMsg As String
        Dim iAns As Integer
        Dim lngTotalTempTaxDeclarationsPurged As Integer

        ' UpdateTaxCode returns True whenever it runs to completion; any error inside it is raised
        ' and lands in this handler's ErrLabel.
        If Me.UpdateTaxCode(lstSelected) Then
            ' The processed companies are removed from the selected list because they are now
            ' marked as uplifted.
            lstSelected.Items.Clear()

            strMsg = "Do you wish to view Tax Code UpLift Audit Report"
            iAns = MsgBox(strMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.ApplicationTitle)
            If (iAns = vbYes) Then
                RunTaxCodeUpliftReport()
            Else
                ' A second Yes closes without the report; answering No here runs the report
                ' anyway.
                strMsg = "Tax Code Uplift Audit Report can not be run later. Are you sure you don't want to run it?"
                iAns = MsgBox(strMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.ApplicationTitle)
                If (iAns = vbYes) Then
                    Me.Close()
                Else
                    RunTaxCodeUpliftReport()
                End If
            End If

            Me.Close()
        Else
            strMsg = "No Employees has their Tax Code records uplifted"
            DisplayInformationMessage(strMsg)
        End If

        ' This runs after the report choice and after either branch above, so the audit rows
        ' written by UpdateTempTaxCodeUpdateForEmployee exist only until this point.
        lngReturnVal = gobjVELRERIX.TorteTecPurgeEntities("tempTaxCodeUplift", _
                                                         lngTotalTempTaxDeclarationsPurged)

        EnableControls()

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmTaxCodeUpdate.Form_Load"

        DisplayErrorMessage(Err)
    End Sub
	
	
	''' <summary>
	''' F1 opens help for this form.
	''' </summary>
	Private Sub frmTaxCodeUpdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			ShowHelp(Me)
		End If
	End Sub
	
    Private Sub frmTaxCodeUpdate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        ' Errors raised by Initialise or anything it calls are shown to the user here, because
        ' Initialise itself only re-raises.
        Call Initialise()

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmTaxCodeUpdate.Form_Load"

        DisplayErrorMessage(Err)
    End Sub
	
    ''' <summary>
    ''' Sets the icon and a title built from the global tax year, creates the company collection and
    ''' fills lstCompany. Buttons are then enabled according to the list contents. Errors are passed
    ''' up to frmTaxCodeUpdate_Load.
    ''' </summary>
    Private Function Initialise() As Boolean
        On Error GoTo ErrLabel
        'UPGRADE_WARNING: Couldn't resolve default property of object frmTaxCodeUpdate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        DisplayFormIcon(Me)

        'UPGRADE_WARNING: Couldn't resolve default property of object frmTaxCodeUpdate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Me.Text = gobjGlobalData.TaxYear & " Tax Code Uplift"
        ' Load alphabetical collection of all Companys
        'UPGRADE_WARNING: Couldn't resolve default property of object mcolCompanys. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mcolCompanys = New VELRERIX.clsCompanys

        ' PopulateCompanyList builds its own fresh collection, so the list reflects the current
        ' TaxCodesUplifted flags each time it is called.
        Call PopulateCompanyList()

        EnableControls()

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmTaxCodeUpdate.Initialise"

        Err.Raise(Number:=Err.Number, Source:=Err.Source, Description:=Err.Description)
    End Function

    ''' <summary>
    ''' Loads the companies the user may view into mcolCompanys and lists only those whose
    ''' TaxCodesUplifted flag is False. Each entry's ID is the company key as a string.
    ''' </summary>
    Private Sub PopulateCompanyList()
        On Error GoTo ErrLabel
        Dim lngReturnVal As Boolean
        Dim objCompany As VELRERIX.clsCompany
        Dim currCursor As System.Windows.Forms.Cursor

        ' The current cursor is saved so it can be restored after the wait cursor is shown during
        ' the load.
        currCursor = System.Windows.Forms.Cursor.Current
        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Load alphabetical collection of all Companys
        'UPGRADE_WARNING: Couldn't resolve default property of object mcolCompanys. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mcolCompanys = New VELRERIX.clsCompanys
        lngReturnVal = ReturnCompaniesUserCanView(mcolCompanys)

        With lstCompany
            .Items.Clear()

            For Each objCompany In mcolCompanys.CollectionObj
                ' Only want companies that have not been uplifted yet

                If Not objCompany.TaxCodesUplifted Then
                    ' The client number is shown when the global client-code setting is on and the
                    ' company has one; otherwise the company name is used. For example, with the
                    ' setting on and an empty client number, the name appears.
                    If gobjGlobalData.CompanyClientCode And Len(objCompany.ClientNumber) > 0 Then
                        .Items.Add(New DataItem(CStr(objCompany.PKCompany), objCompany.ClientNumber))
                    Else
                        .Items.Add(New DataItem(CStr(objCompany.PKCompany), objCompany.CompanyName))
                    End If
                End If
            Next

            ' The first entry is highlighted so that Add has something to move without an extra
            ' click.
            If .Items.Count > 0 Then
                .SelectedIndex = 0
            End If
        End With

        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = currCursor

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmTaxCodeUpdate.PopulateCompanyList"

        Err.Raise(Number:=Err.Number, Source:=Err.Source, Description:=Err.Description)
    End Sub
	
    ''' <summary>
    ''' For each company in the list, loads its employees, uplifts each one's tax code, and then
    ''' sets TaxCodesUplifted on the company only if every employee update reported success. The
    ''' progress bar advances one step per company. It returns True when the loop finishes; errors
    ''' are re-raised.
    ''' </summary>
    Private Function UpdateTaxCode(ByRef rlstSelected As System.Windows.Forms.ListBox) As Boolean
        On Error GoTo ErrLabel
        Dim lngReturnVal As Boolean
        Dim lngPKCompany As Integer
        Dim clngIndex As Integer
        Dim blnAllSaved As Boolean
        Dim Employees As VELRERIX.clsEmployeesForCompanys
        Dim Employee As VELRERIX.clsEmployeesForCompany
        Dim Company As VELRERIX.clsCompanys
        Dim itmData As DataItem
        Dim currCursor As System.Windows.Forms.Cursor

        currCursor = System.Windows.Forms.Cursor.Current
        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        With rlstSelected

            prgUplift.Minimum = 0
            ' With Maximum equal to the company count and Value set to index + 1 after each
            ' company, the bar is full once the last company is done; for three companies it reads
            ' 1, 2, 3.
            prgUplift.Maximum = .Items.Count

            ' Process each selected Company
            For clngIndex = 0 To .Items.Count - 1

                itmData = rlstSelected.Items.Item(clngIndex)
                ' The ID was stored as CStr of the company key in PopulateCompanyList, so CInt
                ' turns it back into the key.
                lngPKCompany = CInt(itmData.ID)

                'UPGRADE_WARNING: Couldn't resolve default property of object Employees. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Employees = New VELRERIX.clsEmployeesForCompanys

                ' Get list of Employees for Company to uplift ALL
                lngReturnVal = gobjVELRERIX.TorteTecSelectEmployeesForCompany(lngPKCompany, True, Employees)

                ' Reset for each company so that a failure in one company does not stop another
                ' company from being marked.
                blnAllSaved = True

                ' Process each Employee
                'UPGRADE_WARNING: Couldn't resolve default property of object Employees.CollectionObj. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                For Each Employee In Employees.CollectionObj

                    ' Uplift Tax Code
                    If Not UpdateEmployeeTaxCode(Employee.PKEmployee) Then blnAllSaved = False

                Next

                ' Reget the company object
                ' Mark selected company's tax codes as uplifted
                'UPGRADE_WARNING: Couldn't resolve default property of object Company. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Company = New VELRERIX.clsCompanys
                ' The company is reloaded by key and its first (1-based) collection item is
                ' flagged and saved. If any employee failed, the flag stays False, and the company
                ' is listed again the next time the form opens.
                If blnAllSaved AndAlso gobjVELRERIX.TorteTecSelectEntity("Company", lngPKCompany, Company) Then
                    ' Updated the tax code uplift for the company
                    'UPGRADE_WARNING: Couldn't resolve default property of object Company(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Company.Item(1).TaxCodesUplifted = True
                    'UPGRADE_WARNING: Couldn't resolve default property of object Company. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    lngReturnVal = gobjVELRERIX.TorteTecUpdateEntity("Company", Company.Item(1))
                End If

                ' The bar is updated after the company has been marked, so it reflects completed
                ' companies.
                prgUplift.Value = clngIndex + 1

            Next

        End With

        'UPGRADE_WARNING: Couldn't resolve default property of object UpdateTaxCode. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        UpdateTaxCode = True

        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = currCursor

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmTaxCodeUpdate.UpdateTaxCode"

        Err.Raise(Number:=Err.Number, Source:=Err.Source, Description:=Err.Description)
    End Function

    ''' <summary>
    ''' Loads the employee by key, rebuilds the tax code, saves the employee, and on a successful
    ''' save writes an audit row with the old and new codes. Employees whose load fails or whose
    ''' surname is blank are skipped, and the method returns True for them. Otherwise it returns the
    ''' result of the save.
    ''' </summary>
    Private Function UpdateEmployeeTaxCode(ByVal lngPKEmployee As Integer)
        On Error GoTo ErrLabel
        Dim blnReturnVal As Boolean
        Dim blnEmergencyCode As Boolean
        Dim strOldTaxCode As String
        Dim strNewTaxCode As String
        Dim strNewEmergencyPortion As String
        Dim Employees As VELRERIX.clsEmployees
        Dim strTaxCodeLetter As String

        blnReturnVal = True

        'UPGRADE_WARNING: Couldn't resolve default property of object Employees. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Employees = New VELRERIX.clsEmployees

        If gobjVELRERIX.TorteTecSelectEntity("Employee", lngPKEmployee, Employees) Then
            ' The tax code is only touched for records with a surname; others fall through with
            ' blnReturnVal still True.
            If Not (Employees.Item(1).Surname = "") Then

                strOldTaxCode = Employees.Item(1).CurTaxCode
                strNewTaxCode = strOldTaxCode

                ' A leading S marks an emergency code. It is stripped, then the last letter is
                ' dropped. For example, S1185H gives the portion 1185.
                If LeftString(strOldTaxCode, 1) = "S" Then
                    strNewEmergencyPortion = Trim(RightString(strOldTaxCode, Len(strOldTaxCode) - 1))
                    If Len(strNewEmergencyPortion) > 0 Then strNewEmergencyPortion = Trim(LeftString(strNewEmergencyPortion, Len(strNewEmergencyPortion) - 1))
                    blnEmergencyCode = True
                Else
                    ' For a non-emergency code only the last character is dropped; for example,
                    ' 1185A gives the portion 1185.
                    strNewEmergencyPortion = Trim(LeftString(strOldTaxCode, Len(strOldTaxCode) - 1))
                    blnEmergencyCode = False
                End If

                ' The final character chooses the uplift. Any letter other than A or H matches no
                ' Case, so strNewTaxCode keeps its starting value, the old code.
                strTaxCodeLetter = RightString(strOldTaxCode, 1)

                Select Case strTaxCodeLetter
                    Case "A"
                        ' A non-numeric portion is kept as it is and only has its letter
                        ' re-appended. A numeric one gains the increase: 1185 becomes 1187, giving
                        ' 1187A.
                        If IsNumericNet(strNewEmergencyPortion) Then strNewEmergencyPortion = CStr(CInt(strNewEmergencyPortion) + mlng_TAX_CODE_A_INCREASE)
                        strNewTaxCode = strNewEmergencyPortion & "A"

                    Case "H"
                        If IsNumericNet(strNewEmergencyPortion) Then strNewEmergencyPortion = CStr(CInt(strNewEmergencyPortion) + mlng_TAX_CODE_H_INCREASE)
                        strNewTaxCode = strNewEmergencyPortion & "H"

                End Select

                ' S is added back only when the code actually changed. S1185H becomes 1189H and
                ' then S1189H, while an unmatched S1185L stays S1185L instead of gaining a second
                ' S.
                If blnEmergencyCode AndAlso strNewTaxCode <> strOldTaxCode Then strNewTaxCode = "S" & strNewTaxCode

                Employees.Item(1).CurTaxCode = strNewTaxCode

                ' The employee is saved even when the code is unchanged, and in that case the
                ' audit row records identical old and new codes.
                blnReturnVal = gobjVELRERIX.TorteTecUpdateEntity("Employee", Employees.Item(1))

                ' Update the temp table so that we'll have records of the all changes.
                If blnReturnVal Then Call UpdateTempTaxCodeUpdateForEmployee(Employees.Item(1), strOldTaxCode, strNewTaxCode)

            End If
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object UpdateEmployeeTaxCode. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        UpdateEmployeeTaxCode = blnReturnVal

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmTaxCodeUpdate.UpdateEmployeeTaxCode"

        Err.Raise(Number:=Err.Number, Source:=Err.Source, Description:=Err.Description)
    End Function

    ''' <summary>
    ''' Update and Remove need at least one selected company; Add and Select All need at least one
    ''' company left to choose. Every handler that changes either list calls this afterwards.
    ''' </summary>
    Private Sub EnableControls()
        On Error GoTo ErrLabel

        If lstSelected.Items.Count > 0 Then
            cmdUpdate.Enabled = True
            cmdRemove.Enabled = True
        Else
            cmdUpdate.Enabled = False
            cmdRemove.Enabled = False
        End If

        If lstCompany.Items.Count > 0 Then
            cmdAdd.Enabled = True
            cmdSelectAll.Enabled = True
        Else
            cmdAdd.Enabled = False
            cmdSelectAll.Enabled = False
        End If

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmTaxCodeUpdate.EnableControls"
        Err.Raise(Number:=Err.Number, Source:=Err.Source, Description:=Err.Description)
    End Sub

    ''' <summary>
    ''' Reloads the employee by key and inserts one TempTaxCodeUplift row with the name, staff
    ''' number, company key, and old and new codes. It returns the insert result, or False when the
    ''' reload fails, because nothing is assigned to the function in that case.
    ''' </summary>
    Private Function UpdateTempTaxCodeUpdateForEmployee(ByVal vobjEmployee As VELRERIX.clsEmployee, _
          ByVal vstrOldTaxCode As String, ByVal vstrNewTaxCode As String) As Boolean
        On Error GoTo ErrLabel

        Dim objEmployees As VELRERIX.clsEmployees
        Dim objTempUpliftObj As VELRERIX.clsTempTaxCodeUplift

        objEmployees = New VELRERIX.clsEmployees

        If gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(vobjEmployee.PKEmployee), objEmployees) Then
            With objEmployees.Item(1)
                objTempUpliftObj = New VELRERIX.clsTempTaxCodeUplift

                ' The name is stored as "Surname, initials" when forenames exist, otherwise as the
                ' surname alone.
                If .Forenames <> "" Then
                    objTempUpliftObj.EmployeeName = .Surname & ", " & GetInitialsFromName(.Forenames)
                Else
                    objTempUpliftObj.EmployeeName = .Surname
                End If

                objTempUpliftObj.EmployeeNumber = .StaffNo
                objTempUpliftObj.NewTaxCode = vstrNewTaxCode
                objTempUpliftObj.OldTaxCode = vstrOldTaxCode
                objTempUpliftObj.FKCompany = CInt(.FKCompany)
            End With

            'UPGRADE_WARNING: Couldn't resolve default property of object UpdateTempTaxCodeUpdateForEmployee. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            UpdateTempTaxCodeUpdateForEmployee = gobjVELRERIX.TorteTecInsertEntity("TempTaxCodeUplift", objTempUpliftObj, -1)
        End If

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmTaxCodeUpdate.UpdateTempTaxCodeUpdateForEmployee"
        Err.Raise(Number:=Err.Number, Source:=Err.Source, Description:=Err.Description)
    End Function

    ''' <summary>
    ''' Fills a report-values object with a fixed report ID and passes it to InitReport. It returns
    ''' True once that call comes back.
    ''' </summary>
    Private Function RunTaxCodeUpliftReport()
        On Error GoTo ErrLabel

        Dim clsReportValues As New clsReportValues

        clsReportValues.ReportId = 55
        Call InitReport(clsReportValues, Nothing)

        clsReportValues = Nothing

        Return True

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmTaxCodeUpdate.RunTaxCodeUpliftReport"
        Err.Raise(Number:=Err.Number, Source:=Err.Source, Description:=Err.Description)
    End Function
End Class
