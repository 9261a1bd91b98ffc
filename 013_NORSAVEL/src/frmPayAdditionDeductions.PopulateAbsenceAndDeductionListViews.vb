Imports VELRERIX

Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

#Region "Constants"
#End Region

#Region "Enums"
#End Region

#Region "Member Variables"

    'Other Variables

    ' Absence Strings

    'Controls

#End Region

#Region "Events"
#End Region

#Region "Methods"
    Private Function PopulateAbsenceListView() As Boolean
        On Error GoTo ErrLabel

        ' Name:         PopulateAbsenceListView
        ' Purpose:      Fill Listview with Absense Items
        ' Inputs:
        ' Returns:      Boolean

        Dim dblSSPTotal As Double
        Dim dblSPPTotal As Double
        Dim dblSAPTotal As Double
        Dim dblSMPTotal As Double
        Dim dblSharedPLTotal As Double
        Dim lngCount As Integer, lngAbsenceCount As Integer, intAddPos As Integer
        Dim objLsvitem As System.Windows.Forms.ListViewItem
        Dim objSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim objPayAbsence As New clsPayAbsence
        Dim objPayHoliday As clsPayHoliday
        Dim objPaySAP As clsPaySAP
        Dim objPaySharedPL As clsPaySharedPL
        Dim objPaySick As New clsPaySick
        Dim objPaySMP As New clsPaySMP
        Dim objPaySPP As New clsPaySPP
        Dim lngAllowance_Row As Integer

        Dim csrCurrent As Cursor

        csrCurrent = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        objPaySAP = New clsPaySAP

        objPaySharedPL = New clsPaySharedPL

        ' The stored basic pay is copied into mObjPay on every fill, before any rows are built.
        mObjPay.BasicPay = mdblBasicPay

        With lvwAbsences
            ' The list is hidden while it is cleared and refilled, so it is not redrawn for every
            ' insert. It is shown again once all groups are in.
            .Visible = False
            .Items.Clear()
            intAddPos = 0
            lngAbsenceCount = 0
            ' lngAllowance_Row counts how many of the six groups have at least one entry:
            ' absences, sick, SAP, SMP, SPP and shared parental. Holidays do not count. A value
            ' above 1 forces Basic Pay to stay unadjusted.
            lngAllowance_Row = 0

            'Absences

            If mcolPayAbsences.Count > 0 Then

                lngAllowance_Row = lngAllowance_Row + 1

            End If

            ' The rows are read through mcolPayAbsences(lngCount), not through objPayAbsence, so
            ' the loop and the index must visit the collection in the same order. lngCount is
            ' 1-based and starts at zero because VB zeroes locals.
            For Each objPayAbsence In mcolPayAbsences.CollectionObj
                lngCount = lngCount + 1

                ' intAddPos grows by one per row, so each insert lands at the end. The groups
                ' appear in the order they are filled here: absences, sick, adoption, maternity,
                ' paternity, shared parental, holidays.
                objLsvitem = .Items.Insert(intAddPos, "")

                If mcolPayAbsences(lngCount).AbsenceAuthorised Then
                    objLsvitem.Text = mstr_ABSENCE_AUTHORISED
                Else
                    objLsvitem.Text = mstr_ABSENCE_UNAUTHORISED
                End If

                ' The item Tag is the 1-based position of the row's entry within its own group's
                ' collection, so the same Tag repeats across groups. The record key is in the Tag
                ' of the start-date sub item.
                objLsvitem.Tag = CStr(lngCount)

                objSubItem = objLsvitem.SubItems.Add("")
                objSubItem.Text = FormatString(mcolPayAbsences(lngCount).AbsenceStartDate, DateFormat())
                objSubItem.Tag = CStr(mcolPayAbsences(lngCount).PKPayAbsence)

                'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem = objLsvitem.SubItems.Add("")
                objSubItem.Text = FormatString(mcolPayAbsences(lngCount).AbsenceEndDate, DateFormat())

                objSubItem = objLsvitem.SubItems.Add("")
                objSubItem.Text = ""
                intAddPos = intAddPos + 1

            Next

            'Sick Leave
            lngCount = 0

            If mcolPaySicks.Count > 0 Then

                lngAllowance_Row = lngAllowance_Row + 1

            End If

            For Each objPaySick In mcolPaySicks.CollectionObj
                lngCount = lngCount + 1

                objLsvitem = .Items.Insert(intAddPos, mstr_ABSENCE_SICK_LEAVE)
                objLsvitem.Tag = CStr(lngCount)

                objSubItem = objLsvitem.SubItems.Add("")
                objSubItem.Text = FormatString(mcolPaySicks(lngCount).SickStartDate, DateFormat())
                objSubItem.Tag = CStr(mcolPaySicks(lngCount).PKPaySick)

                'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem = objLsvitem.SubItems.Add("")
                objSubItem.Text = FormatString(mcolPaySicks(lngCount).SickEndDate, DateFormat())

                objSubItem = objLsvitem.SubItems.Add("")
                objSubItem.Text = FormatString(mcolPaySicks(lngCount).SSPDue, mstr_CURRENCY_FORMAT)

                'UPGRADE_WARNING: Couldn't resolve default property of object objPaySick.SSPNotDue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If Not (objPaySick.SSPNotDue) Then
                    ' A sick row still shows SSPDue when SSPNotDue is set; only the total leaves
                    ' it out.
                    dblSSPTotal = dblSSPTotal + objPaySick.SSPDue
                End If

                intAddPos = intAddPos + 1

            Next

            ' When totals are entered manually, the text boxes keep what the user typed and the
            ' computed total is not shown.
            If chkEnterTotalsManually.CheckState = System.Windows.Forms.CheckState.Unchecked Then

                txtSSPTotal.Text = FormatString(dblSSPTotal, mstr_CURRENCY_FORMAT)

            End If

            'SAP

            lngCount = 0

            If mcolPaySAPs.Count > 0 Then

                lngAllowance_Row = lngAllowance_Row + 1

            End If

            For Each objPaySAP In mcolPaySAPs.CollectionObj
                lngCount = lngCount + 1

                objLsvitem = .Items.Insert(intAddPos, mstr_ABSENCE_ADOPTION)
                objLsvitem.Tag = CStr(lngCount)

                objSubItem = objLsvitem.SubItems.Add("")
                objSubItem.Text = FormatString(mcolPaySAPs(lngCount).SAPStartDate, DateFormat())
                objSubItem.Tag = CStr(mcolPaySAPs(lngCount).PKPaySAP)

                'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem = objLsvitem.SubItems.Add("")
                objSubItem.Text = FormatString(mcolPaySAPs(lngCount).SAPEndDate, DateFormat())

                objSubItem = objLsvitem.SubItems.Add("")
                'UPGRADE_WARNING: Couldn't resolve default property of object objPaySAP.SAPNotDue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If Not (objPaySAP.SAPNotDue) Then

                    'UPGRADE_WARNING: Couldn't resolve default property of object objPaySAP.SAPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objSubItem.Text = FormatString(mcolPaySAPs(lngCount).SAPAmount, mstr_CURRENCY_FORMAT)
                    'UPGRADE_WARNING: Couldn't resolve default property of object objPaySAP.SAPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    dblSAPTotal = dblSAPTotal + objPaySAP.SAPAmount

                Else

                    ' A not-due adoption entry shows no amount, is left out of the total and is
                    ' drawn in red.
                    objSubItem.Text = " "
                    '<color the line red>

                    objLsvitem.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                    ' SubItems(0) is the item itself, so the item plus sub items 1 to 3 covers
                    ' every column: label, start, end and amount.
                    objLsvitem.SubItems(1).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                    objLsvitem.SubItems(2).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                    objLsvitem.SubItems(3).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))

                    ''<color the line red>

                End If

                intAddPos = intAddPos + 1

            Next

            If chkEnterTotalsManually.CheckState = System.Windows.Forms.CheckState.Unchecked Then

                'UPGRADE_WARNING: Couldn't resolve default property of object dblSAPTotal. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtSAPTotal.Text = FormatString(dblSAPTotal, mstr_CURRENCY_FORMAT)

            End If

            'SMP

            lngCount = 0

            mObjPay.SMP = 0

            If mcolPaySMPs.Count > 0 Then

                lngAllowance_Row = lngAllowance_Row + 1

            End If

            'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySMPs. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            For Each objPaySMP In mcolPaySMPs.CollectionObj
                lngCount = lngCount + 1

                'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objLsvitem = .Items.Insert(intAddPos, mstr_ABSENCE_MATERNITY)
                objLsvitem.Tag = CStr(lngCount)

                objSubItem = objLsvitem.SubItems.Add("")
                'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySMPs().SMPStartDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem.Text = FormatString(mcolPaySMPs(lngCount).SMPStartDate, DateFormat())
                'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySMPs.PKPaySMP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem.Tag = CStr(mcolPaySMPs(lngCount).PKPaySMP)

                'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem = objLsvitem.SubItems.Add("")
                'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySMPs().SMPEndDate. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem.Text = FormatString(mcolPaySMPs(lngCount).SMPEndDate, DateFormat())

                objSubItem = objLsvitem.SubItems.Add("")

                If Not objPaySMP.SMPNotDue Then

                    'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySMPs().SMPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objSubItem.Text = FormatString(mcolPaySMPs(lngCount).SMPAmount, mstr_CURRENCY_FORMAT)
                    'UPGRADE_WARNING: Couldn't resolve default property of object objPaySMP.SMPAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    dblSMPTotal = dblSMPTotal + objPaySMP.SMPAmount

                Else

                    ' Not-due maternity rows are handled like adoption rows: no amount, no total,
                    ' red text.
                    objSubItem.Text = " "

                    '<color the line red>

                    objLsvitem.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                    objLsvitem.SubItems(1).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                    objLsvitem.SubItems(2).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                    objLsvitem.SubItems(3).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))

                    ''<color the line red>

                End If

                intAddPos = intAddPos + 1

            Next

            If chkEnterTotalsManually.CheckState = System.Windows.Forms.CheckState.Unchecked Then

                'UPGRADE_WARNING: Couldn't resolve default property of object dblSMPTotal. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtSMPTotal.Text = FormatString(dblSMPTotal, mstr_CURRENCY_FORMAT)

            End If

            'SPP

            lngCount = 0

            mObjPay.SPP = 0

            If mcolPaySPPs.Count > 0 Then

                lngAllowance_Row = lngAllowance_Row + 1

            End If

            For Each objPaySPP In mcolPaySPPs.CollectionObj
                lngCount = lngCount + 1

                objLsvitem = .Items.Insert(intAddPos, mstr_ABSENCE_PATERNITY)
                objLsvitem.Tag = CStr(lngCount)

                objSubItem = objLsvitem.SubItems.Add("")
                objSubItem.Text = FormatString(mcolPaySPPs(lngCount).SPPStartDate, DateFormat())
                objSubItem.Tag = CStr(mcolPaySPPs(lngCount).PKPaySPP)

                'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem = objLsvitem.SubItems.Add("")
                objSubItem.Text = FormatString(mcolPaySPPs(lngCount).SPPEndDate, DateFormat())

                objSubItem = objLsvitem.SubItems.Add("")

                If Not objPaySPP.SPPNotDue Then

                    objSubItem.Text = FormatString(mcolPaySPPs(lngCount).SPPAmount, mstr_CURRENCY_FORMAT)
                    dblSPPTotal = dblSPPTotal + objPaySPP.SPPAmount

                Else
                    '<color the line red>

                    objLsvitem.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                    objLsvitem.SubItems(1).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                    objLsvitem.SubItems(2).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                    objLsvitem.SubItems(3).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))

                    ''<color the line red>

                End If

                intAddPos = intAddPos + 1

            Next

            'Shared Parental Leave

            lngCount = 0

            lngCount = 0

            mObjPay.SharedPL = 0
            'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySharedPLs. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If mcolPaySharedPLs.Count > 0 Then

                lngAllowance_Row = lngAllowance_Row + 1

            End If

            'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySharedPLs. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            For Each objPaySharedPL In mcolPaySharedPLs.CollectionObj
                lngCount = lngCount + 1

                objLsvitem = .Items.Insert(intAddPos, mstr_ABSENCE_SHARED_PARENTAL_LEAVE)
                objLsvitem.Tag = CStr(lngCount)

                'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem = objLsvitem.SubItems.Add("")
                objSubItem.Text = FormatString(mcolPaySharedPLs(lngCount).SharedPLThisPeriodStartDate, DateFormat())
                objSubItem.Tag = CStr(mcolPaySharedPLs(lngCount).PKPaySharedPL)

                'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem = objLsvitem.SubItems.Add("")
                objSubItem.Text = FormatString(mcolPaySharedPLs(lngCount).SharedPLThisPeriodEndDate, DateFormat())

                objSubItem = objLsvitem.SubItems.Add("")

                If Not objPaySharedPL.SharedPLNotDue Then

                    'UPGRADE_WARNING: Couldn't resolve default property of object mcolPaySharedPLs().SharedPLThisPeriodAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objSubItem.Text = FormatString(mcolPaySharedPLs(lngCount).SharedPLThisPeriodAmount, mstr_CURRENCY_FORMAT)
                    'UPGRADE_WARNING: Couldn't resolve default property of object objPaySharedPL.SharedPLThisPeriodAmount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    dblSharedPLTotal = dblSharedPLTotal + objPaySharedPL.SharedPLThisPeriodAmount

                Else
                    '<color the line red>

                    'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.ForeColor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objLsvitem.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                    'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.SubItems(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objLsvitem.SubItems(1).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                    'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.SubItems(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objLsvitem.SubItems(2).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                    'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.SubItems(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objLsvitem.SubItems(3).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))

                    ''<<'color the line red>

                End If

                intAddPos = intAddPos + 1

            Next

            'Holidays

            lngCount = 0

            'UPGRADE_WARNING: Couldn't resolve default property of object mcolPayHolidays. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            For Each objPayHoliday In mcolPayHolidays.CollectionObj
                lngCount = lngCount + 1

                'UPGRADE_WARNING: Couldn't resolve default property of object objPayHoliday. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If objPayHoliday.HolidayTaken > 0 Or Not (objPayHoliday.HolidayCreditsAdjustment = 0) Or Not (objPayHoliday.HolidayPayCreditsTaken = 0) Or objPayHoliday.ReleaseHolCreds Then

                    ' Only holidays with days taken, a non-zero credit adjustment, credits taken
                    ' or released credits get a row.

                    'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objLsvitem = .Items.Insert(intAddPos, mstr_ABSENCE_HOLIDAY)
                    objLsvitem.Tag = CStr(lngCount)

                    'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objSubItem = objLsvitem.SubItems.Add("")
                    objSubItem.Text = FormatString(mcolPayHolidays(lngCount).StartDate, DateFormat())
                    'UPGRADE_WARNING: Couldn't resolve default property of object mcolPayHolidays.PKPayHoliday. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objSubItem.Tag = CStr(mcolPayHolidays(lngCount).PKPayHoliday)

                    'UPGRADE_WARNING: Couldn't resolve default property of object objLsvitem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objSubItem = objLsvitem.SubItems.Add("")
                    objSubItem.Text = FormatString(mcolPayHolidays(lngCount).EndDate, DateFormat())

                    objSubItem = objLsvitem.SubItems.Add("")

                    ' When the holiday is paid from credits (HolidayGPPer above zero, or the
                    ' employee has credits brought forward), the cell shows credits taken plus
                    ' adjustment as money. For example, 120.50 plus -20.50 shows 100.00. Otherwise
                    ' it shows days taken, so 2.5 shows 2.50.
                    If mcolPayHolidays(lngCount).HolidayGPPer > 0 Or gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued > 0 Then

                        objSubItem.Text = FormatString(mcolPayHolidays(lngCount).HolidayPayCreditsTaken + mcolPayHolidays(lngCount).HolidayCreditsAdjustment, mstr_CURRENCY_FORMAT)

                    Else

                        objSubItem.Text = FormatString(mcolPayHolidays(lngCount).HolidayTaken, "0.00")

                    End If

                    If Len(objSubItem.Text) = 0 Then

                        objSubItem.Text = " "

                    End If

                    intAddPos = intAddPos + 1

                End If

            Next


            ' The SPP total is written here, after the holiday rows, and like the other totals
            ' only when they are calculated.
            If chkEnterTotalsManually.CheckState = System.Windows.Forms.CheckState.Unchecked Then

                'UPGRADE_WARNING: Couldn't resolve default property of object dblSPPTotal. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                txtSPPTotal.Text = FormatString(dblSPPTotal, mstr_CURRENCY_FORMAT)

            End If

            'UPGRADE_WARNING: Couldn't resolve default property of object lvwAbsences.Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            .Visible = True

            ' Items(0) exists only when the list has rows. On an empty list no row gets focus.
            If .Items.Count > 0 Then

                .FocusedItem = .Items.Item(0)

            End If

        End With


        ' The wait cursor is restored once the list is built, before the Basic Pay adjustment
        ' group is set up.
        Cursor.Current = csrCurrent

        ' Any SMP, SPP or SAP entry hides the Basic Pay adjustment group. Sick leave and shared
        ' parental leave on their own do not.
        If mcolPaySMPs.Count > 0 Or mcolPaySPPs.Count > 0 Or mcolPaySAPs.Count > 0 Then

            fraBasicAdjustment.Visible = False

        Else
            ' A hidden group is left as it is, so once hidden here this method does not show it
            ' again.
            If fraBasicAdjustment.Visible Then

                ' For example, one absence and one sick entry give lngAllowance_Row = 2, which
                ' selects option 2 and locks the group. A checked PRI box does the same with only
                ' one group.
                If lngAllowance_Row > 1 Or chkPRI.CheckState = System.Windows.Forms.CheckState.Checked Then

                    ' The group is enabled only long enough to select option 2 and is then
                    ' disabled. The user sees the choice but cannot change it.
                    fraBasicAdjustment.Enabled = True
                    'Basic Pay should be unadjusted
                    optBasicAdjustment(2).Checked = True
                    'disable the group
                    fraBasicAdjustment.Enabled = False

                Else

                    ' With at most one group and PRI unchecked, the user may choose the adjustment
                    ' only when there is sick leave. Otherwise the group stays locked on whatever
                    ' option it already has.
                    If mcolPaySicks.Count > 0 Then

                        fraBasicAdjustment.Enabled = True

                    Else


                        fraBasicAdjustment.Enabled = False
                    End If

                End If

            End If

        End If

        PopulateAbsenceListView = True

        Exit Function

