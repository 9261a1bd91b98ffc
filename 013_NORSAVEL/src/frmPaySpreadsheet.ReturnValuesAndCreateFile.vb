' Builds the comma-separated text for the pay spreadsheet form's reports and sets up its selection
' screen, branching on the report id held in gObjReportValues.ReportId. CreateFile picks the
' builders for the current report and passes one ByRef string through them in turn, so the title,
' header and row builders each append to what the previous one wrote. For the gross/net
' comparison, BuildCompareGrossNetPay then names the file and writes that string to disk. The
' Return*Value routines add amounts into arrays whose slots line up with collections of column
' names. ReturnPayNITitle and BuildNICode must agree, because the flag the first sets tells the
' second whether to pad the second NI code's columns. Each routine re-raises any error, replacing
' a generic source with its own name.
Option Strict Off
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmPaySpreadsheet
    Inherits System.Windows.Forms.Form

    ' Spreadsheet ids (gObjReportValues.ReportId) that this form builds: the pay spreadsheet 1, the
    ' employee cost spreadsheet 2, the pension submission export 4 and the gross/net comparison 5.
    Friend Enum enumReports
        enumPayrollSpreadSheet = 1
        ''' <summary>
        ''' BuildSpreadsheetSelectionCode tests this report with the literal 2 rather than this
        ''' member, so the two must stay equal.
        ''' </summary>
        enumCostingReport = 2
        enumPensionsUploadSpreadSheet = 4
        enumCompareNetGrossSpreadSheet = 5
    End Enum

#Region "DOC CONTROLS"
    '----------------------------------------------------------------------------------------'
    ' DOC CONTROLS AND NOTES FOR 'frmPaySpreadsheet'
    '----------------------------------------------------------------------------------------'
    ' NAME:     [frm]PaySpreadsheet
    ' PURPOSE:  Export Payroll Details to a .csv file
    '           to be imported into a spreadsheet.
    '----------------------------------------------------------------------------------------'
#End Region

#Region "CONTROLS"
#End Region

#Region "METHODS"
    '----------------------------------------------------------------------------------------'
    ' METHODS                                                                                '
    '----------------------------------------------------------------------------------------'

    Public Function ReturnAdditionValue(ByVal vcolAdds As Collection, ByRef rdblAdditionValues() As Double, ByVal vdblAmount As Double, _
                                        ByVal vstrDescription As String, ByVal vdblGrossedUpAmount As Double, _
                                        ByVal vblnIncludeHoursOnPaySpreadsheet As Boolean, ByVal vdblHours As Double, _
                                        ByRef rdblAdditionHours() As Double) As Boolean
        ' PURPOSE:          Gather the difference additions and
        '                   store in an array if within
        '                   criteria is met.

        On Error GoTo Err_Routine

        ' Loop index into both the 1-based collection and the arrays, so the arrays must be
        ' dimensioned to at least vcolAdds.Count.
        Dim intCount As Integer

        ' Commas are stripped before matching, so a description such as "Over,time" compares equal
        ' to a collection entry "Overtime".
        vstrDescription = Replace(vstrDescription, ",", "")

        ' The whole collection is scanned without stopping at the first hit, so a name listed
        ' twice has the amount added at each of its positions.
        For intCount = 1 To vcolAdds.Count
            If vstrDescription = vcolAdds.Item(intCount) Then
                rdblAdditionValues(intCount) = rdblAdditionValues(intCount) + vdblAmount
                rdblAdditionHours(intCount) = rdblAdditionHours(intCount) + vdblHours
                ' Guards the look-ahead so that a match on the last entry does not read past the
                ' collection's end.
                If Not (intCount + 1) > vcolAdds.Count Then
                    ' A grossed-up column sits directly after its base column. For example, with
                    ' entries 1 "Overtime" and 2 "Overtime (Gross)", amount 50, hours 4 and
                    ' grossed-up 65, slot 1 gains 50 value and 4 hours, and slot 2 gains 65.
                    If (vstrDescription & " (Gross)") = vcolAdds.Item(intCount + 1) Then
                        rdblAdditionValues(intCount + 1) = rdblAdditionValues(intCount + 1) + vdblGrossedUpAmount
                    End If
                End If
            End If
        Next intCount

        ' True is returned even when nothing matched; a description with no column simply adds
        ' nothing.
        ReturnAdditionValue = True
        Exit Function

