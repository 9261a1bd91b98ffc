' Builds the text of a comma-separated pay spreadsheet and sets up the form's starting state
' before a run. For the employee cost report, BuildFileTitle writes a title line, BuildFileHeader
' appends the column names, and BuildStringEmployeeCost reads rows through BuildrstEmployeeCost to
' append one line per run of rows for an employee, then a totals line. Each body line begins with
' a newline, so the pieces join in that order. SetDefaultValues, InitPayFrequency,
' SetFileDestination and EnablePayFreq set the pay frequency options, period combos and output
' path, drawing on the shared gObjReportValues and gobjGlobalData objects. BuildAdditions produces
' the comma-prefixed addition columns for one pay record, and every method re-raises errors,
' renaming the source to itself when the source is the assembly name or NORSAVEL.
Partial Friend Class frmPaySpreadsheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Overwrites rstrFileText rather than appending, so it has to run before the header and body
    ''' are added. Only ReportId 2 produces a title. Any other report leaves the text untouched and
    ''' returns False. The title ends with a newline so the header starts on the next line.
    ''' </summary>
    Public Function BuildFileTitle(ByRef rstrFileText As String) As Boolean
        On Error GoTo ErrorHandler

        With gObjReportValues
            Select Case (.ReportId)
                Case 2 'employee cost summary
                    rstrFileText = gobjGlobalData.CurrentCompany.CompanyName & " " & frmMDI.cboTaxYear.Text & " Employee Cost Summary for " & .PayFrequency & " " & .TaxPeriodStart & " - " & .TaxPeriodEnd & vbNewLine
                    BuildFileTitle = True
            End Select
        End With

        Exit Function

ErrorHandler:
        ' Tags errors raised within this assembly with the method name, then re-raises so the
        ' caller's handler sees where the error came from. An error whose source was already set
        ' by a deeper call keeps that source.
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmPaySpreadsheet.BuildFileTitle"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds the employee cost query from the stored procedure text, the section filters and the
    ''' company's sort choice, then opens it read-only into rrstEmployeeCost. It returns True
    ''' whenever no error is raised, whatever TorteTecSelectRecordset reports, so callers rely on
    ''' EOF to find out whether there are rows.
    ''' </summary>
    Public Function BuildrstEmployeeCost(ByRef rrstEmployeeCost As ADODB.Recordset) As Boolean
        On Error GoTo ErrorHandler

        Dim lstrSQL As String
        Dim lstrWhere As String
        Dim lstrOrder As String = ""
        Dim lblnFound As Boolean = False

        ' lstrWhere accumulates across the BuildWhereSQL calls below, which take it by reference,
        ' so it must start empty.
        lstrWhere = ""

        'retrieve the SQL for the report enquiry.
        lstrSQL = GetSQL("qryReportEmployeeCost", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        'add the SQL for each section of the report.
        BuildWhereSQL(lstrWhere, "03", lstrSQL)
        BuildWhereSQL(lstrWhere, "02", lstrSQL)
        BuildWhereSQL(lstrWhere, "06", lstrSQL)
        BuildWhereSQL(lstrWhere, "18", lstrSQL)
        BuildWhereSQL(lstrWhere, "04", lstrSQL)
        BuildWhereSQL(lstrWhere, "04", lstrSQL)
        BuildWhereSQL(lstrWhere, "41", lstrSQL)

        ' BuildStringEmployeeCost groups an employee's rows by comparing each row with the one
        ' before it, so this order matters. Sorting by name takes precedence over staff number.
        ' With neither flag set, no ORDER BY is added.
        If gobjGlobalData.CurrentCompany.SortByStaffName Then
            lstrOrder = " ORDER BY strSurname,strForenames,dblAllocationPercentage"
        Else
            If gobjGlobalData.CurrentCompany.SortByStaffNumber Then
                lstrOrder = " ORDER BY strStaffNo,dblAllocationPercentage"
            End If
        End If

        lstrSQL = lstrSQL & lstrWhere & lstrOrder

        ' The read-only lock is set on the object and also passed to the select call. lblnFound is
        ' not checked afterwards.
        rrstEmployeeCost = New ADODB.Recordset
        rrstEmployeeCost.LockType = ADODB.LockTypeEnum.adLockReadOnly
        lblnFound = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, rrstEmployeeCost, ADODB.LockTypeEnum.adLockReadOnly)

        Return True

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmPaySpreadsheet.BuildrstEmployeeCost"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Appends one CSV line per employee group to rstrFileText, then a totals line under the money
    ''' columns. Each row's NI, pension and gross pay are scaled by its allocation percentage and
    ''' added into a pending line. That line is written only when a later qualifying row starts a
    ''' new one, so the last line is flushed after the loop. Returns True only when at least one row
    ''' had a positive allocation.
    ''' </summary>
    Public Function BuildStringEmployeeCost(ByRef rstrFileText As String) As Boolean
        Dim rrecTaxCodeReportings As New ADODB.Recordset
        Dim rblnFirstTime As Boolean 'Flag used to populate or check the tax code reporting

        Dim rstrDept As String
        Dim rstrDivision As String
        Dim rstrLocation As String
        Dim rstrInitials As String
        Dim rstrSurname As String
        Dim rstrStaffNo As String
        Dim rstrPercentage As String

        ' Running values of the pending line; they are reset to zero each time a line is written.
        Dim rdblNO As Double
        Dim rdblME As Double
        Dim rdblGP As Double
        Dim rdblTotal As Double

        ' Grand totals for the final line, built from each written line.
        Dim tdblNO As Double
        Dim tdblME As Double
        Dim tdblGP As Double
        Dim tdblTotal As Double

        Dim rlngPayWM As Integer

        On Error GoTo ErrorHandler

        rstrDept = ""
        rstrDivision = ""
        rstrLocation = ""
        rstrInitials = ""
        rstrSurname = ""
        rstrStaffNo = ""
        rstrPercentage = ""

        tdblNO = 0
        tdblME = 0
        tdblGP = 0
        tdblTotal = 0

        rrecTaxCodeReportings = New ADODB.Recordset

        If BuildrstEmployeeCost(rrecTaxCodeReportings) Then

            ' While this is True no line is pending, so the first qualifying row starts a line
            ' instead of flushing one.
            rblnFirstTime = True

            While Not rrecTaxCodeReportings.EOF

                ' Rows with zero or negative allocation are skipped completely: they neither flush
                ' nor add to a line.
                If rrecTaxCodeReportings.Fields("dblAllocationPercentage").Value > 0 Then

                    ' Flushes the pending line when the row belongs to another employee, judged by
                    ' surname plus staff number. It also flushes when the row is the same employee
                    ' with the same lngPayWM as the previous row. A same-employee row with a
                    ' different lngPayWM is added into the pending line instead. Example: rows for
                    ' one employee with lngPayWM 1, 2, 2 give one line for the first two and a new
                    ' line starting at the third.
                    If (((rrecTaxCodeReportings.Fields("strSurname").Value & rrecTaxCodeReportings.Fields("strStaffNO").Value) <> (rstrSurname & rstrStaffNo)) And Not rblnFirstTime) Or (((rrecTaxCodeReportings.Fields("strSurname").Value & rrecTaxCodeReportings.Fields("strStaffNO").Value) = (rstrSurname & rstrStaffNo)) And (rrecTaxCodeReportings.Fields("lngPayWM").Value = rlngPayWM) And Not rblnFirstTime) Then

                        ' The written line uses the previous row's staff number, name, percentage,
                        ' department, division and location, because those are only overwritten
                        ' after this check.
                        rstrFileText = rstrFileText & vbNewLine & rstrStaffNo & "," & rstrInitials & "," & rstrPercentage & "," & rstrDept & "," & rstrDivision & "," & rstrLocation & "," & rdblNO & "," & rdblME & "," & rdblGP & "," & rdblTotal
                        tdblNO = tdblNO + rdblNO
                        tdblME = tdblME + rdblME
                        tdblGP = tdblGP + rdblGP
                        tdblTotal = tdblTotal + rdblTotal

                        rdblNO = 0
                        rdblME = 0
                        rdblGP = 0
                        rdblTotal = 0

                    End If

                    'continuing employee.
                    rblnFirstTime = False

                    ' Department, division, location and percentage take the latest row's values,
                    ' so a merged line shows those of its last row.
                    rstrDept = rrecTaxCodeReportings.Fields("strDepartmentName").Value
                    rstrDivision = rrecTaxCodeReportings.Fields("strDivisionName").Value
                    rstrLocation = rrecTaxCodeReportings.Fields("strLocationName").Value

                    ' Employer NI is reduced by the rebate and refund, each scaled by the
                    ' allocation. Example: NIER 100, rebate 10 and refund 0 at 50% adds 50 - 5 - 0
                    ' = 45. The running value passes through FormatString with a two-decimal
                    ' pattern before it is stored back in the Double.
                    rdblNO = FormatString((rdblNO + ((rrecTaxCodeReportings.Fields("dblNIER").Value * rrecTaxCodeReportings.Fields("dblAllocationPercentage").Value) / 100) - ((rrecTaxCodeReportings.Fields("dblNIErRebate").Value * rrecTaxCodeReportings.Fields("dblAllocationPercentage").Value) / 100) - ((rrecTaxCodeReportings.Fields("dblNIErRefund").Value * rrecTaxCodeReportings.Fields("dblAllocationPercentage").Value) / 100)), "################0.00")

                    rdblME = FormatString((rdblME + ((rrecTaxCodeReportings.Fields("dblMPER").Value * rrecTaxCodeReportings.Fields("dblAllocationPercentage").Value) / 100)), "################0.00")

                    rdblGP = FormatString((rdblGP + ((rrecTaxCodeReportings.Fields("dblGrossPay").Value * rrecTaxCodeReportings.Fields("dblAllocationPercentage").Value) / 100)), "################0.00")

                    ' The line total is recomputed from the three running values each time rather
                    ' than accumulated.
                    rdblTotal = rdblNO + rdblME + rdblGP

                    rstrStaffNo = rrecTaxCodeReportings.Fields("strStaffNO").Value
                    rstrSurname = rrecTaxCodeReportings.Fields("strSurname").Value
                    ' The name column is the surname followed by the initials that
                    ' GetInitialsFromName gives for the forenames.
                    rstrInitials = rrecTaxCodeReportings.Fields("strSurname").Value & " " & GetInitialsFromName(rrecTaxCodeReportings.Fields("strForenames").Value)
                    rstrPercentage = rrecTaxCodeReportings.Fields("dblAllocationPercentage").Value
                    ' Kept for the next row's flush test above.
                    rlngPayWM = rrecTaxCodeReportings.Fields("lngPayWM").Value
                    BuildStringEmployeeCost = True
                End If

                ' MoveNext runs for every row, including skipped ones, so the loop always
                ' advances.
                rrecTaxCodeReportings.MoveNext()

            End While

        End If

        ' A pending line exists here only if some row had a positive allocation. It has not been
        ' written yet, so it is flushed and added into the totals.
        If Not rblnFirstTime Then

            rstrFileText = rstrFileText & vbNewLine & rstrStaffNo & "," & rstrInitials & "," & rstrPercentage & "," & rstrDept & "," & rstrDivision & "," & rstrLocation & "," & rdblNO & "," & rdblME & "," & rdblGP & "," & rdblTotal

            tdblNO = tdblNO + rdblNO
            tdblME = tdblME + rdblME
            tdblGP = tdblGP + rdblGP
            ' The grand total is taken as the sum of the three column totals.
            tdblTotal = tdblNO + tdblME + tdblGP

        End If

        ' Six empty fields place the totals under the four money columns. This line is written
        ' even when no rows qualified, and then every value is 0.
        rstrFileText = rstrFileText & vbNewLine & ",,,,,," & tdblNO & "," & tdblME & "," & tdblGP & "," & tdblTotal

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmPaySpreadsheet.BuildStringEmployeeCost"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Appends the column names for report 2, 4 or 5; other reports leave the text as it is and
    ''' return False. Report 2's header has no trailing newline because each body line from
    ''' BuildStringEmployeeCost starts with one. Reports 4 and 5 end theirs with a newline. Report 5
    ''' puts cboEnd's current text into two column names, so that combo should be set first.
    ''' </summary>
    Public Function BuildFileHeader(ByRef rstrFileText As String) As Boolean
        On Error GoTo ErrorHandler

        With gObjReportValues
            Select Case .ReportId
                Case 2
                    rstrFileText = rstrFileText & "Staff Number,Employee Name,Percentage,Department,Division,Location,Employer's NI,Employer's Pension,Gross Pay,Total"
                    BuildFileHeader = True
                Case 4
                    rstrFileText = rstrFileText & "Employee Surname, Employee NI number, Ee contributions, Er contributions,AVC Contributions, Leave Date" & vbNewLine
                    BuildFileHeader = True
                Case 5
                    rstrFileText = rstrFileText & "Employee Surname, Gross - Previous Period , Gross Period " & cboEnd.Text & " , Diff, Net Pay Previous Period, Net Pay Period " & cboEnd.Text & ", Diff" & vbNewLine
                    BuildFileHeader = True
            End Select
        End With

        Exit Function

