' Searches for employees matching the text typed on the form, steps through the matches one click
' at a time, and loads the chosen employee's latest pay data into the form. Search either hands
' off to the client-code and company searches or, for employee fields, fills
' mcolSearchEmployeesForCompanys on the first click and then advances mlngEmployeeCount through it
' on later clicks; the cmdSearch caption ("Search" or ">") records which of the two phases is
' active. Each match is shown either in lblName or by selecting its tree node through
' HiglightNode, which may switch the current company and rebuild the tree. ResetSearch returns the
' button to its starting state and empties the result collections. LoadEmployee locks the current
' employee, works out the basic pay adjustment, finds the latest pay record and routes to
' maintenance, a message or the last pay period according to its status.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports VELRERIX

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------
    '|   Module Level Variables Specific to this Module   |
    '-------------------------------------------------------

    'Clever object for handling validation stuff

    'Collection to contain employee's pension funds

    Private Sub Search()
        ' Errors jump to ErrLabel and are re-raised to the caller, so any failure aborts the whole
        ' search step without reaching the section and caption update at the end.
        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngSortOrder As Integer

        Dim blnIncludeLeavers As Boolean
        Dim blnFoundEmployees As Boolean
        Dim lngResultSetFirstRowNo As Integer

        Dim strSearchString As String

        If txtSearchString.Text = "" Then
            DisplayInformationMessage("No Search string has been specified")
            txtSearchString.Text = ""
            txtSearchString.Focus()
            Exit Sub
        End If

        ' Client Code, Company Ref. and Company Name searches go to their own routines and end
        ' with EnableCmdButton(True), whereas the employee branch below ends with
        ' EnableCmdButton(False).
        If cboSearchField.Text = "Client Code" Or cboSearchField.Text = "Company Ref." Then
            ClientCodeSearch()
            blnOK = True
            Call EnableCmdButton(blnOK)
        ElseIf cboSearchField.Text = "Company Name" Then
            CompanySearch()
            blnOK = True
            Call EnableCmdButton(blnOK)
        Else
            ' The button caption acts as state: "Search" starts a new query, while ">" (set below
            ' when there is more than one match) means move to the next row of the existing result
            ' set.
            If cmdSearch.Text = "Search" Then

                lngResultSetFirstRowNo = 1

                ' mlngEmployeeCount is the 1-based position of the employee now shown; resetting
                ' it and clearing the collection stops a new search from stepping through stale
                ' rows.
                mlngEmployeeCount = 1

                mcolSearchEmployeesForCompanys.Clear()

                ' Select Case True takes the first case whose condition holds. With
                ' SortByCurrentTaxPeriod and SortByStaffName both set the order is 4; with only
                ' SortByStaffNumber set it is 1. If no case matches, lngSortOrder keeps its
                ' default of 0.
                Select Case True
                    Case gobjGlobalData.CurrentCompany.SortByStaffNumber And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod
                        'Staff Number
                        lngSortOrder = 1
                    Case gobjGlobalData.CurrentCompany.SortByStaffName And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod
                        'Staff Name
                        lngSortOrder = 2
                    Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffNumber
                        'Tax Ref and then Staff Number
                        lngSortOrder = 3
                    Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffName
                        'Tax Ref and then Staff Name
                        lngSortOrder = 4
                End Select

                blnIncludeLeavers = gobjGlobalData.CurrentCompany.IncludeLeavers

                ' With CompanyClientCode set, employees are fetched through
                ' TorteTecSelectGlobalEmployees without a company key; otherwise the current
                ' company's PKCompany restricts the search. Both fill
                ' mcolSearchEmployeesForCompanys, and the field and comparison are passed as combo
                ' positions rather than text.
                If gobjGlobalData.CompanyClientCode = True Then
                    ' Each single quote is doubled, the usual escaping for a quote inside an SQL
                    ' string literal, so O'Neil is sent as O''Neil. InStr returns a position, and
                    ' any non-zero value counts as True here.
                    If InStr(1, txtSearchString.Text, "'") Then
                        strSearchString = Replace(txtSearchString.Text, "'", "''")
                    Else
                        strSearchString = txtSearchString.Text
                    End If
                    blnFoundEmployees = gobjVELRERIX.TorteTecSelectGlobalEmployees(gobjGlobalData.CurrentUser.QPayMode, mcolSearchEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, lngSortOrder, blnIncludeLeavers, cboSearchField.SelectedIndex, cboSearchComparison.SelectedIndex, strSearchString, clsQTACBL.qgDisplayLevelsEnum.qgAllDisplayLevels, -1, clsQTACBL.qgDisplayLevelsEnum.qgAllDisplayLevels, -1, clsQTACBL.qgDisplayLevelsEnum.qgAllDisplayLevels, -1, clsQTACBL.qgDisplayLevelsEnum.qgAllDisplayLevels)
                Else
                    If InStr(1, txtSearchString.Text, "'") Then
                        strSearchString = Replace(txtSearchString.Text, "'", "''")
                    Else
                        strSearchString = txtSearchString.Text
                    End If

                    blnFoundEmployees = gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, mcolSearchEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, lngSortOrder, blnIncludeLeavers, cboSearchField.SelectedIndex, cboSearchComparison.SelectedIndex, strSearchString, clsQTACBL.qgDisplayLevelsEnum.qgAllDisplayLevels, -1, clsQTACBL.qgDisplayLevelsEnum.qgAllDisplayLevels, -1, clsQTACBL.qgDisplayLevelsEnum.qgAllDisplayLevels, -1, clsQTACBL.qgDisplayLevelsEnum.qgAllDisplayLevels, 0, clsQTACBL.enmEmployeeTypeSelection.atsUnderSpecifiedSection)
                End If

                ' The count of the filled collection, not the returned flag, decides whether
                ' anything was found.
                If mcolSearchEmployeesForCompanys.Count = 0 Then
                    DisplayInformationMessage("No records found")
                    txtSearchString.Focus()
                Else
                    ' When the tree view is suppressed, the full employee record is read by
                    ' PKEmployee and named in lblName; otherwise the matching tree node is
                    ' selected instead.
                    If gobjGlobalData.CurrentCompany.SuppressTreeView Then
                        Dim objEmployees As clsEmployees
                        objEmployees = New clsEmployees
                        If gobjVELRERIX.TorteTecSelectEntity("employee", mcolSearchEmployeesForCompanys.Item(lngResultSetFirstRowNo).PKEmployee, objEmployees) Then
                            gobjGlobalData.CurrentEmployee = objEmployees(1)
                        End If
                        lblName.Text = gobjGlobalData.CurrentEmployee.Surname & " , " & gobjGlobalData.CurrentEmployee.Forenames & " - " & gobjGlobalData.CurrentEmployee.StaffNo
                        lblName.Visible = True
                    Else
                        lblName.Visible = False
                        HiglightNode(lngResultSetFirstRowNo)
                    End If

                    mlngEmployeeCount = lngResultSetFirstRowNo

                    ' More than one match switches to stepping mode: a narrow ">" button, with
                    ' Previous and Clear shown. A single match is reported as complete and the
                    ' search is reset at once.
                    If mcolSearchEmployeesForCompanys.Count > 1 Then
                        cmdSearch.Text = ">"
                        cmdSearch.Width = 25
                        cmdSearch.Left = mlng_NEXT_LEFT_POSITION
                        cmdPrevious.Width = 25
                        cmdPrevious.Visible = True
                        cmdClearSearch.Visible = True
                        Call SetClientCodeCompanyOnSearch()
                    Else
                        DisplayInformationMessage("All employees have been found")
                        Call SetClientCodeCompanyOnSearch()
                        ResetSearch()
                        txtSearchString.Text = ""
                        txtSearchString.Focus()
                    End If
                End If
            Else
                ' Each later click moves one row on; HiglightNode can push the position further
                ' past closed-company rows, and the collection is 1-based, so a position above
                ' Count means every row has been visited.
                mlngEmployeeCount += 1

                Call SetClientCodeCompanyOnSearch()


                ' Stepping past the last row reports completion and resets the button, so the next
                ' click starts a fresh query.
                If mlngEmployeeCount > mcolSearchEmployeesForCompanys.Count Then
                    If mcolSearchEmployeesForCompanys.Count > 1 Then
                        DisplayInformationMessage("All employees have been found")
                        ResetSearch()
                        txtSearchString.Text = ""
                        txtSearchString.Focus()
                    End If
                Else
                    If gobjGlobalData.CurrentCompany.SuppressTreeView Then
                        Dim objEmployees As clsEmployees
                        objEmployees = New clsEmployees
                        If gobjVELRERIX.TorteTecSelectEntity("employee", mcolSearchEmployeesForCompanys.Item(mlngEmployeeCount).PKEmployee, objEmployees) Then
                            gobjGlobalData.CurrentEmployee = objEmployees(1)
                            lblName.Visible = True
                            lblName.Text = gobjGlobalData.CurrentEmployee.Surname & " , " & gobjGlobalData.CurrentEmployee.Forenames & " - " & gobjGlobalData.CurrentEmployee.StaffNo
                        End If
                    Else
                        lblName.Visible = False
                        HiglightNode(mlngEmployeeCount)
                    End If
                End If
            End If

            blnOK = False
            Call EnableCmdButton(blnOK)
        End If

        ' Whichever branch ran, the user's current section is set from the current company, which
        ' HiglightNode may just have changed, and the caption is refreshed for bureau or
        ' specialist use.
        gobjGlobalData.CurrentUser.FKCurrentSection = gobjGlobalData.CurrentCompany.FKSection
        If gobjGlobalData.Bureau Then
            Call SetApplicationCaptionForBureau()
        ElseIf gobjGlobalData.Specialist Then
            Call SetApplicationCaptionForSpecialist()
        End If

        Exit Sub

