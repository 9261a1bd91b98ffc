' Sets up a report's selection screen and reacts to pay-frequency changes on it. Initialise stores
' the report's selection code in gObjReportValues. It then fills the organisation, group-by,
' font-size, tax-year and NI-code combos through PopulateForm, and sets the Populated flag once
' all steps succeed. The pay-frequency handler refills the start and end period combos. It also
' adjusts dependent controls by substrings of that selection code and by report id.
' PrepareReportValues walks the same comma-separated code to copy chosen values into the report.
' Each routine relabels the error source under its own name and re-raises, so callers receive the
' failure.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Reporting.WinForms
Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms
Imports VELRERIX

Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CheckedChanged also fires for the option being unchecked, so the work runs only for the one
    ''' that has become checked.
    ''' </summary>
    Private Sub optPayFrequency_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPayFrequency.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = optPayFrequency.GetIndex(eventSender)
                Dim _strPeriod As String
                On Error GoTo Err_Renamed

                ' If Index falls outside 1–4, no case matches and _strPeriod stays empty. That
                ' empty text is what PopulatePayWmCombosByPayFreq then receives below.
                _strPeriod = ""

                Select Case Index

                    Case 1
                        'Weekly?
                        Call PopulateStartEndPeriods(1, 53, cboStart, cboEnd)
                        mstrPayFrequency = modEnums.qgPayFrequency.qgWeekly
                        _strPeriod = "Weekly"
                    Case 2
                        '2-Weekly?
                        Call PopulateStartEndPeriods(1, 54, cboStart, cboEnd)
                        mstrPayFrequency = modEnums.qgPayFrequency.qgTwoWeekly
                        _strPeriod = "2-weekly"
                    Case 3
                        '4-Weekly?
                        Call PopulateStartEndPeriods(1, 56, cboStart, cboEnd)
                        mstrPayFrequency = modEnums.qgPayFrequency.qgFourWeekly
                        _strPeriod = "4-weekly"
                    Case 4
                        'Monthly?
                        Call PopulateStartEndPeriods(1, 12, cboStart, cboEnd)
                        mstrPayFrequency = modEnums.qgPayFrequency.qgMonthly
                        _strPeriod = "Monthly"

                End Select

                ' A "137" anywhere in the selection code overrides the option just chosen and
                ' forces monthly periods. InStr matches substrings, so a longer code containing
                ' those digits also triggers this. The pay-week combos can be filled a second time
                ' by the next check.
                If InStr(gObjReportValues.SelectionCode, "137") > 0 Then
                    Call PopulateStartEndPeriods(1, 12, cboStart, cboEnd)
                    mstrPayFrequency = modEnums.qgPayFrequency.qgMonthly
                    _strPeriod = "Monthly"

                    PopulatePayWmCombosByPayFreq(_strPeriod)
                End If


                ' A substring test, so "04" also matches inside a code such as "104". For example,
                ' selection code "03,04" gives InStr = 4 for "04", and the pay-week combos are
                ' filled for the current period.
                If InStr(gObjReportValues.SelectionCode, "04") > 0 Or InStr(gObjReportValues.SelectionCode, "57") > 0 Or InStr(gObjReportValues.SelectionCode, "164") > 0 Or InStr(gObjReportValues.SelectionCode, "165") > 0 Or InStr(gObjReportValues.SelectionCode, "59") > 0 Then
                    Call PopulatePayWmCombosByPayFreq(_strPeriod)
                End If

                ' Report 72 only: a longer pay frequency disables the shorter average-hours
                ' options. Weekly enables all four, 2-weekly disables option 0, and 4-weekly
                ' disables 0 and 1. If a now-disabled option was checked, the check moves to the
                ' first enabled one. Monthly (Index 4) leaves the options as they were.
                If gObjReportValues.ReportId = 72 Then
                    Select Case Index
                        Case 1
                            optAverageHours(3).Enabled = True
                            optAverageHours(0).Enabled = True
                            optAverageHours(1).Enabled = True

                            optAverageHours(2).Enabled = True

                        Case 2
                            optAverageHours(3).Enabled = True
                            optAverageHours(0).Enabled = False
                            optAverageHours(1).Enabled = True

                            optAverageHours(2).Enabled = True
                            If optAverageHours(0).Checked Then
                                optAverageHours(1).Checked = True
                            End If
                        Case 3
                            optAverageHours(3).Enabled = True
                            optAverageHours(0).Enabled = False
                            optAverageHours(1).Enabled = False

                            optAverageHours(2).Enabled = True
                            If optAverageHours(0).Checked Or optAverageHours(1).Checked Then
                                optAverageHours(2).Checked = True
                            End If
                    End Select
                End If
                ' For these reports, both period combos are reset to their first entry after every
                ' frequency change.
                If gObjReportValues.ReportId = 182 Or gObjReportValues.ReportId = 183 Or gObjReportValues.ReportId = 191 Or gObjReportValues.ReportId = 216 Then
                    Me.cboStart.SelectedIndex = 0
                    Me.cboEnd.SelectedIndex = 0
                End If

            Exit Sub