ErrorHandler:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "frmPaySpreadsheet.BuildFileHeader"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Sets the starting state for the current report, beginning with the leaver and superseded
    ''' checkboxes ticked. Report 1 run for one employee preselects that employee's pay frequency.
    ''' Reports 2 and 4 force a single spreadsheet and hide the selection buttons. Report 5 fixes
    ''' the start period.
    ''' </summary>
    Private Function SetDefaultValues() As Boolean
        Dim lblnOK As Boolean
        Dim lobjLUPayFrequency As VELRERIX.clsLUPayFrequencys

        On Error GoTo ErrorHandler

        'leavers
        chkIncLeavers(0).CheckState = System.Windows.Forms.CheckState.Checked

        'superceded
        chkSuperceded(0).CheckState = System.Windows.Forms.CheckState.Checked

        Select Case gObjReportValues.ReportId
            Case 1
                If Me.EmployeeOnly Then
                    lobjLUPayFrequency = New VELRERIX.clsLUPayFrequencys
                    ' The returned flag is not checked; the description of the first item in the
                    ' lookup chooses the option button.
                    lblnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentEmployee.FKLUPayFrequency, lobjLUPayFrequency)

                    Select Case lobjLUPayFrequency.Item(1).PayFrequency
                        Case "Weekly"
                            _optPayFrequency_1.Checked = True
                        Case "2-weekly"
                            _optPayFrequency_2.Checked = True
                        Case "4-weekly"
                            _optPayFrequency_3.Checked = True
                        ' Every frequency of a month or longer shares option 4. A value not listed
                        ' here leaves the options as they are.
                        Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                            _optPayFrequency_4.Checked = True
                    End Select
                End If

            Case 2, 4
                Me.OneSpreadsheet = True
                cmdSelectAll.Visible = False
                cmdDeselectAll.Visible = False
                cmdInverseSelection.Visible = False

            Case 5
                'HO-430 set the from to one less than the to number - if the end number is greater than 1
                If IsNumeric(cboEnd.Text) Then
                    ' Example: an end period of 7 sets start to 6. An end of 1, or a non-numeric
                    ' end, leaves start unchanged. Start is disabled in every case, so only the
                    ' end can be changed by the user.
                    If CLng(cboEnd.Text) > 1 Then
                        cboStart.Text = CStr(CLng(cboEnd.Text) - 1)
                    End If
                End If
                cboStart.Enabled = False

        End Select

        Exit Function