' Errors carrying the generic "NORSAVEL" source are relabelled with this routine's name before
' being re-raised; errors from any other source pass through unchanged.
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.Search"
            End If
            .Raise(.Number, .Source, .Description)
        End With


    End Sub

    ''' <summary>
    ''' Starting at the given row, each result's company is read and the loop stops at the first row
    ''' whose company is not Closed. Because the loop variable is the ByRef parameter, the caller's
    ''' index moves to that row; if the loop runs to the end, the variable finishes at Count + 1.
    ''' </summary>
    Private Sub HiglightNode(ByRef rlngSearchCollectionIndex As Integer)
        On Error GoTo ErrLabel
        Dim strNodeKey As String
        Dim objNode As TreeNode
        Dim arrFoundNode() As TreeNode
        Dim objCompany As clsCompanys

        ' After the loop, objCompany holds the company of the row where the loop stopped, and the
        ' company switch below depends on that.
        objCompany = New clsCompanys


        For rlngSearchCollectionIndex = rlngSearchCollectionIndex To mcolSearchEmployeesForCompanys.Count
            objCompany = New clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("company", mcolSearchEmployeesForCompanys.Item(rlngSearchCollectionIndex).FKCompany, objCompany) Then
                If objCompany(1).Closed = False Then
                    Exit For
                End If
            End If
        Next rlngSearchCollectionIndex

        ' No row with an open company remains, so nothing is selected and the caller's index is
        ' left above Count.
        If rlngSearchCollectionIndex > mcolSearchEmployeesForCompanys.Count Then
            Exit Sub
        End If

        ' A row from another company makes that company current: the company box shows its client
        ' number, or its name when the number is empty, and the tree is rebuilt so the employee's
        ' node exists before it is looked up.
        If mcolSearchEmployeesForCompanys.Item(rlngSearchCollectionIndex).FKCompany <> gobjGlobalData.CurrentCompany.PKCompany Then
            'We have moved onto another company in the employee results set, so need to load up the relevant company as we move down the result set
            gobjGlobalData.CurrentCompany = objCompany(1)

            If Len(objCompany(1).ClientNumber) > 0 Then
                txtCompany.Text = objCompany(1).ClientNumber
            Else
                txtCompany.Text = objCompany(1).CompanyName
            End If
            cboCompany.Text = objCompany(1).CompanyName
            PopulateTreeView(cboCompany.Text)

        End If

        ' Employee nodes are keyed "Emp" followed by PKEmployee, so PKEmployee 42 gives "Emp42";
        ' Find with True searches every level of the tree.
        strNodeKey = "Emp" & mcolSearchEmployeesForCompanys.Item(rlngSearchCollectionIndex).PKEmployee

        arrFoundNode = tvwCompany.Nodes.Find(strNodeKey, True)

        Dim objFoundNode As TreeNode
        ' If several nodes share the key, the last one found stays selected. If none is found,
        ' SelectedNode is unchanged and the click handler below runs for whatever node was already
        ' selected.
        For Each objFoundNode In arrFoundNode
            tvwCompany.Focus()
            tvwCompany.SelectedNode = objFoundNode
        Next


        objNode = tvwCompany.SelectedNode

        ' Calling the click handler directly does the same loading as a user clicking the node.
        Call tvwCompany_NodeClick(objNode, False)

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.HiglightNode"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

    ''' <summary>
    ''' Restoring the wide "Search" caption makes the next click in Search start a new query; both
    ''' result collections are emptied as well.
    ''' </summary>
    Private Sub ResetSearch()
        On Error GoTo ErrLabel

        With cmdSearch
            .Width = 50
            .Text = "Search"
            .Left = mlng_NEXT_LEFT_POSITION
            .Enabled = True
        End With
        cmdPrevious.Visible = False
        cmdClearSearch.Visible = False
        mcolSearchEmployeesForCompanys.Clear()
        mcolClientCodeCompanies.Clear()

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.ResetSearch"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

    Private Sub ResetCboSearch()
        On Error GoTo ErrLabel

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.ResetCboSearch"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

    '--------------------------------------------
    '|   Validation and RTI Warning functions   |
    '-------------------------------------------- 

    'Function to load the Pay Variables into TextBoxes from the Pay Period Object
    Function LoadEmployee() As Boolean
        On Error GoTo ErrorTrap

        Dim colPays As clsPays
        Dim blnFound As Boolean
        ' Per-load flags are cleared first so that values from the previously loaded employee do
        ' not carry over.
        mblnFinalPayment = False
        BonusArrears = False
        FinalWage = False
        Dim blnSetLock As Boolean = True

        mcolEmployeePensionFunds = Nothing

        ' A PKEmployee of zero or less means no employee is chosen, and loading stops before any
        ' lock is attempted.
        If CLng(gobjGlobalData.CurrentEmployee.PKEmployee) <= 0 Then
            DisplayInformationMessage("An employee must be selected from the list before their details can be loaded")
            LoadEmployee = False
            Exit Function
        End If

        ' SetEmployeeLock must succeed before anything is read; a False result stops the load.
        If SetEmployeeLock(blnSetLock, "Employee Load") = False Then
            LoadEmployee = False
            Exit Function
        End If

        'Check whether this employee has been directly updated (e.g. via MPD/EPS update in another, non-updated system) since they were loaded into Quick Tax
        If gobjGlobalData.CurrentEmployee.LastPayStatus = 5 Then
            DisplayInformationMessage("Static data for this employee has been changed." & vbNewLine & vbNewLine & vbNewLine & "You must now use OPEN and PAY.")
            LoadEmployee = False
            Exit Function
        End If

        'Confidentiality Warning Message when Employee Has a Note Entered
        Me.cmdViewNote.Visible = False
        ' The note button appears only when the employee has notes and the user is in QPayMode.
        If Len(gobjGlobalData.CurrentEmployee.Notes) > 0 And gobjGlobalData.CurrentUser.QPayMode Then
            Me.cmdViewNote.Visible = True
        End If

        NIApplicableFromPeriod = 0#

        ' Outside QPayMode the company tree is disabled while the employee is loaded.
        If gobjGlobalData.CurrentUser.QPayMode = False Then
            tvwCompany.Enabled = False
        End If


        'Set the Employee being Loaded to True
        CalculationMode = qgCalculationModeEnum.qgCalculationModeLoad
        Calculated = False
        HasBeenCalculated = False

        NIRefundCode = gobjGlobalData.CurrentEmployee.FKLUNICode
        EmployeeLoaded = True
        'Set the Class Level Variables
        mblnRestartExistingPayPeriod = False
        mblnTaxRebateDue = False

        'Load the Basic Pay Adjustment
        BasicPayAdjustment = gobjGlobalData.CurrentCompany.BasicPayAdjustment

        colPays = New clsPays
        blnFound = gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, colPays)

        Dim objEmployeeSMPs As clsEmployeeSMPs
        objEmployeeSMPs = New clsEmployeeSMPs

        Dim objEmployeeSMP As clsEmployeeSMP

        blnFound = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSMP", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployeeSMPs, "")

        For Each objEmployeeSMP In objEmployeeSMPs.CollectionObj
            BasicPayAdjustment = objEmployeeSMP.BasicAdjustment
        Next

        Dim objEmployeeSAPs As clsEmployeeSAPs
        objEmployeeSAPs = New clsEmployeeSAPs

        Dim objEmployeeSAP As clsEmployeeSAP

        blnFound = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSAP", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployeeSAPs, "")

        For Each objEmployeeSAP In objEmployeeSAPs.CollectionObj
            BasicPayAdjustment = objEmployeeSAP.BasicAdjustment
        Next

        Dim objEmployeeSPPs As clsEmployeeSPPs
        objEmployeeSPPs = New clsEmployeeSPPs

        Dim objEmployeeSPP As clsEmployeeSPP

        blnFound = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSPP", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployeeSPPs, "")

        For Each objEmployeeSPP In objEmployeeSPPs.CollectionObj
            BasicPayAdjustment = objEmployeeSPP.BasicAdjustment
        Next

        Dim objEmployeeSharedPLs As clsEmployeeSharedPLs
        objEmployeeSharedPLs = New clsEmployeeSharedPLs

        Dim objEmployeeSharedPL As clsEmployeeSharedPL

        blnFound = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSharedPL", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployeeSharedPLs, "")

        For Each objEmployeeSharedPL In objEmployeeSharedPLs.CollectionObj
            ' Shared parental leave records supply BasicPayAdjustmentType, not the BasicAdjustment
            ' field used by the other three.
            BasicPayAdjustment = objEmployeeSharedPL.BasicPayAdjustmentType
        Next


        ' The last record in colPays decides the route: PayStatus 4 marks a leaver and opens
        ' employee maintenance in update mode; any other status loads the latest pay period object
        ' and branches further below.
        If colPays.Count > 0 Then
            If colPays(colPays.Count).PayStatus = 4 Then
                'Employee has left
                LoadEmployee = True
                mObjPay = GetLatestPayPeriodObject(colPays)

                Call frmMDI.EmployeeMaintenance(qgModificationModeEnum.qgModificationModeUpdate)
            Else
                mObjPay = GetLatestPayPeriodObject(colPays)
                ' When there is a second payment, the loaded pay object's FKRTILog is cleared to
                ' 0.
                If SecondPayment > 0.0# Then
                    mObjPay.FKRTILog = 0
                End If

                BasicPayAdjustment = mObjPay.SSPBasicAdj

                If gobjGlobalData.CurrentUser.QPayMode Then
                    ' In QPayMode with no second payment, status 5 or 6 opens maintenance and
                    ' status 3 only shows a message; any other status, or any second payment,
                    ' populates the form from the last pay period.
                    If (mObjPay.PayStatus = 5 Or mObjPay.PayStatus = 6) And SecondPayment = 0.0# Then

                        'Set updating a current employee if the employee hasn't been paid yet in pay period or are deceased
                        Call frmMDI.EmployeeMaintenance(qgModificationModeEnum.qgModificationModeUpdate)
                    ElseIf mObjPay.PayStatus = 3 And SecondPayment = 0.0# Then
                        'Employee has not yet been paid in pay period

                        DisplayInformationMessage("Employee has not yet been paid in pay period." & vbNewLine & "Use Open & Pay to calculate the next pay period.")
                    Else
                        Call PopulateEmployeesLastPayPeriod()
                    End If
                Else
                    'Assistant
                    gobjGlobalData.LoadedAssistant = True
                    gobjGlobalData.AssistantRecordDirty = False

                    Call PopulateEmployeesLastPayPeriod()
                End If
            End If

        Else
            'Employee has not yet been paid and this is a new starter

            Call frmMDI.EmployeeMaintenance(qgModificationModeEnum.qgModificationModeUpdate)

            Call frmMDI.EnableButtonsByUserCompany()
        End If

        ' Both original week counts come from Pay.NoWksPay after the branches above have run, so
        ' they reflect whatever those branches loaded.
        mlngOriginalNoPayWksAdd = Pay.NoWksPay
        mlngOriginalNoPayWksDed = Pay.NoWksPay

        If colPays.Count = 0 Then
            'Employee has not yet been paid in pay period
            DisplayInformationMessage("Employee has not yet been paid in pay period." & vbNewLine & "Use Open & Pay to calculate the first pay period.")
        Else
            ' colPays.Count > 0 means mObjPay was set above; a positive NIRecalcFromPeriod opens
            ' the NIC refund form in recalc mode.
            If mObjPay.NIRecalcFromPeriod > 0 Then
                Call DisplayNICRefundForm(qgNICRefundFormActionEnum.qgNICRefundFormActionRecalc)
            End If

            If mObjPay.FinalPayment Then
                lblFP.Visible = True
            Else
                lblFP.Visible = False
            End If
        End If

        colPays = Nothing

        Exit Function

ErrorTrap:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.LoadEmployee"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Toolbar items are addressed by position on the open frmMDI: items 1 to 7 are disabled and
    ''' item 0 stays enabled, so reordering the toolbar changes which buttons are affected. The
    ''' function returns True on success; on error it shows the message instead of re-raising, and
    ''' the result stays False.
    ''' </summary>
    Function DisableButtons() As Boolean

        On Error GoTo DisableButtonsCleanUp
        'Set up the traffic in the toolbar and Enable
        With CType(Application.OpenForms("frmMDI"), frmMDI)
            '   Payslips buttons (except for preview (changed conditions))
            .tbrMain.Items(5).Enabled = False
            .tbrMain.Items(4).Enabled = False
            '   Payroll buttons
            .tbrMain.Items(1).Enabled = False
            .tbrMain.Items(2).Enabled = False
            .tbrMain.Items(3).Enabled = False
            '   History and End Tax Year buttons
            .tbrMain.Items(6).Enabled = False
            .tbrMain.Items(7).Enabled = False
            .tbrMain.Items(0).Enabled = True
        End With
        DisableButtons = True
        Exit Function

DisableButtonsCleanUp:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.DisableButtons"
            End If
            'Log the error
            DisplayErrorMessage(Err())
        End With
    End Function
End Class