' Unlike most handlers here, this one relabels only when Source equals the assembly name. Raise
' then passes the error on to whatever raised the event.
Err_Renamed:

            With Err
                If .Source = My.Application.Info.AssemblyName Then
                    .Source = "frmSelection.optPayFrequency_Click"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With

        End If
    End Sub

    Private Function Initialise() As Boolean
        On Error GoTo PROC_ERR

        ' Populated stays False while the combos are filled and becomes True only after every step
        ' succeeds. After an error the flag remains False, and the caller gets the re-raised error
        ' rather than a False result.
        Populated = False

        Call DisplayFormIcon(Me, HelpProvider1)

        ' The selection code is stored before any combo is filled, so later steps that read
        ' gObjReportValues.SelectionCode see this report's code.
        gObjReportValues.SelectionCode = BuildReportSelectionCode()

        Call PopulateForm()

        Call ResizeForm()

        Call HideControls()

        Call PDFProWarning()

        Populated = True

        Initialise = True

        Exit Function

PROC_ERR:
        With Err
            ' Only a Source of "EVLALIO", in any case, is renamed. Any other Source passes through
            ' unchanged.
            If UCase(.Source) = "EVLALIO" Then
                .Source = "frmSelection.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Private Sub PopulateForm()
        On Error GoTo PROC_ERR


        '''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'NOTE: Some combos are populated in TBLSelections
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Me.Text = "Selection Criteria for " & gObjReportValues.ReportName

        ' Each organisation level fills a From and a To combo from the same company key, so both
        ' ends of a range offer the same choices.
        Call PopulateFixedValueCombos()

        'Organisation Levels
        Call PopulateCompanyLinkedCombos(qgDivision - 1, gobjGlobalData.CurrentCompany.PKCompany, cboDivFrom)
        Call PopulateCompanyLinkedCombos(qgDivision - 1, gobjGlobalData.CurrentCompany.PKCompany, cboDivTo)

        Call PopulateCompanyLinkedCombos(qgDepartment - 1, gobjGlobalData.CurrentCompany.PKCompany, cboDeptFrom)
        Call PopulateCompanyLinkedCombos(qgDepartment - 1, gobjGlobalData.CurrentCompany.PKCompany, cboDeptTo)

        Call PopulateCompanyLinkedCombos(qgLocation - 1, gobjGlobalData.CurrentCompany.PKCompany, cboLocFrom)
        Call PopulateCompanyLinkedCombos(qgLocation - 1, gobjGlobalData.CurrentCompany.PKCompany, cboLocTo)

        ' Report 142 only: NI code letters come from the LUNICode lookup. The combo is cleared and
        ' refilled only when the lookup succeeds, so a failed lookup leaves any existing items in
        ' place.
        If gObjReportValues.ReportId = 142 Then
            Dim blnItemToAdd As Boolean

            Dim colLUNICodes As New clsLUNICodes()
            Dim objLUNICode As clsLUNICode
            If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUNICode", _
                clsQTACBL.TorteTecFieldSelectionEnum.GoldFieldSelect_Standard, _
                colLUNICodes, False, False) Then
                cboNiCodeLetter.Items.Clear()
                For Each objLUNICode In colLUNICodes.CollectionObj

                    ' This one entry is skipped by exact text match, so any other wording of it
                    ' would still be added.
                    If objLUNICode.NICode = "c - (COSR) C/out Employer Only Rate" Then Continue For

                    ' With Option Strict Off, the string "2003" is converted for a numeric
                    ' comparison. For example, TaxYearStart "2002" gives 2002 < 2003, so codes
                    ' beginning J or L are left out; "2003" keeps them.
                    If Val(gobjGlobalData.TaxYearStart) < "2003" And (LeftString(objLUNICode.NICode, 1) = "J" Or LeftString(objLUNICode.NICode, 1) = "L") Then
                        blnItemToAdd = False
                    Else
                        blnItemToAdd = True
                    End If

                    'For Years up to 03-04 - Exclude reduced contributions rate (i.e. J and L code)
                    If blnItemToAdd Then Me.cboNiCodeLetter.Items.Add(New DataItem(objLUNICode.PKLUNICode, objLUNICode.NICode))
                Next
            End If
        End If

        'set the index value in here
        If gObjReportValues.GlobalReport Or gObjReportValues.FBIReport Then
            ' ControlIndex is 1 for global or FBI reports and 0 otherwise. It is set before
            ' EnableControls and SetDefaultValues, which run only after every combo is filled.
            Me.ControlIndex = 1
        Else
            Me.ControlIndex = 0
        End If

        Call EnableControls()

        Call SetDefaultValues()

        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "EVLALIO" Then
                .Source = "frmSelection.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' All three group-by levels get the same four entries before their defaults are applied. Both
    ''' tax-year combos are filled by the same query.
    ''' </summary>
    Private Sub PopulateFixedValueCombos()
        On Error GoTo PROC_ERR

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'NOTE: Some combos are populated in TBLSelections
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''

        'Groupby 1
        Call PopulateGroupbyCbo(cboGroupbylvl1)

        'Groupby 2
        Call PopulateGroupbyCbo(Me.cboGroupbylvl2)

        'Groupby 3
        Call PopulateGroupbyCbo(Me.cboGroupbylvl3)

        'Default group by values
        Call PopulateGroupbyCboDfltVal()

        'FontSize list
        Call PopulateFontsize(cboFontSize)

        'Tax Year
        Call PopulateComboTaxYear(cboTaxYear)

        'Tax Year global
        Call PopulateComboTaxYear(cboTaxYearGlobal)

        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "EVLALIO" Then
                .Source = "frmSelection.PopulateFixedValueCombos"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Lists tax years from '2012' up to, but not including, the first four characters of the
    ''' current tax year, newest first. For example, TaxYear "2015/16" gives the bound "2015" and
    ''' the rows 2014, 2013 and 2012. Any quote in that text is doubled before being placed in the
    ''' SQL.
    ''' </summary>
    Private Sub PopulateComboTaxYear(ByRef rcboTaxYear As System.Windows.Forms.ComboBox)
        On Error GoTo PROC_ERR

        Dim objCursor As Cursor
        Dim strSQL As String = ""
        Dim objRs As ADODB.Recordset

        ' The current cursor is saved so it can be restored after the wait cursor.
        objCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        objRs = New ADODB.Recordset

        strSQL = "select * " & _
            "from tbllutaxyear " & _
            "where strTaxYear < '" & Replace(gobjGlobalData.TaxYear.Substring(0, 4), "'", "''") & "' " & _
            "and strTaxYear >= '2012' " & _
            "order by strtaxyear desc"

        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, objRs, ADODB.LockTypeEnum.adLockReadOnly) Then

            With rcboTaxYear
                .Items.Clear()
                If objRs.BOF And objRs.EOF Then
                    'No records in the recordset
                Else
                    objRs.MoveFirst()
                    Do While Not objRs.EOF
                        ' Each item keeps the tax-year key with its display text, so the selected
                        ' key can be read later without another lookup.
                        .Items.Add(New DataItem(objRs.Fields("lngPKLUTaxYear").Value, objRs.Fields("strTaxYear").Value))
                        objRs.MoveNext()
                    Loop
                End If

                If cboTaxYear.Items.Count > 0 Then .SelectedIndex = 0

            End With
        End If

        ' The recordset is closed whether or not the lookup succeeded.
        If objRs.State = ADODB.ObjectStateEnum.adStateOpen Then objRs.Close()

        Cursor.Current = objCursor

        Exit Sub

PROC_ERR:
        If Not objRs Is Nothing Then
            If objRs.State = ADODB.ObjectStateEnum.adStateOpen Then objRs.Close()
        End If
        With Err
            If UCase(.Source) = "EVLALIO" Then
                .Source = "frmSelection.PopulateComboTaxYear"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Adds sizes without clearing the list, so each call appends. Report 64 gets only 8, report 49
    ''' gets 6 and 9, and every other report gets 6 and 10.
    ''' </summary>
    Private Sub PopulateFontsize(ByRef cboToPopulate As System.Windows.Forms.ComboBox)
        On Error GoTo PROC_ERR

        If gObjReportValues.ReportId = 64 Then
            cboToPopulate.Items.Add(CStr(8))
        Else
            If gObjReportValues.ReportId = 49 Then
                'Add option of 6pt
                cboToPopulate.Items.Add(CStr(6))
                cboToPopulate.Items.Add(CStr(9))
            Else
                cboToPopulate.Items.Add(CStr(6))
                cboToPopulate.Items.Add(CStr(10))
            End If
        End If

        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "EVLALIO" Then
                .Source = "frmSelection.PopulateFontsize"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Items are appended without clearing, in the order Company, Department, Division and
    ''' Location.
    ''' </summary>
    Private Sub PopulateGroupbyCbo(ByRef cboToPopulate As System.Windows.Forms.ComboBox)
        On Error GoTo PROC_ERR

        cboToPopulate.Items.Add("Company")
        cboToPopulate.Items.Add("Department")
        cboToPopulate.Items.Add("Division")
        cboToPopulate.Items.Add("Location")

        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "EVLALIO" Then
                .Source = "frmSelection.PopulateGroupbyCbo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Order 1–3 selects which group-by combo receives the text; any other order is ignored.
    ''' Setting Text selects a matching item when the text matches one of the four entries.
    ''' </summary>
    Private Sub SetDefaultGroupByValue(ByRef sGroupByType As String, ByRef lngGroupbyOrder As Integer)
        On Error GoTo PROC_ERR

        Select Case lngGroupbyOrder
            Case 1
                cboGroupbylvl1.Text = sGroupByType
            Case 2
                cboGroupbylvl2.Text = sGroupByType
            Case 3
                cboGroupbylvl3.Text = sGroupByType
        End Select

        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "EVLALIO" Then
                .Source = "frmSelection.SetDefaultGroupByValue"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Each comma-separated pair in the selection code is passed to PopRptValByCode. The loop ends
    ''' only when sSelString is empty, so GetNextStr must remove each piece it returns.
    ''' </summary>
    Private Function PrepareReportValues(Optional ByVal vblnNoExport As Boolean = False) As Boolean
        On Error GoTo PROC_ERR

        Dim sSelString As String
        Dim sSelPair As String

        'selection values only for fixed value combo boxes

        sSelString = gObjReportValues.SelectionCode
        Do While Len(sSelString) <> 0
            sSelPair = GetNextStr(sSelString, ",")
            Call PopRptValByCode(sSelPair)
        Loop

        'need payweekmonth number for start and end period selection - group of controls
        If gObjReportValues.ReportId = 186 Or gObjReportValues.ReportId = 82 Or gObjReportValues.ReportId = 129 Then
            Call PopRptValByCode("03")
            Call PopRptValByCode("04")
        End If

        PrepareReportValues = True

        Exit Function

PROC_ERR:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmSelection.PrepareReportValues"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
