' Copies the user's choices from the report selection screen into the shared gObjReportValues
' object. A report code string decides which controls are read and which fields are set. Most
' branches are direct copies, guarded so that blank, "(None)" or invalid input leaves the field as
' it was. Code "09" also saves the three group-by levels as a preference for the current company
' and report through gobjVELRERIX, updating the stored row if one exists and inserting one if not.
' The function returns True when the chosen branch finishes, and any runtime error is raised again
' to the caller instead of being turned into False.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports VELRERIX
Imports VELRERIX.clsQTACBL
Imports VELRERIX.clsReports
Imports VELRERIX.mdlCalcTaxByTable
Imports BRASAVEL.clsQTACBL
Imports DORVAVO.clsData
Imports EvlaLio.clsReportRoutines
Imports EvlaLio.modDeclarations
Imports EvlaLio.modEnums
Imports EvlaLio.modSelection
Imports GalneRen1718.clsShareRoutines
Imports VELRERIX.clsDTOLookup
Imports VELRERIX.clsReportDeptDivLocs
Imports VELRERIX.clsReportDeptDivLoc

Partial Friend Class frmSelection
    Inherits System.Windows.Forms.Form

#Region "PopDeclarationsFromCodes"

    ''' <summary>
    ''' Codes are compared as exact strings, so "3" will not match "03". Codes whose branch has no
    ''' statements, and any code not listed, change nothing and still return True. Several codes
    ''' share a branch, so a new code can be added to an existing Case list when it needs the same
    ''' controls.
    ''' </summary>
    Private Function PopRptValByCode(ByVal vstrCode As String) As Boolean
        'Purpose    : To Populate the report declaration with the report values according to the value entered in the selection
        'Inputs     : vstrcode - The reportcode to be populated
        'Outputs    : Populates relevant declaration with the data from the screen.
        'Date       : 06.02.06

        On Error GoTo ErrLabel

        Dim vstrPayFrequency As String
        Dim vintCount As Integer
        Dim lobjItem As DataItem
        Dim lstrNINO As String
        Dim lintCount As Integer

        Dim lblngTaxSupRecord As Long

        Dim lblnDateCheck As Boolean

        Dim llngErrLine As Integer
        Dim lstrErrSource As String
        Dim lstrErrDescription As String
        Dim llngErrNumber As Integer

        Dim lbytLedType As Byte

        ' Starts empty and is copied into PayFrequency only after GetPayFreqPK returns True.
        Dim lstrPayFreqPK As String = ""

        Dim vblnReturn As Boolean

        Select Case vstrCode
            Case "01" 'pay frequency
            Case "02" 'frequency
                '*********************
                'Old QPay Selection Screen Rubbish
                '********************
            Case "03", "36", "109", "153"
                ' When the "all pay frequencies" box for this ControlIndex is ticked, PayFrequency
                ' is left unchanged. This option array is walked from 1 to Count, unlike
                ' optStatus, which is walked from 0. Every ticked option is looked up, so if more
                ' than one were ticked the last one would win. For example, with option 3 ticked,
                ' GetPayFreqPK(3, ...) supplies the key that is stored.
                If chkAllPayFreq(ControlIndex).Checked = False Then
                    'Here we will be retrieving the asssoicated pk for the paytype Id
                    For vintCount = 1 To optPayFrequency.Count()
                        If optPayFrequency(vintCount).Checked = True Then
                            If GetPayFreqPK(vintCount, lstrPayFreqPK) Then

                                gObjReportValues.PayFrequency = lstrPayFreqPK

                            End If
                        End If
                    Next

                End If

            Case "04", "59", "137", "148", "151", "164", "165" 'Tax Year
                'PK Changes 20060802
                If cboStart.Text <> "" Then
                    ' A blank combo keeps the previous period. Otherwise CInt turns the text into
                    ' a number, so "12" becomes 12, and text that is not numeric raises an error
                    ' that goes to ErrLabel. The same start/end pattern is repeated for codes 48
                    ' and 57.
                    gObjReportValues.TaxPeriodStart = CInt(cboStart.Text)
                End If
                If cboEnd.Text <> "" Then
                    gObjReportValues.TaxPeriodEnd = CInt(cboEnd.Text)
                End If
                '*********************
                'Old QPay Selection Screen Rubbish
                '********************
            Case "05", "22" 'Tax Period End

            Case "06" 'Include Leavers
                ' The flag follows the check box of the current ControlIndex instance.
                If chkIncLeavers(ControlIndex).Checked = True Then
                    gObjReportValues.IncLeavers = True
                Else
                    gObjReportValues.IncLeavers = False
                End If
            Case "07", "08"


                '**************************************
                'groupbylevel1 etc could have a pk value for TALMEVIK - that's what QPAY report hack 
                'code used to do....
                'Hopefully this code no longer works that way and therefore we can / should continue to set gObjSelectionDets to the selscreen dropdown text value
                '*****************************

            Case "09"
                'goes into the gobjResults object
                gObjReportValues.GroupByLvl1 = Me.cboGroupbylvl1.Text
                ' The combo texts are stored as shown. They are turned into stored values only for
                ' the preference save below.
                gObjReportValues.GroupByLvl2 = Me.cboGroupbylvl2.Text
                gObjReportValues.GroupByLvl3 = Me.cboGroupbylvl3.Text

                'attempt to save as users preference

                Dim lobjReports As clsReports
                ' The report row is looked up by ReportId. If it is not found, the group-by values
                ' above are still set but no preference is saved.
                lobjReports = New clsReports
                If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, lobjReports) Then
                    Dim lobjReportDeptDivLocs As clsReportDeptDivLocs
                    lobjReportDeptDivLocs = New clsReportDeptDivLocs
                    ' The preference row is looked up per company and report. If found, the first
                    ' match is overwritten. If not, a new row is inserted, so the next call will
                    ' take the update path.
                    If gobjVELRERIX.TorteTecSelectReportDeptDivLocByReportCompany(gobjGlobalData.CurrentCompany.PKCompany, (lobjReports.Item(1).PKReport), lobjReportDeptDivLocs) Then
                        'update
                        With lobjReportDeptDivLocs.Item(1)
                            ' The update and insert paths both use ReturnLevelCboValue, so a saved
                            ' preference is stored in the same form whichever path runs.
                            .LevelCbo1 = ReturnLevelCboValue(gObjReportValues.GroupByLvl1)
                            .LevelCbo2 = ReturnLevelCboValue(gObjReportValues.GroupByLvl2)
                            .LevelCbo3 = ReturnLevelCboValue(gObjReportValues.GroupByLvl3)
                            ' The foreign keys are reassigned to the same company and report that
                            ' were used for the lookup.
                            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
                            .FKReport = lobjReports.Item(1).PKReport
                        End With
                        ' Writes the changed first row back through the generic entity update.
                        vblnReturn = gobjVELRERIX.TorteTecUpdateEntity("ReportDeptDivLoc", lobjReportDeptDivLocs.Item(1))
                    Else
                        'insert
                        Dim lobjReportDeptDivLoc As clsReportDeptDivLoc = New clsReportDeptDivLoc
                        With lobjReportDeptDivLoc
                            .FKReport = (lobjReports.Item(1).PKReport)
                            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
                            .LevelCbo1 = ReturnLevelCboValue(gObjReportValues.GroupByLvl1)
                            .LevelCbo2 = ReturnLevelCboValue(gObjReportValues.GroupByLvl2)
                            .LevelCbo3 = ReturnLevelCboValue(gObjReportValues.GroupByLvl3)
                        End With
                        ' Inserts a new row carrying the same keys and levels the update path
                        ' would set.
                        vblnReturn = gobjVELRERIX.TorteTecInsertEntity("ReportDeptDivLoc", lobjReportDeptDivLoc)

                    End If
                End If

                'Reqd For Select Grid
            Case "10" ' Payslip Message
                ' The NINO refresh happens only when printing from a calculation. EmployeeName is
                ' always set here: staff number "1234" and name "J Smith" give "1234 J Smith".
                gObjReportValues.PayslipMessage = txtPayslipMsg.Text
                If gObjReportValues.PrintFromCalculation Then
                    Call UpdateEmployeeNINO()
                End If
                gObjReportValues.CompanyName = txtCoName.Text
                gObjReportValues.EmployeeName = txtStaffNumber.Text & " " & txtEmpName.Text
            Case "14" 'Company Letter
                ' Unlike code 10, EmployeeName is set only when printing from a calculation.
                ' Otherwise it keeps its earlier value, while CompanyName is always copied.
                If gObjReportValues.PrintFromCalculation Then
                    Call UpdateEmployeeNINO()

                    gObjReportValues.EmployeeName = txtStaffNumber.Text & " " & txtEmpName.Text
                Else
                    'we have no selected employee so don't bother doing a searchfor the employee nino
                End If
                gObjReportValues.CompanyName = txtCoName.Text

            Case "15" 'Font Size 
                ' This is not guarded like the tax periods, so blank or non-numeric text makes
                ' CInt raise, which goes to ErrLabel.
                gObjReportValues.FontSize = CInt(cboFontSize.Text)
            Case "31" 'Departments / Divisions
                ' "(None)" means no limit was chosen. The field is then not written, so any value
                ' already set stays in place rather than being cleared.
                If cboDeptFrom.Text <> "(None)" Then
                    gObjReportValues.DepartmentFrom = cboDeptFrom.Text
                End If
                If cboDeptTo.Text <> "(None)" Then
                    gObjReportValues.DepartmentTo = cboDeptTo.Text
                End If
                If cboDivFrom.Text <> "(None)" Then
                    gObjReportValues.DivisionFrom = cboDivFrom.Text
                End If
                If cboDivTo.Text <> "(None)" Then
                    gObjReportValues.DivisionTo = cboDivTo.Text
                End If
                If cboLocFrom.Text <> "(None)" Then
                    gObjReportValues.LocationFrom = cboLocFrom.Text
                End If
                If cboLocTo.Text <> "(None)" Then
                    gObjReportValues.LocationTo = cboLocTo.Text
                End If
            Case "39" 'Supress Superceded Employees
                ' The flag follows the check box of the current ControlIndex instance.
                If chkSuperceded(ControlIndex).Checked = True Then
                    gObjReportValues.SuppressSuperceded = True
                Else
                    gObjReportValues.SuppressSuperceded = False
                End If
            Case "48" 'Tax Period Start
                If cboStart.Text <> "" Then
                    gObjReportValues.TaxPeriodStart = CInt(cboStart.Text)
                End If
                If cboEnd.Text <> "" Then
                    gObjReportValues.TaxPeriodEnd = CInt(cboEnd.Text)
                End If
            Case "49" 'suppress employees option
                ' The flag follows the check box of the current ControlIndex instance.
                If chkSuppressEmp(ControlIndex).Checked = True Then
                    gObjReportValues.SuppressEmployees = True
                Else
                    gObjReportValues.SuppressEmployees = False
                End If
            Case "50" 'Multiple Companies
                ' Builds a comma-separated ID list, appending to whatever MultipleCompanies
                ' already holds. Starting empty with IDs 3 and 7 selected gives "3", then "3,7".
                ' With no selection the field is unchanged.
                For vintCount = 0 To lstCompany.SelectedItems.Count - 1
                    If Len(gObjReportValues.MultipleCompanies) = 0 Then
                        lobjItem = lstCompany.SelectedItems(vintCount)
                        gObjReportValues.MultipleCompanies = lobjItem.ID
                    Else
                        lobjItem = lstCompany.SelectedItems(vintCount)
                        gObjReportValues.MultipleCompanies = gObjReportValues.MultipleCompanies & "," & lobjItem.ID
                    End If
                Next
                'Add to Multiselect
            Case "51", "55", "56" 'Include Printed Employees
                ' This is a single check box, not indexed by ControlIndex, and it is shared by
                ' codes 51, 55 and 56.
                If chkIncAlreadyPrinted.Checked = True Then
                    gObjReportValues.IncAlreadyPrinted = True
                Else
                    gObjReportValues.IncAlreadyPrinted = False
                End If
            Case "57" 'Tax month Period
                If cboStart.Text <> "" Then
                    gObjReportValues.TaxPeriodStart = CInt(cboStart.Text)
                End If
                If cboEnd.Text <> "" Then
                    gObjReportValues.TaxPeriodEnd = CInt(cboEnd.Text)
                End If
                ' The summary flag is set for the tax month report in addition to the period
                ' range.
                If chkSummary.Checked = True Then
                    gObjReportValues.Summary = True
                Else
                    gObjReportValues.Summary = False
                End If
            Case "60"

            Case "67" 'Selection Date
                ' IsDate guards CDate, so blank or invalid text leaves SelectionDate unchanged.
                ' Both functions read the text using the current culture's date format.
                If IsDate(mecSelectionDate.Text) Then
                    gObjReportValues.SelectionDate = CDate(mecSelectionDate.Text)
                End If

            Case "68" 'Joined Between 
                ' Each end of the range is checked separately, so one valid date can be stored
                ' while the other is kept.
                If IsDate(mecJoinFrom.Text) Then
                    gObjReportValues.JoinDateFrom = CDate(mecJoinFrom.Text)
                End If
                If IsDate(MecJoinTo.Text) Then
                    gObjReportValues.JoinDateTo = CDate(MecJoinTo.Text)
                End If
            Case "70"
                ' SelectedIndex is -1 when nothing is chosen, so FKSection is then left alone. The
                ' item's ID is converted with CInt.
                If cboSection.SelectedIndex >= 0 Then
                    lobjItem = cboSection.Items(cboSection.SelectedIndex)
                    gObjReportValues.FKSection = CInt(lobjItem.ID)
                End If


            Case "72", "129"

            Case "82"
                ' The index of the ticked status option becomes Status, for example the third
                ' option gives 2. If none is ticked, Status keeps its old value.
                For vintCount = 0 To optStatus.Count() - 1
                    If optStatus(vintCount).Checked = True Then
                        gObjReportValues.Status = vintCount
                    End If
                Next

                ' The date is wanted only for the All and Not Sent statuses. It is copied as raw
                ' text, with no IsDate check, unlike codes 156 and 157.
                If gObjReportValues.Status = qgP45P46Status.qgStatusAll Or gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                    gObjReportValues.DateFrom = mecJoinFrom.Text
                End If
            Case "83"
                ' Same status and date handling as code 82.
                For vintCount = 0 To optStatus.Count() - 1
                    If optStatus(vintCount).Checked = True Then
                        gObjReportValues.Status = vintCount
                    End If
                Next

                If gObjReportValues.Status = qgP45P46Status.qgStatusAll Or gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                    gObjReportValues.DateFrom = mecJoinFrom.Text
                End If
            Case "84"
                ' Same status and date handling as code 82.
                For vintCount = 0 To optStatus.Count() - 1
                    If optStatus(vintCount).Checked = True Then
                        gObjReportValues.Status = vintCount
                    End If
                Next

                If gObjReportValues.Status = qgP45P46Status.qgStatusAll Or gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                    gObjReportValues.DateFrom = mecJoinFrom.Text
                End If
            Case "131"
                ' Same status and date handling as code 82.
                For vintCount = 0 To optStatus.Count() - 1
                    If optStatus(vintCount).Checked = True Then
                        gObjReportValues.Status = vintCount
                    End If
                Next
                If gObjReportValues.Status = qgP45P46Status.qgStatusAll Or gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                    gObjReportValues.DateFrom = mecJoinFrom.Text
                End If
            Case "135"
                ' Same status and date handling as code 82.
                For vintCount = 0 To optStatus.Count() - 1
                    If optStatus(vintCount).Checked = True Then
                        gObjReportValues.Status = vintCount
                    End If
                Next

                If gObjReportValues.Status = qgP45P46Status.qgStatusAll Or gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
                    gObjReportValues.DateFrom = mecJoinFrom.Text
                End If
            Case "85"
                ' Only the status is taken; no date is read for this code.
                For vintCount = 0 To optStatus.Count() - 1
                    If optStatus(vintCount).Checked = True Then
                        gObjReportValues.Status = vintCount
                    End If
                Next
            Case "87"
                If chkShowAddresses.Checked = True Then
                    gObjReportValues.ShowAddresses = True
                Else
                    gObjReportValues.ShowAddresses = False
                End If
            Case "88"
                ' The options are tested in the order 0, 2, 1 and the first ticked one wins. The
                ' stored value equals the option's index, and with none ticked the field is
                ' unchanged.
                If optCTCode(0).Checked = True Then
                    gObjReportValues.TaxCodeSelection = 0
                ElseIf optCTCode(2).Checked = True Then
                    gObjReportValues.TaxCodeSelection = 2
                ElseIf optCTCode(1).Checked = True Then
                    gObjReportValues.TaxCodeSelection = 1
                End If
            Case "103"
                'Cheque Number
                If Len(txtChequeNumber.Text) > 0 Then
                    ' Only an empty box is skipped. Any other non-numeric text makes CInt raise.
                    gObjReportValues.FirstChequeNumber = CInt(Me.txtChequeNumber.Text)
                End If
            Case "110"
                'Amount
                If Len(txtPayAmount.Text) > 0 Then
                    ' CDbl follows the current culture, so "1,5" and "1.5" can parse differently
                    ' depending on the machine.
                    gObjReportValues.PayAmount = CDbl(txtPayAmount.Text)
                End If
            Case "106"
                'Calculation Type
                If optCalcType(0).Checked = True Then
                    ' Option 0 gives gross to net. Anything else, including no option ticked,
                    ' gives net to gross.
                    gObjReportValues.NetToGross = qgCalculationTypeEnum.qgCalculationTypeGrossToNet
                Else
                    gObjReportValues.NetToGross = qgCalculationTypeEnum.qgCalculationTypeNetToGross
                End If
            Case "107"
                'NI Code Letter
                gObjReportValues.NICodeLetter = Me.cboNiCodeLetter.Text
            Case "108"
                'Exception Reason (Unpaid Leave)
                If Len(txtPayExceptionAmount.Text) > 0 Then
                    ' This writes the same PayAmount field that code 110 uses, read from a
                    ' different text box.
                    gObjReportValues.PayAmount = CDbl(txtPayExceptionAmount.Text)
                End If
            Case "112"
                If IsDate(mecJoinFrom.Text) Then
                    ' This reuses the join date boxes as the range for leaving dates.
                    gObjReportValues.LeftDateFrom = CDate(mecJoinFrom.Text)
                End If
                If IsDate(MecJoinTo.Text) Then
                    gObjReportValues.LeftDateTo = CDate(MecJoinTo.Text)
                End If
            Case "123", "124"
                'Departure date inclusive

                If IsDate(mecJoinFrom.Text) Then
                    ' This reuses the join date boxes as the range for received dates.
                    gObjReportValues.ReceivedDateFrom = CDate(mecJoinFrom.Text)
                End If
                If IsDate(MecJoinTo.Text) Then
                    gObjReportValues.ReceivedDateTo = CDate(MecJoinTo.Text)
                End If
            Case "132"
                For vintCount = 0 To optStatus.Count() - 1
                    If optStatus(vintCount).Checked = True Then
                        gObjReportValues.Status = vintCount
                    End If
                Next

                ' Unlike code 82, the date text is copied whatever the status and without an
                ' IsDate check, so blank text is stored as is.
                gObjReportValues.DateFrom = mecJoinFrom.Text
            Case "136"
                If gObjReportValues.GlobalReport Then
                    ' GlobalReport decides which pair of options is read. One page gives 0 and
                    ' three pages gives 1. If neither is ticked, the previous value is kept.
                    If opt1PageGlobal.Checked = True Then
                        gObjReportValues.P45Part1Type = 0
                    ElseIf opt3PageGlobal.Checked = True Then
                        gObjReportValues.P45Part1Type = 1
                    End If
                Else
                    If opt1Page.Checked = True Then
                        gObjReportValues.P45Part1Type = 0
                    ElseIf opt3Page.Checked = True Then
                        gObjReportValues.P45Part1Type = 1
                    End If
                End If
            Case "147"
                'one pdf file option
                If radSingle.Checked = True Then
                    ' This goes into gobjGlobalData, not gObjReportValues.
                    gobjGlobalData.SinglePDF = True
                Else
                    gobjGlobalData.SinglePDF = False
                End If
            Case "149"
                If chkSeparatePagePerCompany.Checked = True Then
                    gObjReportValues.NewPagePerCompany = True
                Else
                    gObjReportValues.NewPagePerCompany = False
                End If
            Case "152"
                For vintCount = 0 To optStatus.Count() - 1
                    If optStatus(vintCount).Checked = True Then
                        gObjReportValues.Status = vintCount
                    End If
                Next
            Case "154"
                ' The variable is forced to True so each Case compares an option's Checked against
                ' True. The first ticked option picks 0, 1 or 2, and with none ticked the value is
                ' unchanged.
                lblnDateCheck = True
                Select Case lblnDateCheck
                    Case optRTINoAction.Checked
                        gObjReportValues.RTIActionAfterPayslip = 0
                    Case optRTICreateXML.Checked
                        gObjReportValues.RTIActionAfterPayslip = 1
                    Case optRTISubmitXML.Checked
                        gObjReportValues.RTIActionAfterPayslip = 2
                End Select
            Case "155"
                ' The due date and the override flag are independent. The flag is set even when
                ' the date text is invalid.
                If IsDate(mecDueDate.Text) Then
                    gObjReportValues.DueDate = CDate(mecDueDate.Text)
                End If
                If chkOverrideDate.Checked = True Then
                    gObjReportValues.overridedate = True
                Else
                    gObjReportValues.overridedate = False
                End If
                '20120830 Tagged as not used for Checkbox but Code possibly used for Joined Between
            Case "68"
                If IsDate(mecJoinFrom.Text) Then

                    gObjReportValues.JoinDateFrom = CDate(mecJoinFrom.Text)

                End If
                If IsDate(MecJoinTo.Text) Then
                    gObjReportValues.JoinDateTo = CDate(MecJoinTo.Text)
                End If
            Case "156"
                'Auto Enrollment Date From
                If IsDate(mecJoinFrom.Text) Then
                    ' Here the dates are validated with IsDate but still stored as text, not
                    ' converted with CDate.
                    gObjReportValues.DateFrom = mecJoinFrom.Text
                End If
                If IsDate(MecJoinTo.Text) Then
                    gObjReportValues.DateTo = MecJoinTo.Text
                End If
            Case "157"
                If IsDate(mecJoinFrom.Text) Then
                    gObjReportValues.DateFrom = mecJoinFrom.Text
                End If
                If IsDate(MecJoinTo.Text) Then
                    gObjReportValues.DateTo = MecJoinTo.Text
                End If
                ' The radio buttons are tested in the listed order and the first ticked one sets
                ' EnrolmentType. With none ticked, the previous type stays.
                If radAutoEnrol.Checked = True Then
                    gObjReportValues.EnrolmentType = qgAutoEnrolment.EmployeeAutoEnroled
                ElseIf radOptInDate.Checked = True Then
                    gObjReportValues.EnrolmentType = qgAutoEnrolment.OptInDate
                ElseIf radEnrolAfterOptIn.Checked = True Then
                    gObjReportValues.EnrolmentType = qgAutoEnrolment.EnrolmentOccurredAfterOptIn
                ElseIf radEligibleJobHolder.Checked = True Then
                    gObjReportValues.EnrolmentType = qgAutoEnrolment.EligibleJobHolder
                ElseIf radPostPoneEnddate.Checked = True Then
                    gObjReportValues.EnrolmentType = qgAutoEnrolment.EligibleJobHolderPostponeEndDate
                ElseIf radPostponeApplied.Checked = True Then
                    gObjReportValues.EnrolmentType = qgAutoEnrolment.EligibleJobHolderPostponeApplied
                ElseIf radPensionEnded.Checked = True Then
                    gObjReportValues.EnrolmentType = qgAutoEnrolment.PensionEndDate
                ElseIf radOptOut.Checked = True Then
                    gObjReportValues.EnrolmentType = qgAutoEnrolment.DateOptOut
                End If
            Case "158"
                ' The first ticked company option wins; with none ticked, CompanyOptions is
                ' unchanged.
                If radCompOnly.Checked = True Then
                    gObjReportValues.CompanyOptions = qgCompanyOptions.CompanyOnly
                ElseIf radNewPageCompany.Checked = True Then
                    gObjReportValues.CompanyOptions = qgCompanyOptions.NewPagePerCompany
                ElseIf radAllCompanys.Checked = True Then
                    gObjReportValues.CompanyOptions = qgCompanyOptions.AllCompanies
                End If
            Case "159"
                ' The first ticked NVR status wins; with none ticked, NVRStatus is unchanged.
                If radNVRAll.Checked = True Then
                    gObjReportValues.NVRStatus = qgNVRStatus.All
                ElseIf radNVRPending.Checked = True Then
                    gObjReportValues.NVRStatus = qgNVRStatus.Pending
                ElseIf radNVRSubmitted.Checked = True Then
                    gObjReportValues.NVRStatus = qgNVRStatus.Submitted
                ElseIf radNVRFailed.Checked = True Then
                    gObjReportValues.NVRStatus = qgNVRStatus.Failed
                ElseIf radNVRActioned.Checked = True Then
                    gObjReportValues.NVRStatus = qgNVRStatus.Actioned
                End If
            Case "163"
                ' GlobalReport picks which tax year combo is read. An item must be selected,
                ' because index -1 makes the Items lookup raise an error, which goes to ErrLabel.
                If gObjReportValues.GlobalReport Then
                    lobjItem = cboTaxYearGlobal.Items(cboTaxYearGlobal.SelectedIndex)
                Else
                    lobjItem = cboTaxYear.Items(cboTaxYear.SelectedIndex)
                End If
                ' The selected item's ID becomes the tax year key, converted with CInt.
                gObjReportValues.TaxYearPK = CInt(lobjItem.ID)
            Case Else

        End Select

        ' Reached only when the selected branch raised no error.
        PopRptValByCode = True
        Exit Function

ErrLabel:
        ' Errors whose source is this assembly are relabelled with the method name, so the caller
        ' can see where they came from. Errors from other components keep their own source. The
        ' error is then raised again with its original number and description.
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmSelection.PopRptValByCode"

            ' Raise the error
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region
End Class
