' Exports a CSV file that counts pay records for each selected company, for each chosen pay
' frequency and period, within a chosen section. On load, Initialise fills the section combo, the
' start and end period combos for each frequency and the company list for the current section. It
' then sets Populated, so later section changes reload the company list. The frequency checkboxes
' and the selection buttons keep the period combos and the Create button in step with the user's
' choices. On Create, PayslipCountExport walks the selected companies and calls
' ReturnNumberOfEmployees once per company and period; it builds a heading row while handling the
' first selected company, then a row with a total for each company, and writes the text to the
' datafiles folder. Errors are tagged with the form and method name and re-raised, except in Load,
' where they are shown to the user.
Imports Microsoft.Office.Interop
Imports System
Imports System.IO

Imports VELRERIX
Imports ADODB
Imports BRASAVEL
Imports DORVAVO

''' <summary>
''' Form that holds the section, company and period choices; the shared objects gobjGlobalData,
''' gobjVELRERIX and gObjReportValues supply the current user, company, settings and data access.
''' </summary>
Public Class frmPayslipCountExport

    Private Const mstr_MODULE_NAME As String = "frmPayslipCountExport"
    ''' <summary>
    ''' Backing field for FileNameSuffix; it is only read and written through that property.
    ''' </summary>
    Private mstrFileNameSuffix As String

#Region "Properties"

    Public Property FileNameSuffix() As String
        Get
            Return mstrFileNameSuffix
        End Get
        Set(ByVal Value As String)
            mstrFileNameSuffix = Value
        End Set
    End Property

    ''' <summary>
    ''' Set False at the start of Initialise and True at its end; cboSection_SelectedIndexChanged
    ''' checks it, so selection changes made while the form is still loading do not switch the
    ''' current section or rebuild the company list.
    ''' </summary>
    Private mblnPopulated As Boolean

    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    ''' <summary>
    ''' Loop variable in PopulateCompanyList; afterwards it holds the current company when that
    ''' company is in mcolCompanys, otherwise whatever the loop left in it.
    ''' </summary>
    Private mobjCompany As VELRERIX.clsCompany
    ''' <summary>
    ''' Companies the user may view, rebuilt by each PopulateCompanyList call; that method reads it
    ''' by a position counted from 1.
    ''' </summary>
    Private mcolCompanys As clsCompanys

#End Region