ErrorHandler:
        With Err()
            ' These private methods compare the source with NORSAVEL regardless of case, rather
            ' than with the assembly name.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.SetDefaultValues"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Chooses the pay frequency for the selected company tree node and section, ticks the matching
    ''' option, records it in mstrPayFrequency and refreshes the period combos. frmMain must be open
    ''' with a node selected, and cboSection must have a selection; otherwise an error is raised
    ''' through the handler.
    ''' </summary>
    Private Function InitPayFrequency() As Boolean
        Dim lenmDepartmentDisplayLevel As qgDisplayLevelsEnum
        Dim llngDepartmentCodeId As Integer
        Dim lenmDivisionDisplayLevel As qgDisplayLevelsEnum
        Dim llngDivisionCodeId As Integer
        Dim lenmLocationDisplayLevel As qgDisplayLevelsEnum
        Dim llngLocationCodeId As Integer

        On Error GoTo ErrorHandler

        Dim lblnOK As Boolean
        Dim lobjSelectedItem As DataItem

        Dim lintPayFrequency As Integer
        Dim lintWeeksInPeriod As Integer
        Dim lintPayWMPerPFInTaxYear As Integer

        Dim lstrPayFrequency As String

        Dim lfrmMain As frmMain
        Dim lnodSelected As System.Windows.Forms.TreeNode

        'extract the level information from the tag.
        lfrmMain = Application.OpenForms().Item("frmMain")
        lnodSelected = lfrmMain.tvwCompany.SelectedNode
        ' ExtractLevelsFromTag returns the department, division and location levels and code ids
        ' from the node's Tag through its by-reference arguments.
        lblnOK = ExtractLevelsFromTag(lnodSelected.Tag, lenmDepartmentDisplayLevel, llngDepartmentCodeId, lenmDivisionDisplayLevel, llngDivisionCodeId, lenmLocationDisplayLevel, llngLocationCodeId)

        lobjSelectedItem = cboSection.Items(cboSection.SelectedIndex)

        ' Looks up a frequency code for these levels, the company and the ID of the selected
        ' section item.
        lintPayFrequency = ReturnLevelPayFrequency(lenmDepartmentDisplayLevel, llngDepartmentCodeId, lenmDivisionDisplayLevel, llngDivisionCodeId, lenmLocationDisplayLevel, llngLocationCodeId, gobjGlobalData.CurrentCompany.PKCompany, CInt(lobjSelectedItem.ID), 1)

        'if we didn't get the pay frequency from the level pay frequency table then use the default from
        'the company table.
        If lintPayFrequency = -1 Then
            lintPayFrequency = ReturnCompanyPayFrequency(gobjGlobalData.CurrentCompany.PKCompany)
        End If

        ' Codes map as 1 Monthly, 2 Weekly, 3 2-weekly and 4 4-weekly, and any other code is
        ' treated as Monthly. Option indexes differ from the codes; for example, Monthly is option
        ' 4.
        Select Case lintPayFrequency
            Case 1
                lstrPayFrequency = "Monthly"
                lintWeeksInPeriod = 1
                lintPayWMPerPFInTaxYear = 12
                optPayFrequency(4).Checked = True
            Case 2
                lstrPayFrequency = "Weekly"
                lintWeeksInPeriod = 1
                lintPayWMPerPFInTaxYear = 52
                optPayFrequency(1).Checked = True
            Case 3
                lstrPayFrequency = "2-weekly"
                lintWeeksInPeriod = 2
                lintPayWMPerPFInTaxYear = 54
                optPayFrequency(2).Checked = True
            Case 4
                lstrPayFrequency = "4-weekly"
                lintWeeksInPeriod = 4
                lintPayWMPerPFInTaxYear = 56
                optPayFrequency(3).Checked = True
            Case Else
                lstrPayFrequency = "Monthly"
                lintWeeksInPeriod = 1
                lintPayWMPerPFInTaxYear = 12
                optPayFrequency(4).Checked = True
        End Select

        'record the selected pay frequency.
        mstrPayFrequency = lstrPayFrequency

        'Update the Start and End combos accordingly.
        PopulatePayWmCombos()

        InitPayFrequency = True
        lfrmMain = Nothing

        Exit Function

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.InitPayFrequency"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Gets the output file name from ReturnFileName, stores it globally and as FileNameSuffix, and
    ''' shows the full destination in lblDestination. The variant's path is made to end in a
    ''' backslash so the file name can be appended directly.
    ''' </summary>
    Private Function SetFileDestination() As Boolean
        On Error GoTo ErrorHandler

        Dim lblnOK As Boolean

        Dim lstrFileName As String
        Dim strTempName As String

        lstrFileName = ""
        strTempName = ""

        ReturnFileName(lstrFileName, strTempName)

        gobjGlobalData.FileName = lstrFileName
        Me.FileNameSuffix = lstrFileName

        'if this is the first time they have run pay profiler then there will be no default path
        ' and name so use the default install path as the default. This can be
        'overwritten later. Also update the variant record to the default path - for use on
        'other machines.
        If Len(gobjGlobalData.CurrentVariant.PaySSFilePath) = 0 Then
            ' With no stored path, the datafiles subfolder of the application folder is used and
            ' saved back to the variant record through TorteTecUpdateEntity. The result of that
            ' update is not checked.
            gobjGlobalData.CurrentVariant.PaySSFilePath = My.Application.Info.DirectoryPath & "\datafiles\"
            If RightString(gobjGlobalData.CurrentVariant.PaySSFilePath, 1) <> "\" Then
                gobjGlobalData.CurrentVariant.PaySSFilePath = gobjGlobalData.CurrentVariant.PaySSFilePath & "\"
            End If
            lblDestination.Text = gobjGlobalData.CurrentVariant.PaySSFilePath & gobjGlobalData.FileName
            lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Variant", gobjGlobalData.CurrentVariant)
        Else
            ' An existing path is normalised only in memory here and is not written back.
            If RightString(gobjGlobalData.CurrentVariant.PaySSFilePath, 1) <> "\" Then
                gobjGlobalData.CurrentVariant.PaySSFilePath = gobjGlobalData.CurrentVariant.PaySSFilePath & "\"
            End If
            lblDestination.Text = gobjGlobalData.CurrentVariant.PaySSFilePath & gobjGlobalData.FileName
        End If

        Return True

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.SetFileDestination"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Switches between all pay frequencies and a single chosen one. When the all box is ticked,
    ''' option 3 is selected, the period lists span 1 to 56 with the whole range selected, and the
    ''' frequency and period controls are locked. Unticking only re-enables the controls and leaves
    ''' the combos' contents and selections as they were.
    ''' </summary>
    Private Function EnablePayFreq() As Boolean
        On Error GoTo ErrorHandler

        If chkAllPayFreq(0).CheckState = System.Windows.Forms.CheckState.Checked Then

            optPayFrequency(3).Checked = True

            ' 56 equals the period count InitPayFrequency uses for 4-weekly, the frequency that
            ' option 3 selects.
            PopulateStartEndPeriods(1, 56)
            cboStart.SelectedIndex = 0
            cboEnd.SelectedIndex = cboEnd.Items.Count - 1
            cboStart.Enabled = False
            cboEnd.Enabled = False

            optPayFrequency(1).Enabled = False
            optPayFrequency(2).Enabled = False
            optPayFrequency(3).Enabled = False
            optPayFrequency(4).Enabled = False

            fraPayFrequency.Enabled = False
            fraTaxPeriods.Enabled = False

        Else

            fraPayFrequency.Enabled = True
            fraTaxPeriods.Enabled = True
            cboStart.Enabled = True
            cboEnd.Enabled = True
            optPayFrequency(1).Enabled = True
            optPayFrequency(2).Enabled = True
            optPayFrequency(3).Enabled = True
            optPayFrequency(4).Enabled = True

        End If

        Return True

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet. EnablePayFreq"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds the addition columns for one pay record into rstrAdditions, one column per item of
    ''' vcolAdds in collection order. Amounts and hours are gathered per addition by
    ''' ReturnAdditionValue from the record's addition/deduction rows. With no rows, every column is
    ''' 0.00. Returns the flag from TorteTecSelectRecordset.
    ''' </summary>
    Public Function BuildAdditions(ByRef rstrAdditions As String, ByVal vlngPKPay As Integer, ByRef rcolAdditions As VELRERIX.clsAdditionDeductions, ByVal vcolAdds As Microsoft.VisualBasic.Collection, ByVal vblnIncludeHoursOnPaySpreadsheet As Boolean) As Boolean

        On Error GoTo ErrorHandler

        'HO-266 improved function - changes to exclude pension contributions and to only include hours when this is enabled on the company record

        Dim lblnOK As Boolean = False
        Dim larrAdditionAmount() As Double, larrAdditionHours() As Double
        Dim lintIndex As Integer
        Dim lrecAdditionDeduction As ADODB.Recordset
        Dim lstrSQL As String
        Dim rstrWhere As String = ""

        ' FKPay is stored on the shared report values before the WHERE clause for this pay record
        ' is built.
        gObjReportValues.FKPay = vlngPKPay

        'retrieve the SQL for the employee data.
        lstrSQL = GetSQL("qryPayAdditionDeductionSS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        'add the special where clause for each particular employee.
        BuildWhereSQL(rstrWhere, "44", lstrSQL)
        BuildWhereSQL(rstrWhere, "61", lstrSQL)
        lstrSQL = lstrSQL & rstrWhere

        lrecAdditionDeduction = New ADODB.Recordset
        lrecAdditionDeduction.LockType = ADODB.LockTypeEnum.adLockReadOnly
        lblnOK = gobjVELRERIX.TorteTecSelectRecordset(lstrSQL, lrecAdditionDeduction, ADODB.LockTypeEnum.adLockReadOnly)

        If lrecAdditionDeduction.RecordCount > 0 Then

            lrecAdditionDeduction.MoveFirst()

            ' The arrays are sized Count+1 so that indexes 1 to Count match the collection's
            ' 1-based items; slot 0 is not used.
            ReDim larrAdditionAmount(vcolAdds.Count)
            ReDim larrAdditionHours(vcolAdds.Count)

            While Not lrecAdditionDeduction.EOF

                ' Each row's amount, description, grossed-up amount and hours go to
                ' ReturnAdditionValue together with both arrays, which are read back in the loop
                ' below.
                Call ReturnAdditionValue(vcolAdds, larrAdditionAmount, lrecAdditionDeduction.Fields("dblAmount").Value, lrecAdditionDeduction.Fields("strDescription").Value, lrecAdditionDeduction.Fields("dblGrossedUpAmount").Value, vblnIncludeHoursOnPaySpreadsheet, lrecAdditionDeduction.Fields("dblNumberOfHours").Value, larrAdditionHours)

                lrecAdditionDeduction.MoveNext()

            End While

            For lintIndex = 1 To vcolAdds.Count
                rstrAdditions = rstrAdditions & FormatString(larrAdditionAmount(lintIndex), "0.00") & ","
                'only print hours if needed
                If vblnIncludeHoursOnPaySpreadsheet Then
                    If larrAdditionHours(lintIndex) > 0 Then
                        rstrAdditions = rstrAdditions & FormatString(larrAdditionHours(lintIndex), "0.00") & ","
                    End If
                End If
            Next

            ' Drops the trailing comma and adds a leading one so the text can follow existing
            ' columns. Example: amounts 12.5 and 0 with no hours give "12.50,0.00," and then
            ' ",12.50,0.00".
            If Len(rstrAdditions) > 0 Then
                rstrAdditions = "," & LeftString(rstrAdditions, Len(rstrAdditions) - 1)
            Else
                rstrAdditions = ""
            End If

        Else

            ' With no rows, one 0.00 per addition keeps the column count, and no hours columns are
            ' written. An empty collection with empty input leaves the text empty.
            For lintIndex = 1 To vcolAdds.Count
                rstrAdditions = rstrAdditions & "0.00" & ","
            Next lintIndex
            If Len(rstrAdditions) > 0 Then
                rstrAdditions = "," & LeftString(rstrAdditions, Len(rstrAdditions) - 1)
            End If

        End If

        lrecAdditionDeduction.Close()
        Return lblnOK

ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmPaySpreadsheet.BuildAdditions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Class
