' Holds the main payroll form's event handlers for start-up, F1 help, the search bar, company
' switching, the company tree, and the employee, calculation and P45 entry boxes. Most entry boxes
' follow one pattern: Enter selects the text, KeyPress filters keys through ValidDigit or
' ValidAlphaNumeric, TextChanged marks the form Dirty, and Validating formats the value and writes
' a Cancel flag back. Hours and rate are multiplied into either basic pay or target net pay,
' depending on the calculation type shown on frmMDI. Shared state sits in gobjGlobalData (current
' company, employee, user and pay frequency) and in form fields such as Populated, Dirty,
' mNodCurrent and mblnCarryForward. Handlers that trap errors replace a "NORSAVEL" source with
' their own name, then show the error or raise it again.
Option Strict Off
Option Explicit On

Imports BRASAVEL.clsBL
Imports beldavo
Imports beldavo.clsGoldData
Imports System.ServiceProcess


Imports adodb
Imports Microsoft.Office.Interop.Outlook

Imports System.Net.Mail

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F1 opens help for this form through ShowHelp; any other key is ignored here.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then ShowHelp(Me)
    End Sub

    ''' <summary>
    ''' All start-up work is done by Initialise, and anything it raises is caught by LocalErr below
    ''' and shown.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo LocalErr

        Call Initialise()

        Exit Sub

LocalErr:
        With Err
            ' Only errors still tagged with the generic "NORSAVEL" source get renamed to this
            ' handler, so the message shows where the error came from. Errors raised elsewhere
            ' keep their own source.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.Form_Load"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' A change of comparison clears the current search only once Populated is set, so filling the
    ''' combo during start-up does not reset anything.
    ''' </summary>
    Private Sub cboSearchComparison_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSearchComparison.TextChanged

        If Populated Then ResetSearch()

    End Sub

    Private Sub cboSearchComparison_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSearchComparison.SelectedIndexChanged

        If Populated Then ResetSearch()

    End Sub

    ''' <summary>
    ''' A change of search field always clears the search, whether or not Populated is set. Typed
    ''' changes then call ResetCboSearch, while a list pick (the next handler) calls
    ''' EnablecboSearchComparison instead.
    ''' </summary>
    Private Sub cboSearchField_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSearchField.TextChanged


        ResetSearch()
        ResetCboSearch()

    End Sub

    Private Sub cboSearchField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSearchField.SelectedIndexChanged

        ResetSearch()
        EnablecboSearchComparison()

    End Sub

    ''' <summary>
    ''' The wait cursor covers only the Search call and is then set to the arrow, not to whatever
    ''' cursor was showing before.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click

        Cursor.Current = Cursors.WaitCursor

        Search()

        Cursor.Current = Cursors.Arrow

    End Sub

    Private Sub cboCompany_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboCompany.MouseDoubleClick
    End Sub

    ''' <summary>
    ''' Switching company reloads company state, then refreshes the caption, the employee label,
    ''' report availability and the tree selection, and finally puts focus back on the company
    ''' combo.
    ''' </summary>
    Private Sub cboCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCompany.SelectedIndexChanged
        On Error GoTo LocalErr

        Dim curCurrent As System.Windows.Forms.Cursor

        ' The company switch runs only when this registration and demo test passes; the caption,
        ' label, report, tree and focus steps below run either way.
        If Not (Mid("100000PX8003HX01", 9, 4) = 8005) Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7005 Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7007 Or gobjGlobalData.CurrentConfiguration.PayrollLiteDemo Then

            ' The cursor in use is saved so that it, rather than a fixed arrow, is restored after
            ' the switch.
            curCurrent = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            mstrCompanyName = cboCompany.Text

            If Populated Then
                ' Outside QPay mode the surname, staff number and NI number of the current
                ' employee are blanked before SetNewCompany, so no identity from the old company
                ' stays current; in QPay mode they are kept.
                If Not gobjGlobalData.CurrentUser.QPayMode Then
                    gobjGlobalData.CurrentEmployee.Surname = ""
                    gobjGlobalData.CurrentEmployee.StaffNo = ""
                    gobjGlobalData.CurrentEmployee.NINumber = ""
                End If
                SetNewCompany(mstrCompanyName)
                PopulateCalculationMethodCombo()
            End If

            Cursor.Current = curCurrent

        End If

        '' Set Bureau Flags
        ''
        If gobjGlobalData.Bureau Then
            Call SetApplicationCaptionForBureau()
        Else
            ' Reached only when the Bureau flag is off, so a bureau setup never gets the
            ' specialist caption.
            If gobjGlobalData.Specialist Then
                Call SetApplicationCaptionForSpecialist()
            End If
        End If


        ' With the tree suppressed, the employee is shown in a label in the form "Surname ,
        ' Forenames - StaffNo". When the switch above has blanked surname and staff number, it
        ' reads " , Forenames - ".
        If gobjGlobalData.CurrentCompany.SuppressTreeView Then
            lblName.Text = gobjGlobalData.CurrentEmployee.Surname & " , " & gobjGlobalData.CurrentEmployee.Forenames & " - " & gobjGlobalData.CurrentEmployee.StaffNo
            lblName.Visible = True
        End If

        Call EnableRunP32ReportOrSubmitEPSorPeriodOfInactivity()

        ' The first node is selected only when the tree has one, which avoids indexing an empty
        ' node collection.
        If tvwCompany.Nodes.Count > 0 Then
            tvwCompany.SelectedNode = tvwCompany.Nodes.Item(0)
        End If


        ' Focus returns to the company combo after the tree selection has changed.
        cboCompany.Focus()


        Exit Sub

LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.cboCompany_SelectedIndexChanged"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' In QPay mode the director start date is disabled as soon as it gets focus and re-enabled on
    ''' Leave, so it cannot be edited in that mode; the Enter handler further down does the same.
    ''' </summary>
    Private Sub mecDirectorStartDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecDirectorStartDate.GotFocus

        If gobjGlobalData.CurrentUser.QPayMode Then
            mecDirectorStartDate.Enabled = False
        End If

        SelectMaskedEditText(mecDirectorStartDate, 0)
    End Sub


#Region "Employee Details Screen Control Events"


    ''' <summary>
    ''' Any text change marks the form Dirty, including one made while loading, because no Populated
    ''' check is made here.
    ''' </summary>
    Private Sub mecDirectorStartDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDirectorStartDate.TextChanged

        Dirty = True

    End Sub

    Private Sub mecDirectorStartDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDirectorStartDate.Leave

        If gobjGlobalData.CurrentUser.QPayMode Then
            mecDirectorStartDate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' ValidateControl decides by control name; when it fails, Cancel is written back as True and
    ''' the box keeps focus.
    ''' </summary>
    Private Sub mecDirectorStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecDirectorStartDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Not ValidateControl("mecDirectorStartDate") Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub mecPayslipDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecPayslipDate.GotFocus
        SelectMaskedEditText(mecPayslipDate, 0)
    End Sub

    Private Sub mecPayslipDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecPayslipDate.TextChanged

        Dirty = True

    End Sub

    ''' <summary>
    ''' The payslip date is checked only while the calculations frame is visible, so a hidden frame
    ''' never holds focus here.
    ''' </summary>
    Private Sub mecPayslipDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecPayslipDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If fraCalculations.Visible Then
            If Not ValidateControl("mecPayslipDate") Then Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtScrollTest_Validate(ByRef Cancel As Boolean)


    End Sub

