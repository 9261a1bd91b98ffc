' Builds and opens the calculation audit report or a payslip layout. When asked, it first creates
' temporary pay, addition, deduction, pension and NI records for the report to read, then deletes
' them afterwards. Any loaded assistant record is switched off around the print and restored after
' it. The file also holds helpers that switch masked text boxes, check boxes, labels and combo
' boxes between display-only and edit appearance. Other helpers repoint an auto-enrolment history
' record at a new pay record, and recompute employer pension for a pay period from absence rows.
' Errors are tagged with a module-qualified source, then either shown or re-raised.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BRASAVEL
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports DORVAVO

Partial Module modMain

#Region "This bit prints a Calculation Audit Report"

    ''' <summary>
    ''' Works in a fixed order: clear assistant state, optionally create temp records, choose the
    ''' report id, open the report, remove temp records, restore assistant state. Returns True on
    ''' the normal path. If an error reaches the handler, it shows the message and the function ends
    ''' without setting a result, so the caller sees False.
    ''' </summary>
    Public Function PrintCalculationAuditReport(ByVal vblnPrintPayslip As Boolean,
                                       Optional ByVal vblnCreateTempPayRecord As Boolean = False)
        On Error GoTo PrintCalculationAuditReport_Error

        Dim udtReportValues As clsReportValues
        Dim lngPKEmployee As Integer
        Dim llngPKComponentId As Long
        Dim lstrType As String
        Dim llngRecsAffected As Long
        Dim lintanswer As Integer
        Dim lobjtempEmployee As VELRERIX.clsUserEmployee
        Dim lblnLeaveClosedAtPreviousPeriod As Boolean
        Dim lblnPensionNotProcessed As Boolean
        Dim lblnSuccess As Boolean = True

        ' One-element arrays that go to the CreateTemp calls and later to DeleteTempRecords, so
        ' the ids gathered while creating rows are the ones cleaned up.
        Dim llngAdditionIds(0) As Integer
        Dim llngDeductionIds(0) As Integer
        Dim llngPensionIds(0) As Integer
        Dim llngPayNIIds(0) As Integer
        Dim llngTempPayId As Integer
        Dim llngTempPayNIId As Integer

        ' The main form is found by name among open forms; its tree view decides the report scope
        ' further down.
        Dim frmMain As frmMain = DirectCast(Application.OpenForms("frmMain"), frmMain)

        Dim blnLoadedAssistantOriginalState As Boolean
        Dim blnAssistantRecordDirtyOriginalState As Boolean
        Dim blnInsertingTaxYearRecord As Boolean
        Dim blnDisplayedRTIMessage As Boolean

        ' Saved before the dirty-assistant branch can clear LoadedAssistant, so the UserEmployee
        ' step can still tell whether an assistant was loaded on entry.
        blnLoadedAssistantOriginalState = gobjGlobalData.LoadedAssistant
        If gobjGlobalData.AssistantRecordDirty = True Then
            'Have to change this set, otherwise Pownet Mode cant be changed
            blnAssistantRecordDirtyOriginalState = False
            ' Passes False for the duration of the print; the matching call after the report
            ' passes True and sets LoadedAssistant back, so the two calls bracket the report.
            UpdatePrintAssistantRecord(gobjGlobalData.CurrentEmployee.PKEmployee, blnAssistantRecordDirtyOriginalState)
            gobjGlobalData.LoadedAssistant = False
        End If


        ' Temp records are made only when requested and no assistant is loaded. The pay id and
        ' employee id handed to CreateTempPayRecord are the ones later used by the child records,
        ' the UserEmployee row and the cleanup.
        If (vblnCreateTempPayRecord = True) And (gobjGlobalData.LoadedAssistant = False) Then
            lblnSuccess = CreateTempPayRecord(llngTempPayId, lngPKEmployee, blnDisplayedRTIMessage)
        End If
        ' Child rows are created only after the pay record succeeded, and each is tied to the same
        ' temp pay id.
        If (vblnCreateTempPayRecord = True) And (gobjGlobalData.LoadedAssistant = False) And lblnSuccess Then
            lblnSuccess = CreateTempAdditionRecord(llngTempPayId, llngAdditionIds)
            lblnSuccess = CreateTempDeductionRecord(llngTempPayId, llngDeductionIds)
            lblnSuccess = CreateTempPensionRecord(llngTempPayId, llngPensionIds)
            lblnSuccess = CreateTempPayNIRecord(llngTempPayId, llngPayNIIds)

            ' Uses the state saved on entry, because LoadedAssistant may already have been set to
            ' False above.
            If Not blnLoadedAssistantOriginalState Then
                'do not insert a userEmployee record if this is an assistant user

                lobjtempEmployee = New VELRERIX.clsUserEmployee
                ' Links the temp employee to the current user so the report can reach it.
                With lobjtempEmployee
                    .FKEmployee = lngPKEmployee
                    .FKUser = gobjGlobalData.CurrentUser.PKUser
                End With

                If Not gobjVELRERIX.TorteTecInsertEntity("UserEmployee", lobjtempEmployee) Then
                End If
            End If

        ElseIf gobjGlobalData.CurrentUser.QPayMode Then
            ' In QPay mode False means this period's pay record already exists; the report reads
            ' the stored records.
            lblnSuccess = True
        End If

        udtReportValues = New clsReportValues
        ' With an assistant loaded, the report targets the current employee rather than an id from
        ' the temp records.
        If gobjGlobalData.LoadedAssistant = True Then
            lngPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
        End If
        ' Outside QPay mode with temp records, the report is limited to the temp employee.
        ' Otherwise the first three letters of the selected tree node pick the scope: "Com" sets
        ' the company id and "Emp" the current employee id. Any other prefix sets neither.
        If (gobjGlobalData.CurrentUser.QPayMode = False) And (vblnCreateTempPayRecord = True) Then
            udtReportValues.EmployeeId = lngPKEmployee
        Else
            If Left(frmMain.tvwCompany.SelectedNode.Name, 3) = "Com" Then
                udtReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            ElseIf Left(frmMain.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
                udtReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            End If
        End If
        '** Mark the Report as One which is being printed from Calculation Audit FOrm
        udtReportValues.PrintFromCalculation = True

        ' Outside QPay mode with vblnPrintPayslip, the company's payslip setting is turned into a
        ' layout index that picks the report id; every other case uses report 13. Example: index
        ' 12 gives ReportId 114. An index with no Case, such as 6 or 18, assigns no report id
        ' here.
        If gobjGlobalData.CurrentUser.QPayMode = False Then
            If vblnPrintPayslip = True Then
                llngPKComponentId = ReturnPayslipIndex(gobjGlobalData.CurrentCompany.FKPayslipReport)
                Select Case llngPKComponentId
                    Case 0 'Employee Pay Advice
                        ' Indexes 0 and 7 both use report 15 and differ only in the company's
                        ' EmployeePayAdvice flag. The flag is saved before printing, and a failed
                        ' save sets lblnSuccess to False so the report is not opened.
                        gobjGlobalData.CurrentCompany.EmployeePayAdvice = False
                        udtReportValues.ReportId = 15
                        'Update company record
                        lblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
                    Case 1 'Sage Style Security
                        udtReportValues.ReportId = 38
                    Case 3 'Micro Payslip
                        udtReportValues.ReportId = 39
                    Case 4 'Security Payslip (Dot Matrix) QC33
                        udtReportValues.ReportId = 83
                    Case 5 'Sage Style Security (Dot Matrix) SE33
                        ' Here QPayMode is False, so this layout is refused with a message and
                        ' lblnSuccess False stops InitReport.
                        If (gobjGlobalData.CurrentUser.QPayMode = True) Then
                            udtReportValues.ReportId = 92
                        Else
                            DisplayInformationMessage("Sage Style Security (Dot Matrix) SE33 can not be run in assistant mode.")
                            lblnSuccess = False
                        End If
                    Case 2 'Security Payslip (Dot Matrix) QC33
                        If (gobjGlobalData.CurrentUser.QPayMode = True) Then
                            udtReportValues.ReportId = 35
                        Else
                            DisplayInformationMessage("Security Payslip (Dot Matrix) QC33 can not be run in assistant mode.")
                            lblnSuccess = False
                        End If
                    Case 7 'QP34
                        gobjGlobalData.CurrentCompany.EmployeePayAdvice = True
                        udtReportValues.ReportId = 15
                        'Update company record
                        lblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
                    Case 8
                        udtReportValues.ReportId = 107
                    Case 13
                        udtReportValues.ReportId = 120
                    Case 12 'QP20
                        udtReportValues.ReportId = 114
                    Case 9 'QP29
                        udtReportValues.ReportId = 123
                    Case 10 'QP19
                        udtReportValues.ReportId = 134
                    Case 11
                        udtReportValues.ReportId = 135
                    Case 14 'QP35
                        udtReportValues.ReportId = 139
                    Case 15 'QP40
                        udtReportValues.ReportId = 149
                    Case 16
                        udtReportValues.ReportId = 159
                    Case 17
                        udtReportValues.ReportId = 167
                    Case 19 'All in one Payslip
                        udtReportValues.ReportId = 171
                End Select
            Else
                udtReportValues.ReportId = 13 'Security Batch Listing
            End If
        Else
            udtReportValues.ReportId = 13    'Security Batch Listing
        End If

        'Initialise the Report
        If lblnSuccess = True Then
            ' The report opens only when earlier steps succeeded; the temp-record cleanup and
            ' assistant restore below run either way.
            InitReport(udtReportValues, Nothing)
        End If

        udtReportValues = Nothing

        ' Cleanup runs only for a non-assistant session whose current employee has an empty
        ' surname or the surname "TALMEVIK Calculation". It gets every collected id along with
        ' vblnCreateTempPayRecord and the employee id.
        If (gobjGlobalData.LoadedAssistant = False) And ((gobjGlobalData.CurrentEmployee.Surname = "") Or (gobjGlobalData.CurrentEmployee.Surname = "TALMEVIK Calculation")) Then
            DeleteTempRecords(llngTempPayId, llngAdditionIds, llngDeductionIds, llngPensionIds, vblnCreateTempPayRecord, lngPKEmployee, llngPayNIIds)
        End If

        ' Restores the assistant record and LoadedAssistant to their printing-time values once the
        ' report and cleanup are done.
        If gobjGlobalData.AssistantRecordDirty = True Then
            'Have to change this set, otherwise Pownet Mode cant be changed
            blnAssistantRecordDirtyOriginalState = True
            UpdatePrintAssistantRecord(gobjGlobalData.CurrentEmployee.PKEmployee, blnAssistantRecordDirtyOriginalState)
            gobjGlobalData.LoadedAssistant = True
        End If

        Return True
        Exit Function

PrintCalculationAuditReport_Error:

        With Err()

            ' A source of NORSAVEL is replaced with the routine's qualified name so the displayed
            ' error points here; the error is shown, not re-raised.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.PrintCalculationAuditReport"
            End If

            DisplayErrorMessage(Err)

        End With

    End Function

#End Region

    ''' <summary>
    ''' Display-only takes masked text boxes and check boxes out of the tab order. It colours masked
    ''' text boxes and labels with the display foreground and a fixed OLE background, and disables
    ''' check boxes instead of colouring them. Edit mode reverses this with the edit colours. Other
    ''' control types and other enum values are left unchanged.
    ''' </summary>
    Public Function ShowControlColourControl(ByRef rctlCurrent As System.Windows.Forms.Control, ByVal vlngControlType As qgControlTypeEnum) As Boolean


        Dim cntCurrent As System.Windows.Forms.Control

        On Error GoTo ErrLabel

        Select Case vlngControlType

            Case qgControlTypeEnum.DisplayOnly
                cntCurrent = rctlCurrent

                ' Select Case True runs the first Case whose TypeOf test holds, so each control
                ' gets at most one branch.
                Select Case True

                    Case TypeOf cntCurrent Is System.Windows.Forms.MaskedTextBox

                        With cntCurrent
                            .TabStop = False
                            ' FromOle turns the numeric OLE colour value into a .NET Color.
                            .ForeColor = Drawing.ColorTranslator.FromOle(glng_COLOUR_DISPLAY_FOREGROUND)
                            .BackColor = Drawing.ColorTranslator.FromOle(12648447)
                        End With

                    Case TypeOf cntCurrent Is System.Windows.Forms.CheckBox

                        With cntCurrent
                            .TabStop = False
                            .Enabled = False
                        End With

                    Case TypeOf cntCurrent Is System.Windows.Forms.Label

                        With cntCurrent
                            .ForeColor = Drawing.ColorTranslator.FromOle(glng_COLOUR_DISPLAY_FOREGROUND)
                            .BackColor = Drawing.ColorTranslator.FromOle(12648447)
                        End With

                End Select

                cntCurrent = Nothing

            Case qgControlTypeEnum.EditMode

                cntCurrent = rctlCurrent

                Select Case True

                    Case TypeOf cntCurrent Is System.Windows.Forms.MaskedTextBox

                        With cntCurrent
                            .TabStop = True
                            .ForeColor = Drawing.ColorTranslator.FromOle(glng_COLOUR_EDIT_FOREGROUND)
                            .BackColor = Drawing.ColorTranslator.FromOle(glng_COLOUR_EDIT_BACKGROUND)
                        End With

                    Case TypeOf cntCurrent Is System.Windows.Forms.CheckBox

                        With cntCurrent
                            .TabStop = True
                            .Enabled = True
                        End With

                    Case TypeOf cntCurrent Is System.Windows.Forms.Label

                        With cntCurrent
                            .ForeColor = Drawing.ColorTranslator.FromOle(glng_COLOUR_EDIT_FOREGROUND)
                            .BackColor = Drawing.ColorTranslator.FromOle(glng_COLOUR_EDIT_BACKGROUND)
                        End With

                End Select

                cntCurrent = Nothing

        End Select

        Return (True)

        Exit Function

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ShowControlColour"
            End If

            ' Re-raised with the same number and description, so the caller's own handler decides
            ' what to show.
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Combo boxes get their own routine because the style changes too. Display-only sets Simple
    ''' style, and edit mode sets DropDownList, which accepts only items from the list. Errors carry
    ''' the same source text as ShowControlColourControl.
    ''' </summary>
    Public Function ShowControlColourcbo(ByRef rctlCurrent As System.Windows.Forms.ComboBox, ByVal vlngControlType As qgControlTypeEnum) As Boolean


        Dim cntCurrent As System.Windows.Forms.ComboBox

        On Error GoTo ErrLabel

        Select Case vlngControlType

            Case qgControlTypeEnum.DisplayOnly
                cntCurrent = rctlCurrent

                Select Case True

                    Case TypeOf cntCurrent Is System.Windows.Forms.ComboBox

                        With cntCurrent
                            .DropDownStyle = ComboBoxStyle.Simple
                            .TabStop = False
                            .ForeColor = Drawing.ColorTranslator.FromOle(glng_COLOUR_DISPLAY_FOREGROUND)
                            .BackColor = Drawing.ColorTranslator.FromOle(12648447)
                        End With

                End Select

                cntCurrent = Nothing

            Case qgControlTypeEnum.EditMode

                cntCurrent = rctlCurrent

                Select Case True

                    Case TypeOf cntCurrent Is System.Windows.Forms.ComboBox

                        With cntCurrent
                            .DropDownStyle = ComboBoxStyle.DropDownList
                            .TabStop = True
                            .ForeColor = Drawing.ColorTranslator.FromOle(glng_COLOUR_EDIT_FOREGROUND)
                            .BackColor = Drawing.ColorTranslator.FromOle(glng_COLOUR_EDIT_BACKGROUND)
                        End With

                End Select

                cntCurrent = Nothing

        End Select

        Return (True)

        Exit Function

ErrLabel:

        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ShowControlColour"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With


    End Function

    ''' <summary>
    ''' Reads pay record vlngPKPay. If its first item's TaxWM equals vlngTaxWM, it points the
    ''' supplied history record at vlngNewPKPay and saves it. Example: 12 against a stored 12 moves
    ''' FKpay and returns the update result, while 11 against 12 leaves it and returns True. When
    ''' vblnLeaveClosedAtPreviousPeriod is True nothing is read and the result is False. There is no
    ''' error handler, so exceptions reach the caller.
    ''' </summary>
    Private Function UpdateTaxWMOfAutoEnrolHistoryRecord(vlngPKPay As Long, vlngTaxWM As Long, vlngNewPKPay As Long,
                                vblnLeaveClosedAtPreviousPeriod As Boolean, ByRef rcolAutoEnrolHistory As VELRERIX.clsAutoEnrolHistory) As Boolean

        Dim lblnSuccess As Boolean = True
        Dim lobjPay As New VELRERIX.clsPays
        Dim lblnAutoEnrolmentProcessed As Boolean

        If Not vblnLeaveClosedAtPreviousPeriod Then
            lblnSuccess = gobjVELRERIX.TorteTecSelectEntity("Pay", vlngPKPay, lobjPay)
            If lblnSuccess Then
                If (vlngTaxWM = lobjPay.Item(1).TaxWM) Then
                    rcolAutoEnrolHistory.FKpay = vlngNewPKPay
                    lblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("AutoEnrolHistory", rcolAutoEnrolHistory)
                End If
            End If
            lblnAutoEnrolmentProcessed = lblnSuccess
        End If

        Return lblnAutoEnrolmentProcessed

    End Function

#Region "Pension Processing"

    ''' <summary>
    ''' Runs in order: turn the pay frequency key into its description, get the start and end dates
    ''' of period lngPayWM for the current company, fetch absence rows from the period start, update
    ''' employer pension from the first row, then remove the fetched rows. A False from any lookup
    ''' skips the remaining steps without a message.
    ''' </summary>
    Public Sub BackProcessERPensionContributionFromEmployeeAbsence(vlngPKPay As Long, vlngPKEmployee As Long, lngPayWM As Long, lngFKLUPayFrequency As Long)

        On Error GoTo ErrLabel

        Dim lstrPayFrequency As String
        Dim lobjPays As New BRASAVEL.clsPay
        Dim ldtmPayPeriodStart As Date
        Dim ldtmPayPeriodEnd As Date
        Dim lintWeeksPerPeriod As Integer
        Dim lintYear As Integer
        Dim lblnSuccess As Boolean
        Dim lobjEmployeeAbsence As BRASAVEL.clsEmployeeAbsence
        Dim lobjDataset As DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceDataTable
        Dim lobjEmpPensionFund As New BRASAVEL.clsEmployeePensionFund
        Dim lobjMessages As New List(Of BRASAVEL.clsBLLMessage)
        Dim lobjError As VELRERIX.clsError
        Dim lstrError As String
        Dim lstrErrCoor As String


        lobjEmployeeAbsence = New BRASAVEL.clsEmployeeAbsence
        lobjDataset = New DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceDataTable

        lstrPayFrequency = ""
        Dim lobjLUPayFrequency As New BRASAVEL.clsLUPayFrequency

        If lobjLUPayFrequency.GetDescriptionFromPK(lstrPayFrequency, lngFKLUPayFrequency) Then

            '****Get Pay End Date from Pay WM given with Date Range - 1
            If lobjPays.GetStartAndEndOfPayPeriod(gobjGlobalData.CurrentCompany.PKCompany, lngPayWM, lstrPayFrequency, ldtmPayPeriodEnd,
                            ldtmPayPeriodStart) Then

                'EmployeeAbsence Table - Must Get recordset filtered by Employee and date range          
                If lobjEmployeeAbsence.GetEmployeeAbsenceERPensionByEmployeeAndDate(vlngPKEmployee, ldtmPayPeriodStart, lobjDataset) Then

                    ' A failed update shows only the first message returned; the following delete
                    ' still runs.
                    If Not lobjEmpPensionFund.UpdateERPensionFromEmployeeAbsence(lobjDataset.Rows(0), vlngPKEmployee, lobjMessages) Then
                        DisplayWarningMessage(lobjMessages(0).MessageDescription)
                    End If

                    ' The fetched absence rows are removed whether or not the pension update
                    ' succeeded.
                    lobjEmployeeAbsence.DeleteEmployeeAbsenceRowsfromDataTable(lobjDataset)

                End If

            End If
        End If

        Exit Sub

ErrLabel:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.BackProcessERPensionContributionFromEmployeeAbsence"
            End If

            ' Re-raised with this routine's qualified source so the caller's handler can report
            ' where it failed.
            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Sub


#End Region


End Module
