' Fills the absence list view from four in-memory collections of employee absence records, then
' refreshes the rest of the absence section. PopulateAbsenceListView walks the SAP, SMP, SPP and
' shared-leave collections in that order. Each record becomes one row with the same 29 positional
' sub-items, so columns line up across record kinds, and keys and flags are kept in sub-item Tag
' values beside the displayed text. PopulateAbsenceControls calls it first, then
' PopulateCurrentAbsence and EnableControls, so the list is rebuilt and a row selected before
' those run. Both methods re-raise errors with a method-level source, and the list method restores
' the list and cursor first.
Option Strict Off
Option Explicit On

Imports GalneRen.Generic.Constants.clsDefaultColumnValues
Imports VELRERIX

Partial Friend Class frmAbsenceRecording
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Rebuilds lvwAbsence from scratch. The list is hidden and cleared, each collection is walked
    ''' with a 1-based counter, and each row is inserted at index lngCount - 1 rather than appended.
    ''' Because each loop restarts at index 0, rows from a later loop push earlier ones down. The
    ''' final order is shared-leave rows, then SPP, then SMP, then SAP, each group in its collection
    ''' order. Example: 2 SAP records and 1 SMP record give SMP1, SAP1, SAP2.
    ''' </summary>
    Private Function PopulateAbsenceListView() As Boolean
	
		' Any runtime error during the fill jumps to the handler at the end, which puts the list
		' and cursor back before re-raising.
		On Error GoTo PopulateAbsenceListView_Error
	
        Dim lngCount As Integer
		Dim oldCursor As System.Windows.Forms.Cursor
        Dim objLVItem As System.Windows.Forms.ListViewItem
        Dim lvwSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem
		
		PopulateAbsenceListView = False
		
		' The current cursor is saved so that both the normal exit and the error handler can put
		' it back after the wait cursor.
		oldCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		With lvwAbsence

            ' Hiding the control while rows and their 29 sub-items each are added keeps it from
            ' repainting on every insert. Both the normal path and the error handler set Visible
            ' back to True.
            .Visible = False
            ' Clearing first means a second call after the collections change rebuilds the list
            ' rather than appending to it.
            .Items.Clear()
            .FullRowSelect = True

            ' SAP rows have item text "SAP" and item Tag "0". The collection is read with indexes
            ' 1 to Count.
            For lngCount = 1 To mcolEmployeeSAPs.Count
                objLVItem = .Items.Insert(lngCount - 1, "SAP")
                objLVItem.Tag = CStr(0)
                ' Sub-item 1 shows the expected date, and its Tag holds the record's 1-based
                ' position in mcolEmployeeSAPs. The other three loops use the same scheme for
                ' their own collections.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Tag = CStr(lngCount)

                ' A date not later than dtm_DEFAULT_VALUE counts as unset and gives an empty cell;
                ' only later dates are formatted with DateFormat(). The same test is applied to
                ' every date column in all four loops.
                If mcolEmployeeSAPs(lngCount).ExpectedDate > dtm_DEFAULT_VALUE Then
                    '(ie> CDate(0) or USER HAS SELECTED A DATE)
                    lvwSubItem.Text = FormatString(mcolEmployeeSAPs(lngCount).ExpectedDate, DateFormat())
                Else 'if cdate(0)
                    lvwSubItem.Text = ""
                End If

                ' Sub-item 2 shows the actual date and keeps the record's PKEmployeeSAP key, as a
                ' string, in its Tag.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Tag = CStr(mcolEmployeeSAPs(lngCount).PKEmployeeSAP)

                If mcolEmployeeSAPs(lngCount).ActualDate > dtm_DEFAULT_VALUE Then
                    '(ie> CDate(0) or USER HAS SELECTED A DATE)
                    lvwSubItem.Text = FormatString(mcolEmployeeSAPs(lngCount).ActualDate, DateFormat())
                Else 'if cdate(0)
                    lvwSubItem.Text = ""
                End If

                ' Sub-item 3 is the notified leave start date, blank when unset.
                lvwSubItem = objLVItem.SubItems.Add("")

                If mcolEmployeeSAPs(lngCount).NotifiedLeaveStart > dtm_DEFAULT_VALUE Then
                    lvwSubItem.Text = FormatString(mcolEmployeeSAPs(lngCount).NotifiedLeaveStart, DateFormat())
                Else
                    lvwSubItem.Text = ""
                End If

                ' Sub-item 4 is fixed at text "Y" with Tag "1" for every SAP row. The SPP and
                ' shared-leave loops set this column from each record's Adoption flag, and SMP
                ' rows put " " with Tag "0" here.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = "Y"
                lvwSubItem.Tag = CStr(1)

                ' Sub-item 5 is the MatchNotified date.
                lvwSubItem = objLVItem.SubItems.Add("")

                If mcolEmployeeSAPs(lngCount).MatchNotified > dtm_DEFAULT_VALUE Then
                    lvwSubItem.Text = FormatString(mcolEmployeeSAPs(lngCount).MatchNotified, DateFormat())
                Else
                    lvwSubItem.Text = ""
                End If

                ' Sub-item 6 is the column that SMP and SPP rows fill from StillBirth; SAP rows
                ' leave it blank with Tag "0".
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = CStr(0)

                ' Sub-item 7 is the SAPStop date. The same column holds SMPStop, SPPStop and
                ' LeaveStopDate in the other loops.
                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeSAPs(lngCount).SAPStop > dtm_DEFAULT_VALUE Then
                    lvwSubItem.Text = FormatString(mcolEmployeeSAPs(lngCount).SAPStop, DateFormat())
                Else
                    lvwSubItem.Text = ""
                End If

                ' Sub-item 8 shows BasicAdjustment, with -1 shown as 0. Option Strict Off lets the
                ' number be assigned to Text with an implicit conversion to string, so 3 becomes
                ' "3".
                lvwSubItem = objLVItem.SubItems.Add("")
                'IF PAY AS YOU EARN HAS NOT BEEN SET UP MAKE SURE THIS IS NO LONGER SET TO -1
                If mcolEmployeeSAPs(lngCount).BasicAdjustment = -1 Then
                    lvwSubItem.Text = 0
                Else
                    lvwSubItem.Text = mcolEmployeeSAPs(lngCount).BasicAdjustment
                End If

                ' Sub-items 9 to 11 are blank placeholders with Tag "0". Each row in all four
                ' loops ends with exactly 29 sub-items, so a column added or removed here must be
                ' mirrored in the other loops or later positions shift.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = CStr(0)

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = CStr(0)

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = CStr(0)

                ' Sub-items 12 to 29 have empty text and empty Tag. In shared-leave rows these
                ' positions carry partner and partner-employer details, so SAP rows pad them to
                ' keep the same width.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                ' This is the last padding column, which brings the SAP row to 29 sub-items.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

            Next lngCount

            ' SMP rows have item text "SMP" and item Tag "1". Inserting again from index 0 places
            ' them above every SAP row already in the list.
            For lngCount = 1 To mcolEmployeeSMPs.Count
                objLVItem = .Items.Insert(lngCount - 1, "SMP")
                objLVItem.Tag = CStr(1)

                ' Sub-items 1 and 2 follow the SAP layout: the collection position goes in the
                ' first Tag and PKEmployeeSMP in the second.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Tag = CStr(lngCount)

                If mcolEmployeeSMPs(lngCount).ExpectedDate > dtm_DEFAULT_VALUE Then
                    '(ie> CDate(0) or USER HAS SELECTED A DATE)
                    lvwSubItem.Text = FormatString(mcolEmployeeSMPs(lngCount).ExpectedDate, DateFormat())
                Else 'if cdate(0)
                    lvwSubItem.Text = ""
                End If

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Tag = CStr(mcolEmployeeSMPs(lngCount).PKEmployeeSMP)

                If mcolEmployeeSMPs(lngCount).ActualDate > dtm_DEFAULT_VALUE Then
                    '(ie> CDate(0) or USER HAS SELECTED A DATE)
                    lvwSubItem.Text = FormatString(mcolEmployeeSMPs(lngCount).ActualDate, DateFormat())
                Else 'if cdate(0)
                    lvwSubItem.Text = ""
                End If

                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeSMPs(lngCount).NotifiedLeaveStart > dtm_DEFAULT_VALUE Then
                    lvwSubItem.Text = FormatString(mcolEmployeeSMPs(lngCount).NotifiedLeaveStart, DateFormat())
                Else
                    lvwSubItem.Text = ""
                End If

                ' Sub-item 4 holds a single space rather than an empty string, with Tag "0".
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = " "
                lvwSubItem.Tag = CStr(0)

                ' Sub-item 5 gets no MatchNotified value for SMP rows, and its Tag is left unset.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""

                ' Sub-item 6 shows StillBirth as "Y" with Tag "1", or blank with Tag "0". This is
                ' the same text-and-Tag pairing used for the Adoption columns.
                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeSMPs(lngCount).StillBirth Then
                    lvwSubItem.Text = "Y"
                    lvwSubItem.Tag = CStr(1)
                Else
                    lvwSubItem.Text = ""
                    lvwSubItem.Tag = CStr(0)
                End If

                ' Sub-item 7 is the SMPStop date.
                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeSMPs(lngCount).SMPStop > dtm_DEFAULT_VALUE Then
                    lvwSubItem.Text = FormatString(mcolEmployeeSMPs(lngCount).SMPStop, DateFormat())
                Else
                    lvwSubItem.Text = ""
                End If

                lvwSubItem = objLVItem.SubItems.Add("")
                'IF PAY AS YOU EARN HAS NOT BEEN SET UP MAKE SURE THIS IS NO LONGER SET TO -1
                If mcolEmployeeSMPs(lngCount).BasicAdjustment = -1 Then
                    lvwSubItem.Text = 0
                Else
                    lvwSubItem.Text = mcolEmployeeSMPs(lngCount).BasicAdjustment
                End If

                ' Sub-item 9 keeps MATB1Provided only in its Tag, as "Y" or empty, and leaves the
                ' cell text blank, so the flag travels with the row without being shown.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                If mcolEmployeeSMPs(lngCount).MATB1Provided Then
                    lvwSubItem.Tag = "Y"
                Else
                    lvwSubItem.Tag = ""
                End If

                ' Sub-items 10 to 12 are placeholders with Tag "0". Sub-items 13 to 29 below pad
                ' the row to 29 with empty Tags.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = CStr(0)

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = CStr(0)

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = CStr(0)

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

            Next lngCount

            ' SPP rows have item text "SPP" and item Tag "2". They are inserted from index 0, so
            ' they land above the SMP and SAP rows.
            For lngCount = 1 To mcolEmployeeSPPs.Count
                objLVItem = .Items.Insert(lngCount - 1, "SPP")
                objLVItem.Tag = CStr(2)

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Tag = CStr(lngCount)

                If mcolEmployeeSPPs(lngCount).ExpectedDate > dtm_DEFAULT_VALUE Then
                    '(ie> CDate(0) or USER HAS SELECTED A DATE)
                    lvwSubItem.Text = FormatString(mcolEmployeeSPPs(lngCount).ExpectedDate, DateFormat())
                Else 'if cdate(0)
                    lvwSubItem.Text = ""
                End If

                ' Sub-item 2 shows the actual date, and its Tag holds PKEmployeeSPP.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Tag = CStr(mcolEmployeeSPPs(lngCount).PKEmployeeSPP)

                If mcolEmployeeSPPs(lngCount).ActualDate > dtm_DEFAULT_VALUE Then
                    '(ie> CDate(0) or USER HAS SELECTED A DATE)
                    lvwSubItem.Text = FormatString(mcolEmployeeSPPs(lngCount).ActualDate, DateFormat())
                Else 'if cdate(0)
                    lvwSubItem.Text = ""
                End If

                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeSPPs(lngCount).NotifiedLeaveStart > dtm_DEFAULT_VALUE Then
                    lvwSubItem.Text = FormatString(mcolEmployeeSPPs(lngCount).NotifiedLeaveStart, DateFormat())
                Else
                    lvwSubItem.Text = ""
                End If

                ' Sub-item 4 shows Adoption as "Y" with Tag "1", or blank with Tag "0".
                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeSPPs(lngCount).Adoption Then
                    lvwSubItem.Text = "Y"
                    lvwSubItem.Tag = CStr(1)
                Else
                    lvwSubItem.Text = ""
                    lvwSubItem.Tag = CStr(0)
                End If

                ' Sub-item 5 is the MatchNotified date, as in SAP rows.
                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeSPPs(lngCount).MatchNotified > dtm_DEFAULT_VALUE Then
                    lvwSubItem.Text = FormatString(mcolEmployeeSPPs(lngCount).MatchNotified, DateFormat())
                Else
                    lvwSubItem.Text = ""
                End If

                ' Sub-item 6 shows StillBirth with the same "Y"/"1" or blank/"0" pairing as SMP
                ' rows.
                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeSPPs(lngCount).StillBirth Then
                    lvwSubItem.Text = "Y"
                    lvwSubItem.Tag = CStr(1)
                Else
                    lvwSubItem.Text = ""
                    lvwSubItem.Tag = CStr(0)
                End If

                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeSPPs(lngCount).SPPStop > dtm_DEFAULT_VALUE Then
                    lvwSubItem.Text = FormatString(mcolEmployeeSPPs(lngCount).SPPStop, DateFormat())
                Else
                    lvwSubItem.Text = ""
                End If

                lvwSubItem = objLVItem.SubItems.Add("")
                'IF PAY AS YOU EARN HAS NOT BEEN SET UP MAKE SURE THIS IS NO LONGER SET TO -1
                If mcolEmployeeSPPs(lngCount).BasicAdjustment = -1 Then
                    lvwSubItem.Text = 0
                Else
                    lvwSubItem.Text = mcolEmployeeSPPs(lngCount).BasicAdjustment
                End If

                ' Sub-item 9 is a placeholder with Tag "0".
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = CStr(0)

                ' Sub-item 10 carries SC3Provided only in its Tag, with blank text.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""

                lvwSubItem.Tag = CStr(mcolEmployeeSPPs(lngCount).SC3Provided)

                ' Whatever CStr produced on the line above is replaced here, so the Tag ends as
                ' "Y" or "N". This differs from the MATB1 column, which uses an empty Tag for
                ' false.
                If mcolEmployeeSPPs(lngCount).SC3Provided Then
                    lvwSubItem.Tag = "Y"
                Else
                    lvwSubItem.Tag = "N"
                End If

                ' Sub-items 11 and 12 are Tag "0" placeholders. Sub-items 13 to 29 are padding
                ' with empty Tags.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = CStr(0)

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = CStr(0)

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = ""
            Next lngCount

            ' Shared-leave rows take their item text from mstr_ShPP, and their item Tag is "2",
            ' the same value SPP rows get, so the item text is what differs between those two
            ' kinds. They are inserted last from index 0, so they end up at the top of the list.
            For lngCount = 1 To mcolEmployeeShPLs.Count
                objLVItem = .Items.Insert(lngCount - 1, mstr_ShPP)
                objLVItem.Tag = CStr(2)

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Tag = CStr(lngCount)

                ' The first two date columns read ExpectedDateofBirthOrAdoption and
                ' ActualDateofBirthOrAdoption. They keep the positions of the expected and actual
                ' dates in the other loops.
                If mcolEmployeeShPLs(lngCount).ExpectedDateofBirthOrAdoption > dtm_DEFAULT_VALUE Then
                    '(ie> CDate(0) or USER HAS SELECTED A DATE)
                    lvwSubItem.Text = FormatString(mcolEmployeeShPLs(lngCount).ExpectedDateofBirthOrAdoption, DateFormat())
                Else 'if cdate(0)
                    lvwSubItem.Text = ""
                End If

                lvwSubItem = objLVItem.SubItems.Add("")
                ' Sub-item 2's Tag holds PKEmployeeSharedPL, matching the primary-key position in
                ' the other loops.
                lvwSubItem.Tag = CStr(mcolEmployeeShPLs(lngCount).PKEmployeeSharedPL)

                If mcolEmployeeShPLs(lngCount).ActualDateofBirthOrAdoption > dtm_DEFAULT_VALUE Then
                    '(ie> CDate(0) or USER HAS SELECTED A DATE)
                    lvwSubItem.Text = FormatString(mcolEmployeeShPLs(lngCount).ActualDateofBirthOrAdoption, DateFormat())
                Else 'if cdate(0)
                    lvwSubItem.Text = ""
                End If

                ' Sub-item 3 is LeaveStartDate, in the column the other loops use for
                ' NotifiedLeaveStart.
                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeShPLs(lngCount).LeaveStartDate > dtm_DEFAULT_VALUE Then
                    lvwSubItem.Text = FormatString(mcolEmployeeShPLs(lngCount).LeaveStartDate, DateFormat())
                Else
                    lvwSubItem.Text = ""
                End If

                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeShPLs(lngCount).Adoption Then
                    lvwSubItem.Text = "Y"
                    lvwSubItem.Tag = CStr(1)
                Else
                    lvwSubItem.Text = ""
                    lvwSubItem.Tag = CStr(0)
                End If

                ' Sub-item 5 holds DOBorAdoptionCertIssued, in the column SAP and SPP rows use for
                ' MatchNotified.
                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeShPLs(lngCount).DOBorAdoptionCertIssued > dtm_DEFAULT_VALUE Then
                    lvwSubItem.Text = FormatString(mcolEmployeeShPLs(lngCount).DOBorAdoptionCertIssued, DateFormat())
                Else
                    lvwSubItem.Text = ""
                End If

                ' Sub-item 6 is a placeholder with Tag "0", and sub-item 7 is LeaveStopDate.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = CStr(0)

                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolEmployeeShPLs(lngCount).LeaveStopDate > dtm_DEFAULT_VALUE Then
                    lvwSubItem.Text = FormatString(mcolEmployeeShPLs(lngCount).LeaveStopDate, DateFormat())
                Else
                    lvwSubItem.Text = ""
                End If

                ' Sub-item 8 reads BasicPayAdjustmentType rather than BasicAdjustment, with -1
                ' shown as 0 as in the other loops.
                lvwSubItem = objLVItem.SubItems.Add("")
                'IF PAY AS YOU EARN HAS NOT BEEN SET UP MAKE SURE THIS IS NO LONGER SET TO -1
                If mcolEmployeeShPLs(lngCount).BasicPayAdjustmentType = -1 Then
                    lvwSubItem.Text = 0
                Else
                    lvwSubItem.Text = mcolEmployeeShPLs(lngCount).BasicPayAdjustmentType
                End If

                ' Sub-items 9 and 11 are fixed at Tag "N". Sub-item 10 keeps DeclarationProvided
                ' as "Y" or "N" in its Tag, with blank text.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = "N"

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                If mcolEmployeeShPLs(lngCount).DeclarationProvided Then
                    lvwSubItem.Tag = "Y"
                Else
                    lvwSubItem.Tag = "N"
                End If

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = "N"

                ' Sub-items 12 to 19 copy the partner's surname, forenames, four address lines,
                ' postcode and NI number into Tags, with blank text. Every shared-leave row reads
                ' Item(1) of mcolPartnerDetailss, so all such rows carry the same partner's
                ' details.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).Surname

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).Forenames

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).Address1

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).Address2

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).Address3

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).Address4

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).PostCode

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).NINumber

                ' Sub-items 20 and 21 are blank, with no Tag set.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""

                ' Sub-item 22 shows Deceased as "Y" in both Text and Tag, or empty in both.
                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolPartnerDetailss.Item(1).Deceased Then
                    lvwSubItem.Text = "Y"
                    lvwSubItem.Tag = "Y"
                Else
                    lvwSubItem.Text = ""
                    lvwSubItem.Tag = ""
                End If

                ' Sub-item 23 is the partner's DateOfDeath, blank when it is not later than
                ' dtm_DEFAULT_VALUE.
                lvwSubItem = objLVItem.SubItems.Add("")
                If mcolPartnerDetailss.Item(1).DateOfDeath > dtm_DEFAULT_VALUE Then
                    lvwSubItem.Text = FormatString(mcolPartnerDetailss.Item(1).DateOfDeath, DateFormat())
                Else
                    lvwSubItem.Text = ""
                End If

                ' Sub-items 24 to 29 hold the partner's employer name, four address lines and
                ' postcode in Tags. This completes the 29 sub-items that every row has.
                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).EmployersCompanyName

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).EmployerAddress1

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).EmployerAddress2

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).EmployerAddress3

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).EmployerAddress4

                lvwSubItem = objLVItem.SubItems.Add("")
                lvwSubItem.Text = ""
                lvwSubItem.Tag = mcolPartnerDetailss.Item(1).EmployerPostCode

            Next lngCount

            ' The list is shown again once all rows are built, so it paints once with the full
            ' contents.
            .Visible = True

            ' The first list row is selected. Given the insert order above, that is the first
            ' shared-leave row if there is one, otherwise the first SPP, SMP or SAP row.
            If .Items.Count > 0 Then
                .Items.Item(0).Selected = True
            Else
                ' With no rows there is nothing to delete, so Delete is disabled and the form
                ' switches to insert mode.
                cmdDelete.Enabled = False
                ModificationMode = qgModificationModeEnum.qgModificationModeInsert
            End If

        End With


        ' On the normal path the saved cursor is put back here; the error path does the same
        ' below.
        System.Windows.Forms.Cursor.Current = oldCursor

        Exit Function

PopulateAbsenceListView_Error:

        ' The list is made visible and the cursor restored first, because the re-raise below
        ' leaves this method and nothing after it runs.
        lvwAbsence.Visible = True
        System.Windows.Forms.Cursor.Current = oldCursor

        ' An error whose Source is "NORSAVEL", compared in upper case so any casing matches, is
        ' relabelled with a method name. It is then raised again with the same number and
        ' description. Errors from other sources keep their Source.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmEmployeeChanges.PopulateAbsenceListView"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Refreshes the absence part of the form. The list is rebuilt and its first row selected
    ''' before PopulateCurrentAbsence runs, and EnableControls then applies the default form state.
    ''' An error in any step skips the remaining steps and is re-raised to the caller.
    ''' </summary>
    Private Sub PopulateAbsenceControls()

		Dim blnDataFound As Boolean
		
		On Error GoTo PopulateAbsenceControls_Error
		
		blnDataFound = PopulateAbsenceListView()
		Call PopulateCurrentAbsence()
		
		Call EnableControls(qgFormStateEnum.qgFormStateDefault)
		
		Exit Sub
		
PopulateAbsenceControls_Error: 
		
		' Same relabelling as in PopulateAbsenceListView, using this method's name; errors from
		' other sources pass through with their Source unchanged.
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeChanges.PopulateAbsenceControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
	
	
End Class