#Region "Form Handing Code"

    ''' <summary>
    ''' Errors raised anywhere under Initialise arrive here; the source is relabelled only if it
    ''' still names the project, so a source already set deeper keeps its method name, and the error
    ''' is then shown to the user instead of being raised again.
    ''' </summary>
    Private Sub frmPayslipCountExport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        Initialise()

        Exit Sub

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayslipCountExport.frmPayslipCountExport_Load"
            DisplayErrorMessage(Err)
        End With
    End Sub


    Private Function Initialise() As Boolean
        ' **************************************************************
        ' Purpose       Handles any initialisation issues when the form
        '               loads.
        '
        '
        ' Called by:    Form_Load
        '
        ' Inputs        Nothing
        '
        ' Returns:      Nothing
        ' **************************************************************
        On Error GoTo ErrLabel

        ' Cleared first, so the SelectedIndex changes fired while the section combo is filled skip
        ' the reload in cboSection_SelectedIndexChanged.
        Populated = False
        ' Default Values

        gobjGlobalData.FilePath = ""

        ' Order matters: PopulateCompanyList reads the selected item of cboSection, so the section
        ' combo must be filled and selected before it.
        PopulateSections(gobjGlobalData.CurrentUser.FKCurrentSection)
        EnableControls()
        DisplayFormIcon(Me) 'Display the icon in the formheader
        InitPayFrequency()
        SetDefaultValues()
        PopulateCompanyList()
        ' From here on, a section change makes that section current and reloads the company list.
        Populated = True


        Exit Function

ErrLabel:
        With Err
            ' Same pattern as the other helpers: a source still naming the project is relabelled
            ' with this form and method, then re-raised so the Load handler reports it.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayslipCountExport.Initialise"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Loads all sections, sorted ascending on strSection, into cboSection as DataItem pairs of ID
    ''' text and name. It then selects the section whose ID equals vlngCurrentSection, or the first
    ''' entry when none matches, and returns True once the combo is filled.
    ''' </summary>
    Private Function PopulateSections(ByRef vlngCurrentSection As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim intCounter As Integer
        Dim objSections As clsSections
        Dim objSection As New VELRERIX.clsSection
        Dim colUseFields As Collection
        Dim colCriteriaFields As Collection
        Dim objItem As DataItem
        Dim mblnOK As Boolean

        Dim objCursor As System.Windows.Forms.Cursor
        objCursor = System.Windows.Forms.Cursor.Current
        ' Wait cursor for the duration of the query; the previous cursor is put back before
        ' returning.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        objSections = New clsSections
        colUseFields = New Collection
        colUseFields.Add("strSection", , , )

        PopulateSections = False
        ' Fills objSections with Section entities; strSection is the only use field requested.
        mblnOK = gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.CriteriaAndUseFields, objSections, colUseFields, clsQTACBL.TorteTecSortOrderEnum.Ascending)
        PopulateSections = mblnOK

        With Me.cboSection
            .Items.Clear()
            If objSections.Count > 0 Then
                For Each objSection In objSections.CollectionObj
                    .Items.Add(New DataItem(CStr(objSection.PKSection), objSection.Section))
                Next
            End If
            ' The first entry is selected before the search, so the combo keeps a selection when
            ' no ID matches; each SelectedIndex change fires cboSection_SelectedIndexChanged.
            cboSection.SelectedIndex = 0

            ' set the selected item
            For intCounter = 0 To cboSection.Items.Count - 1
                objItem = CType(cboSection.Items.Item(intCounter), DataItem)
                ' IDs are held as text in DataItem, so they are converted back to a number to
                ' compare; for example, current section 5 matches the item whose ID is "5".
                If CDbl(objItem.ID) = vlngCurrentSection Then
                    cboSection.SelectedIndex = intCounter
                    Exit For
                End If
            Next intCounter

        End With

        System.Windows.Forms.Cursor.Current = objCursor

        Return True

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayslipCountExport.PopulateSections"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    ''' <summary>
    ''' Rebuilds lstCompany from the companies the user can view, lists only companies that are not
    ''' closed, and preselects the current company when it is listed.
    ''' </summary>
    Private Sub PopulateCompanyList()
        On Error GoTo ErrLabel

        Dim intCompanyCounter As Integer
        Dim lngIndex As Integer
        Dim intListIndex As Integer
        Dim objItem As DataItem
        Dim mblnOK As Boolean
        ' ****************************************************************
        Dim objCursor As System.Windows.Forms.Cursor
        objCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        mcolCompanys = New clsCompanys
        Dim blnOldBureau As Boolean
        Dim blnOldSpecialist As Boolean

        blnOldBureau = gobjGlobalData.Bureau
        blnOldSpecialist = gobjGlobalData.Specialist

        ' When the report selection code contains "70" and the chosen section's ID is -99, the
        ' Bureau and Specialist flags are switched off for just the ReturnCompaniesUserCanView
        ' call.
        If (gobjGlobalData.Bureau Or gobjGlobalData.Specialist) And InStr(gObjReportValues.SelectionCode, "70") > 0 Then
            objItem = CType(cboSection.Items.Item(cboSection.SelectedIndex), DataItem)
            If CDbl(objItem.ID) = -99 Then
                gobjGlobalData.Bureau = False
                gobjGlobalData.Specialist = False
            End If
        End If

        mblnOK = ReturnCompaniesUserCanView(mcolCompanys)

        ' The saved flags are restored straight after the lookup, so the override affects only
        ' that call.
        gobjGlobalData.Bureau = blnOldBureau
        gobjGlobalData.Specialist = blnOldSpecialist

        With Me.lstCompany
            .Items.Clear()
            For Each mobjCompany In mcolCompanys.CollectionObj
                If mobjCompany.Closed = False Then
                    ' The client number is put before the name when the client-code setting or the
                    ' company-reference-in-combo setting is on and the company has a client
                    ' number.
                    If (gobjGlobalData.CompanyClientCode Or gobjGlobalData.CurrentConfiguration.CompRefInCompCbo) And Len(mobjCompany.ClientNumber) > 0 Then
                        .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.ClientNumber & " " & mobjCompany.CompanyName))
                    Else
                        .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.CompanyName))
                    End If
                End If
                ' lngIndex is the 1-based position in mcolCompanys, closed companies included;
                ' intListIndex is the 1-based position in the list box, set only when the company
                ' is open. Example: A open, B closed, C open and current gives lngIndex 3 and
                ' intListIndex 2, so list index 1 is selected below.
                If mobjCompany.PKCompany = gobjGlobalData.CurrentCompany.PKCompany Then
                    lngIndex = intCompanyCounter + 1
                    If mobjCompany.Closed = False Then intListIndex = .Items.Count
                End If
                intCompanyCounter = intCompanyCounter + 1
            Next

            If .Items.Count > 0 Then
                ' intListIndex 0 means the current company is not listed (absent or closed), so
                ' the first entry is selected instead.
                If intListIndex = -1 Or intListIndex = 0 Then
                    ' get the selected itm in the combo
                    .SelectedIndex = 0
                Else
                    If .Items.Count = 1 Then
                        .SelectedIndex = 0
                    Else
                        .SelectedIndex = intListIndex - 1
                    End If
                End If
            End If
        End With
        ' fill the company item if >0 and an entry is selected
        If mcolCompanys.Count > 0 And lngIndex > 0 Then
            mobjCompany = mcolCompanys.Item(lngIndex)
        End If

        System.Windows.Forms.Cursor.Current = objCursor
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayslipCountExport.PopulateCompanyList"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub
    ''' <summary>
    ''' Enables each frequency's start and end combos only while its checkbox is ticked, and enables
    ''' Create when at least one frequency is ticked. Annual has a single start combo that holds
    ''' only 12.
    ''' </summary>
    Private Function EnableControls() As Boolean
        On Error GoTo ErrLabel

        Dim blnOptionSelected As Boolean

        blnOptionSelected = False
        If Me.chkWeekly.Checked = True Then
            cboStartWeekly.Enabled = True
            cboEndWeekly.Enabled = True
            blnOptionSelected = True
        Else
            cboStartWeekly.Enabled = False
            cboEndWeekly.Enabled = False
        End If

        If Me.chk2Weekly.Checked = True Then
            cboStart2Weekly.Enabled = True
            cboEnd2Weekly.Enabled = True
            blnOptionSelected = True
        Else
            cboStart2Weekly.Enabled = False
            cboEnd2Weekly.Enabled = False
        End If

        If Me.chk4Weekly.Checked = True Then
            cboStart4Weekly.Enabled = True
            cboEnd4Weekly.Enabled = True
            blnOptionSelected = True
        Else
            cboStart4Weekly.Enabled = False
            cboEnd4Weekly.Enabled = False
        End If

        If Me.chkMonthly.Checked = True Then
            cboStartMonthly.Enabled = True
            cboEndMonthly.Enabled = True
            blnOptionSelected = True
        Else
            cboStartMonthly.Enabled = False
            cboEndMonthly.Enabled = False
        End If

        If Me.chkQuarterly.Checked = True Then
            cboStartQuarterly.Enabled = True
            cboEndQuarterly.Enabled = True
            blnOptionSelected = True
        Else
            cboStartQuarterly.Enabled = False
            cboEndQuarterly.Enabled = False
        End If

        If Me.chkBiAnnual.Checked = True Then
            cboStartBiAnnual.Enabled = True
            cboEndBiAnnual.Enabled = True
            blnOptionSelected = True
        Else
            cboStartBiAnnual.Enabled = False
            cboEndBiAnnual.Enabled = False
        End If

        If Me.chkAnnual.Checked = True Then
            cboStartAnnual.Enabled = True
            blnOptionSelected = True
        End If


        ' This sets the same button as the company selection buttons and EnableCompanyList, so
        ' whichever runs last decides whether Create is enabled.
        If blnOptionSelected = True Then
            cmdCreateFile.Enabled = True
        Else
            cmdCreateFile.Enabled = False
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayslipCountExport.EnableControls"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Private Function SetDefaultValues() As Boolean

        On Error GoTo ErrLabel

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayslipCountExport.SetDefaultValues"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills each frequency's start and end combos with its period numbers and selects the first
    ''' entry. The first argument to PopulateStartEndPeriods is both the first value and the step:
    ''' 2-weekly gets 2, 4, ..., 54 (27 entries), 4-weekly gets 4, 8, ..., 56 (14), quarterly gets
    ''' 3, 6, 9, 12 and bi-annual gets 6, 12. Weekly gets 1 to 53 and monthly 1 to 12.
    ''' </summary>
    Private Function InitPayFrequency() As Boolean
        On Error GoTo ErrLabel

        Dim lngStart As Integer
        Dim lngEnd As Integer
        Dim strFreq As String

        strFreq = "Weekly"
        lngStart = 1
        lngEnd = 53
        Call PopulateStartEndPeriods(CShort(lngStart), CShort(lngEnd), cboStartWeekly, cboEndWeekly)

        ' Both ends start at the first period, so leaving them unchanged exports a single period.
        cboStartWeekly.SelectedIndex = 0
        cboEndWeekly.SelectedIndex = 0

        strFreq = "2-weekly"
        lngStart = 2
        lngEnd = 54
        Call PopulateStartEndPeriods(CShort(lngStart), CShort(lngEnd), cboStart2Weekly, cboEnd2Weekly)
        cboStart2Weekly.SelectedIndex = 0
        cboEnd2Weekly.SelectedIndex = 0

        strFreq = "4-weekly"
        lngStart = 4
        lngEnd = 56
        Call PopulateStartEndPeriods(CShort(lngStart), CShort(lngEnd), cboStart4Weekly, cboEnd4Weekly)
        cboStart4Weekly.SelectedIndex = 0
        cboEnd4Weekly.SelectedIndex = 0

        strFreq = "Monthly"
        lngStart = 1
        lngEnd = 12
        Call PopulateStartEndPeriods(CShort(lngStart), CShort(lngEnd), cboStartMonthly, cboEndMonthly)
        cboStartMonthly.SelectedIndex = 0
        cboEndMonthly.SelectedIndex = 0

        strFreq = "Quarterly"
        lngStart = 3
        lngEnd = 12
        Call PopulateStartEndPeriods(CShort(lngStart), CShort(lngEnd), cboStartQuarterly, cboEndQuarterly)
        cboStartQuarterly.SelectedIndex = 0
        cboEndQuarterly.SelectedIndex = 0

        strFreq = "Bi-annual"
        lngStart = 6
        lngEnd = 12
        Call PopulateStartEndPeriods(CShort(lngStart), CShort(lngEnd), cboStartBiAnnual, cboEndBiAnnual)
        cboStartBiAnnual.SelectedIndex = 0
        cboEndBiAnnual.SelectedIndex = 0

        strFreq = "Annual"
        lngStart = 12
        lngEnd = 12
        ' Annual has only period 12, added directly because PopulateStartEndPeriods would also
        ' need an end combo.
        cboStartAnnual.Items.Add(12)
        cboStartAnnual.SelectedIndex = 0


        Return True

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayslipCountExport.InitPayFrequency"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Clears both combos and adds the same values to each, from iStep up to iTimePeriod in steps
    ''' of iStep; the return value is always an empty string.
    ''' </summary>
    Private Function PopulateStartEndPeriods(ByVal iStep As Short, ByVal iTimePeriod As Short, ByRef rcboStart As System.Windows.Forms.ComboBox, ByRef rcboEnd As System.Windows.Forms.ComboBox) As String

        On Error GoTo ErrLabel

        Dim intIndex As Short

        rcboStart.Items.Clear()
        rcboEnd.Items.Clear()

        For intIndex = iStep To iTimePeriod Step iStep
            ' Str puts a leading space before non-negative numbers; LTrim removes it, so the text
            ' reads like "4" and CLng can read it back when exporting.
            rcboStart.Items.Add(LTrim(Str(intIndex)))
            rcboEnd.Items.Add(LTrim(Str(intIndex)))
        Next

        Return ""


