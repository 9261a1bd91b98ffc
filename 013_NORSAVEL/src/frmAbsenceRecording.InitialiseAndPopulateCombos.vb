Option Explicit On

Imports ADODB
Imports VELRERIX

Partial Friend Class frmAbsenceRecording
    Inherits System.Windows.Forms.Form

    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click

        On Error GoTo ErrLabel

        ModificationActions(qgModificationActionEnum.qgModificationActionUndo)

        Exit Sub

ErrLabel:
        ' Rewrite the source only when it is still the bare project name, so a more specific
        ' source set by a deeper call is kept.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmEmployeeChanges.cmdUndo_Click"
        End If

        DisplayErrorMessage(Err)

    End Sub

    Private Sub frmAbsenceRecording_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        On Error GoTo ErrLabel

        Dim a_intResponse As Integer
        Dim a_strMessage As String

        ' Prompt only when there are unsaved changes. Yes lets the close go ahead and No cancels
        ' it.
        If Me.Dirty Then
            a_strMessage = "Are you sure you want to lose the changes you have made to this employee?"
            a_intResponse = MsgBox(a_strMessage, CInt(MsgBoxStyle.Question Or MsgBoxStyle.YesNo), gobjGlobalData.CurrentVariant.ApplicationTitle)
            If a_intResponse = CInt(MsgBoxResult.Yes) Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If

        End If
        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmEmployeeChanges.Form_Unload"
        End If
        DisplayErrorMessage(Err)

    End Sub

    Private Sub frmAbsenceRecording_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        Initialise()

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmEmployeeChanges.Form_Load"
        End If
        DisplayErrorMessage(Err)
    End Sub

    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel

        Dim a_objCompany As DataItem
        Dim a_objCompossssanys As clsCompanys
        ' Looked up by form name. The Else branch below needs this form open with a company
        ' selected, or the lookup fails and the error is re-raised to the Load handler.
        Dim a_frmMain As frmMain = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)

        Me.DirtyLeaveDate = False

        DisplayFormIcon(Me)
        Me.Text = "Employee Absence Recording for Company: " & gobjGlobalData.CurrentCompany.CompanyName

        'Read the tax year
        mstrCurrentTaxYear = LeftString(frmMDI.cboTaxYear.Text, 4)
        'determine selected company

        If gobjGlobalData.CompanyClientCode Then
            mlngPKCompany = gobjGlobalData.CurrentCompany.PKCompany
        Else
            a_objCompany = CType(a_frmMain.cboCompany.Items.Item(a_frmMain.cboCompany.SelectedIndex), DataItem)
            mlngPKCompany = CInt(a_objCompany.ID)
        End If

        'creates a new company object to retrieve all the Company details from the database 
        a_objCompossssanys = New clsCompanys
        ' mobjCompany is assigned only when the company is found; otherwise it keeps its earlier
        ' value.
        If gobjVELRERIX.TorteTecSelectEntity("Company", mlngPKCompany, a_objCompossssanys) Then
            'if found, assign to the variable
            mobjCompany = a_objCompossssanys(1)
        End If

        ' get details for all employees in a its corresponding company 
        mcolEmployeesForCompanys = New clsEmployeesForCompanys

        ' These collections must exist before PopulateCurrentEmployee, which calls Clear on each
        ' of them.
        mcolEmployeeSAPs = New clsEmployeeSAPs
        mcolEmployeeSMPs = New clsEmployeeSMPs
        mcolEmployeeSPPs = New clsEmployeeSPPs
        mcolEmployeeShPLs = New clsEmployeeSharedPLs
        mcolPartnerDetailss = New clsPartnerDetailss

        PopulateForm()

        If mcolEmployeesForCompanys.Count > 0 Then
            ' A StartPKEmployee of -1 selects the first employee. Any other value selects the
            ' combo index whose item data matches that PK.
            If Me.StartPKEmployee = -1 Then
                Me.cboEmployee.SelectedIndex = 0
            Else
                Me.cboEmployee.SelectedIndex = CInt(GetListIndexFromItemDataCbo(Me.cboEmployee, Me.StartPKEmployee))
            End If


        End If

        ' Runs even when the employee list is empty. It then raises at the SelectedIndex lookup,
        ' and Initialise re-raises the error.
        PopulateCurrentEmployee()

        ' Populated stays False until the first employee has been loaded.
        Populated = True

        EnableControls(qgFormStateEnum.qgFormStateDefault)

        a_frmMain = Nothing

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmEmployeeChanges.Initialise"
        End If
        ' Re-raised rather than shown here, so the Load handler displays it once.
        Err.Raise(Err.Number, Source:=Err.Source, Description:=Err.Description)
    End Function

    Private Sub PopulateEmployeeCombo()

        Dim a_blnOK As Boolean
        Dim a_Cursor As Cursor
        Dim a_objEmployees As clsEmployees
        Dim a_Rst As New ADODB.Recordset
        Dim a_strSQL As String
        Dim a_intQpayMode As Integer
        Dim a_lngPKEmployee As Integer
        Dim a_objEmployeesForCompany As clsEmployeesForCompany
        Dim a_objEmployee As clsEmployee

        On Error GoTo ErrLabel

        'Change the mouse pointer for the length of this procedure
        a_Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'Clear the employees for company collection
        mcolEmployeesForCompanys.Clear()

        'Populate the collection
        a_blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(mlngPKCompany, gobjGlobalData.CurrentUser.QPayMode, mcolEmployeesForCompanys)

        'Find the PK of the corresponding record in the tblEmployee table rather than the associated view
        If gobjGlobalData.CurrentUser.QPayMode = True Then
            ' The query compares blnQPayMode with a numeric literal, so the Boolean is turned into
            ' 1 or 0.
            a_intQpayMode = 1
        Else
            a_intQpayMode = 0
        End If

        ' Reads tblEmployee directly so each combo item carries the table's lngPKEmployee as its
        ' ID. Only integer values are joined into this text.
        a_strSQL = "SELECT dtmJoinDate, lngPKEmployee, strSurname, strForenames, blnQPayMode from tblemployee where lngfkcompany = " & mlngPKCompany & " and blnQPayMode = " & a_intQpayMode

        'if the employees were read, display them in the combo
        If a_blnOK Then

            'update the combo
            With cboEmployee
                'Clear the combo
                .Items.Clear()

                'Read the employees into an ADO recordset
                a_Rst = New ADODB.Recordset
                gobjVELRERIX.TorteTecSelectRecordset(a_strSQL, a_Rst)

                ' BOF and EOF are both true only for an empty recordset, and then the loop is
                ' skipped.
                If Not (a_Rst.BOF And a_Rst.EOF) Then
                    Do While Not (a_Rst.EOF)

                        ' Rows whose join date equals 1/1/1800 are left out of the combo.
                        If a_Rst.Fields("dtmJoinDate").Value <> #1/1/1800# Then

                            ' Shown as "Surname, Forenames", or just the surname when the
                            ' forenames are empty.
                            If a_Rst.Fields("strForenames").Value <> "" Then
                                .Items.Add(New DataItem(CStr(a_Rst.Fields("lngPKEmployee").Value), CStr(a_Rst.Fields("strSurname").Value & ", " & a_Rst.Fields("strForenames").Value)))
                            Else
                                .Items.Add(New DataItem(CStr(a_Rst.Fields("lngPKEmployee").Value), CStr(a_Rst.Fields("strSurname").Value)))
                            End If

                        End If
                        ' Without MoveNext the loop never reaches EOF.
                        a_Rst.MoveNext()
                    Loop
                End If
                'close and clear the recordset
                If a_Rst.State = ADODB.ObjectStateEnum.adStateOpen Then a_Rst.Close()
                a_Rst = Nothing

                'Select the first item
                'If the returned combo is not empty
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                    'Store the selected pkEmployee - the pk in the tblEmployee table
                    a_lngPKEmployee = CInt(CType(.Items(.SelectedIndex), DataItem).ID)
                    'Read the employee object as normal
                    a_objEmployees = New clsEmployees
                    a_blnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", a_lngPKEmployee, a_objEmployees)
                    mobjEmployee = a_objEmployees.Item(1)
                End If

            End With
        End If

        'Release the memory used by the variants
        a_objEmployeesForCompany = Nothing
        a_objEmployee = Nothing
        a_objEmployees = Nothing

        'return the mouse pointer to the default
        System.Windows.Forms.Cursor.Current = a_Cursor

        Exit Sub