' The error is raised again to the caller. A source of "NORSAVEL", in any letter case, is replaced
' with this routine's name so the caller can tell where it failed.
Err_Routine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPaySpreadsheet.ReturnAdditionValue"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    Public Function ReturnPensionValue(ByVal vcolPens As Collection, ByRef rdblPensionValues() As Double, ByVal vdblMPEE As Double, _
                                       ByVal vdblMPER As Double, ByVal vstrPensionFundName As String, ByVal vdblEmpAVCValue As Double) As Boolean
        ' PURPOSE:          Gather the Pension Values and store in an
        '                   array if within criteria is met.
        ' PARAMETERS:       vcolPens: Collection containing payroll pensions on a pay record.
        '                   vdblMPEE: Employee Contributions.
        '                   vdblMPER: Employer Contributions.

        On Error GoTo Err_Routine

        Dim intCount As Integer

        ' Commas are removed from the fund name so it can match the comma-free entries built from
        ' it.
        vstrPensionFundName = Replace(vstrPensionFundName, ",", "")
        For intCount = 1 To vcolPens.Count
            ' Each fund has up to three columns named with suffixes. For fund "Main", "Main EE"
            ' takes the employee contribution, "Main ER" the employer contribution and "Main AVC
            ' EE" the employee AVC value. Entries for other funds are left untouched.
            If (vstrPensionFundName & " EE") = vcolPens.Item(intCount) Then
                ' The value is added rather than assigned, so totals build up across repeated
                ' calls for the same array.
                rdblPensionValues(intCount) = rdblPensionValues(intCount) + vdblMPEE
            ElseIf (vstrPensionFundName & " ER") = vcolPens.Item(intCount) Then
                rdblPensionValues(intCount) = rdblPensionValues(intCount) + vdblMPER
            ElseIf (vstrPensionFundName & " AVC EE") = vcolPens.Item(intCount) Then
                rdblPensionValues(intCount) = rdblPensionValues(intCount) + vdblEmpAVCValue
            End If
        Next intCount

        ReturnPensionValue = True
        Exit Function

Err_Routine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPaySpreadsheet.ReturnPensionValue"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    Public Function ReturnDeductionValue(ByVal vcolDeds As Collection, ByRef rdblDeductionValues() As Double, ByVal vdblAmount As Double, _
                                        ByVal vstrDescription As String) As Boolean
        ' PURPOSE:          Gather the Deduction Values and store in an
        '                   array if within criteria is met.

        On Error GoTo Err_Routine

        Dim intCount As Integer

        ' Matching follows the same rule as additions: commas are stripped and every equal entry
        ' is credited.
        vstrDescription = Replace(vstrDescription, ",", "")
        For intCount = 1 To vcolDeds.Count
            If vstrDescription = vcolDeds.Item(intCount) Then
                ' The array is indexed by the entry's position in vcolDeds and must be dimensioned
                ' to at least its count.
                rdblDeductionValues(intCount) = rdblDeductionValues(intCount) + vdblAmount
            End If
        Next intCount

        ReturnDeductionValue = True
        Exit Function

