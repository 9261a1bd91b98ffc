' Handles part of the company form: a tax-reference search that pages through matching companies,
' checks on the bureau tax-period fields, loaders for the section, bureau and tax district combos,
' and an update that carries holiday credits forward. Search results live in mcolSearchedCompanys,
' and SearchIndex is a 1-based cursor into them. cmdTaxRefSearch_Click fills the results,
' cmdNext_Click moves through them, and ResetSearch empties them and puts the buttons back into
' search mode. Event handlers show errors with DisplayErrorMessage, while helper routines raise
' them again so the handler that called them reports them. Data is read and written through
' gobjVELRERIX.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modMain
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports VELRERIX

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    ''	Company Specific Properties

    Private Sub chkShowAddressOnPayrollLabels_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowAddressOnPayrollLabels.CheckStateChanged
        ' Any change to this box marks the form as edited, with no check on Populated.
        Me.Dirty = True
    End Sub

    Private Sub chkSuppressTitles_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Populated keeps the loading of a company into the form from counting as an edit;
        ' PopulateBureaus sets it False while it refills its combo.
        If Me.Populated Then Me.Dirty = True
    End Sub


    Private Sub cmdPayslipMoveNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReportsMoveNext.Click
        tabCompany.SelectedIndex = tabCompany.SelectedIndex + 1
    End Sub


    Private Sub EnableSearchTaxRef(ByVal vblnClear As Boolean)
        '-------------------------------------------------------------------------------
        ' Procedure	:	EnableSearchTaxRef
        ' Purpose	:	Enable/Disable the Clear Button
        ' Variables	:
        ' Name		     Type		        Description
        '-------------------------------------------------------------------------------
        On Error GoTo PROC_ERR

        ' True puts the panel in search mode: only the search button shows and the search text is
        ' emptied. False puts it in paging mode, where Clear and Next take the place of the search
        ' button.
        If vblnClear Then
            Me.cmdClear.Visible = False
            Me.cmdTaxRefSearch.Visible = True
            Me.cmdNext.Visible = False
            ' Emptying the text raises txtTaxRefSearch_TextChanged, which sets Dirty and, while
            ' SearchIndex is above zero, calls cmdClear_Click and so ResetSearch.
            Me.txtTaxRefSearch.Text = ""
        Else
            Me.cmdClear.Visible = True
            Me.cmdTaxRefSearch.Visible = False
            Me.cmdNext.Visible = True
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' An error raised under the project's own source name gets this routine's name, so the
        ' message shows where it arose.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.EnableSearchTaxRef"
        End If
        ' Helpers raise the error again rather than showing it, so the event handler that called
        ' them shows it once.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        On Error GoTo PROC_ERR

        ' Drops the current result set and returns the panel to search mode.
        Call ResetSearch()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.cmdClear_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub


    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        On Error GoTo PROC_ERR

        Dim lngCurrentListIndex As Integer
        Dim strMessage As String

        ' SearchIndex is 1-based and goes one past Count after the last match. With three matches,
        ' the search shows 1, Next shows 2 and 3, and the third Next finds 4 > 3 and ends the
        ' search.
        SearchIndex = SearchIndex + 1
        If SearchIndex <= mcolSearchedCompanys.Count Then
            ' A match from another section needs that section made current and the company list
            ' rebuilt first, or the company would not be in lstCompany for the index lookup.
            If gobjGlobalData.CurrentUser.FKCurrentSection <> mcolSearchedCompanys.Item(SearchIndex).FKSection Then
                gobjGlobalData.CurrentUser.FKCurrentSection = mcolSearchedCompanys.Item(SearchIndex).FKSection
                PopulateCompanyListFaster()
            End If
            lngCurrentListIndex = GetListIndexFromItemDataListBox(Me.lstCompany, mcolSearchedCompanys.Item(SearchIndex).PKCompany)
            Me.lstCompany.SelectedIndex = lngCurrentListIndex
            Call EnableSearchTaxRef(False)
            Call HiglightCompanyNode(mcolSearchedCompanys.Item(SearchIndex))
            Me.lstCompany.Enabled = True
            ' Moving to a match is navigation, not an edit, so Dirty is cleared last, after any
            ' handlers raised by the steps above.
            Me.Dirty = False
        Else
            'reached end of search
            strMessage = "All Companies meeting criteria have been found."
            ' Shown only after Next passes the last match; the reset then returns the panel to
            ' search mode.
            DisplayInformationMessage(strMessage)
            Call ResetSearch()
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.cmdNext_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub


    Private Sub cmdTaxRefSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTaxRefSearch.Click
        On Error GoTo PROC_ERR

        Dim lngCurrentListIndex As Integer
        Dim strMessage As String

        ' Only an empty box is caught here; text made of spaces alone has a non-zero length and
        ' goes on to the search.
        If CDbl(Trim$(CStr(Len(txtTaxRefSearch.Text)))) = 0 Then
            Call DisplayInformationMessage("No Search string has been specified")
            Me.txtTaxRefSearch.Text = ""
            Me.txtTaxRefSearch.Focus()
            Exit Sub
        End If

        ' A new collection for each search, so results from an earlier search never mix in.
        mcolSearchedCompanys = New clsCompanys

        ' On True, item 1 is read at once, so a True result must come with at least one company
        ' loaded.
        If gobjVELRERIX.TorteTecSelectCompanyByTaxRef(Me.txtTaxRefSearch.Text, mcolSearchedCompanys) Then
            'Changes to allow paging if more than 1 record is returned
            SearchIndex = 1
            If gobjGlobalData.CurrentUser.FKCurrentSection <> mcolSearchedCompanys.Item(SearchIndex).FKSection Then
                'call this procedure to ensure Global section is updated
                gobjGlobalData.CurrentUser.FKCurrentSection = mcolSearchedCompanys.Item(SearchIndex).FKSection
                SetNewCurrentSection(mcolSearchedCompanys.Item(SearchIndex).FKSection)
                PopulateCompanyListFaster()
            End If
            lngCurrentListIndex = GetListIndexFromItemDataListBox(Me.lstCompany, mcolSearchedCompanys.Item(SearchIndex).PKCompany)
            Me.lstCompany.SelectedIndex = lngCurrentListIndex
            'Added to ensure Search is disabled if only one matching company is found
            Call EnableSearchTaxRef(False)
            Call HiglightCompanyNode(mcolSearchedCompanys.Item(SearchIndex))

            'if statement added to give correct nag screen to the user before resetting
            If SearchIndex = mcolSearchedCompanys.Count Then
                'reached end of search
                strMessage = "All Companies meeting criteria have been found."
                DisplayInformationMessage(strMessage)
                Call ResetSearch()
            End If
            Me.lstCompany.Enabled = True
            ' Set after ResetSearch because clearing the search text raises TextChanged, which
            ' sets Dirty.
            Me.Dirty = False
        Else
            'no company matching given tax ref
            strMessage = "No Company has matching Tax Ref details."
            ' The search text is left in place, so the user can correct it and search again.
            DisplayInformationMessage(strMessage)
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.cmdTaxRefSearch_Click"
        End If
        DisplayErrorMessage(Err)
    End Sub


    Private Sub txtTaxRefSearch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxRefSearch.TextChanged
        On Error GoTo PROC_ERR

        Me.Dirty = True

        ' Editing the text while paging drops the old results, since they no longer match what is
        ' typed.
        If SearchIndex > 0 Then
            Call cmdClear_Click(Me.cmdClear, New System.EventArgs())
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.txtTaxRefSearch_Change"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub txtTaxRefSearch_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxRefSearch.Enter
        Call SelectText(txtTaxRefSearch)
    End Sub


    Private Sub ResetSearch()
        '-------------------------------------------------------------------------------
        ' Procedure	:	ResetSearch
        ' Purpose	:	Resets the NEXT button and clears the collection object
        ' Variables	:
        ' Name		     Type		        Description
        '-------------------------------------------------------------------------------
        On Error GoTo PROC_ERR

        ' Order matters here. EnableSearchTaxRef clears the text while SearchIndex is still set,
        ' and through TextChanged this routine runs once more from inside itself. That inner pass
        ' finds the box already empty, so setting it again raises no further TextChanged.
        Call EnableSearchTaxRef(True)
        SearchIndex = 0
        ' Clear keeps the collection object, so code that reads mcolSearchedCompanys afterwards
        ' gets an empty set rather than Nothing.
        mcolSearchedCompanys.Clear()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.ResetSearch"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Reads the four pay-frequency tax-week boxes into the ByRef arguments and returns True only
    ''' when every checked one is filled, in range, and not behind the company's latest paid period.
    ''' An unchecked frequency comes back as -1, a checked one as Val of its text, so a blank box
    ''' gives 0. strMsg collects the reason for a failure.
    ''' </summary>
    Private Function ValidBureauTaxPeriods(ByRef rlngWeeklyTaxWM As Integer, ByRef rlng2WeeklyTaxWM As Integer, ByRef rlng4WeeklyTaxWM As Integer, ByRef rlngMonthlyTaxWM As Integer) As Boolean
        Dim blnTwoWeek As Boolean
        Dim blnFourWeek As Boolean
        Dim blnMonthly As Boolean
        Dim blnWeekMissing As Boolean
        Dim blnValidityFlag As Boolean
        Dim strMsg As String
        Dim lngWeeklyCurrentTaxPeriod As Integer
        Dim lng2WeeklyCurrentTaxPeriod As Integer
        Dim lng4WeeklyCurrentTaxPeriod As Integer
        Dim lngMonthlyCurrentTaxPeriod As Integer
        Dim lngWgsPeriodWeeks As Integer

        strMsg = ""
        On Error GoTo PROC_ERR
        'No errors present so start
        blnValidityFlag = True
        If chkWeekly.CheckState = System.Windows.Forms.CheckState.Checked Then
            rlngWeeklyTaxWM = Val(txtWeekly.Text)
        Else
            rlngWeeklyTaxWM = -1
        End If
        If chk2Weekly.CheckState = System.Windows.Forms.CheckState.Checked Then
            rlng2WeeklyTaxWM = Val(txt2Weekly.Text)
        Else
            rlng2WeeklyTaxWM = -1
        End If
        If chk4Weekly.CheckState = System.Windows.Forms.CheckState.Checked Then
            rlng4WeeklyTaxWM = Val(txt4Weekly.Text)
        Else
            rlng4WeeklyTaxWM = -1
        End If
        If chkMonthly.CheckState = System.Windows.Forms.CheckState.Checked Then
            rlngMonthlyTaxWM = Val(txtMonthly.Text)
        Else
            rlngMonthlyTaxWM = -1
        End If
        '-------------------------------------------------------
        'Check all missing values are zeros or all are filled in
        If (rlngWeeklyTaxWM + rlng2WeeklyTaxWM + rlng4WeeklyTaxWM + rlngMonthlyTaxWM <> -4) Then
            If chkWeekly.CheckState = System.Windows.Forms.CheckState.Checked Then
                ' A box that is checked but blank counts as missing; Trim makes a box of spaces
                ' blank too.
                If Trim(txtWeekly.Text) = "" Then
                    blnWeekMissing = True
                End If
            End If
            If chk2Weekly.CheckState = System.Windows.Forms.CheckState.Checked Then
                If Trim(txt2Weekly.Text) = "" Then
                    blnTwoWeek = True
                End If
            End If
            If chk4Weekly.CheckState = System.Windows.Forms.CheckState.Checked Then
                If Trim(txt4Weekly.Text) = "" Then
                    blnFourWeek = True
                End If
            End If
            If chkMonthly.CheckState = System.Windows.Forms.CheckState.Checked Then
                If Trim(txtMonthly.Text) = "" Then
                    blnMonthly = True
                End If
            End If
            ' Missing values are reported together; the range and period checks run only when
            ' every checked box has text.
            If blnWeekMissing Or blnTwoWeek Or blnFourWeek Or blnMonthly Then
                'Missing one/more values so prepare message value
                strMsg = "The following selected pay periods have values missing :- " & vbNewLine
                If blnWeekMissing Then
                    strMsg = strMsg & vbNewLine & "Weekly"
                End If
                If blnTwoWeek Then
                    strMsg = strMsg & vbNewLine & "2 Weekly"
                End If
                If blnFourWeek Then
                    strMsg = strMsg & vbNewLine & "4 Weekly"
                End If
                If blnMonthly Then
                    strMsg = strMsg & vbNewLine & "Monthly"
                End If
                blnValidityFlag = False
            Else
                'Values are not missing so check Validity of entries filled in
                If chkWeekly.CheckState = System.Windows.Forms.CheckState.Checked Then
                    ' Val reads the leading number, so text such as 12abc is taken as 12.
                    If Not (Val(txtWeekly.Text) >= 1 And Val(txtWeekly.Text) <= 53) Then
                        blnValidityFlag = False
                        strMsg = "The weekly pay period must be between 1 and 53."
                    End If
                End If
                If chk2Weekly.CheckState = System.Windows.Forms.CheckState.Checked Then
                    If Not (Val(txt2Weekly.Text) >= 2 And Val(txt2Weekly.Text) <= 54) Then
                        blnValidityFlag = False
                        strMsg = strMsg & vbNewLine & "The 2 weekly pay period must be between 2 and 54 in multiples of 2 weeks."
                        'Fix for Bug 73218
                    Else
                        ' Within range the week must also be even: 6 / 2 = 3 equals Int(3) and
                        ' passes, while 7 / 2 = 3.5 against 3 fails. This message replaces any
                        ' text built so far rather than adding to it.
                        lngWgsPeriodWeeks = CInt(Val(txt2Weekly.Text))
                        If CDbl(lngWgsPeriodWeeks / 2) <> Int(lngWgsPeriodWeeks / 2) Then
                            strMsg = "The Tax week must be between 2 and 54 in 2 week increments"
                            blnValidityFlag = False

                        End If
                    End If
                End If
                If chk4Weekly.CheckState = System.Windows.Forms.CheckState.Checked Then
                    If Not (Val(txt4Weekly.Text) >= 4 And Val(txt4Weekly.Text) <= 56) Then
                        blnValidityFlag = False
                        strMsg = strMsg & vbNewLine & "The 4 weekly pay period must be between 4 and 56 in multiples of 4 weeks."
                        'Fix for Bug 73218
                    Else
                        lngWgsPeriodWeeks = CInt(Val(txt4Weekly.Text))
                        ' The same test for multiples of four: 12 / 4 = 3 passes, 10 / 4 = 2.5
                        ' fails.
                        If CDbl(lngWgsPeriodWeeks / 4) <> Int(lngWgsPeriodWeeks / 4) Then
                            strMsg = "The Tax week must be between 4 and 56 in 4 week increments"
                            blnValidityFlag = False

                        End If
                    End If
                End If
                If chkMonthly.CheckState = System.Windows.Forms.CheckState.Checked Then
                    If Not (Val(txtMonthly.Text) >= 1 And Val(txtMonthly.Text) <= 12) Then
                        blnValidityFlag = False
                        strMsg = strMsg & vbNewLine & "The Monthly pay period must be between 1 and 12."
                    End If
                End If
                '---------------------------------------------------------------------------------
                'Check current values in the fields against latest pay period from Company History
                'Note if blnValidityFlag is still true then all fields are in range and numeric
                lngWeeklyCurrentTaxPeriod = 0
                lng2WeeklyCurrentTaxPeriod = 0
                lng4WeeklyCurrentTaxPeriod = 0
                lngMonthlyCurrentTaxPeriod = 0
                'Note may not use the same period swinging latest from different paid companies
                blnValidityFlag = blnValidityFlag And gobjVELRERIX.TorteTecSelectLatestTaxPeriodForAllPayFreqs(mobjCompany.PKCompany, lngWeeklyCurrentTaxPeriod, lng2WeeklyCurrentTaxPeriod, lng4WeeklyCurrentTaxPeriod, lngMonthlyCurrentTaxPeriod)
                'No need to check whether latest is mon/others as does not matter
                'just display values of them all
                'now changed to checkboxes instead of option buttons
                If chkWeekly.CheckState = System.Windows.Forms.CheckState.Checked Then
                    ' A typed week before the latest paid one fails: a latest weekly period of 10
                    ' with 8 typed gives False and names period 10. The weekly test runs even
                    ' after earlier failures and replaces their message. The three tests below run
                    ' only while the result is still True, so the first of them to fail keeps its
                    ' message.
                    If lngWeeklyCurrentTaxPeriod > Val(txtWeekly.Text) Then
                        blnValidityFlag = False
                        strMsg = "The latest pay period for a weekly paid employee is " & lngWeeklyCurrentTaxPeriod & vbNewLine & "Please close this period."
                    End If
                End If
                If chk2Weekly.CheckState = System.Windows.Forms.CheckState.Checked And blnValidityFlag Then
                    If lng2WeeklyCurrentTaxPeriod > Val(txt2Weekly.Text) Then
                        blnValidityFlag = False
                        strMsg = "The latest pay period for a 2 weekly paid employee is " & lng2WeeklyCurrentTaxPeriod & vbNewLine & "Please close this period."
                    End If
                End If
                If chk4Weekly.CheckState = System.Windows.Forms.CheckState.Checked And blnValidityFlag Then
                    If lng4WeeklyCurrentTaxPeriod > Val(txt4Weekly.Text) Then
                        blnValidityFlag = False
                        strMsg = "The latest pay period for a 4 weekly paid employee is " & lng4WeeklyCurrentTaxPeriod & vbNewLine & "Please close this period."
                    End If
                End If
                If chkMonthly.CheckState = System.Windows.Forms.CheckState.Checked And blnValidityFlag Then
                    If lngMonthlyCurrentTaxPeriod > Val(txtMonthly.Text) Then
                        blnValidityFlag = False
                        strMsg = "The latest pay period for a Monthly paid employee is " & lngMonthlyCurrentTaxPeriod & vbNewLine & "Please close this period."
                    End If
                End If
            End If
        Else
            blnValidityFlag = False
        End If