ErrLabel:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmPayslipCountExport.PopulateStartEndPeriods"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Builds a name from the selected section's text, " Payslip Count Export " and the current
    ''' date and time, returns it through rstrFileName and also stores it in
    ''' gobjGlobalData.FileName. PayslipCountExport builds its own path and does not call this.
    ''' </summary>
    Public Function ReturnFileName(ByRef rstrFileName As String) As Boolean


        Dim strDate As String
        Dim strStartNo As String

        strDate = ""
        strStartNo = ""

        On Error GoTo ErrLabel

        rstrFileName = Me.cboSection.Text & " Payslip Count Export " & Now

        gobjGlobalData.FileName = rstrFileName

        Exit Function

ErrLabel:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmPayslipCountExport.ReturnFileName"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
#End Region

    ''' <summary>
    ''' Each frequency checkbox re-runs EnableControls, so its combos and the Create button follow
    ''' the tick.
    ''' </summary>
    Private Sub chkWeekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWeekly.CheckedChanged
        EnableControls()
    End Sub

    Private Sub chk2Weekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2Weekly.CheckedChanged
        EnableControls()
    End Sub

    Private Sub chk4Weekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk4Weekly.CheckedChanged
        EnableControls()
    End Sub

    Private Sub chkMonthly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMonthly.CheckedChanged
        EnableControls()
    End Sub

    Private Sub chkQuarterly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkQuarterly.CheckedChanged
        EnableControls()
    End Sub

    Private Sub chkBiAnnual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBiAnnual.CheckedChanged
        EnableControls()
    End Sub

    Private Sub chkAnnual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAnnual.CheckedChanged
        Me.EnableControls()
    End Sub

    ''' <summary>
    ''' The Boolean result is dropped; PayslipCountExport reports success or failure to the user
    ''' itself.
    ''' </summary>
    Private Sub cmdCreateFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateFile.Click

        PayslipCountExport()
    End Sub


    ''' <summary>
    ''' Builds the CSV text for every selected company and writes it with PrintVPRecord. It returns
    ''' that call's result, or False when no company is selected and nothing is written. The
    ''' progress bar advances once per list item, selected or not.
    ''' </summary>
    Public Function PayslipCountExport() As Boolean

        On Error GoTo ErrLabel

        Dim strFileName As String
        Dim strPath As String
        Dim mstrHeadingLine As String
        Dim strLine As String
        Dim mintLineCount As Integer
        Dim intFileNumber As Integer
        Dim mblnOpenOK As Boolean
        Dim strBackgroundColour As String
        Dim lngCounter As Long
        Dim lngSelected As Long


        Dim lngNoEmployees As Long

        Dim lngPayPeriod As Long
        Dim lngGrandTotal As Long

        Dim lngStartW As Long
        Dim lngEndW As Long


        Dim objItem As DataItem
        Dim lngAllPaySectionsOption As Long

        Dim lngPaySection As Long


        Dim strFilter As String
        Dim sngValue As Single

        mstrHeadingLine = ""
        strLine = ""
        strFileName = ""
        prgPay.Maximum = Me.lstCompany.Items.Count

        ' The heading row starts with the company column; period columns and Total are added while
        ' the first selected company is processed.
        mstrHeadingLine = "Company" & ","

        Dim objCompanys As clsCompanys
        objCompanys = New clsCompanys

        Dim mblnOK As Boolean

        prgPay.Maximum = Me.lstCompany.Items.Count + 1

        Dim mintCounter As Integer
        ' mblnOK marks that the heading row is complete. It turns True after the first selected
        ' company, so later companies only add data, and every row uses the same ticked
        ' frequencies and period ranges.
        mblnOK = False

        ' The form is disabled while the loop runs and re-enabled after it or in the error
        ' handler, so choices cannot change during the export.
        Me.Enabled = False
        For lngCounter = 0 To lstCompany.Items.Count - 1

            If lstCompany.GetSelected(CInt(lngCounter)) = True Then

                ' Each row starts with the list entry's text, as given by its ToString, followed
                ' by a comma.
                strLine &= lstCompany.Items(CInt(lngCounter)).ToString() & ","
                objItem = CType(lstCompany.Items(CInt(lngCounter)), DataItem)

                If Me.chkWeekly.Checked = True Then
                    ' Weekly
                    Dim wStartW As Long = CLng(Me.cboStartWeekly.Text)
                    Dim wEndW As Long = CLng(Me.cboEndWeekly.Text)
                    ' The loop is inclusive; an end period before the start adds no columns.
                    ' Example: start 3 and end 5 give the columns W3, W4 and W5.
                    For lngPayPeriod = wStartW To wEndW

                        ' One query runs per company and period; rlngNoEmployees changes only when
                        ' the query returns a row.
                        ReturnNumberOfEmployees("Weekly", lngPayPeriod, CLng(objItem.ID), lngNoEmployees)
                        strLine &= lngNoEmployees & ","
                        lngGrandTotal = lngGrandTotal + lngNoEmployees

                        If mblnOK = False Then
                            mstrHeadingLine &= "W" & lngPayPeriod & ","
                        End If

                    Next lngPayPeriod
                End If

                If Me.chk2Weekly.Checked = True Then
                    ' 2 Weekly
                    Dim wStartW As Long = CLng(Me.cboStart2Weekly.Text)
                    Dim wEndW As Long = CLng(Me.cboEnd2Weekly.Text)
                    ' Step 2 keeps to the even values the combos offer; for example, 2 to 8 gives
                    ' T2, T4, T6 and T8. Each frequency has its own heading letter.
                    For lngPayPeriod = CLng(wStartW) To wEndW Step 2

                        ReturnNumberOfEmployees("2-weekly", lngPayPeriod, CLng(objItem.ID), lngNoEmployees)
                        strLine &= lngNoEmployees & ","
                        lngGrandTotal = lngGrandTotal + lngNoEmployees

                        If mblnOK = False Then
                            mstrHeadingLine &= "T" & lngPayPeriod & ","
                        End If

                    Next lngPayPeriod
                End If

                If Me.chk4Weekly.Checked = True Then
                    ' 4 Weekly
                    Dim wStartW As Long = CLng(Me.cboStart4Weekly.Text)
                    Dim wEndW As Long = CLng(Me.cboEnd4Weekly.Text)
                    ' Step 4 matches the 4, 8, ... periods listed; for example, 4 to 12 gives F4,
                    ' F8 and F12.
                    For lngPayPeriod = CLng(wStartW) To wEndW Step 4

                        ReturnNumberOfEmployees("4-weekly", lngPayPeriod, CLng(objItem.ID), lngNoEmployees)
                        strLine &= lngNoEmployees & ","
                        lngGrandTotal = lngGrandTotal + lngNoEmployees

                        If mblnOK = False Then
                            mstrHeadingLine &= "F" & lngPayPeriod & ","
                        End If

                    Next lngPayPeriod
                End If
                If Me.chkMonthly.Checked = True Then
                    ' Monthly
                    Dim wStartW As Long = CLng(Me.cboStartMonthly.Text)
                    Dim wEndW As Long = CLng(Me.cboEndMonthly.Text)
                    For lngPayPeriod = CLng(wStartW) To wEndW

                        ReturnNumberOfEmployees("Monthly", lngPayPeriod, CLng(objItem.ID), lngNoEmployees)
                        strLine &= lngNoEmployees & ","
                        lngGrandTotal = lngGrandTotal + lngNoEmployees

                        If mblnOK = False Then
                            mstrHeadingLine &= "M" & lngPayPeriod & ","
                        End If

                    Next lngPayPeriod
                End If
                If Me.chkQuarterly.Checked = True Then
                    ' Quarterly
                    Dim wStartW As Long = CLng(Me.cboStartQuarterly.Text)
                    Dim wEndW As Long = CLng(Me.cboEndQuarterly.Text)
                    ' Step 3 walks the quarter ends; for example, 3 to 9 gives Q3, Q6 and Q9.
                    For lngPayPeriod = CLng(wStartW) To wEndW Step 3

                        ReturnNumberOfEmployees("Quarterly", lngPayPeriod, CLng(objItem.ID), lngNoEmployees)
                        strLine &= lngNoEmployees & ","
                        lngGrandTotal = lngGrandTotal + lngNoEmployees

                        If mblnOK = False Then
                            mstrHeadingLine &= "Q" & lngPayPeriod & ","
                        End If

                    Next lngPayPeriod
                End If

                If Me.chkBiAnnual.Checked = True Then
                    ' Bi Annual
                    Dim wStartW As Long = CLng(Me.cboStartBiAnnual.Text)
                    Dim wEndW As Long = CLng(Me.cboEndBiAnnual.Text)
                    For lngPayPeriod = CLng(wStartW) To wEndW Step 6

                        ' The bi-annual option queries the frequency name "Half-Yearly", which
                        ' differs from its combo label.
                        ReturnNumberOfEmployees("Half-Yearly", lngPayPeriod, CLng(objItem.ID), lngNoEmployees)
                        strLine &= lngNoEmployees & ","
                        lngGrandTotal = lngGrandTotal + lngNoEmployees

                        If mblnOK = False Then
                            mstrHeadingLine &= "H" & lngPayPeriod & ","
                        End If

                    Next lngPayPeriod
                End If
                If Me.chkAnnual.Checked = True Then


                    ' Annual always uses period 12 and adds one A12 column.
                    ReturnNumberOfEmployees("Annual", 12, CLng(objItem.ID), lngNoEmployees)
                    strLine &= lngNoEmployees & ","
                    lngGrandTotal = lngGrandTotal + lngNoEmployees

                    If mblnOK = False Then
                        mstrHeadingLine &= "A" & 12 & ","
                    End If

                End If


                ' Closes the heading row with Total while the first selected company is processed;
                ' by this point strLine already holds at least the company name.
                If mblnOK = False And strLine.Length > 0 Then
                    mstrHeadingLine &= "Total" & vbNewLine
                End If
                ' Once the heading has a Total column, every row ends with its grand total.
                ' Example: W1 to W3 counts of 5, 4 and 6 plus an A12 count of 20 give the heading
                ' Company,W1,W2,W3,A12,Total and the row name,5,4,6,20,35.
                If mstrHeadingLine.Contains("Total") Then
                    strLine &= lngGrandTotal
                End If
                ' Reset for each company, so a row's total covers only its own counts.
                lngGrandTotal = 0
                strLine &= vbNewLine


                mblnOK = True


            End If
            ' Lets the form repaint and the progress bar update while the queries run on the UI
            ' thread.
            Application.DoEvents()
            mintCounter = mintCounter + 1
            prgPay.Value = mintCounter
        Next lngCounter
        Me.Enabled = True

        If strLine.Length > 0 Then
            Dim strtitle As String
            strtitle = mstrHeadingLine & strLine
            ' The file goes in the datafiles folder under the application directory, named from
            ' the section text, the date as ddMMyyyy and the time as HHmmss, so exports made in
            ' different seconds get separate files.
            PayslipCountExport = PrintVPRecord(strtitle, My.Application.Info.DirectoryPath & "\datafiles\" & cboSection.Text & " Payslip Count Export " & Format(Now, "ddMMyyyy") & " at " & Format(Now, "HHmmss") & ".csv")

        End If

        If PayslipCountExport Then
            DisplayInformationMessage("Payslip Count Export File was Created.")
            ' After a successful export, the cancel button is relabelled Close.
            cmdCancel.Text = "Close"
        Else
            DisplayInformationMessage("Payslip Count Export File was not Created.")
        End If

        Exit Function

ErrLabel:
        Me.Enabled = True
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmPayslipCountExport.PayslipCountExport"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    ''' <summary>
    ''' Counts pay records, not distinct employees, for one company, one tax week or month number
    ''' and one pay frequency name, leaving out records whose pay status is 4, and returns the count
    ''' through rlngNoEmployees. If the select fails or returns no row, rlngNoEmployees keeps the
    ''' value passed in.
    ''' </summary>
    Public Function ReturnNumberOfEmployees(ByVal vstrPayFrequency As String, ByVal vlngPayPeriod As Long, ByVal vlngPKCompany As Long, ByRef rlngNoEmployees As Long) As Boolean

        On Error GoTo ErrLabel

        Dim rstPMExport As Recordset
        Dim strSQL As String
        strSQL = ""


        ' Single quotes in the frequency text are doubled so they cannot end the string literal;
        ' the numeric arguments are added as numbers. The frequency must match strPayFrequency
        ' exactly, for example "2-weekly".
        strSQL = "SELECT     Count( tblPay.lngPKPay) as lngCount  FROM         tblEmployee INNER JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee INNER JOIN tblLUPayFrequency ON tblPay.lngFKLUPayFrequency = tblLUPayFrequency.lngPKLUPayFrequency where tblPay.lngpaystatus <>4 and tblPay.lngTaxWM =" & vlngPayPeriod & " and lngFKCompany = " & vlngPKCompany & " and strPayFrequency = '" & Replace(vstrPayFrequency, "'", "''") & "'"

        rstPMExport = New Recordset

        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rstPMExport, 1) Then
            ' BOF and EOF both True means an empty recordset; otherwise the first row holds the
            ' count.
            If rstPMExport.BOF = True And rstPMExport.EOF = True Then
            Else
                rstPMExport.MoveFirst()
                rlngNoEmployees = rstPMExport.Fields("lngCount").Value
            End If
        End If


        Exit Function

ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmPayslipCountExport.PayslipCountExport"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Shows the chosen section's description and, once the form is populated, makes that section
    ''' current and rebuilds the company list for it.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged

        On Error GoTo ErrLabel

        Dim objItem As DataItem
        Dim objSections As New clsSections

        objItem = CType(Me.cboSection.Items.Item(Me.cboSection.SelectedIndex), DataItem)

        ' Looks up the section by its ID; the description comes from Item(1), the first entry in
        ' the result.
        If gobjVELRERIX.TorteTecSelectEntity("Section", CInt(objItem.ID), objSections) Then
            txtDescription.Text = objSections.Item(1).Description
        End If

        ' Skipped during Initialise, which fills the company list itself after the section combo
        ' is set.
        If Populated Then
            objItem = CType(Me.cboSection.Items.Item(Me.cboSection.SelectedIndex), DataItem)
            SetNewCurrentSection(CInt(objItem.ID))
            PopulateCompanyList()
        End If

        Exit Sub

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmPayslipCountExport.cboSection_Click"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Selects every company and enables Create without looking at the frequency checkboxes, even
    ''' when the list is empty.
    ''' </summary>
    Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click

        On Error GoTo ErrLabel

        Dim intCount As Integer

        For intCount = 0 To Me.lstCompany.Items.Count - 1
            Me.lstCompany.SetSelected(intCount, True)
        Next

        cmdCreateFile.Enabled = True


        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmPayslipCountExport.cmdSelectAll_Click"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub cmdDeselectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeselectAll.Click

        On Error GoTo ErrLabel

        Dim intCount As Integer

        For intCount = 0 To Me.lstCompany.Items.Count - 1
            Me.lstCompany.SetSelected(intCount, False)
        Next

        ' Disables Create even when a frequency is ticked; it stays off until EnableCompanyList,
        ' EnableControls or Select All enables it again.
        cmdCreateFile.Enabled = False

        Exit Sub

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmPayslipCountExport.cmdDeselectAll_Click"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Flips each item's selection, then lets EnableCompanyList set Create from whether anything
    ''' remains selected.
    ''' </summary>
    Private Sub cmdInverseSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInverseSelection.Click

        On Error GoTo ErrLabel

        Dim intCount As Integer

        For intCount = 0 To Me.lstCompany.Items.Count - 1
            If Me.lstCompany.GetSelected(intCount) = False Then
                Me.lstCompany.SetSelected(intCount, True)
            Else
                Me.lstCompany.SetSelected(intCount, False)
            End If
        Next

        Call EnableCompanyList()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmPayslipCountExport.cmdInverseSelection_Click"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Enables Create when at least one company is selected; it is disabled first, so an empty
    ''' selection leaves it off, and the frequency checkboxes are not considered.
    ''' </summary>
    Private Sub EnableCompanyList()

        On Error GoTo ErrLabel

        Dim intCount As Integer

        cmdCreateFile.Enabled = False

        For intCount = 0 To Me.lstCompany.Items.Count - 1
            If Me.lstCompany.GetSelected(intCount) = True Then cmdCreateFile.Enabled = True
        Next


        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "frmPayslipCountExport.EnableCompanyList"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

End Class