Err_Routine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPaySpreadsheet.ReturnDeductionValue"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    Public Function ReturnDeptDivLocTitle(ByRef rstrDeptDivLoc As String, ByVal vlngPKCompany As Integer) As Boolean

        ' PURPOSE:          Check if the company uses Departments, Division and Locations
        ' PARAMETERS:       rstrDeptDivLoc = String containing the Departments, Division or Location titles
        '                   vlngPKCompany = Primary key of the company
        ' RETURNS:          None

        On Error GoTo Err_Routine

        Dim ablnSuccess As Boolean
        Dim objDepartment As clsDepartments
        Dim objDivision As clsDivisions
        Dim objLocation As clsLocations

        ' The lookup results are not used for the decision; only the count of each loaded
        ' collection decides whether a heading is added.
        ablnSuccess = False

        'Check to see if the company has departments.
        objDepartment = New clsDepartments
        ' The departments are loaded for the given company into objDepartment.
        ablnSuccess = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, objDepartment)
        With objDepartment
            If .Count > 0 Then
                ' Departments come first in the heading. Any text the caller passed in is
                ' overwritten here, whereas the division and location steps append to it.
                rstrDeptDivLoc = UCase("Department")
            End If
        End With

        'Check to see if the company has divisions
        objDivision = New clsDivisions
        ablnSuccess = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngPKCompany, objDivision)
        With objDivision
            If .Count > 0 Then
                ' A comma is inserted only when an earlier heading exists, so no leading comma
                ' appears.
                If Len(rstrDeptDivLoc) > 0 Then
                    rstrDeptDivLoc = rstrDeptDivLoc & "," & UCase("Division")
                Else
                    rstrDeptDivLoc = UCase("Division")
                End If
            End If
        End With

        'Check to see if the company has locations
        objLocation = New clsLocations
        ablnSuccess = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngPKCompany, objLocation)
        With objLocation
            If .Count > 0 Then
                ' Location is added last, so the heading order is always department, division,
                ' location for whichever of them exist.
                If Len(rstrDeptDivLoc) > 0 Then
                    rstrDeptDivLoc = rstrDeptDivLoc & "," & UCase("Location")
                Else
                    rstrDeptDivLoc = UCase("Location")
                End If
            End If
        End With

        ' A trailing comma is added so further column titles can be appended directly. For
        ' example, a company with divisions and locations only gives "DIVISION,LOCATION,", while a
        ' company with none gives an empty string.
        If Len(rstrDeptDivLoc) > 0 Then
            rstrDeptDivLoc = rstrDeptDivLoc & ","
        End If

        ReturnDeptDivLocTitle = True
        Exit Function

Err_Routine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPaySpreadsheet.ReturnDeptDivLocTitle"
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function

    End Function

    Public Function ReturnPayNITitle(ByRef rstrPayNI As String, ByRef rblnSecondNiCode As Boolean, ByVal vlngPKCompany As Integer) As Boolean
        ' PURPOSE:          To build the pay ni titles of the spreadsheet
        ' PARAMETERS:       rstrPayNI = String containing the ni titles for company

        On Error GoTo Err_Routine

        ' Any duplicate NI count above zero for the company switches on the second-code layout.
        ' That layout has five extra SECOND columns, giving 12 headings instead of 7.
        If gobjVELRERIX.TorteTecSelectDuplicateNICountForCompany(vlngPKCompany) > 0 Then
            rstrPayNI = "NI LETTER,NI EE,NI ER,NI REFUND EE,NI REFUND ER,NI EARNINGS,NI GROSS,SECOND NI LETTER,SECOND NI EE,SECOND NI ER,SECOND NI REFUND EE,SECOND NI REFUND ER"
            ' The caller passes this flag to BuildNICode so each pay line pads out the second-code
            ' columns and stays aligned with these headings.
            rblnSecondNiCode = True
        Else
            rstrPayNI = "NI LETTER,NI EE,NI ER,NI REFUND EE,NI REFUND ER,NI EARNINGS,NI GROSS"
            rblnSecondNiCode = False
        End If

        ' Returns before reaching Err_Routine; the handler runs only after an error.
        Return True