PROC_EXIT:
        ' Every path that ends without an error falls through here, so the flag is always returned
        ' from this point.
        ValidBureauTaxPeriods = blnValidityFlag
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.ValidBureauTaxPeriods"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Builds a clsConfiguration with fixed values: key 1, variant 1, migration mode 1, and the
    ''' current time for both dates. It then passes this to ClearTableObjectValues for the
    ''' Configuration table with the dbl argument. The Boolean that call returns is kept only in a
    ''' local variable.
    ''' </summary>
    Public Sub Testcopy()
        Dim blnNoMigrate As Boolean
        Dim objNewConfiguration As clsConfiguration
        Dim objConfiguration As clsConfiguration

        On Error GoTo PROC_ERR

        objNewConfiguration = New clsConfiguration
        objConfiguration = New clsConfiguration

        With objNewConfiguration
            .PKConfiguration = 1
            .FKVariant = 1
            .MigrationMode = 1
            .Version = "1.1.1"
            .DateLastArchived = Now
            .DemoEndDate = Now
            .ReportTimeDelay = 1
        End With

        blnNoMigrate = gobjVELRERIX.ClearTableObjectValues("Configuration", True, objNewConfiguration, "dbl")

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.Test"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Copies holiday credits from the pay's PayHoliday record onto the employee, then onto the
    ''' EmployeeBF record, using item 1 of each collection. Taken is the brought-forward taken plus
    ''' this pay's taken, so 3 and 2 give 5; accrued is the brought-forward accrued value. The
    ''' result stays False, its default, when the PayHoliday or employee select fails or the
    ''' employee update fails. EmployeeBF is updated only after the employee update succeeds, and
    ''' its update result then becomes the return value; if that record is not found, the True from
    ''' the employee update stands.
    ''' </summary>
    Public Function UpdateBFHolidayCredits(ByVal vlngPKPay As Integer, ByVal vlngFKEmployee As Integer, ByVal vlngPKEmployeeBF As Integer) As Boolean
        Dim colPayHolidays As clsPayHolidays

        Dim colEmployees As clsEmployees

        Dim colEmployeeBFs As clsEmployeeBFs

        On Error GoTo PROC_ERR
        colPayHolidays = New clsPayHolidays

        If gobjVELRERIX.TorteTecSelectEntityByFK("PayHoliday", "Pay", vlngPKPay, colPayHolidays) Then
            colEmployees = New clsEmployees

            'Select the current employee
            If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngFKEmployee, colEmployees) Then
                colEmployees.Item(1).CFHolidayCreditsTaken = (colPayHolidays.Item(1).BFHolidayPayCreditsTaken + colPayHolidays.Item(1).HolidayPayCreditsTaken)
                colEmployees.Item(1).CFHolidayCreditsAccrued = colPayHolidays.Item(1).BFHolidayPayCreditsAccrued
                'Bug fix 69143 EDI Changes new flags set
                colEmployees.Item(1).HolCreditsChanged = True
                colEmployees.Item(1).RecalcHolCredits = True
                ' A row whose portal status is Sent moves to SendAndUpdate; rows in other states
                ' keep their status.
                If colEmployees.Item(1).enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                    colEmployees.Item(1).enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                End If
                UpdateBFHolidayCredits = gobjVELRERIX.TorteTecUpdateEntity("Employee", colEmployees.Item(1))
            End If
            If UpdateBFHolidayCredits = True Then
                colEmployeeBFs = New clsEmployeeBFs
                If gobjVELRERIX.TorteTecSelectEntity("EmployeeBF", vlngPKEmployeeBF, colEmployeeBFs) Then
                    colEmployeeBFs.Item(1).HolidayCredits = colPayHolidays.Item(1).BFHolidayPayCreditsTaken + colPayHolidays.Item(1).HolidayPayCreditsTaken
                    colEmployeeBFs.Item(1).HolidayAccrued = colPayHolidays.Item(1).BFHolidayPayCreditsAccrued
                    UpdateBFHolidayCredits = gobjVELRERIX.TorteTecUpdateEntity("EmployeeBF", colEmployeeBFs.Item(1))
                End If
            End If
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.UpdateBFHolidayCredits"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function


    Private Sub txtSenderID_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSenderID.TextChanged
        Dirty = True
    End Sub


    Private Sub txtSenderID_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSenderID.Enter
        Call SelectText(Me.txtSenderID)
    End Sub


    Private Sub txtSenderID_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSenderID.Validating
        ' Starting from the incoming Cancel keeps a cancel set elsewhere; a failed ValidateControl
        ' check keeps focus in the box.
        Dim Cancel As Boolean = eventArgs.Cancel
        If Me.ValidateControl("txtSenderID") = False Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub txtPassword_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.TextChanged
        Dirty = True
    End Sub


    Private Sub txtPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.Enter
        Call SelectText(Me.txtPassword)
    End Sub


    Private Sub txtPassword_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPassword.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' The same pattern as txtSenderID_Validating, checked under the control name txtPassword.
        If ValidateControl("txtPassword") = False Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Loads sections into mcolSections and fills cboSection with one DataItem per section, with
    ''' PKSection as key and Section as text.
    ''' </summary>
    Private Function PopulateSections() As Boolean
        '------------------------------------------------------------------------
        ' Function	:	PopulateSections
        ' Purpose	:	Populates the Section drop down on the main screen
        ' Arguments	:
        ' Name		     Type		        Description
        '------------------------------------------------------------------------
        ' Date		    Reference	                Description
        ' 07/04/03	    20030407 Bug : 72280 Added code to populate Blank DD Item if 
        '                Employer code/section is empty or not set up
        '------------------------------------------------------------------------

        Dim objSection As clsSection
        Dim colFields As Collection
        Dim blnOK As Boolean

        '   error handler
        On Error GoTo PROC_ERR
        PopulateSections = False

        mcolSections = New clsSections

        colFields = New Collection

        '20030407 Bug 72280 we want to return all even when no Section set up
        ' Bug 72280 only want Section Code when empty/not set up
        colFields.Add("strSection")

        ' Only the strSection field is requested, through enmSpecificFields.
        blnOK = gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.enmSpecificFields, mcolSections, colFields)

        PopulateSections = blnOK

        With cboSection
            .Items.Clear()
            If mcolSections.Count > 0 Then
                For Each objSection In mcolSections.CollectionObj
                    cboSection.Items.Add(New DataItem(objSection.PKSection, objSection.Section))
                Next
            End If
        End With
        ' Reaching this line without an error returns True whatever blnOK held.
        PopulateSections = True
PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.PopulateSections"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    Private Function GetNumberOfEmployeesInCompany() As Integer
        Dim colEmployeesForCompany As clsEmployeesForCompanys
        Dim iCount As Integer

        iCount = 0
        On Error GoTo PROC_ERR
        colEmployeesForCompany = New clsEmployeesForCompanys
        ' Counts employees of gobjGlobalData.CurrentCompany, not mobjCompany; a select that
        ' returns False gives 0.
        If gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, True, colEmployeesForCompany) Then
            iCount = colEmployeesForCompany.Count
        End If

PROC_EXIT:
        GetNumberOfEmployeesInCompany = iCount
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.GetNumberOfEmployeesInCompany"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    Private Function PopulateBureaus() As Boolean
        '------------------------------------------------------------------------
        ' Function	:	PopulateBureaus
        ' Purpose	:	Populates the Bureau drop down on the main screen
        ' Arguments	:
        ' Name		     Type		        Description
        '------------------------------------------------------------------------
        Dim objContact As clsContact

        On Error GoTo PROC_ERR

        PopulateBureaus = False
        ' Cleared so that change handlers which test Populated do not mark the form dirty while
        ' the combo is refilled; this routine does not set it back.
        Me.Populated = False
        Me.cboBureau.Items.Clear()

        mcolContacts = New clsContacts
        ' -1 is True in VB and asks for contacts whose Bureau flag is set; each contact is tested
        ' again before it is added.
        If gobjVELRERIX.TorteTecSelectEntityBybln("Contact", "Bureau", -1, mcolContacts) Then
            For Each objContact In mcolContacts.CollectionObj
                If objContact.Bureau Then
                    Me.cboBureau.Items.Add(New DataItem(objContact.PKContact, objContact.CompanyName))
                End If
            Next
        End If

        PopulateBureaus = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.PopulateBureaus"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    Private Function PopulateTaxDistrictCombo() As Boolean
        Dim objTaxDistrict As clsTaxDistrict
        Dim objCursor As System.Windows.Forms.Cursor

        On Error GoTo PROC_ERR
        'cursor to waiting cursor
        objCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        With Me.cboTaxDistrict
            .Items.Clear()
            ' mcolTaxDistricts must already be loaded; the combo is rebuilt from it with
            ' PKTaxDistrict as key and TaxDistrict as text.
            For Each objTaxDistrict In mcolTaxDistricts.CollectionObj
                .Items.Add(New DataItem(objTaxDistrict.PKTaxDistrict, objTaxDistrict.TaxDistrict))
            Next objTaxDistrict
        End With

        PopulateTaxDistrictCombo = True

        System.Windows.Forms.Cursor.Current = objCursor
PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.PopulateTaxDistrictCombo"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
End Class