ErrLabel:
        If Not a_Rst Is Nothing Then
            If a_Rst.State = ADODB.ObjectStateEnum.adStateOpen Then a_Rst.Close()
        End If
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmEmployeeChanges.PopulateEmployeeCombo"
        End If
        Err.Raise(Err.Number, Source:=Err.Source, Description:=Err.Description)
    End Sub

    Private Function PopulateAbsenceTypeCombo() As Object

        Dim a_Cursor As Cursor

        On Error GoTo ErrLabel

        'Change the mouse pointer for the length of this procedure
        a_Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'To enable use to add any absence_types that come in the future with no major modifications to code
        With cboAbsenceType
            'On new Company selection, the combo is cleared and all absences are displayed  

            .Items.Clear()
            .Items.Add("SAP")
            .Items.Add("SMP")
            .Items.Add("SPP")
            ' The order fixes the indexes: SAP 0, SMP 1, SPP 2, ShPP 3.
            .Items.Add(mstr_ShPP)

        End With
        System.Windows.Forms.Cursor.Current = a_Cursor

        Return True

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmEmployeeChanges.PopulateAbsenceTypeCombo"
        End If
        Err.Raise(Err.Number, Source:=Err.Source, Description:=Err.Description)
    End Function

    Private Sub PopulateCurrentEmployee()

        Dim a_blnPopulated As Boolean
        Dim a_objData As DataItem
        Dim a_lngPKEmployee As Integer
        Dim a_objEmployees As clsEmployees
        Dim a_blnOK As Boolean

        On Error GoTo ErrLabel

        'Set a temporary toggle to prevent processing
        a_blnPopulated = Me.Populated
        ' Populated is held False while the employee and absence data reload, then set back to its
        ' earlier value.
        Me.Populated = False

        With cboEmployee
            'Get the employee PK
            a_objData = CType(.Items(.SelectedIndex), DataItem)
            ' The item ID is the PK stored as a string when the combo was filled.
            a_lngPKEmployee = CInt(a_objData.ID)

            'Read the employee object
            a_objEmployees = New clsEmployees
            a_blnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", a_lngPKEmployee, a_objEmployees)
            If a_blnOK Then
                mobjEmployee = a_objEmployees(1)
            End If

            'Read the Employee SAP collection
            'Employee SAPs
            mcolEmployeeSAPs.Clear()
            ' Each collection is cleared before its read, so records of the previously selected
            ' employee are not carried over.
            a_blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSAP", "Employee", a_lngPKEmployee, mcolEmployeeSAPs)

            'Employee SMPs
            mcolEmployeeSMPs.Clear()
            a_blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSMP", "Employee", a_lngPKEmployee, mcolEmployeeSMPs)

            'Employee SPPs
            mcolEmployeeSPPs.Clear()
            a_blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSPP", "Employee", a_lngPKEmployee, mcolEmployeeSPPs)

            'Employee ShPLs
            mcolEmployeeShPLs.Clear()
            a_blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSharedPL", "Employee", a_lngPKEmployee, mcolEmployeeShPLs)

            If mcolEmployeeShPLs.Count > 0 Then
                'Read the partner
                mcolPartnerDetailss.Clear()
                ' The partner is read only through the first shared parental record's
                ' FKPartnerDetails.
                a_blnOK = gobjVELRERIX.TorteTecSelectEntity("PartnerDetails", CInt(mcolEmployeeShPLs.Item(1).FKPartnerDetails), mcolPartnerDetailss)
            End If

        End With

        'Restore the toggle
        Me.Populated = a_blnPopulated

        'Populate the absence controls
        PopulateAbsenceControls()

        'Release the memory used by the variables
        a_objEmployees = Nothing

        ' Once an employee is loaded, the form is in update mode.
        Me.ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate

        Exit Sub

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmEmployeeChanges.PopulateCurrentEmployee"
        End If
        Err.Raise(Err.Number, Source:=Err.Source, Description:=Err.Description)
    End Sub


End Class