Err_Routine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPaySpreadsheet.ReturnPayNITitle"
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    Public Function BuildNICode(ByRef rstrNICode As String, ByVal vlngPKPay As Integer, ByVal vblnSecondNiCode As Boolean) As Boolean
        ' PURPOSE:          To build the pay ni elements of the spreadsheet
        ' PARAMETERS:       rstrNICode = String containing the ni values for the pay record

        On Error GoTo Err_Routine

        ' Counts only the NI records whose code lookup succeeded. The layout below depends on
        ' whether this reaches 1 or 2.
        Dim lngCount As Integer
        Dim objPayNIs As clsPayNIs
        Dim objNICode As clsLUNICodes
        Dim objPayNI As clsPayNI

        objPayNIs = New clsPayNIs

        ' Text is appended to whatever rstrNICode already holds, so the caller's incoming value
        ' becomes a prefix of the output.
        If gobjVELRERIX.TorteTecSelectPayNIs(vlngPKPay, objPayNIs) Then
            For Each objPayNI In objPayNIs.CollectionObj
                objNICode = New clsLUNICodes
                ' Each pay NI record has its code loaded through FKLUNICode, and a record whose
                ' lookup fails adds no columns.
                If gobjVELRERIX.TorteTecSelectEntity("LUNICode", objPayNI.FKLUNICode, objNICode) Then
                    lngCount = lngCount + 1
                    ' Writes the code's first letter, EE and ER net of their rebates, and the two
                    ' refunds. The string begins with a comma as a separator and ends with one
                    ' ready for the next field. For example, EE 100 with rebate 10 is written as
                    ' 90.
                    rstrNICode = rstrNICode & "," & modGeneric.LeftString(objNICode(1).NICode, 1) & "," & _
                                        (objPayNI.NIEE - objPayNI.NIEeRebate) & _
                                        "," & (objPayNI.NIER - objPayNI.NIErRebate) & _
                                        "," & objPayNI.NIEeRefund & _
                                        "," & objPayNI.NIErRefund & _
                                        ","
                    'if first ni code and only one ni code record then add earnings and gross
                    If lngCount = 1 And (objPayNIs.Count = 2) Then
                        rstrNICode = rstrNICode & (objPayNI.NIEarnings) & "," & (objPayNI.NIGrs)
                    Else
                        If lngCount = 1 Then
                            ' With one record, or more than two, the first code's gross gets its
                            ' own trailing comma here.
                            rstrNICode = rstrNICode & objPayNI.NIEarnings & "," & objPayNI.NIGrs & ","
                        End If
                    End If
                End If
            Next objPayNI
            ' Two records but only one counted code: close the first code's gross field.
            If lngCount = 1 And (objPayNIs.Count = 2) Then
                rstrNICode = rstrNICode & ","
            End If
            ' A pay with one code, when the company layout expects a second, gets five zero
            ' amounts for the SECOND columns so later fields do not shift left.
            If lngCount = 1 And vblnSecondNiCode Then
                rstrNICode = rstrNICode & "0.00,0.00,0.00,0.00,0.00,"
            End If
        End If

        ' Fires only when the caller passed an empty string and nothing was appended, for example
        ' when the pay has no NI records or the select fails. A blank code with zero amounts then
        ' fills the NI columns.
        If Len(rstrNICode) = 0 Then
            rstrNICode = ",,0.00,0.00,0.00,0.00,0.00,0.00,0.00,0.00,0.00,0.00,0.00,"
        End If

        Return True