ErrLabel:
        With Err
            ' An error whose source is NORSAVEL, in any letter case, is relabelled with this
            ' method's name before being raised again. Errors from other sources keep their own
            ' source. The number and description pass through unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulateAbsenceListView"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function PopulateDeductionListView() As Boolean
        ' Name:         PopulateDeductionListView
        ' Purpose:      Fill ListView with Deductions Information
        ' Inputs:
        ' Returns:      Boolean

        On Error GoTo ErrLabel

        Dim n As Integer
        Dim objAdditionsDeductions As clsAdditionDeductions
        Dim csrCurrent As Cursor
        Dim lsvItem As System.Windows.Forms.ListViewItem
        Dim objSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim blnBACSDeduction As Boolean

        csrCurrent = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        With lvwDeduction
            ' Deductions Tab
            .Visible = False
            .Items.Clear()

            ' The pay deductions collection is 1-based; an empty one leaves the list empty.
            For n = 1 To mcolPayDeductions.Count

                objAdditionsDeductions = New clsAdditionDeductions

                'UPGRADE_WARNING: Couldn't resolve default property of object mcolPayDeductions().FKAdditionDeduction. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PopulateDeductionListView = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", mcolPayDeductions(n).FKAdditionDeduction, objAdditionsDeductions)

                lsvItem = Nothing

                If objAdditionsDeductions.Count > 0 Then

                    'UPGRADE_WARNING: Couldn't resolve default property of object lvwDeduction.ListItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    lsvItem = .Items.Insert(n - 1, Trim(objAdditionsDeductions(1).Description))
                    'UPGRADE_WARNING: Couldn't resolve default property of object objAdditionsDeductions.PKAdditionDeduction. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    lsvItem.Tag = CStr(objAdditionsDeductions(1).PKAdditionDeduction)


                    'UPGRADE_WARNING: Couldn't resolve default property of object lsvItem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objSubItem = lsvItem.SubItems.Add("")
                    ' Flag columns show Y when set and stay blank otherwise. The columns are Tax,
                    ' NI, Pension, Holiday and Holiday Credits, then Amount, BACS and bank
                    ' account.
                    If objAdditionsDeductions(1).Tax Then
                        objSubItem.Text = "Y"
                    End If
                    'UPGRADE_WARNING: Couldn't resolve default property of object mcolPayDeductions().PKPayAdditionDeduction. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objSubItem.Tag = CStr(mcolPayDeductions(n).PKPayAdditionDeduction)

                    'UPGRADE_WARNING: Couldn't resolve default property of object lvwDeduction.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objSubItem = lsvItem.SubItems.Add("")
                    'UPGRADE_WARNING: Couldn't resolve default property of object objAdditionsDeductions.NIC. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If objAdditionsDeductions(1).NIC Then
                        objSubItem.Text = "Y"
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object lvwDeduction.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objSubItem = lsvItem.SubItems.Add("")
                    'UPGRADE_WARNING: Couldn't resolve default property of object objAdditionsDeductions.Pension. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If objAdditionsDeductions(1).Pension Then
                        objSubItem.Text = "Y"
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object lvwDeduction.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objSubItem = lsvItem.SubItems.Add("")
                    If objAdditionsDeductions(1).Holiday Then
                        objSubItem.Text = "Y"
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object lvwDeduction.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    objSubItem = lsvItem.SubItems.Add("")
                    'UPGRADE_WARNING: Couldn't resolve default property of object objAdditionsDeductions.HolidayCredits. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If objAdditionsDeductions(1).HolidayCredits Then
                        objSubItem.Text = "Y"
                    End If

                    'UPGRADE_WARNING: Couldn't resolve default property of object objAdditionsDeductions.BACSDeduction. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    blnBACSDeduction = objAdditionsDeductions(1).BACSDeduction

                Else

                    lsvItem = .Items.Insert(n - 1, "")
                    lsvItem.Tag = CStr(mcolPayDeductions(n).FKAdditionDeduction)
                    objSubItem = lsvItem.SubItems.Add("")
                    objSubItem.Tag = CStr(mcolPayDeductions(n).PKPayAdditionDeduction)
                    lsvItem.SubItems.Add("")
                    lsvItem.SubItems.Add("")
                    lsvItem.SubItems.Add("")
                    lsvItem.SubItems.Add("")
                    blnBACSDeduction = False

                End If


                'UPGRADE_WARNING: Couldn't resolve default property of object lsvItem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem = lsvItem.SubItems.Add("")
                'UPGRADE_WARNING: Couldn't resolve default property of object mcolPayDeductions().Amount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If mcolPayDeductions(n).Amount = 0 Then

                    ' A zero amount shows as a blank cell rather than 0.00.
                    objSubItem.Text = " "

                Else

                    objSubItem.Text = FormatString(mcolPayDeductions(n).Amount, mstr_CURRENCY_FORMAT)

                End If

                'UPGRADE_WARNING: Couldn't resolve default property of object lsvItem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem = lsvItem.SubItems.Add("")
                If blnBACSDeduction Then
                    objSubItem.Text = "Y"
                End If

                'UPGRADE_WARNING: Couldn't resolve default property of object lsvItem.SubItems.Add(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem = lsvItem.SubItems.Add("")
                'UPGRADE_WARNING: Couldn't resolve default property of object mcolPayDeductions().FKBankAccount. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                objSubItem.Text = mcolPayDeductions(n).FKBankAccount

            Next

            .Visible = True

            If .Items.Count > 0 Then

                .FocusedItem = .Items.Item(0)

            End If

        End With

        Cursor.Current = csrCurrent

        ' The function returns True whenever the fill completes, whatever the lookups assigned to
        ' it inside the loop.
        PopulateDeductionListView = True


        lsvItem = Nothing
        objSubItem = Nothing

        Exit Function


ErrLabel:
        With Err

            ' Same relabelling as in PopulateAbsenceListView, with this method's name.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulateDeductionListView"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    Private Function PopulateEditLineForCompanyDeduction() As Boolean
        On Error GoTo ErrLabel

        Dim blnDeduction_Populated As Boolean

        ' Name:         PopulateEditLineForCompanyDeduction
        ' Purpose:      Fill Lines with Deduction Information
        ' Inputs:
        ' Returns:      Boolean

        Dim objAdditionsDeductions As New clsAdditionDeduction
        Dim objItem As DataItem
        Dim lngCompanyDeductionID As Long
        Dim blnFound As Boolean

        ' Populated is cleared while the edit line is set and restored afterwards, so code that
        ' checks it sees the form as not populated during these changes.
        blnDeduction_Populated = Populated

        Populated = False

        blnFound = False

        For Each objAdditionsDeductions In mcolCompanyDeductions.CollectionObj

            ' With no selection (SelectedIndex -1) this lookup raises, and the handler raises it
            ' again. So a description must be chosen before this runs whenever
            ' mcolCompanyDeductions has entries. With no company deductions the loop never runs
            ' and the edit line is reset below.
            objItem = CType(cboDeductionDescription.Items(cboDeductionDescription.SelectedIndex), DataItem)
            lngCompanyDeductionID = objItem.ID

            'UPGRADE_WARNING: Couldn't resolve default property of object objAdditionsDeductions.PKAdditionDeduction. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If objAdditionsDeductions.PKAdditionDeduction = lngCompanyDeductionID Then
                blnFound = True
                Exit For
            End If

        Next

        ' After Exit For, objAdditionsDeductions still holds the matched company deduction, and
        ' the flags below are read from it. Without a match it is not read.
        If blnFound Then

            'UPGRADE_WARNING: Couldn't resolve default property of object objAdditionsDeductions.Tax. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If objAdditionsDeductions.Tax Then
                chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            'UPGRADE_WARNING: Couldn't resolve default property of object objAdditionsDeductions.NIC. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If objAdditionsDeductions.NIC Then
                chkDeductionNI.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkDeductionNI.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            'UPGRADE_WARNING: Couldn't resolve default property of object objAdditionsDeductions.Pension. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If objAdditionsDeductions.Pension Then
                chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            'UPGRADE_WARNING: Couldn't resolve default property of object objAdditionsDeductions.Holiday. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If objAdditionsDeductions.Holiday Then
                chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            'UPGRADE_WARNING: Couldn't resolve default property of object objAdditionsDeductions.HolidayCredits. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If objAdditionsDeductions.HolidayCredits Then
                chkDeductionHolCredit.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkDeductionHolCredit.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            ' A matched deduction leaves the amount blank for entry; an unmatched one sets it to
            ' 0.00.
            txtDeductionAmount.Text = ""
            'UPGRADE_WARNING: Couldn't resolve default property of object objAdditionsDeductions.BACSDeduction. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            BACSDeduction = objAdditionsDeductions.BACSDeduction
            If BACSDeduction Then
                chkDeductionBACS.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkDeductionBACS.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

        Else

            ' With no match, the selection and every tax, NI, pension and holiday flag are
            ' cleared, and BACSDeduction becomes False.
            cboDeductionDescription.SelectedIndex = -1
            chkDeductionTax.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkDeductionNI.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkDeductionHol.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkDeductionHolCredit.CheckState = System.Windows.Forms.CheckState.Unchecked
            txtDeductionAmount.Text = "0.00"
            BACSDeduction = False
            chkDeductionPension.CheckState = System.Windows.Forms.CheckState.Unchecked

        End If

        ' Runs in both branches, after BACSDeduction has its new value.
        EnableBankDetails()

        Populated = blnDeduction_Populated

        PopulateEditLineForCompanyDeduction = True

        Exit Function

ErrLabel:
        With Err
            ' Same relabelling as the other handlers, with this method's name.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPayAdditionDeduction.PopulateEditLineForCompanyDeduction"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


#End Region

End Class