#End Region
#Region "UI MODULE"

    ''' <summary>
    ''' Handles a click on a company tree node; with no Handles clause, callers pass the node and
    ''' whether the right button was used. The node's Name picks the branch: names starting "Level",
    ''' the "Company" node, or anything else, which is treated as an employee whose key is in Tag.
    ''' </summary>
    Private Sub tvwCompany_NodeClick(ByVal node As System.Windows.Forms.TreeNode, ByVal vblnRightButton As Boolean)

        On Error GoTo LocalErr

        Dim objEmployees As VELRERIX.clsEmployees
        Dim blnOk As Boolean
        Dim frmThis As frmMDI
        Dim col As System.Windows.Forms.FormCollection
        ' frmMDI is found by name among the open forms, and its P45 menu and combos are updated
        ' below.
        col = System.Windows.Forms.Application.OpenForms
            frmThis = col.Item("frmMDI")

        If vblnRightButton Then
            ' A right click stores the node at once so it need not be reselected; employee nodes
            ' are stored again further down, whichever button was used.
            mNodCurrent = node   ' store node to save re-selecting it
        End If

        ' Only the first five characters are compared, so a name such as "Level2" matches.
        If LeftString(node.Name, 5) = "Level" Then
            frmThis.mnuReportsEmployeeP45.Enabled = True

        ElseIf node.Name = "Company" Then

            ' On the Company node the P45 menu is disabled when the current employee is a
            ' subcontractor, and otherwise left as it was.
            If gobjGlobalData.CurrentEmployee.Subcontractor Then frmThis.mnuReportsEmployeeP45.Enabled = False

        Else

            '' An employee or sub contractor node has been selected.
            ''
            objEmployees = New VELRERIX.clsEmployees

            ' The Tag is converted to an Integer key and the matching employees are loaded into
            ' objEmployees. blnOk is not tested, so the Count check below decides whether anything
            ' changes.
            blnOk = gobjVELRERIX.TorteTecSelectEntity("Employee", CType(node.Tag, Integer), objEmployees)


            ' The collection is indexed from 1, so objEmployees(1) is the first match; when
            ' nothing matches, the previous employee stays current.
            If objEmployees.Count > 0 Then

                ' The QPayMode flag read here belongs to the employee that was current before this
                ' click. Only in that case is the pay frequency looked up again from the new
                ' employee's key.
                If gobjGlobalData.CurrentEmployee.QPayMode Then

                    gobjGlobalData.CurrentEmployee = objEmployees(1)
                    gobjGlobalData.PayFrequency = ReturnPayFrequency(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), "")
                Else
                    gobjGlobalData.CurrentEmployee = objEmployees(1)

                End If


            End If

            mNodCurrent = node

            With frmThis


                .EnableMenu()


                ' Both combos are positioned by item data, not by list position:
                ' GetListIndexFromItemDataCbo maps the pay frequency and the company NI method to
                ' their list indexes.
                .cboPayFrequency.SelectedIndex = GetListIndexFromItemDataCbo(frmThis.cboPayFrequency, CInt(gobjGlobalData.PayFrequency))

                .cboNICalc.SelectedIndex = GetListIndexFromItemDataCbo(frmThis.cboNICalc, CInt(gobjGlobalData.CurrentCompany.NICMethod))

                ' CalcChangeTxtBox is False exactly while the calculation method combo is
                ' repopulated and is set back to True straight after.
                gobjGlobalData.CalcChangeTxtBox = False

                PopulateCalculationMethodCombo()

                gobjGlobalData.CalcChangeTxtBox = True

                ' A company-wide calculation type of 2 forces the first entry in the calculation
                ' type combo; any other value uses the employee's own type, looked up by item
                ' data.
                If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
                    .cboCalcType.SelectedIndex = 0

                Else

                    .cboCalcType.SelectedIndex = GetListIndexFromItemDataCbo(frmThis.cboCalcType, CInt(gobjGlobalData.CurrentEmployee.CalculationType))

                End If

            End With

        End If

        frmThis = Nothing


        Exit Sub

LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.tvwCompany_NodeClick"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub

#Region "Calculations Screen Control Events"


    Private Sub txtBasicHours_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBasicHours.GotFocus

    End Sub

    ''' <summary>
    ''' Dirty is set only once Populated, so filling the box during loading does not mark the form
    ''' changed.
    ''' </summary>
    Private Sub txtBasicHours_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBasicHours.TextChanged

        If Populated Then

            Dirty = True

        End If

    End Sub

    Private Sub txtBasicHours_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBasicHours.Enter

        SelectText(txtBasicHours, 0)

    End Sub

    ''' <summary>
    ''' ValidDigit returns 0 for a rejected key; KeyChar then becomes Chr(0), and Handled stops it
    ''' reaching the box.
    ''' </summary>
    Private Sub txtBasicHours_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBasicHours.KeyPress

        With eventArgs
            Dim KeyAscii As Short = Asc(.KeyChar)

            KeyAscii = ValidDigit(KeyAscii, False, True)
            .KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                .Handled = True
            End If
            ' A second decimal point is refused with a message once the text already holds one.
            If txtBasicHours.Text.IndexOf(".") >= 0 And .KeyChar = "." Then
                Dim S As String
                S = "Only one decimal place may be entered."
                Call DisplayValidationMessage(S)
                .Handled = True
            End If

        End With

    End Sub

    ''' <summary>
    ''' An empty hours box becomes "0.00", and any other text is formatted to two decimals before it
    ''' is used in the pay calculation.
    ''' </summary>
    Private Sub txtBasicHours_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBasicHours.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        On Error GoTo LocalErr

        With txtBasicHours

            If .Text = "" Then
                txtBasicHours.Text = "0.00"
            Else
                Call FormatNumber_Renamed(txtBasicHours, 2)
            End If
            ' mblnCarryForward suppresses exactly one recalculation and is cleared here, so the
            ' next validation recalculates again.
            If Not (mblnCarryForward) Then
                Dim sngRate As Double
                Dim curAnswer As Double
                ' An empty rate counts as 0, so hours of 37.50 with no rate give a result of 0.
                If Len(txtBasicRate.Text) > 0 Then
                    sngRate = CDbl(txtBasicRate.Text)
                Else
                    sngRate = 0
                End If
                ' For example, hours 37.50 and rate 10.0000 give 375, which is then formatted with
                ' mstr_CURRENCY_FORMAT.
                curAnswer = CDbl(txtBasicHours.Text) * sngRate
                ' The product goes to basic pay when frmMDI's combo reads exactly "Gross to Net"
                ' or "Umbrella" (case-sensitive here), and to target net pay for any other type.
                If NORSAVEL.frmMDI.cboCalcType.Text = "Gross to Net" Or NORSAVEL.frmMDI.cboCalcType.Text = "Umbrella" Then
                    txtBasicPay.Text = FormatString(CStr(curAnswer), mstr_CURRENCY_FORMAT)
                Else
                    txtTargetNetPay.Text = FormatString(CStr(curAnswer), mstr_CURRENCY_FORMAT)
                End If

            Else
                mblnCarryForward = False
            End If
            ' The 999999 ceiling is checked after the pay box has already been written, so an
            ' over-limit entry still updates the pay while focus is held.
            If CDbl(txtBasicHours.Text) > 999999 Then
                Dim S As String
                S = "999999 is the maximum Basic Hours."
                Call DisplayValidationMessage(S)
                Cancel = True
            End If


        End With

        ' The normal path jumps past LocalErr to the label that writes Cancel back.
        GoTo EventExitSub
LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.txtBasicHours_Validate"
            End If
            ' On error a message is shown and eventArgs.Cancel is still written back.
            Call DisplayErrorMessage(Err)
        End With
EventExitSub:
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub txtBasicPay_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBasicPay.GotFocus

    End Sub


    Private Sub txtBasicPay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBasicPay.TextChanged

        On Error GoTo LocalErr
        ' Dirty follows only the gross-to-net and umbrella types. Both sides are upper-cased, so
        ' the letter case of the combo text does not matter; other types leave Dirty alone.
        If UCase(NORSAVEL.frmMDI.cboCalcType.Text) = "GROSS TO NET" Or UCase(NORSAVEL.frmMDI.cboCalcType.Text) = "UMBRELLA" Then

            Dirty = True

        End If

        With txtBasicPay
            ' Every change, in any calculation type, goes through ClearArithmeticText.
            ClearArithmeticText(txtBasicPay)
        End With
        Exit Sub

LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.txtBasicPay_Change"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub txtBasicPay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBasicPay.Enter

        SelectText(txtBasicPay, 0)

    End Sub

    Private Sub txtBasicPay_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBasicPay.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim S As String
        Dim Text As String = ""

        On Error GoTo LocalErr

        With eventArgs

            ' Handle (Possible) Arithmetic Calculations
            If KeyAscii = 45 And Not (gobjGlobalData.CurrentEmployee.QPayMode) Then

            Else
                ' ArithmeticCalcSetup gets the first chance at the key and may fill Text; the key
                ' is filtered by ValidDigit only when it returns False.
                If Not ArithmeticCalcSetup(txtBasicPay, KeyAscii, Text) Then
                    KeyAscii = ValidDigit(KeyAscii, False, True)
                End If
            End If

            ' The box's tooltip becomes whatever ArithmeticCalcSetup put in Text, or an empty
            ' string if it set nothing.
            ToolTip1.SetToolTip(Me.txtBasicPay, Text)
            If txtBasicPay.Text.IndexOf(".") >= 0 And .KeyChar = "." Then
                S = "Only one decimal place may be entered."
                Call DisplayValidationMessage(S)
                .Handled = True
            End If

        End With

        GoTo EventExitSub

LocalErr:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.txtBasicPay_KeyPress"
            End If
            Call DisplayErrorMessage(Err)
        End With

' KeyChar and Handled are written here on both the normal and the error path, using KeyAscii as it
' stood when control left the block above.
EventExitSub:

        With eventArgs
            .KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                .Handled = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' Leave applies the same empty-to-"0.00" rule and two-decimal formatting as Validating below.
    ''' </summary>
    Private Sub txtBasicPay_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBasicPay.Leave

        If txtBasicPay.Text = "" Then
            txtBasicPay.Text = "0.00"
        Else
            Call FormatNumber_Renamed(txtBasicPay, 2)
        End If

    End Sub

    Private Sub txtBasicPay_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBasicPay.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo LocalErr
        Dim S As String
        Dim blnOk As Boolean
        Dim Text As String = ""

        With txtBasicPay

            ' Any arithmetic expression in the box is evaluated first, so the formatting and the
            ' limit check act on its result; the returned flag is not read.
            blnOk = ArithmeticCalculation(txtBasicPay, Text)
            If .Text = "" Then
                txtBasicPay.Text = "0.00"
            Else
                Call FormatNumber_Renamed(txtBasicPay, 2)
            End If
            ToolTip1.SetToolTip(Me.txtBasicPay, Text)
            ' The 999999999999 ceiling is checked on the formatted value; exceeding it shows a
            ' message and keeps focus in the box.
            If CDbl(txtBasicPay.Text) > 999999999999 Then
                S = "999999999999  is the maximum basic pay."
                Call DisplayValidationMessage(S)
                Cancel = True
            End If

        End With

        GoTo EventExitSub
LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.txtBasicPay_Validate"
            End If
            Call DisplayErrorMessage(Err)
        End With
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtBasicRate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBasicRate.TextChanged

        ' As with hours, Dirty is set only once Populated.
        If Populated Then

            Dirty = True

        End If

    End Sub

    Private Sub txtBasicRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBasicRate.Enter

        SelectText(txtBasicRate, 0)

    End Sub

    Private Sub txtBasicRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBasicRate.KeyPress

        With eventArgs

            Dim KeyAscii As Short = Asc(.KeyChar)
            Dim S As String

            KeyAscii = ValidDigit(KeyAscii, False, True)
            .KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                .Handled = True
            End If
            If txtBasicRate.Text.IndexOf(".") >= 0 And .KeyChar = "." Then
                S = "Only one decimal place may be entered."
                Call DisplayValidationMessage(S)
                .Handled = True
            End If

        End With

    End Sub

    Private Sub txtBasicRate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBasicRate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        On Error GoTo LocalErr
        Dim S As String
        Dim curAnswer As Double

        With txtBasicRate
            ' The rate keeps four decimals ("0.0000" when empty), while hours and pay keep two.
            If .Text = "" Then
                txtBasicRate.Text = "0.0000"
            Else
                Call FormatNumber_Renamed(txtBasicRate, 4)
            End If
            ' The product is recalculated every time: unlike the hours handler, this one neither
            ' checks nor clears mblnCarryForward.
            curAnswer = CDbl(txtBasicHours.Text) * CDbl(txtBasicRate.Text)

            If NORSAVEL.frmMDI.cboCalcType.Text = "Gross to Net" Or NORSAVEL.frmMDI.cboCalcType.Text = "Umbrella" Then

                txtBasicPay.Text = FormatString(CStr(curAnswer), mstr_CURRENCY_FORMAT)
            Else
                txtTargetNetPay.Text = FormatString(CStr(curAnswer), mstr_CURRENCY_FORMAT)

            End If

            ' The 99999999 ceiling is checked after the pay or target net pay box has been
            ' written, just as in the hours handler.
            If CDbl(txtBasicRate.Text) > 99999999 Then
                S = "99999999  is the maximum basic rate."
                Call DisplayValidationMessage(S)
                Cancel = True
            End If
        End With

        GoTo EventExitSub
LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.txtBasicRate_Validate"
            End If
            ' As with hours, a message is shown and Cancel is still written back.
            Call DisplayErrorMessage(Err)
        End With
EventExitSub:
        eventArgs.Cancel = Cancel

    End Sub




    ''' <summary>
    ''' Enter repeats the QPay disable and the text selection done in the GotFocus handler.
    ''' </summary>
    Private Sub mecDirectorStartDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecDirectorStartDate.Enter

        If gobjGlobalData.CurrentUser.QPayMode Then
            mecDirectorStartDate.Enabled = False
        End If

        SelectMaskedEditText(mecDirectorStartDate, 0)

    End Sub

#End Region



    ''' <summary>
    ''' Any typed text is replaced by the client number when the company has one, otherwise by the
    ''' company name. The repeat event this raises sets the same value again, so the handler does
    ''' not keep firing.
    ''' </summary>
    Private Sub txtCompany_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompany.TextChanged

        If Len(gobjGlobalData.CurrentCompany.ClientNumber) > 0 Then
            txtCompany.Text = gobjGlobalData.CurrentCompany.ClientNumber
        Else
            txtCompany.Text = gobjGlobalData.CurrentCompany.CompanyName
        End If

    End Sub


#Region "P45 SCREEN EVENTS"

    Private Sub txtP45CheckTaxableGross_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP45CheckTaxableGross.Enter

        SelectText(txtP45CheckTaxableGross, 0)
    End Sub

    Private Sub txtP45CheckTaxableGross_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtP45CheckTaxableGross.KeyPress

        With eventArgs
            Dim KeyAscii As Short = Asc(.KeyChar)

            KeyAscii = ValidDigit(KeyAscii, False, True)
            .KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                .Handled = True
            End If

        End With

    End Sub

    ''' <summary>
    ''' This box is only formatted to two decimals; Cancel is passed back unchanged, so it never
    ''' holds focus.
    ''' </summary>
    Private Sub txtP45CheckTaxableGross_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtP45CheckTaxableGross.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        Call FormatNumber_Renamed(txtP45CheckTaxableGross, 2)
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtP45CheckTaxCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP45CheckTaxCode.Enter

        SelectText(txtP45CheckTaxCode, 0)

    End Sub

    Private Sub txtP45CheckTaxCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtP45CheckTaxCode.KeyPress

        With eventArgs
            Dim KeyAscii As Short = Asc(.KeyChar)

            ' The tax code is filtered as alphanumeric, unlike the numeric P45 boxes around it.
            KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)
            .KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                .Handled = True
            End If

        End With

    End Sub

    Private Sub txtP45CheckTaxCode_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtP45CheckTaxCode.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' An empty tax code is accepted without a check; only non-empty text is passed to
        ' ValidateControl.
        If txtP45CheckTaxCode.Text <> "" Then
            If Not ValidateControl("txtP45CheckTaxCode") Then Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtP45CheckTaxPaid_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP45CheckTaxPaid.Enter

        SelectText(txtP45CheckTaxPaid, 0)

    End Sub

    Private Sub txtP45CheckTaxPaid_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtP45CheckTaxPaid.KeyPress

        With eventArgs
            Dim KeyAscii As Short = Asc(.KeyChar)

            KeyAscii = ValidDigit(KeyAscii, False, True)
            .KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                .Handled = True
            End If

        End With

    End Sub

    Private Sub txtP45CheckTaxPaid_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtP45CheckTaxPaid.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        Call FormatNumber_Renamed(txtP45CheckTaxPaid, 2)
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtP45CheckTaxWM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP45CheckTaxWM.Enter

        SelectText(txtP45CheckTaxWM, 0)

    End Sub


    Private Sub txtP45CheckTaxWM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtP45CheckTaxWM.KeyPress

        With eventArgs
            Dim KeyAscii As Short = Asc(.KeyChar)

            ' Unlike the other P45 number boxes, ValidDigit gets False as its third argument here.
            KeyAscii = ValidDigit(KeyAscii, False, False)
            .KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                .Handled = True
            End If

        End With

    End Sub

    ''' <summary>
    ''' Unlike the other trapped handlers in this file, errors here are given this handler's name as
    ''' their source and raised to the caller instead of being displayed.
    ''' </summary>
    Private Sub txtP45CheckTaxWM_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtP45CheckTaxWM.Leave

        On Error GoTo LocalErr

        Call txtP45CheckTaxWMLeave()

        Exit Sub

LocalErr:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.txtP45CheckTaxWM_LostFocus"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
#End Region

#End Region


End Class