Err_Routine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPaySpreadsheet.BuildNICode"
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function

    End Function


    Private Function ValidateControl(Optional ByVal vstrControlName As String = "") As Boolean
        '----------------------------------------------------------------------------------------
        ' Purpose   :   Routine to validate data in individual fields
        ' Parameters:   Optional Control Name
        ' Returns   :   Sucess As Boolean
        ' Date      : 03-09-2004
        '----------------------------------------------------------------------------------------

        On Error GoTo Err_Routine

        ' The control is valid unless a check below fails; names other than the date control pass
        ' unchecked.
        ValidateControl = True 'initialise

        Dim strControlName As String
        Dim strDate As String
        Dim obj_Control As Control

        ' With no name given, the control that currently has focus is validated.
        If vstrControlName = "" Then
            obj_Control = Me.ActiveControl
            strControlName = obj_Control.Name
        Else
            strControlName = vstrControlName
        End If

        Select Case strControlName
            Case "mecSelectionDate"
                ' An empty date mask is treated as invalid, but without a message.
                If mecSelectionDate.Text <> DateEmpty() Then
                    strDate = mecSelectionDate.Text
                    ' The text is read as day, month and year from characters 1-2, 4-5 and the
                    ' last four. It is rearranged into year, month, day with the local separator
                    ' before IsDate checks it.
                    strDate = RightString(strDate, 4) & DateSeparator() & Mid$(strDate, 4, 2) & DateSeparator() & LeftString(strDate, 2)
                    If Not IsDate(strDate) Then
                        'Disblay a standard validation message and move the cursor to the 1st character of
                        'the entry field.
                        DisplayValidationMessage("Invalid Date")
                        ' Invalid input shows the standard message and puts the cursor at the
                        ' start of the masked field.
                        SelectMaskedEditText(mecSelectionDate)
                        ValidateControl = False
                    End If
                Else
                    ValidateControl = False
                End If
        End Select

        Exit Function

Err_Routine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPaySpreadsheet.ValidateControl"
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function
    End Function

    ''' <summary>
    ''' Despite the v prefix this is passed ByRef; it is only read to choose the preselected
    ''' section.
    ''' </summary>
    Private Function PopulateSections(ByRef vlngCurrentSection As Integer) As Boolean
        '--------------------------------------------------------------------------------
        ' Purpose    : Populates combo box with the sections.
        ' Parameters ByRef vlngCurrentSection: current section defined in modVPPaySpreadSheet
        ' Date: 26/03/2010
        '--------------------------------------------------------------------------------

        On Error GoTo Err_Routine

        PopulateSections = False

        Dim objSections As clsSections
        Dim objSection As clsSection
        Dim objDataItem As DataItem
        Dim intIndex As Integer
        Dim cllCriteria As Collection

        Dim objOldCursor As Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        objSections = New clsSections
        cllCriteria = New Collection
        'Populate the list with clasess which meet the selection criteria.
        cllCriteria.Add("strSection", , , )
        ' The result of a failed select is not acted on; the combo is still cleared, and refilled
        ' only if sections were loaded.
        If gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.TORTETEC_ONLY_SELECTED_FIELDS, objSections, cllCriteria, clsQTACBL.TorteTecSortOrderEnum.TORTETEC_SORT_ASCENDING) Then
            PopulateSections = True
        End If

        With cboSection
            ' The list is cleared first so repeated calls do not duplicate entries.
            .Items.Clear()

            If objSections.Count > 0 Then
                ' TM20030701 Fault 5345 - need to add a datamember to the combo box.
                For Each objSection In objSections.CollectionObj
                    ' Each item carries the section primary key as its ID and the section name as
                    ' its text.
                    .Items.Add(New DataItem(objSection.PKSection, objSection.Section))
                Next objSection
            End If
            ' The first section is selected by default, and the loop below replaces that choice
            ' only when an ID equals vlngCurrentSection.
            If cboSection.Items.Count > 0 Then cboSection.SelectedIndex = 0

            For intIndex = 0 To cboSection.Items.Count - 1
                objDataItem = CType(cboSection.Items(intIndex), DataItem)
                If CDbl(objDataItem.ID) = vlngCurrentSection Then
                    cboSection.SelectedIndex = intIndex
                    Exit For
                End If
            Next intIndex

        End With

        ' Restores the cursor that was current on entry.
        System.Windows.Forms.Cursor.Current = objOldCursor

        PopulateSections = True

        Exit Function

Err_Routine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPaySpreadsheet.PopulateSections"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Private Function EnableControls() As Boolean
        ' PURPOSE:      To Enable/Disable controls
        '               depending on the information contained in the report.
        ' PARAMETERS:   None
        ' RETURNS:      None

        On Error GoTo Err_Routine

        Dim datDate As Date
        datDate = Today()

        'Set them to false, they will be set to true if applicable.
        fraSections.Visible = False
        fraSelectionDate.Visible = False

        chkOneSpreadsheet(ControlIndex).Visible = False
        chkSuperceded(ControlIndex).Visible = False

        Select Case modReports.gObjReportValues.ReportId
            Case enumReports.enumPayrollSpreadSheet  '1
                ' With the global spreadsheet option on, sections can be chosen and several
                ' companies selected at once.
                If gobjGlobalData.GlobalSpreadsheet = True Then
                    fraSections.Visible = True
                    lstCompany.SelectionMode = SelectionMode.MultiExtended
                End If

                ' When the system date is used, the date field is prefilled with today as
                ' dd/MM/yyyy, matching the positions ValidateControl reads, and tax periods are
                ' hidden.
                If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                    mecSelectionDate.Text = FormatString(datDate, "dd/MM/yyyy")
                    fraSelectionDate.Visible = True
                    fraTaxPeriods.Visible = False
                Else
                    fraTaxPeriods.Visible = True
                End If

                If gobjGlobalData.GlobalSpreadsheet = True Then
                    chkOneSpreadsheet(ControlIndex).Visible = True
                End If

                chkSuperceded(ControlIndex).Visible = True

                ' For a single employee, the company, pay frequency and leaver choices are locked.
                If EmployeeOnly Then
                    fraCompany.Enabled = False
                    _chkOneSpreadsheet_0.Enabled = False
                    _chkAllPayFreq_0.Enabled = False
                    _chkIncLeavers_0.Enabled = False
                    fraPayFrequency.Enabled = False
                End If

            ' The costing report shows none of the optional controls.
            Case enumReports.enumCostingReport  '2

            Case enumReports.enumPensionsUploadSpreadSheet
                fraSections.Visible = False
                fraSelectionDate.Visible = False
                chkOneSpreadsheet(0).Visible = False

            Case enumReports.enumCompareNetGrossSpreadSheet
                'No selection criteria
        End Select

        Exit Function

Err_Routine:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPaySpreadsheet.EnableControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Public Function BuildSpreadsheetSelectionCode() As String
        ' PURPOSE:      To allow the correct information to be appended
        '               to the payspreadsheet.
        ' PARAMETERS:   None
        ' RETURNS:      BuildSpreadsheetSelectionCode

        On Error GoTo Err_Routine

        Dim strCode As String

        strCode = ""

        ' Returns a comma-separated list of two-digit codes chosen by report. An unknown report
        ' gives an empty string after the message.
        Select Case modReports.gObjReportValues.ReportId
            Case enumReports.enumPayrollSpreadSheet '1
                ' For a single employee the list ends with 01. Otherwise it includes 06 and ends
                ' with 50. Either way it is followed by 67 when the system date is used, or 04
                ' when it is not.
                If EmployeeOnly Then
                    'all payfrequnecies
                    strCode = "03,39,35,01" 'to include grossing-up
                    ' TM20010330 Fault 3439 - Add Taxdate if option to use system date is false
                    If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                        strCode = strCode & ",67"
                    Else
                        strCode = strCode & ",04"
                    End If
                Else
                    'for each payfrequnecies group
                    'taxdate under 04 on Payroll not Pay
                    strCode = "03,06,39,35,50" 'to include grossing-up
                    ' TM20010330 Fault 3439 - Add Taxdate if option to use system date is false
                    If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                        strCode = strCode & ",67"
                    Else
                        strCode = strCode & ",04"
                    End If
                End If
            Case 2
                ' Costing Report ' TM20021210 QA Report - Company > PayAdditionTekLink > PayrollTekLink > Pay
                strCode = "02,03,06,18,05,04"
            ' The comparison and pension export use the same list; only the costing report omits
            ' 39 and 35.
            Case enumReports.enumCompareNetGrossSpreadSheet
                strCode = "02,03,06,18,05,39,04,35"
            Case enumReports.enumPensionsUploadSpreadSheet
                strCode = "02,03,06,18,05,39,04,35"
            Case Else
                MsgBox("Report does not exist.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
        End Select

        Return strCode

Err_Routine:
        With Err
            ' Unlike the routines above, the source is replaced only when it exactly equals the
            ' assembly name.
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmPaySpreadsheet.BuildSpreadsheetSelectionCode"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Public Function CreateFile(ByRef rstrOneSpreadsheetToPrint As String, ByVal vstrPensionFundName As String) As Boolean
        ' PURPOSE:      To Print the required RecordSet
        ' PARAMETERS:   Report Id, String containing payrecords
        ' RETURNS:      None

        On Error GoTo Err_Routine

        ' Passed to BuildPaySpreadsheet and taken from the include-hours box.
        Dim blnGrossFlag As Boolean
        Dim blnSuccess As Boolean

        ' TM20010502 Fault 3829 - test for vtr variation.
        Select Case modReports.gObjReportValues.ReportId
            Case enumReports.enumPayrollSpreadSheet
                ' TM20010502 Fault 3829 - this is used in the vtr payspreadsheet so it is passed into the BuildPaySpreadsheet function.
                If chkOneSpreadsheet(ControlIndex).CheckState = CheckState.Checked Then
                    OneSpreadsheet = True
                Else
                    OneSpreadsheet = False
                End If

                If chkIncludeHours.Checked = True Then
                    blnGrossFlag = True
                Else
                    blnGrossFlag = False
                End If

                blnSuccess = BuildPaySpreadsheet(rstrOneSpreadsheetToPrint, blnGrossFlag)

            Case enumReports.enumCostingReport
                ' Title, header and rows are appended in this order to the same string; a failing
                ' step stops the chain and leaves the result False.
                If BuildFileTitle(rstrOneSpreadsheetToPrint) Then
                    If BuildFileHeader(rstrOneSpreadsheetToPrint) Then
                        ' A False result here is reported as having no data to write.
                        If BuildStringEmployeeCost(rstrOneSpreadsheetToPrint) Then
                            blnSuccess = True
                        Else
                            ' TM20040208 AD12 (Sprint Cost) - If BuildStringEmployeeCost returns false then there is no data
                            MsgBox("File not created. There is no data.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                    End If
                End If

            Case enumReports.enumPensionsUploadSpreadSheet
                ' The pension export has no title line, only the header, then the rows for the
                ' given fund.
                If BuildFileHeader(rstrOneSpreadsheetToPrint) Then
                    If BuildStringPenSubExport(rstrOneSpreadsheetToPrint, vstrPensionFundName) Then
                        blnSuccess = True
                    End If
                End If

            Case enumReports.enumCompareNetGrossSpreadSheet
                ' BuildCompareGrossNetPay writes the file itself, using the header already placed
                ' in the string.
                If BuildFileHeader(rstrOneSpreadsheetToPrint) Then
                    ' AE20070628 Fault #11557
                    blnSuccess = BuildCompareGrossNetPay(rstrOneSpreadsheetToPrint)
                End If

            Case Else
                MsgBox("Report does not exist.", MsgBoxStyle.Exclamation, My.Application.Info.Title)

        End Select


        ' Stays False for an unknown report or any failed step, since blnSuccess is only set to
        ' True on success.
        CreateFile = blnSuccess

        Exit Function

Err_Routine:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmPaySpreadsheet.CreateFile"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function BuildCompareGrossNetPay(ByRef rstrOneSpreadsheetToPrint As String) As Boolean
        On Error GoTo Err_Routine
        '----------------------------------------------------------------------------------------
        ' Purpose    :   Build the csv file
        '----------------------------------------------------------------------------------------
        Dim blnSuccess As Boolean
        Dim intMsg As Integer
        Dim rstGrossNet As ADODB.Recordset

        ' AE20070628 Fault #11557
        Dim strFilename As String
        Dim strFilepath As String
        Dim strText As String = ""
        Dim strCompanyName As String
        Dim strPayPeriods As String = ""
        rstGrossNet = New ADODB.Recordset
        ' Nothing is written unless the recordset is built.
        If BuildrstCompareGrossNet(rstGrossNet) Then
            prgPay.Visible = True

            strCompanyName = gobjGlobalData.CurrentCompany.CompanyName
            ' Only the folder is taken from the destination label; the file name is rebuilt below.
            strFilepath = GetPathFromFileSpec(lblDestination.Text)
            strFilename = GetFileNameFromFileSpec(lblDestination.Text)
            ' TM20081014 Fault 14391
            Select Case gObjReportValues.PayFrequency
                Case "Monthly"
                    strPayPeriods = "Monthly "
                Case "Weekly"
                    strPayPeriods = "Weekly "
                Case "2-weekly"
                    strPayPeriods = "2Weekly "
                Case "4-weekly"
                    strPayPeriods = "4Weekly "
                Case "Quarterly"
                    strPayPeriods = "Quarterly "
                Case "Half-Yearly"
                    strPayPeriods = "Half-Yearly "
                Case "Annual"
                    strPayPeriods = "Annually "
            End Select
            ' A single period is written alone and a range with a dash. For example, Monthly
            ' periods 3 to 5 give "CompanyName Monthly 3 - 5 Gross and Net Comparison.csv".
            If gObjReportValues.TaxPeriodStart = gObjReportValues.TaxPeriodEnd Then
                strPayPeriods = strPayPeriods & gObjReportValues.TaxPeriodStart
            Else
                strPayPeriods = strPayPeriods & gObjReportValues.TaxPeriodStart & " - " & gObjReportValues.TaxPeriodEnd
            End If
            strFilename = strCompanyName & " " & strPayPeriods & " " & "Gross and Net Comparison.csv"
            'check if the folder exists if so fine if not then create and then populate it
            If Not Directory.Exists(strFilepath) Then Directory.CreateDirectory(strFilepath)
            'add the information for each record in the recordset
            BuildGrossNetEachEmployee(rstrOneSpreadsheetToPrint, rstGrossNet)
            strText = strText & rstrOneSpreadsheetToPrint
            'add the file stuff
            strFilename = strFilepath & strFilename
            ' The label is updated with the full path so it shows the file actually targeted.
            lblDestination.Text = strFilename
            'print the text to the file if not already there
            If File.Exists(strFilename) Then
                intMsg = MsgBox("File already exists. Do you wish to continue?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                If intMsg = MsgBoxResult.Yes Then
                    File.Delete(strFilename)
                    blnSuccess = PrintVPRecord(strText, strFilename)
                Else
                    blnSuccess = False
                End If
            Else
                blnSuccess = PrintVPRecord(strText, strFilename)
            End If
            If blnSuccess Then
                DisplayInformationMessage("File was Created.")
                ' After a successful write, the Cancel button is relabelled Close.
                cmdCancel.Text = "Close"
            Else
                DisplayInformationMessage("File was not Created.")
            End If
        End If

        ' The recordset is closed only if it is open, both when it was built and when it was not.
        If rstGrossNet.State <> ADODB.ObjectStateEnum.adStateClosed Then rstGrossNet.Close()

        BuildCompareGrossNetPay = True

        Exit Function

Err_Routine:
        If Err.Source = My.Application.Info.AssemblyName Then Err.Source = "frmPaySpreadsheet.BuildCompareGrossNetPay"
        ' The error is raised again through the VisualBasic Err object with the source possibly
        ' renamed above.
        VB.Err.Raise(Err.Number, Err.Source, Err.Description)

        Exit Function
    End Function
#End Region


End Class
