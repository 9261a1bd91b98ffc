' Runs a batch pay for the current company from temporary batch input rows. The Continue handler
' saves the option boxes to global and company state, finds the "(None)" customer and billing rate
' keys, and calls BulkProcess, which feeds the rows in order to ProcessBatchInput. That method
' keeps per-employee running state in BulkProcess's locals. When the employee key changes it
' finishes the previous employee through ProcessEmployee (validate, pay, optionally close) before
' loading the next. All work goes through the shared gobjGlobalData object and the open main
' form's Pay object and pay collections. Rejections and warnings become anomaly records, which
' RunAnomalyReport summarises at the end.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Friend Class frmBureauBulkProcess
    Inherits System.Windows.Forms.Form

    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum
    Private Enum qgImagePayStatus
        qgPayImageStatusUnprocessed = 1
        qgPayImageStatusOpenandNotPaid = 2
        qgPayImageStatusOpenandPaid = 3
        qgPayImageStatusClosed = 4
    End Enum


#Region "CONSTANTS"

    ''' <summary>
    ''' Serves two purposes: it is the prefix of every error Source set in this class, and it is the
    ''' key used to find the main form in Application.OpenForms. Changing it changes both the error
    ''' text and which open form every method works against.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmMain"
    Private Const mbln_SHOW_TIMINGS As Boolean = True

    ''' <summary>
    ''' Anomaly texts that ValidateEmployee, PayEmployee, CloseEmployee and ClosePayPeriod write
    ''' into the anomaly report. The wording here is exactly what the report reader sees, so editing
    ''' a constant changes report output.
    ''' </summary>
    Private Const mstr_ANOMALY_ONHOLD As String = "Employee is on hold"
    Private Const mstr_ANOMALY_TRADE_DISPUTE As String = "Employee is involved in a Trade Dispute"
    Private Const mstr_ANOMALY_LEAVER As String = "Employee has left the company"
    Private Const mstr_ANOMALY_DECEASED As String = "Employee is Deceased"
    Private Const mstr_ANOMALY_RETIREE As String = "Employee has reached retirement age. NI Code may need to be changed."
    Private Const mstr_ANOMALY_ALREADY_PAID As String = "Employee has already been paid for this pay period"
    Private Const mstr_ANOMALY_ALREADY_PAID_TODAY As String = "Employee has already been paid for today"
    Private Const mstr_ANOMALY_NOT_PAID_FOR_PREVIOUS_PERIOD As String = "Employee has not been paid for previous period"
    Private Const mstr_ANOMALY_CLOSED As String = "Employee has not been paid so can not be closed"
    Private Const mstr_ANOMALY_CLOSED_EARLIER_PERIOD As String = "Employee has not been closed for an earlier pay period"
    Private Const mstr_ANOMALY_ZERO_NET_PAY As String = "Employee has zero net pay"
    Private Const mbln_DEBUG_MODE As Boolean = False
    Private Const mstr_ANOMALY_NEGATIVE_NET_PAY As String = "Employee has negative net pay"
    Private Const mstr_ANOMALY_LESS_THAN_NMW As String = "Employee pay rate is less than National Minimum Wage rate."

#End Region

#Region "PRIVATE VARIABLES"

    ''' <summary>
    ''' Plain backing fields for the public properties below. Only CloseBatch, EmpChangesOnly and
    ''' EmpDataExists are read by the processing code in this class.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mlngModificationMode As modEnums.qgModificationModeEnum
    Private mlngPayFrequency As modEnums.qgPayFrequencyEnum

    Private mstrFormCaption As String
    Private mlngWhereLevel1Field As modEnums.qgDisplayLevelsEnum
    Private mlngWhereLevel1Value As Integer
    Private mlngWhereLevel2Field As modEnums.qgDisplayLevelsEnum
    Private mlngWhereLevel2Value As Integer
    Private mlngWhereLevel3Field As modEnums.qgDisplayLevelsEnum
    Private mlngWhereLevel3Value As Integer
    ''' <summary>
    ''' Set from chkCloseBatch in cmdContinue_Click just before the run. ProcessEmployee reads it to
    ''' decide whether CloseEmployee follows a successful pay.
    ''' </summary>
    Private mblnCloseBatch As Boolean
    ''' <summary>
    ''' True when only employee data is to be updated. Rows then change employee records but
    ''' ProcessEmployee is not called, so nothing is calculated or paid and the batch values stay
    ''' saved.
    ''' </summary>
    Private mblnEmpChangesOnly As Boolean
    ''' <summary>
    ''' Must be set by the caller before the form loads, because Initialise reads it only once, at
    ''' load, to enable or disable chkEmpChanges.
    ''' </summary>
    Private mblnEmpDataExists As Boolean
    ''' <summary>
    ''' Key of the customer whose code is "(None)", found in cmdContinue_Click and stamped on each
    ''' new pay addition and deduction. It keeps its previous value, 0 on first use, if no such
    ''' customer exists.
    ''' </summary>
    Private mlngKCustomerNone As Integer
    ''' <summary>
    ''' Key of the billing rate whose code is "(None)". It is looked up and used in the same way as
    ''' the customer key above.
    ''' </summary>
    Private mlngKBillingRateNone As Integer

    'AEOs
    Private mdblAccruedHPay As Double
#End Region

#Region "PUBLIC PROPERTIES"
    Public Property EmpDataExists() As Boolean
        Get
            EmpDataExists = mblnEmpDataExists
        End Get
        Set(ByVal Value As Boolean)
            mblnEmpDataExists = Value
        End Set
    End Property

    Public Property EmpChangesOnly() As Boolean
        Get
            EmpChangesOnly = mblnEmpChangesOnly
        End Get
        Set(ByVal Value As Boolean)
            mblnEmpChangesOnly = Value
        End Set
    End Property

    Public Property CloseBatch() As Boolean
        Get
            CloseBatch = mblnCloseBatch
        End Get
        Set(ByVal Value As Boolean)
            mblnCloseBatch = Value
        End Set
    End Property

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    Public Property FormCaption() As String
        Get
            FormCaption = mstrFormCaption
        End Get
        Set(ByVal Value As String)
            mstrFormCaption = Value
        End Set
    End Property

    Public Property WhereLevel1Field() As modEnums.qgDisplayLevelsEnum
        Get
            WhereLevel1Field = mlngWhereLevel1Field
        End Get
        Set(ByVal Value As modEnums.qgDisplayLevelsEnum)
            mlngWhereLevel1Field = Value
        End Set
    End Property

    Public Property WhereLevel2Field() As modEnums.qgDisplayLevelsEnum
        Get
            WhereLevel2Field = mlngWhereLevel2Field
        End Get
        Set(ByVal Value As modEnums.qgDisplayLevelsEnum)
            mlngWhereLevel2Field = Value
        End Set
    End Property

    Public Property WhereLevel3Field() As modEnums.qgDisplayLevelsEnum
        Get
            WhereLevel3Field = mlngWhereLevel3Field
        End Get
        Set(ByVal Value As modEnums.qgDisplayLevelsEnum)
            mlngWhereLevel3Field = Value
        End Set
    End Property

    Public Property WhereLevel1Value() As Integer
        Get
            WhereLevel1Value = mlngWhereLevel1Value
        End Get
        Set(ByVal Value As Integer)
            mlngWhereLevel1Value = Value
        End Set
    End Property

    Public Property WhereLevel2Value() As Integer
        Get
            WhereLevel2Value = mlngWhereLevel2Value
        End Get
        Set(ByVal Value As Integer)
            mlngWhereLevel2Value = Value
        End Set
    End Property

    Public Property WhereLevel3Value() As Integer
        Get
            WhereLevel3Value = mlngWhereLevel3Value
        End Get
        Set(ByVal Value As Integer)
            mlngWhereLevel3Value = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Prepares the form from global state at load. The prompt names the current company, and the
    ''' progress bar is docked at the bottom and hidden until BulkProcess shows it. The company
    ''' ExcludeOnHold flag is mirrored into its check box, and the employee-changes-only option is
    ''' enabled only when EmpDataExists was set beforehand. Errors are re-raised to
    ''' frmBureauBulkProcess_Load, which displays them.
    ''' </summary>
    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel

        Dim oldCursor As System.Windows.Forms.Cursor

        ' The cursor is saved first so the wait cursor shown during setup can be put back
        ' afterwards.
        oldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        With Me
            lblTitle2.Text = "Click on Continue  to Process all Batches " & vbCrLf & "for Company " & gobjGlobalData.CurrentCompany.CompanyName & "."
            'Icon
            DisplayFormIcon(Me)
            prgEmployeesProcessed.Dock = System.Windows.Forms.DockStyle.Bottom
            prgEmployeesProcessed.Visible = False
            If gobjGlobalData.CurrentCompany.ExcludeOnHold Then
                chkExcludeOnHold.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkExcludeOnHold.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            ' This is the only read of EmpDataExists, so setting the property after Load has no
            ' effect on the check box.
            If EmpDataExists Then
                chkEmpChanges.Enabled = True
            Else
                chkEmpChanges.Enabled = False
            End If
        End With

        System.Windows.Forms.Cursor.Current = oldCursor

        Exit Function

' Error pattern used throughout this class: an error whose Source equals the literal tested here
' gets the module prefix and the method name as its Source and is raised again. Errors from other
' sources keep their own Source. The nearest handler that displays errors then shows where the
' failure happened.
ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function
    Private Sub PopulateForm()

        On Error GoTo ErrLabel

        Exit Sub

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Drives the whole run and returns the last value of blnOK: the purge, the final employee save
    ''' or the final pay history insert. Rows come either from the current company or, with
    ''' cross-company search, from every row whose Processed flag is 0. They go one at a time to
    ''' ProcessBatchInput, which keeps its per-employee running state in the ByRef locals declared
    ''' here. The last employee is finished after the loop, because ProcessBatchInput finishes an
    ''' employee only when the next employee's row arrives.
    ''' </summary>
    Private Function BulkProcess() As Boolean
        Dim lngRecordCount As Integer
        Dim objTempBatchInputs As clsTempBatchInputs
        Dim objTempBatchInput As clsTempBatchInput
        Dim blnOK, blnOpen As Boolean
        Dim blnProcessed As Boolean
        Dim frmMain As frmMain
        Dim blnProcessedOK As Boolean
        ' Key of the employee whose rows are being applied. A value of 0 tells ProcessBatchInput
        ' that no employee is loaded yet, so it loads the first one instead of finishing a
        ' previous one.
        Dim lngKEmployee As Integer
        ' Key of the employee whose row failed. That employee's following rows are passed over
        ' until a row for another employee appears, so the skip covers all of an employee's rows
        ' only when they are adjacent.
        Dim lngSkipEmployee As Integer
        Dim lngPurgeCount As Integer

        Dim blnSkipEmployee As Boolean
        Dim blnEmployeeDirty As Boolean
        Dim blnStdHoursChanged As Boolean
        Dim dblStdHours As Double
        Dim lngAnomaliesCount As Integer
        Dim lngPaidCount As Integer
        ' Set by PayEmployee when an informational entry, such as a tax refund or holiday year
        ' end, was written, so that the anomaly report opens even with no rejections or warnings.
        ' Only the ProcessEmployee call after the loop updates this local. ProcessBatchInput
        ' passes its own local for the employees it finishes.
        Dim blnRunAnomaly As Boolean = False
        Dim blnBasicPayChanged As Boolean
        Dim dblBasicPay As Double
        Dim blnNewPayhistory As Boolean
        Dim objPayHistory As clsPayHistory
        ' Passed in the warnings-count position of ProcessBatchInput, ProcessEmployee and
        ' RunAnomalyReport, so it accumulates the run's warning count.
        Dim lngNewPayIndicator As Integer
        Dim dtmPayslipDate As Date

        On Error GoTo ErrLabel

        ' False until the first handled row has passed NESTCalculationChecks. The check therefore
        ' runs once per run, for the first row's employee and pay period, and only in the
        ' Automatic feature set.
        Dim proceed As Boolean
        ' Captured only with cross-company search, because SetCurrentEmployee may then switch
        ' CurrentCompany to each batch employee's company. The captured company is put back at the
        ' end and in the error handler.
        Dim objSavedCompany As clsCompany

        ' The run uses the main form's Pay object and pay collections as its working area, so the
        ' main form must be open. Every method here finds it by the module-name constant.
        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)
        blnSkipEmployee = False
        objPayHistory = New clsPayHistory

        If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee Then
            objSavedCompany = gobjGlobalData.CurrentCompany
        End If

        ' Not binds tighter than And, so the run is refused only in pay mode, with unaccepted
        ' period dates, and when the run is not employee-changes-only. A changes-only run pays
        ' nothing and is let through.
        If Not gobjGlobalData.CurrentCompany.PayPeriodsAccepted And gobjGlobalData.CurrentUser.QPayMode And Not EmpChangesOnly Then
            'If Pay Period End Dates have not been accepted, a pay cannot be made
            blnOK = False
            DisplayWarningMessage("Payslip Dates and Pay Period End Dates have not been accepted" & vbNewLine & vbNewLine & _
            "Please check then Accept all Dates in the Calendar tab of the Company maintenance form before performing a calculation")
        Else
            ' Clears the current user's earlier anomaly records before this run writes new ones.
            ' The result becomes blnOK, which later steps may overwrite.
            blnOK = gobjVELRERIX.TorteTecPurgeAnomalies(gobjGlobalData.CurrentUser.PKUser, lngPurgeCount)
            With gobjGlobalData
                ' Global flags that mark a bulk bureau run in progress for shared code. Both are
                ' cleared after the loop and again in the error handler.
                .BureauBulkPay = True
                .BulkProcess = True
            End With

            objTempBatchInputs = New clsTempBatchInputs
            ' Without cross-company search only this company's rows are selected. With it, rows
            ' are selected by a Processed value of 0 across companies, and SetCurrentEmployee
            ' moves CurrentCompany with each employee.
            If Not gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee Then
                If gobjVELRERIX.TorteTecSelectTempBatchInputByCompany(gobjGlobalData.CurrentCompany.PKCompany, objTempBatchInputs) Then
                    prgEmployeesProcessed.Minimum = 0
                    ' The progress maximum is the number of rows selected. AnomalyReport is
                    ' emptied and the counters zeroed only when the select succeeds.
                    prgEmployeesProcessed.Maximum = objTempBatchInputs.Count
                    gobjGlobalData.AnomalyReport = ""
                    prgEmployeesProcessed.Visible = True
                    lngAnomaliesCount = 0
                    lngNewPayIndicator = 0
                    lngPaidCount = 0

                End If

            Else

                ' Same preparation as the single-company branch, applied to the rows selected by
                ' their Processed flag.
                If gobjVELRERIX.TorteTecSelectEntityBybln("TempBatchInput", "Processed", 0, objTempBatchInputs) Then
                    prgEmployeesProcessed.Minimum = 0
                    prgEmployeesProcessed.Maximum = objTempBatchInputs.Count
                    gobjGlobalData.AnomalyReport = ""
                    prgEmployeesProcessed.Visible = True
                    lngAnomaliesCount = 0
                    lngNewPayIndicator = 0
                    lngPaidCount = 0
                End If

            End If

            blnSkipEmployee = False

            For Each objTempBatchInput In objTempBatchInputs.CollectionObj
                ' Once a row fails, skipping continues until the first row of a different
                ' employee. For example, with rows for keys 10, 10, 10, 11 where the first row for
                ' 10 fails, the next two rows for 10 are passed over and processing resumes at 11.
                If blnSkipEmployee Then
                    If objTempBatchInput.FKEmployee <> lngSkipEmployee Then
                        blnSkipEmployee = False
                    End If
                End If
                If Not blnSkipEmployee Then
                    ' DoEvents keeps the form painting and the progress bar moving during the long
                    ' loop. It also lets other UI events run between rows.
                    System.Windows.Forms.Application.DoEvents()
                    ' Only in the Automatic feature set, and only before the first handled row, is
                    ' the pay period in the row's Amount turned into a payslip date for the NEST
                    ' checks. A True result sets the main form's AbortBulkProcess and leaves the
                    ' loop. The finishing steps after the loop still run.
                    If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Automatic Then
                        If Not proceed Then
                            With objTempBatchInput
                                SetCurrentEmployee(.FKEmployee)
                                dtmPayslipDate = GetPayslipdateForPayPeriod(.Amount, gobjGlobalData.CurrentEmployee.FKLUPayFrequency)

                                If NESTCalculationChecks(dtmPayslipDate, gobjGlobalData.CurrentEmployee.FKLUPayFrequency, .Amount) Then
                                    frmMain.AbortBulkProcess = True
                                    Exit For
                                Else
                                    proceed = True
                                End If
                            End With
                        End If
                    End If

                    ' Progress is set before the row is handled and counts skipped and
                    ' already-processed rows too. It starts at 0 and shows Count minus 1 on the
                    ' last row.
                    prgEmployeesProcessed.Value = lngRecordCount

                    ' Rows already flagged Processed are passed over but still counted for
                    ' progress.
                    If Not objTempBatchInput.Processed Then
                        blnProcessedOK = ProcessBatchInput(objTempBatchInput, lngKEmployee, blnEmployeeDirty, dblStdHours, blnStdHoursChanged, lngAnomaliesCount, lngPaidCount, dblBasicPay, blnBasicPayChanged, blnNewPayhistory, objPayHistory, lngNewPayIndicator)
                        If blnProcessedOK Then
                            ' Set Processed flag for TempBatchInput record.
                            objTempBatchInput.Processed = True
                            ' The Processed flag is saved after each successful row, so a rerun
                            ' after a later failure does not apply the same row again.
                            gobjVELRERIX.TorteTecUpdateEntity("tempbatchinput", objTempBatchInput)
                            blnProcessed = True
                        Else
                            ' A failed row marks its employee for skipping. The employee's pending
                            ' state in the ByRef locals is left as it was.
                            blnSkipEmployee = True
                            lngSkipEmployee = objTempBatchInput.FKEmployee
                        End If

                    End If
                End If
                lngRecordCount = lngRecordCount + 1

            Next objTempBatchInput
            ' Update employee
            If blnEmployeeDirty Then
                ' Saves field changes made by the last employee's rows, such as hours, tax code or
                ' holiday counts. Earlier employees are saved inside ProcessBatchInput when the
                ' key changes.
                blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
            End If

            ' When the run ended while skipping, the last employee had a failed row, so it is not
            ' finished: there is no pay history insert and no ProcessEmployee call.
            If blnSkipEmployee Then
                ' BulkBatch Anomaly - record is locked so we must abort batch :-(
                If gobjGlobalData.CurrentEmployee.QPayMode Then
                    ' In pay mode the employee lock is released. A failure to release is
                    ' deliberately ignored.
                    blnOpen = False
                    If Not (frmMain.SetEmployeeLock(blnOpen, "Anomaly Pay Record")) Then
                        'Just Keep Processing, even though the record can't be locked
                    End If
                End If

            Else

                ' The last employee is finished only when there were rows and at least one
                ' succeeded. The pending pay history record from pay-rate rows is inserted first,
                ' then ProcessEmployee pays the employee unless only employee changes were
                ' requested.
                If (objTempBatchInputs.Count > 0) And blnProcessed Then
                    ' The pending record is inserted only if a rate or salary row created one that
                    ' did not match an existing history record.
                    If blnNewPayhistory Then
                        ' Save pay history record if it has changed.
                        blnOK = gobjVELRERIX.TorteTecInsertEntity("PayHistory", objPayHistory)
                        objPayHistory = New clsPayHistory
                        blnNewPayhistory = False
                    End If
                    ' ProcessEmployee also restores the std hours and basic pay replaced by batch
                    ' rows, so in changes-only mode those batch values stay as the saved ones.
                    If Not EmpChangesOnly Then
                        ProcessEmployee(blnStdHoursChanged, dblStdHours, lngKEmployee, lngAnomaliesCount, lngPaidCount, dblBasicPay, blnBasicPayChanged, lngNewPayIndicator, blnRunAnomaly)
                    End If

                    ' The audit entry receives a newly created employee object rather than the
                    ' current employee, together with the COMPANY marker and the current
                    ' employee's CurTaxAtWM value.
                    Dim clsEmp As New clsEmployee
                    WriteAuditPayment(gobjGlobalData.CurrentCompany, clsEmp, "COMPANY", gobjGlobalData.CurrentEmployee.CurTaxAtWM, "")
                Else
                    'No batch input records.... in this company.
                    DisplayInformationMessage("There are no Batch Input records to process for this company")

                End If
            End If
            ' The progress bar is hidden and reset before the summary message box appears.
            prgEmployeesProcessed.Visible = False
            prgEmployeesProcessed.Value = prgEmployeesProcessed.Minimum
            ' The summary and report run whether or not any row was processed. The counts are the
            ' totals built up through ProcessBatchInput and the final ProcessEmployee.
            RunAnomalyReport(lngAnomaliesCount, lngPaidCount, blnRunAnomaly, lngNewPayIndicator)
            'Pay all employees on payroll if paymode and checkbox is ticked
            With gobjGlobalData
                ' The bulk flags are cleared before PayAllEmployeesInCompany, which sets
                ' BulkProcess again for its own calls and restores the value it found afterwards.
                .BulkProcess = False
                .BureauBulkPay = False
                ' PayAllEmployees was set from chkPayAllEmployees in cmdContinue_Click.
                ' PaySelectionTaxWm is whatever pay period the last processed employee left.
                If .PayAllEmployees Then
                    PayAllEmployeesInCompany(.PaySelectionTaxWm)
                End If
            End With
            ' The main form's Calculated flag is cleared and its tree is reloaded for the current
            ' company once the run is over.
            frmMain.Calculated = False
            frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
        End If

        ' With cross-company search, CurrentCompany may now be the last employee's company. The
        ' company that was current at the start is restored and the tree is reloaded for it.
        If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee Then
            If Not objSavedCompany Is Nothing Then
                gobjGlobalData.CurrentCompany = objSavedCompany
                frmMain.PopulateTreeView(objSavedCompany.CompanyName)
            End If

        End If

        objTempBatchInputs = Nothing
        ' cmdContinue_Click uses this result only to choose between the processed and
        ' not-processed captions.
        BulkProcess = blnOK
        frmMain.Calculated = False

        frmMain = Nothing

        Exit Function

' Errors are displayed here rather than raised. The bulk flags, progress bar and saved company are
' then put back so the application is not left in bulk mode.
ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".BulkProcess"
            End If
            Call DisplayErrorMessage(Err)
        End With
        gobjGlobalData.BulkProcess = False
        gobjGlobalData.BureauBulkPay = False
        prgEmployeesProcessed.Visible = False
        If Not objSavedCompany Is Nothing Then
            gobjGlobalData.CurrentCompany = objSavedCompany
        End If

    End Function

    ''' <summary>
    ''' Employee-changes-only mode cannot be combined with paying all employees or closing the
    ''' batch. Both options are cleared and disabled while it is checked, and re-enabled but left
    ''' unchecked when it is cleared.
    ''' </summary>
    Private Sub chkEmpChanges_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEmpChanges.CheckStateChanged
        On Error GoTo ErrLabel
        If (chkEmpChanges.CheckState = System.Windows.Forms.CheckState.Checked) Then
            chkPayAllEmployees.Enabled = False
            chkCloseBatch.Enabled = False
            chkPayAllEmployees.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkCloseBatch.CheckState = System.Windows.Forms.CheckState.Unchecked
            EmpChangesOnly = True

        Else
            chkPayAllEmployees.Enabled = True
            chkCloseBatch.Enabled = True
            EmpChangesOnly = False

        End If
        Exit Sub
ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".chkEmpChanges_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Collects the options, resolves lookup keys and starts BulkProcess. The user's current
    ''' employee key is saved first and restored afterwards, because the run moves CurrentEmployee
    ''' through every batch employee. Continue stays disabled after the run so the same form cannot
    ''' start a second run, and Cancel is relabelled Close.
    ''' </summary>
    Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click

        On Error GoTo ErrLabel

        Dim atoday As Date = Today
        Dim blnOK As Boolean
        Dim lngCount As Integer
        Dim oldCursor As System.Windows.Forms.Cursor
        Dim objCustomers As clsCustomers
        Dim objBillingRates As clsBillingRates
        ' A first character of 8 in the third registration PIN group skips the licence expiry
        ' test. The character is converted with CDbl, so a non-numeric character raises an error
        ' that the handler below displays.
        If CDbl(LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1)) = 8 Then
            'Tortetec Enterprise

        ElseIf (Year(atoday) >= Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate)) And (Month(Today) > Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate)) Then

            LicenseExpiredMessage()
            Exit Sub
        End If
        ' Finds the customer whose code is exactly "(None)" and keeps its key for the pay
        ' additions and deductions created during the run. The first match wins.
        objCustomers = New clsCustomers
        blnOK = gobjVELRERIX.TorteTecSelectEntities("Customer", clsQTACBL.TorteTecFieldSelectionEnum.Selection_Basic, objCustomers)
        If blnOK Then
            For Each objCustomer As clsCustomer In objCustomers.CollectionObj
                If objCustomer.CustomerCode = "(None)" Then
                    mlngKCustomerNone = objCustomer.PKCustomer
                    Exit For
                End If
            Next
        End If

        ' Same lookup for the billing rate whose code is exactly "(None)".
        objBillingRates = New clsBillingRates
        blnOK = gobjVELRERIX.TorteTecSelectEntities("BillingRate", clsQTACBL.TorteTecFieldSelectionEnum.Selection_Basic, objBillingRates)
        If blnOK Then
            For Each objBillingRate As clsBillingRate In objBillingRates.CollectionObj
                If objBillingRate.RateCode = "(None)" Then
                    mlngKBillingRateNone = objBillingRate.PKBillingRate
                    Exit For
                End If
            Next
        End If


        oldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The current employee key is remembered so that SetCurrentEmployee can make that employee
        ' current again after the run.
        lngCount = gobjGlobalData.CurrentEmployee.PKEmployee
        ' Cleared so an already-paid state left from earlier work does not reject the first batch
        ' employee in ValidateEmployee.
        gobjGlobalData.EmployeeAlreadyPaid = False

        ' The caption shows which mode is running while the wait cursor is up.
        If EmpChangesOnly Then
            lblTitle2.Text = "Processing Employee Data only. "
        Else
            lblTitle2.Text = "Processing all Batches. "
        End If
        If chkPayAllEmployees.CheckState = System.Windows.Forms.CheckState.Checked Then
            gobjGlobalData.PayAllEmployees = True
        Else
            gobjGlobalData.PayAllEmployees = False
        End If
        If chkCloseBatch.CheckState = System.Windows.Forms.CheckState.Checked Then
            CloseBatch = True
        Else
            CloseBatch = False
        End If
        ' The exclude-on-hold choice is saved to the company record before processing. Initialise
        ' reads it back as the default the next time the form opens.
        If chkExcludeOnHold.CheckState = System.Windows.Forms.CheckState.Checked Then
            gobjGlobalData.CurrentCompany.ExcludeOnHold = True
        Else
            gobjGlobalData.CurrentCompany.ExcludeOnHold = False
        End If
        ' The company save result is overwritten by later steps and does not stop the run.
        blnOK = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)

        ' Continue is disabled before processing starts, so a second click cannot begin another
        ' run mid-loop.
        Me.cmdContinue.Enabled = False
        If BulkProcess() Then
            lblTitle2.Text = "All Batches Processed " & vbCrLf & "for Company " & gobjGlobalData.CurrentCompany.CompanyName & "."
        Else
            lblTitle2.Text = "No Batches were Processed " & vbCrLf & "for Company " & gobjGlobalData.CurrentCompany.CompanyName & "."
        End If
        ' During the run EmployeeList collects keys as ",key," entries. It is reset to a single
        ' comma afterwards.
        gobjGlobalData.EmployeeList = ","

        ' Reloads the employee that was current before the run. With cross-company search this
        ' also restores that employee's company.
        SetCurrentEmployee(lngCount)

        Me.cmdContinue.Enabled = False
        Me.cmdCancel.Text = "&Close"

        System.Windows.Forms.Cursor.Current = oldCursor

        Exit Sub

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".cmdContinue_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub
    ''' <summary>
    ''' F1 opens help for this form.
    ''' </summary>
    Private Sub frmBureauBulkProcess_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub
    ''' <summary>
    ''' Initialise raises its errors again, so they are displayed here and the form still opens.
    ''' </summary>
    Private Sub frmBureauBulkProcess_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel
        Call Initialise()
        Exit Sub
ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".Form_Load"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub
    ''' <summary>
    ''' Closes the form. After a run the button's caption reads Close.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' Applies one batch row. If the row belongs to a different employee than rlngPKEmployee, it
    ''' first finishes the previous employee (save, ProcessEmployee, pay history insert) and loads
    ''' the new one. The ByRef arguments are BulkProcess's running state: the employee key, dirty
    ''' flags, original std hours and basic pay for restoring, the counters and the pending pay
    ''' history record. A False result makes BulkProcess skip the employee's remaining rows.
    ''' </summary>
    Private Function ProcessBatchInput(ByVal vobjTempBatchInput As clsTempBatchInput, ByRef rlngPKEmployee As Integer, ByRef rblnEmployeeDirty As Boolean, ByRef rdblStdHours As Double, ByRef rblnStdHoursChanged As Boolean, ByRef rlngAnomaliesCount As Integer, ByRef rlngPaidCount As Integer, ByRef rdblBasicPay As Double, ByRef rblnBasicPayChanged As Boolean, ByRef rblnPayhistory As Boolean, ByRef robjPayHistory As clsPayHistory, ByRef rlngWarningsCount As Integer) As Boolean

        Dim blnRunAnomaly As Boolean = False

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim atoday As Date = Today
        Dim blnPaidToday As Boolean
        Dim intPayWm As Integer
        Dim frmMain As frmMain
        Dim strShortCode As String
        Dim lngCompanyMonth As Integer
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim strPayFrequency As String
        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)
        Dim strMsg As String = ""

        ' Pay-week rows carry a pay period in Amount and are checked first against the employee's
        ' last paid period. They also clear the accrued holiday pay left by a previous employee's
        ' top-up row.
        If vobjTempBatchInput.BatchExtraInputType = modEnums.qgBatchInputType.qgBatchInputPayWeek Then
            ' On the run's very first row no employee is loaded yet, so the row's employee is made
            ' current here.
            If rlngPKEmployee = 0 Then
                SetCurrentEmployee(vobjTempBatchInput.FKEmployee)
                gobjGlobalData.EmployeeAlreadyPaid = False
            End If
            Dim objWeekEmployee As clsEmployee = gobjGlobalData.CurrentEmployee
            ' For a row of a new employee while the previous employee is still current, the new
            ' employee is read separately. The period test then uses the new employee's LastPayWM
            ' without switching CurrentEmployee yet.
            If rlngPKEmployee <> 0 And rlngPKEmployee <> vobjTempBatchInput.FKEmployee Then
                Dim objWeekEmployees As New clsEmployees
                If gobjVELRERIX.TorteTecSelectEntity("Employee", vobjTempBatchInput.FKEmployee, objWeekEmployees) Then
                    objWeekEmployee = objWeekEmployees.Item(1)
                End If
            End If
            gobjGlobalData.PayFrequency = modMain.ReturnPayFrequency(gobjGlobalData.CurrentEmployee.PKEmployee, "")
            ' A period below the employee's LastPayWM is rejected. For example, LastPayWM 12 with
            ' Amount 11 is rejected, while Amount 12 passes this test.
            If vobjTempBatchInput.Amount < objWeekEmployee.LastPayWM Then
                rlngAnomaliesCount = rlngAnomaliesCount + 1
                blnOK = InsertReportPayAnomalyRecord(objWeekEmployee.Surname & ", " & objWeekEmployee.Forenames, objWeekEmployee.StaffNo, _
                            "Pay Period has already been processed.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                ' The function result is not assigned on this path, so it returns False and
                ' BulkProcess skips the rest of this employee's rows.
                blnOK = False
                Exit Function
            End If
            ' (Holiday) Accrued Pay
            mdblAccruedHPay = 0
        End If
        Dim lngPayFrequency As Integer


        ' First row of the run. There is no previous employee to finish: the main form's pay
        ' collections are emptied, the employee becomes current, the selected tax period is reset
        ' to 0, and the employee's pay is either opened or marked as already paid.
        If rlngPKEmployee = 0 Then
            ' EmployeeList is kept as a comma-delimited list with a leading comma, for example
            ' ",15,22,". An empty list is seeded with the leading comma first.
            If Len(gobjGlobalData.EmployeeList) = 0 Then
                gobjGlobalData.EmployeeList = ","
            End If
            SetCurrentEmployee(vobjTempBatchInput.FKEmployee)
            ClearfrmMainCollections()
            rlngPKEmployee = vobjTempBatchInput.FKEmployee
            ' PaySelectionTaxWm starts at 0 for the employee. A later pay-week row, or the
            ' pay-week case of ProcessExtraInputType, sets the real period.
            gobjGlobalData.PaySelectionTaxWm = 0
            With gobjGlobalData.CurrentEmployee
                gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & CStr(rlngPKEmployee) & ","

                If Not EmpChangesOnly Then
                    blnPaidToday = EmployeePaidToday(rlngPKEmployee)
                    ' Last pay statuses 1, 2, 5, 6, 7 and 8 only load the employee into the main
                    ' form. Status 3 counts as already paid either when the system date is used
                    ' and a pay is dated today, or when it is not used and LastPayWM equals the
                    ' selected period. Any other status opens a new pay through
                    ' OpenandPayEmployee.
                    If .LastPayStatus = 1 Or .LastPayStatus = 2 Or .LastPayStatus = 5 Or .LastPayStatus = 6 Or .LastPayStatus = 7 Or .LastPayStatus = 8 Then
                        ' can't process 
                        frmMain.LoadEmployee()
                    ElseIf .LastPayStatus = 3 And gobjGlobalData.CurrentConfiguration.UseSystemDate And blnPaidToday Then
                        gobjGlobalData.EmployeeAlreadyPaid = True
                    ElseIf .LastPayStatus = 3 And .LastPayWM = gobjGlobalData.PaySelectionTaxWm And Not gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                        gobjGlobalData.EmployeeAlreadyPaid = True
                    Else
                        frmMain.OpenandPayEmployee()
                    End If
                End If
            End With
        Else
            ' A change of employee key ends the previous employee's rows. Rows of one employee
            ' must therefore be consecutive; otherwise the employee is finished once for each
            ' separate run of its rows.
            If rlngPKEmployee <> vobjTempBatchInput.FKEmployee Then
                ' New Employee so process old one.
                If rblnEmployeeDirty Then
                    ' Unsaved field changes of the previous employee are written before
                    ' ProcessEmployee, which may put back the original std hours and basic pay and
                    ' save again.
                    blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                End If
                ' In changes-only mode the previous employee is saved but not validated or paid.
                If Not EmpChangesOnly Then
                    blnOK = ProcessEmployee(rblnStdHoursChanged, rdblStdHours, rlngPKEmployee, rlngAnomaliesCount, rlngPaidCount, rdblBasicPay, rblnBasicPayChanged, rlngWarningsCount, blnRunAnomaly)
                End If
                ' This flag is read from the main form after ProcessEmployee. When set it is
                ' cleared, and the row fails with the new employee not yet loaded.
                If frmMain.AbortCalculationForNextCheck Then
                    blnOK = False
                    frmMain.AbortCalculationForNextCheck = False
                    Exit Function
                Else
                    ' The pay history record built from the previous employee's rate rows is
                    ' inserted only after that employee has been paid. It is then replaced by an
                    ' empty record for the next employee.
                    If rblnPayhistory Then
                        ' Save pay history record if it has changed.
                        blnOK = gobjVELRERIX.TorteTecInsertEntity("PayHistory", robjPayHistory)
                        robjPayHistory = New clsPayHistory
                        rblnPayhistory = False
                    End If
                    ' The running key now points at the new employee, and the already-paid state
                    ' is reset for it.
                    rlngPKEmployee = vobjTempBatchInput.FKEmployee
                    gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & CStr(rlngPKEmployee) & ","
                    gobjGlobalData.EmployeeAlreadyPaid = False
                    ' Clears the main form's collections, loads the new employee and resets the
                    ' three per-employee change flags. The saved std hours and basic pay values
                    ' are overwritten only if the new employee's rows change them.
                    blnOK = PrepareNewEmployee(vobjTempBatchInput.FKEmployee, rblnEmployeeDirty, rblnStdHoursChanged, rblnBasicPayChanged)


                    gobjGlobalData.PayFrequency = modMain.ReturnPayFrequency(gobjGlobalData.CurrentEmployee.PKEmployee, "")
                    strPayFrequency = ""
                    ' The pay frequency of the employee's current pay history record is turned
                    ' into a local code used only by the range test below.
                    Dim objCurrentPayHistory As New clsPayHistory
                    'Create New Pay History Records on the fly
                    If GetCurrentPayHistoryRecord(objCurrentPayHistory, vobjTempBatchInput.FKEmployee) Then
                        ' The frequency text is upper-cased before matching. The codes are 1
                        ' monthly, 2 weekly, 3 two-weekly, 4 four-weekly, 5 quarterly, 6
                        ' half-yearly, 7 annual, and 0 for anything else or when no record is
                        ' found.
                        lngPayFrequency = objCurrentPayHistory.FKPayFrequency
                        objLUPayFrequencys = New clsLUPayFrequencys
                        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lngPayFrequency, objLUPayFrequencys) Then
                            strPayFrequency = objLUPayFrequencys.Item(1).PayFrequency
                            Select Case UCase(strPayFrequency)
                                Case "MONTHLY"
                                    lngCompanyMonth = 1
                                Case "WEEKLY"
                                    lngCompanyMonth = 2
                                Case "2-WEEKLY"
                                    lngCompanyMonth = 3
                                Case "4-WEEKLY"
                                    lngCompanyMonth = 4
                                Case "QUARTERLY"
                                    lngCompanyMonth = 5
                                Case "HALF-YEARLY"
                                    lngCompanyMonth = 6
                                Case "ANNUAL"
                                    lngCompanyMonth = 7
                                Case Else
                                    lngCompanyMonth = 0
                            End Select
                        End If
                    End If
                    ' EEMEC rows use Amount as the employee pension value rather than a period, so
                    ' they skip the range test.
                    If vobjTempBatchInput.BatchExtraInputType = modEnums.qgBatchInputType.qgBatchInputEEMEC Then

                    Else
                        ' And binds tighter than Or, so each frequency has its own limit: 12 for
                        ' codes 1, 5, 6 and 7, 53 weekly, 54 two-weekly and 56 four-weekly. Code 0
                        ' is never rejected. For example, a monthly employee's row with Amount 13
                        ' is rejected and the new employee's rows are skipped.
                        If (vobjTempBatchInput.Amount > 12) And (lngCompanyMonth = 1 Or lngCompanyMonth = 5 Or lngCompanyMonth = 6 Or lngCompanyMonth = 7) _
                        Or (vobjTempBatchInput.Amount > 53) And (lngCompanyMonth = 2) Or (vobjTempBatchInput.Amount > 54) And (lngCompanyMonth = 3) Or (vobjTempBatchInput.Amount > 56) And (lngCompanyMonth = 4) Then
                            rlngAnomaliesCount = rlngAnomaliesCount + 1
                            blnOK = InsertReportPayAnomalyRecord(gobjGlobalData.CurrentEmployee.Surname & ", " & gobjGlobalData.CurrentEmployee.Forenames, _
                            gobjGlobalData.CurrentEmployee.StaffNo, "Pay period is greater than allowed for pay frequency", gobjGlobalData.CurrentCompany.CompanyName, _
                            gobjGlobalData.CurrentCompany.ClientNumber, "")
                            blnOK = False
                            Exit Function
                        End If

                    End If
                    ' Same open-or-already-paid decision as for the first employee, except that
                    ' statuses 6 and 7 are not in the load-only list here and reach
                    ' OpenandPayEmployee.
                    With gobjGlobalData.CurrentEmployee
                        gobjGlobalData.EmployeeList = gobjGlobalData.EmployeeList & CStr(rlngPKEmployee) & ","

                        If Not EmpChangesOnly Then
                            blnPaidToday = EmployeePaidToday(rlngPKEmployee)

                            If .LastPayStatus = 1 Or .LastPayStatus = 2 Or .LastPayStatus = 5 Or .LastPayStatus = 8 Then
                                ' can't process 
                                frmMain.LoadEmployee()
                            ElseIf .LastPayStatus = 3 And gobjGlobalData.CurrentConfiguration.UseSystemDate And blnPaidToday Then
                                gobjGlobalData.EmployeeAlreadyPaid = True
                            ElseIf .LastPayStatus = 3 And .LastPayWM = gobjGlobalData.PaySelectionTaxWm And Not gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                                gobjGlobalData.EmployeeAlreadyPaid = True
                            Else
                                frmMain.OpenandPayEmployee()
                                ' After a pay is opened, a pending AnomalyReport is moved into an
                                ' anomaly record and cleared only when the NI code text is at its
                                ' very start, because IndexOf must return 0.
                                If Len(gobjGlobalData.AnomalyReport) > 0 And gobjGlobalData.AnomalyReport.IndexOf("NI Code may need to be changed") = 0 Then
                                    rlngAnomaliesCount = rlngAnomaliesCount + 1
                                    blnOK = InsertReportPayAnomalyRecord(gobjGlobalData.CurrentEmployee.Surname & ", " & gobjGlobalData.CurrentEmployee.Forenames, gobjGlobalData.CurrentEmployee.StaffNo, gobjGlobalData.AnomalyReport, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                    gobjGlobalData.AnomalyReport = ""
                                End If
                            End If
                        End If
                    End With
                End If
            End If
        End If

        ' Every row, including the one that triggered the employee change, is then applied to the
        ' employee now current.
        With vobjTempBatchInput
            ' A Nothing short code is treated as empty so that the length test below can run.
            If .ShortCode Is Nothing Then
                strShortCode = ""
            Else
                strShortCode = .ShortCode
            End If

            ' And binds tighter than Or. A row goes to ProcessAddDed when it has an
            ' addition/deduction key other than -1 or 0 outside changes-only mode, or when it has
            ' any short code at all, even in changes-only mode.
            If .FKAdditionDeduction <> -1 And .FKAdditionDeduction <> 0 And (Not EmpChangesOnly) Or strShortCode.Length > 0 Then
                ' ProcessAddDed writes its own anomaly record on rejection, so none is written
                ' here.
                blnOK = ProcessAddDed(vobjTempBatchInput, rlngAnomaliesCount)
            Else
                'Extra Input Type
                If .BatchExtraInputType <> -1 Then
                    ' A rejected extra input is reported with the message it returned. The row's
                    ' result is then the outcome of writing that anomaly record, so the employee's
                    ' later rows still run.
                    If ProcessExtraInputType(vobjTempBatchInput, rblnEmployeeDirty, rdblStdHours, rblnStdHoursChanged, strMsg, rdblBasicPay, rblnBasicPayChanged, rblnPayhistory, robjPayHistory) = False Then
                        rlngAnomaliesCount = rlngAnomaliesCount + 1
                        blnOK = InsertReportPayAnomalyRecord(gobjGlobalData.CurrentEmployee.Surname & ", " & gobjGlobalData.CurrentEmployee.Forenames, _
                                    gobjGlobalData.CurrentEmployee.StaffNo, strMsg, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                        ' end processing of this record
                    Else
                        ' NOP - transactionprocessing continues.
                        blnOK = True
                    End If
                Else
                    ' The pay period comes from today's date when the system date is used,
                    ' otherwise from the row's Amount.
                    If vobjTempBatchInput.BatchExtraInputType = modEnums.qgBatchInputType.qgBatchInputPayWeek Then
                        If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                            GetPayWMFromPayslipDate(atoday, gobjGlobalData.PayFrequency, intPayWm)
                            gobjGlobalData.PaySelectionTaxWm = intPayWm
                        Else
                            gobjGlobalData.PaySelectionTaxWm = vobjTempBatchInput.Amount
                        End If
                    End If
                End If
            End If
        End With

        ProcessBatchInput = blnOK

        frmMain = Nothing

        Exit Function

' Errors are displayed here rather than raised. The result is left unassigned and so is False, and
' BulkProcess skips the employee's remaining rows.
ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".ProcessBatchInput"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Function

    ''' <summary>
    ''' Applies one non-addition row according to its BatchExtraInputType, changing the current
    ''' employee, the main form's Pay object and collections, bank records or the pending pay
    ''' history record. rblnEmployeeDirty is set whenever the employee object changed, so the caller
    ''' saves it. Errors are raised again with this method's name.
    ''' </summary>
    Private Function ProcessExtraInputType(ByVal vobjTempBatchInput As clsTempBatchInput, ByRef rblnEmployeeDirty As Boolean, ByRef rdblStdHours As Double, ByRef rblnStdHoursChanged As Boolean, ByRef rstrMsg As String, ByRef rdblBasicPay As Double, ByRef rblnBasicPayChanged As Boolean, ByRef rblnPayhistory As Boolean, ByRef robjPayHistory As clsPayHistory) As Boolean

        On Error GoTo ErrLabel

        Dim frmMain As frmMain
        Dim blnOK As Boolean

        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)

        ' The result starts as True. A case sets it False, with a reason in rstrMsg, to make the
        ' caller write an anomaly.
        ProcessExtraInputType = True

        With vobjTempBatchInput

            Select Case .BatchExtraInputType

                Case modEnums.qgBatchInputType.qgBatchInputNone

                ' Hours rows replace std hours only for non-salaried employees, and not when the
                ' company pays with no hours and the row has 0 hours. The old hours go into
                ' rdblStdHours with rblnStdHoursChanged set, so ProcessEmployee can put the
                ' original hours back after paying with the batch hours.
                Case modEnums.qgBatchInputType.qgBatchInputHours
                    ' avoid potentially devastating outcomes due to the pence being rounded down to zero
                    If gobjGlobalData.CurrentCompany.PayifNoHours = True And gobjGlobalData.CurrentEmployee.Salaried = False And .Hours = 0 Then
                        ' The flag is cleared so ProcessEmployee does not restore hours that were
                        ' never replaced.
                        rblnStdHoursChanged = False
                    ElseIf gobjGlobalData.CurrentEmployee.Salaried = True Then
                        rblnStdHoursChanged = False
                    Else
                        ' If two hours rows arrive for one employee, this keeps the hours left by
                        ' the earlier row, not the stored original.
                        rdblStdHours = gobjGlobalData.CurrentEmployee.StdHours
                        gobjGlobalData.CurrentEmployee.StdHours = .Hours
                        If Not EmpChangesOnly Then
                            ' Outside changes-only mode the Pay basic pay is recalculated as hours
                            ' times rate, rounded to two decimals. For example, 37.5 hours at
                            ' 10.00 gives 375.00.
                            frmMain.Pay.BasicHrs = gobjGlobalData.CurrentEmployee.StdHours
                            frmMain.Pay.BasicRate = gobjGlobalData.CurrentEmployee.PayRate
                            frmMain.Pay.BasicPay = FormatString(frmMain.Pay.BasicHrs * frmMain.Pay.BasicRate, "################0.00")

                        End If
                        rblnEmployeeDirty = True
                        rblnStdHoursChanged = True
                    End If

                ' Other rows add holiday hours through SetHolidayHoursPay, which also updates the
                ' employee's holidays taken.
                Case modEnums.qgBatchInputType.qgBatchInputOther
                    If SetHolidayHoursPay(vobjTempBatchInput, rstrMsg, rblnEmployeeDirty) = False Then
                        ProcessExtraInputType = False
                    End If

                ' Holiday rows are ignored in changes-only mode. Otherwise SetHolidayHours records
                ' the holiday and adds the Holiday Hours pay addition.
                Case modEnums.qgBatchInputType.qgBatchInputHoliday
                    If Not EmpChangesOnly Then

                        If SetHolidayHours(vobjTempBatchInput, rstrMsg, rblnEmployeeDirty) = False Then
                            ProcessExtraInputType = False
                        Else
                            gobjGlobalData.CurrentEmployee.HolDaysChanged = True

                            ' SetHolidayHours does not change HolsTaken, so the row's Hours are
                            ' added to it here once the row is accepted.
                            gobjGlobalData.CurrentEmployee.HolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken + .Hours

                            rblnEmployeeDirty = True
                        End If
                    End If

                ' The tax code is set both on the stored employee and on the pay being calculated,
                ' so the calculation and the saved record agree.
                Case modEnums.qgBatchInputType.qgBatchInputTaxCode

                    gobjGlobalData.CurrentEmployee.CurTaxCode = .Value
                    frmMain.Pay.TaxCode = .Value
                    rblnEmployeeDirty = True

                Case modEnums.qgBatchInputType.qgBatchInputCTB

                    ' The mapping is inverse to the literal: "YES" sets CumulativeTaxBasis False,
                    ' while "NO" or any other value sets it True.
                    If .Value = "YES" Then
                        gobjGlobalData.CurrentEmployee.CumulativeTaxBasis = False
                        frmMain.Pay.CumulativeTaxBasis = False
                    ElseIf .Value = "NO" Then
                        gobjGlobalData.CurrentEmployee.CumulativeTaxBasis = True
                        frmMain.Pay.CumulativeTaxBasis = True
                    Else
                        gobjGlobalData.CurrentEmployee.CumulativeTaxBasis = True
                        frmMain.Pay.CumulativeTaxBasis = True
                    End If
                    rblnEmployeeDirty = True

                ' Sort code rows repoint the employee's bank account at the bank whose sort code
                ' equals Value. If several banks share the code, the last match wins.
                Case modEnums.qgBatchInputType.qgBatchInputSortCode
                    Dim objBankAccounts As New clsBankAccounts
                    Dim objLUBanks As clsLUBanks

                    ' The result first reflects whether the employee's bank account could be read.
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", gobjGlobalData.CurrentEmployee.FKBankAccount, objBankAccounts)
                    ProcessExtraInputType = blnOK

                    objLUBanks = New clsLUBanks
                    ' When the bank list cannot be read, the result stays whether the account was
                    ' found, and nothing is changed.
                    blnOK = gobjVELRERIX.TorteTecSelectEntities("LUBank", clsQTACBL.TorteTecFieldSelectionEnum.Selection_Basic, objLUBanks)
                    If blnOK Then
                        ProcessExtraInputType = False
                        For Each objLUBank As clsLUBank In objLUBanks.CollectionObj
                            If objLUBank.BankSortCode = .Value Then
                                objBankAccounts.Item(1).FKLUBank = objLUBank.PKLUBank
                                ProcessExtraInputType = True
                            End If
                        Next

                        ' A matching bank leads to saving the account. No match rejects the row
                        ' with its own message.
                        If ProcessExtraInputType = True Then
                            ProcessExtraInputType = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", objBankAccounts.Item(1))
                            If Not ProcessExtraInputType Then
                                rstrMsg = "Failed to update Bank Account"
                            End If
                        Else
                            rstrMsg = "Failed to update Bank Account. New Sort Code doesn't already exist."
                        End If

                    End If

                ' Account number rows overwrite the number on the employee's linked bank account
                ' and save it.
                Case modEnums.qgBatchInputType.qgBatchInputAccountNo

                    Dim objBankAccounts As clsBankAccounts

                    objBankAccounts = New clsBankAccounts
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", gobjGlobalData.CurrentEmployee.FKBankAccount, objBankAccounts)

                    ' If the account cannot be read nothing is changed and the result stays True.
                    If blnOK Then
                        objBankAccounts.Item(1).BankAccountNo = .Value
                        ProcessExtraInputType = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", objBankAccounts.Item(1))
                        If Not ProcessExtraInputType Then
                            rstrMsg = "Failed to update Bank Account Number"
                        End If
                    End If

                ' Pay rate rows set the employee's rate and build the pending pay history record,
                ' which the caller inserts after the employee has been paid. If an existing
                ' history record has the same start date, that record is updated in place instead
                ' and the pending one is dropped.
                Case modEnums.qgBatchInputType.qgBatchInputPayRate

                    ' Update Employee table
                    gobjGlobalData.CurrentEmployee.PayRate = .Amount
                    ' Marks the employee for saving, since its PayRate was just replaced from
                    ' Amount.
                    rblnEmployeeDirty = True
                    ' Update PayHistory table
                    rblnPayhistory = True


                    ' The pending record may already exist from an earlier rate, salary or hours
                    ' row for the same employee, in which case it is filled further rather than
                    ' replaced.
                    If robjPayHistory Is Nothing Then
                        robjPayHistory = New clsPayHistory
                    End If
                    ' Key, frequency, rate and salaried flag come from the employee as it now
                    ' stands.
                    With robjPayHistory
                        .CalculationType = gobjGlobalData.CurrentEmployee.CalculationType
                        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                        .FKPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
                        .PayRate = gobjGlobalData.CurrentEmployee.PayRate
                        .Salaried = gobjGlobalData.CurrentEmployee.Salaried

                        ' The salary is copied only if no earlier row has set one, so a salary row
                        ' earlier in the batch keeps its value.
                        If .Salary = 0 Then
                            .Salary = gobjGlobalData.CurrentEmployee.Salary
                        End If
                        Dim objPays As New clsPays
                        Dim strErrorString As String = ""
                        Dim blnIgnorePay As Boolean
                        Dim objPayHistorys As clsPayHistorys
                        Dim objClsLUPayFrequencys As clsLUPayFrequencys
                        Dim strPayFrequency As String
                        Dim dtmFirstPayDate As Date
                        Dim objCompanyMonth As clsCompanyMonths
                        Dim objCompanyWeek As clsCompanyWeeks
                        Dim objCompanyTwoWeek As clsCompanyTwoWeeks
                        Dim objCompanyFourWeek As clsCompanyFourWeeks

                        'Create New Pay History Records on the fly

                        If gobjVELRERIX.TorteTecSelectEntityByFK("Pay", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPays, strErrorString) Then
                            ' An employee with no pay on record, or whose pays cannot be read,
                            ' takes the calendar-based start date below instead of one derived
                            ' from a pay date.
                            If objPays.Count = 0 Then
                                blnIgnorePay = True
                            End If
                        Else
                            blnIgnorePay = True
                        End If
                        ' The start date is the first period start of the company calendar
                        ' matching the frequency of the employee's first pay history record.
                        If blnIgnorePay Then

                            objPayHistorys = New clsPayHistorys
                            ' Without any pay history record no frequency is found, and the start
                            ' date stays at its default value.
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPayHistorys, strErrorString) Then
                                objClsLUPayFrequencys = New clsLUPayFrequencys
                                ProcessExtraInputType = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", objPayHistorys.Item(1).FKPayFrequency, objClsLUPayFrequencys)


                                ' The frequency text is compared exactly and case-sensitively,
                                ' unlike the upper-cased comparison in ProcessBatchInput. Texts
                                ' other than the listed ones leave the start date at its default.
                                strPayFrequency = objClsLUPayFrequencys.Item(1).PayFrequency
                                ' Monthly, quarterly, half-yearly and annual frequencies all start
                                ' from the company's first month.
                                Select Case strPayFrequency
                                    Case "Weekly"
                                        objCompanyWeek = New clsCompanyWeeks
                                        ProcessExtraInputType = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyWeek)
                                        dtmFirstPayDate = objCompanyWeek.Item(1).WeekStartDate

                                    Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                                        objCompanyMonth = New clsCompanyMonths
                                        ProcessExtraInputType = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyMonth)
                                        dtmFirstPayDate = objCompanyMonth.Item(1).MonthStartDate

                                    Case "2-weekly"
                                        objCompanyTwoWeek = New clsCompanyTwoWeeks
                                        ProcessExtraInputType = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyTwoWeek)
                                        dtmFirstPayDate = objCompanyTwoWeek.Item(1).WeekStartDate

                                    Case "4-weekly"
                                        objCompanyFourWeek = New clsCompanyFourWeeks
                                        ProcessExtraInputType = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyFourWeek)
                                        dtmFirstPayDate = objCompanyFourWeek.Item(1).WeekStartDate

                                End Select
                            End If

                            ' Set on the pending record so the start-date match below can compare
                            ' against it.
                            robjPayHistory.StartDate = dtmFirstPayDate

                            rblnPayhistory = True

                            ' Does this match an existing payhistory record start date?
                            objPayHistorys = New clsPayHistorys
                            ' Looks for an existing history row with the same start date. A match
                            ' is refreshed from the employee and saved at once, and rblnPayhistory
                            ' is cleared so the pending record is not inserted.
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPayHistorys, strErrorString) Then
                                'Calculate start_date
                                For Each objNPayHistory As clsPayHistory In objPayHistorys.CollectionObj
                                    ' Only the first history row with an equal start date is
                                    ' updated.
                                    If objNPayHistory.StartDate = .StartDate Then
                                        objNPayHistory.CalculationType = gobjGlobalData.CurrentEmployee.CalculationType
                                        objNPayHistory.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                                        objNPayHistory.FKPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
                                        objNPayHistory.PayRate = gobjGlobalData.CurrentEmployee.PayRate
                                        objNPayHistory.Salaried = gobjGlobalData.CurrentEmployee.Salaried
                                        objNPayHistory.Salary = gobjGlobalData.CurrentEmployee.Salary

                                        If objNPayHistory.StdHours = 0 Then
                                            objNPayHistory.StdHours = gobjGlobalData.CurrentEmployee.StdHours
                                        End If

                                        rblnPayhistory = False
                                        gobjVELRERIX.TorteTecUpdateEntity("PayHistory", objNPayHistory)
                                        Exit For
                                    End If
                                Next
                            End If

                        Else

                            ' With pays on record the start date is one day before the Pay date.
                            ' If the Pay date equals the literal compared here, it is one day
                            ' before the last pay read, or a fixed literal date when there is
                            ' none. For example, a Pay date on the 30th gives a start on the 29th.
                            If frmMain.Pay.PayDate = CDate("#12:00:00 AM#") Then
                                If objPays.Count > 0 Then
                                    .StartDate = DateAdd(DateInterval.Day, -1, objPays.Item(objPays.Count).PayDate)
                                Else
                                    .StartDate = CDate("06/04/2010")
                                End If
                            Else
                                .StartDate = DateAdd(DateInterval.Day, -1, frmMain.Pay.PayDate)
                            End If
                            ' The tax year is the first four characters of TaxYear.
                            Dim stTaxYear As String = LeftString(gobjGlobalData.TaxYear, 4)
                            ' A start date outside that tax year becomes the day after the pay
                            ' date of the period before PaySelectionTaxWm.
                            If Not IsDateWithinTaxYear(stTaxYear, .StartDate) Then
                                .StartDate = DateAdd(DateInterval.Day, 1, GetPayDate(gobjGlobalData.PaySelectionTaxWm - 1))
                            End If

                            ' Hours on the pending record default to the employee's current std
                            ' hours.
                            If .StdHours = 0 Then
                                .StdHours = gobjGlobalData.CurrentEmployee.StdHours
                            End If
                            rblnPayhistory = True

                            ' Does this match an existing payhistory record start date?
                            objPayHistorys = New clsPayHistorys
                            ' Same start-date match as in the no-pay branch.
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPayHistorys, strErrorString) Then
                                'Calculate start_date
                                For Each objNPayHistory As clsPayHistory In objPayHistorys.CollectionObj
                                    If objNPayHistory.StartDate = .StartDate Then
                                        objNPayHistory.CalculationType = gobjGlobalData.CurrentEmployee.CalculationType
                                        objNPayHistory.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                                        objNPayHistory.FKPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
                                        objNPayHistory.PayRate = gobjGlobalData.CurrentEmployee.PayRate
                                        objNPayHistory.Salaried = gobjGlobalData.CurrentEmployee.Salaried
                                        objNPayHistory.Salary = gobjGlobalData.CurrentEmployee.Salary
                                        If objNPayHistory.StdHours = 0 Then
                                            objNPayHistory.StdHours = gobjGlobalData.CurrentEmployee.StdHours
                                        End If
                                        rblnPayhistory = False
                                        gobjVELRERIX.TorteTecUpdateEntity("PayHistory", objNPayHistory)
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                        ' Applies to both branches, so the pending record never keeps 0 hours when
                        ' the employee has hours.
                        If .StdHours = 0 Then
                            .StdHours = gobjGlobalData.CurrentEmployee.StdHours
                        End If
                    End With
                    ' After an existing record has been updated nothing is pending, so the object
                    ' is released. The next rate-type row for the employee starts a fresh record.
                    If rblnPayhistory = False Then
                        robjPayHistory = Nothing
                    End If
                ' Salary rows follow the same pay history pattern as pay-rate rows, but they set
                ' the employee's Salary and always copy it into the pending record. A rate set by
                ' an earlier row in the record is kept.
                Case modEnums.qgBatchInputType.qgBatchInputPayRatePayOnly


                    ' Update Employee table
                    gobjGlobalData.CurrentEmployee.Salary = .Amount
                    ' The employee is marked for saving because its Salary now holds the row's
                    ' Amount.
                    rblnEmployeeDirty = True
                    ' Update PayHistory table
                    If robjPayHistory Is Nothing Then
                        robjPayHistory = New clsPayHistory
                    End If
                    With robjPayHistory
                        .CalculationType = gobjGlobalData.CurrentEmployee.CalculationType
                        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                        .FKPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency

                        ' The rate is taken from the employee only when the pending record has
                        ' none yet.
                        If .PayRate = 0 Then
                            .PayRate = gobjGlobalData.CurrentEmployee.PayRate
                        End If
                        .Salaried = gobjGlobalData.CurrentEmployee.Salaried
                        ' Unlike the pay-rate case, the salary is always overwritten here with the
                        ' new value.
                        .Salary = gobjGlobalData.CurrentEmployee.Salary


                        Dim objPays As New clsPays
                        Dim strErrorString As String = ""
                        Dim blnIgnorePay As Boolean
                        Dim objPayHistorys As clsPayHistorys
                        Dim objClsLUPayFrequencys As clsLUPayFrequencys
                        Dim strPayFrequency As String
                        Dim dtmFirstPayDate As Date
                        Dim objCompanyMonth As clsCompanyMonths
                        Dim objCompanyWeek As clsCompanyWeeks
                        Dim objCompanyTwoWeek As clsCompanyTwoWeeks
                        Dim objCompanyFourWeek As clsCompanyFourWeeks

                        'Create New Pay History Records on the fly
                        If gobjVELRERIX.TorteTecSelectEntityByFK("Pay", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPays, strErrorString) Then
                            If objPays.Count = 0 Then
                                blnIgnorePay = True
                            End If
                        Else
                            blnIgnorePay = True
                        End If
                        ' The history rows read for the frequency are reused below for the
                        ' start-date match. When that read fails the collection is empty and no
                        ' match is made.
                        If blnIgnorePay Then

                            objPayHistorys = New clsPayHistorys
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPayHistorys, strErrorString) Then
                                objClsLUPayFrequencys = New clsLUPayFrequencys
                                ProcessExtraInputType = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", objPayHistorys.Item(1).FKPayFrequency, objClsLUPayFrequencys)


                                strPayFrequency = objClsLUPayFrequencys.Item(1).PayFrequency
                                Select Case strPayFrequency
                                    Case "Weekly"
                                        objCompanyWeek = New clsCompanyWeeks
                                        ProcessExtraInputType = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyWeek)
                                        dtmFirstPayDate = objCompanyWeek.Item(1).WeekStartDate

                                    Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                                        objCompanyMonth = New clsCompanyMonths
                                        ProcessExtraInputType = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyMonth)
                                        dtmFirstPayDate = objCompanyMonth.Item(1).MonthStartDate

                                    Case "2-weekly"
                                        objCompanyTwoWeek = New clsCompanyTwoWeeks
                                        ProcessExtraInputType = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyTwoWeek)
                                        dtmFirstPayDate = objCompanyTwoWeek.Item(1).WeekStartDate

                                    Case "4-weekly"
                                        objCompanyFourWeek = New clsCompanyFourWeeks
                                        ProcessExtraInputType = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyFourWeek)
                                        dtmFirstPayDate = objCompanyFourWeek.Item(1).WeekStartDate

                                End Select
                            End If

                            robjPayHistory.StartDate = dtmFirstPayDate
                            rblnPayhistory = True

                            ' Does this match an existing payhistory record start date?
                            'Calculate start_date
                            For Each objNPayHistory As clsPayHistory In objPayHistorys.CollectionObj
                                ' A matching existing record is refreshed from the employee,
                                ' saved, and cancels the pending insert.
                                If objNPayHistory.StartDate = .StartDate Then

                                    objNPayHistory.CalculationType = gobjGlobalData.CurrentEmployee.CalculationType
                                    objNPayHistory.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                                    objNPayHistory.FKPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
                                    objNPayHistory.PayRate = gobjGlobalData.CurrentEmployee.PayRate
                                    objNPayHistory.Salaried = gobjGlobalData.CurrentEmployee.Salaried
                                    objNPayHistory.Salary = gobjGlobalData.CurrentEmployee.Salary

                                    If objNPayHistory.StdHours = 0 Then
                                        objNPayHistory.StdHours = gobjGlobalData.CurrentEmployee.StdHours
                                    End If
                                    rblnPayhistory = False
                                    gobjVELRERIX.TorteTecUpdateEntity("PayHistory", objNPayHistory)
                                    Exit For
                                End If
                            Next
                        Else

                            ' Same pay-date-based start date and tax-year correction as in the
                            ' pay-rate case.
                            If frmMain.Pay.PayDate = CDate("#12:00:00 AM#") Then
                                If objPays.Count > 0 Then
                                    .StartDate = DateAdd(DateInterval.Day, -1, objPays.Item(objPays.Count).PayDate)
                                Else
                                    .StartDate = CDate("06/04/2010")
                                End If
                            Else
                                .StartDate = DateAdd(DateInterval.Day, -1, frmMain.Pay.PayDate)
                            End If
                            Dim stTaxYear As String = LeftString(gobjGlobalData.TaxYear, 4)
                            If Not IsDateWithinTaxYear(stTaxYear, .StartDate) Then
                                .StartDate = DateAdd(DateInterval.Day, 1, GetPayDate(gobjGlobalData.PaySelectionTaxWm - 1))
                            End If
                            rblnPayhistory = True

                            ' Does this match an existing payhistory record start date?
                            objPayHistorys = New clsPayHistorys
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPayHistorys, strErrorString) Then
                                'Calculate start_date
                                For Each objNPayHistory As clsPayHistory In objPayHistorys.CollectionObj
                                    If objNPayHistory.StartDate = .StartDate Then
                                        objNPayHistory.CalculationType = gobjGlobalData.CurrentEmployee.CalculationType
                                        objNPayHistory.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                                        objNPayHistory.FKPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
                                        objNPayHistory.PayRate = gobjGlobalData.CurrentEmployee.PayRate
                                        objNPayHistory.Salaried = gobjGlobalData.CurrentEmployee.Salaried
                                        objNPayHistory.Salary = gobjGlobalData.CurrentEmployee.Salary
                                        rblnPayhistory = False

                                        If objNPayHistory.StdHours = 0 Then
                                            objNPayHistory.StdHours = gobjGlobalData.CurrentEmployee.StdHours
                                        End If
                                        gobjVELRERIX.TorteTecUpdateEntity("PayHistory", objNPayHistory)
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                        ' Hours on the pending record default to the employee's std hours.
                        If .StdHours = 0 Then
                            .StdHours = gobjGlobalData.CurrentEmployee.StdHours
                        End If
                    End With
                    If rblnPayhistory = False Then
                        robjPayHistory = Nothing
                    End If
                ' Billing rate rows are accepted without any change.
                Case modEnums.qgBatchInputType.qgBatchInputBillingRate

                ' Holiday pay rows are ignored in changes-only mode.
                Case modEnums.qgBatchInputType.qgBatchInputPayHolidayPay
                    If Not EmpChangesOnly Then
                        ' The accrued holiday pay passed here is the one left by an earlier top-up
                        ' row of the same employee, or 0 after a pay-week row.
                        If Not SetHolidayPay(vobjTempBatchInput, rstrMsg, mdblAccruedHPay) Then
                            ProcessExtraInputType = False
                            Exit Function
                        End If
                    End If
                ' Pay-week rows set the pay period on the Pay object and the global selection. For
                ' example, Amount 5 sets TaxWM, PayWM and PaySelectionTaxWm to 5.
                Case modEnums.qgBatchInputType.qgBatchInputPayWeek
                    frmMain.Pay.TaxWM = .Amount
                    frmMain.Pay.PayWM = frmMain.Pay.TaxWM
                    gobjGlobalData.PaySelectionTaxWm = frmMain.Pay.PayWM
                    ' Only a pre-loaded employee also has its last pay, last tax and start periods
                    ' moved to the selected period.
                    If gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusPreLoaded Then
                        gobjGlobalData.CurrentEmployee.LastPayWM = gobjGlobalData.PaySelectionTaxWm
                        gobjGlobalData.CurrentEmployee.LastTaxWM = gobjGlobalData.PaySelectionTaxWm
                        gobjGlobalData.CurrentEmployee.StartPayWM = gobjGlobalData.PaySelectionTaxWm
                    End If


                ' Day-based holiday rows apply only to employees who do not use holiday hours. In
                ' changes-only mode the row is accepted without effect. An hours-based employee
                ' outside changes-only mode is rejected.
                Case modEnums.qgBatchInputType.qgBatchInputHolidayDay
                    If Not gobjGlobalData.CurrentEmployee.HolidayHours And Not EmpChangesOnly Then
                        ' For example, with 20 days taken, an allowance of 25 and Amount 6, the
                        ' total of 26 exceeds 25 and the row is rejected.
                        If gobjGlobalData.CurrentEmployee.HolsTaken + vobjTempBatchInput.Amount > gobjGlobalData.CurrentEmployee.HolsAllowance Then
                            rstrMsg = "Holiday Days taken exceeds holiday allowance."
                            ProcessExtraInputType = False
                        Else

                            ' A holiday entry on the main form records the days taken against the
                            ' brought-forward figure.
                            With frmMain.PayHolidays.Add("")

                                .HolidayHours = False
                                .HolidayTaken = vobjTempBatchInput.Amount
                                .HolsAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance
                                .BFHolidayTaken = gobjGlobalData.CurrentEmployee.HolsTaken
                                .EndDate = frmMain.Pay.PayDate
                                ' The holiday ends on the Pay date and starts Amount days earlier.
                                ' For example, 3 days with a Pay date on the 20th runs from the
                                ' 17th to the 20th.
                                .StartDate = DateAdd(DateInterval.Day, -vobjTempBatchInput.Amount, frmMain.Pay.PayDate)
                            End With
                            frmMain.Pay.BFHolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken
                            ' Carried-forward holidays on the Pay and the employee's HolsTaken
                            ' both rise by Amount, and the employee is marked for saving.
                            frmMain.Pay.CFHolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken + .Amount
                            frmMain.Pay.HolAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance

                            gobjGlobalData.CurrentEmployee.HolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken + vobjTempBatchInput.Amount

                            gobjGlobalData.CurrentEmployee.HolDaysChanged = True

                            rblnEmployeeDirty = True
                        End If
                    ElseIf Not EmpChangesOnly Then
                        ' This message is the reason for rejecting employees set up for holiday
                        ' hours.
                        rstrMsg = "Holiday Days has not been set up."
                        ProcessExtraInputType = False
                    End If


                ' These rows put Amount into the employee's StdHours and otherwise build the
                ' pending pay history record like the rate and salary cases.
                Case modEnums.qgBatchInputType.qgBatchInputPayRateWeekly

                    ' Update Employee table
                    gobjGlobalData.CurrentEmployee.StdHours = .Amount
                    ' The employee is marked for saving with the new hours.
                    rblnEmployeeDirty = True

                    If robjPayHistory Is Nothing Then
                        robjPayHistory = New clsPayHistory
                    End If
                    With robjPayHistory
                        .CalculationType = gobjGlobalData.CurrentEmployee.CalculationType
                        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                        .FKPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency

                        ' Rate and salary are filled from the employee only when the pending
                        ' record lacks them.
                        If .PayRate = 0 Then
                            .PayRate = gobjGlobalData.CurrentEmployee.PayRate
                        End If
                        .Salaried = gobjGlobalData.CurrentEmployee.Salaried
                        If .Salary = 0 Then
                            .Salary = gobjGlobalData.CurrentEmployee.Salary
                        End If

                        Dim objPays As New clsPays
                        Dim strErrorString As String = ""
                        Dim blnIgnorePay As Boolean
                        Dim objPayHistorys As clsPayHistorys
                        Dim objClsLUPayFrequencys As clsLUPayFrequencys
                        Dim strPayFrequency As String
                        Dim dtmFirstPayDate As Date
                        Dim objCompanyMonth As clsCompanyMonths
                        Dim objCompanyWeek As clsCompanyWeeks

                        Dim objCompanyTwoWeek As clsCompanyTwoWeeks
                        Dim objCompanyFourWeek As clsCompanyFourWeeks
                        'Create New Pay History Records on the fly
                        If gobjVELRERIX.TorteTecSelectEntityByFK("Pay", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPays, strErrorString) Then
                            If objPays.Count = 0 Then
                                blnIgnorePay = True
                            End If
                        Else
                            blnIgnorePay = True
                        End If

                        ' Calendar-based start date and start-date match, the same as for the
                        ' other rate-type rows.
                        If blnIgnorePay Then
                            objPayHistorys = New clsPayHistorys
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPayHistorys, strErrorString) Then
                                objClsLUPayFrequencys = New clsLUPayFrequencys
                                ProcessExtraInputType = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", objPayHistorys.Item(1).FKPayFrequency, objClsLUPayFrequencys)


                                strPayFrequency = objClsLUPayFrequencys.Item(1).PayFrequency
                                Select Case strPayFrequency
                                    Case "Weekly"
                                        objCompanyWeek = New clsCompanyWeeks
                                        ProcessExtraInputType = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyWeek)
                                        dtmFirstPayDate = objCompanyWeek.Item(1).WeekStartDate

                                    Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                                        objCompanyMonth = New clsCompanyMonths
                                        ProcessExtraInputType = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyMonth)
                                        dtmFirstPayDate = objCompanyMonth.Item(1).MonthStartDate

                                    Case "2-weekly"
                                        objCompanyTwoWeek = New clsCompanyTwoWeeks
                                        ProcessExtraInputType = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyTwoWeek)
                                        dtmFirstPayDate = objCompanyTwoWeek.Item(1).WeekStartDate

                                    Case "4-weekly"
                                        objCompanyFourWeek = New clsCompanyFourWeeks
                                        ProcessExtraInputType = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyFourWeek)
                                        dtmFirstPayDate = objCompanyFourWeek.Item(1).WeekStartDate

                                End Select
                            End If

                            robjPayHistory.StartDate = dtmFirstPayDate

                            rblnPayhistory = True

                            ' Does this match an existing payhistory record start date?
                            'Calculate start_date
                            For Each objNPayHistory As clsPayHistory In objPayHistorys.CollectionObj
                                If objNPayHistory.StartDate = .StartDate Then

                                    objNPayHistory.CalculationType = gobjGlobalData.CurrentEmployee.CalculationType
                                    objNPayHistory.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                                    objNPayHistory.FKPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
                                    objNPayHistory.PayRate = gobjGlobalData.CurrentEmployee.PayRate
                                    objNPayHistory.Salaried = gobjGlobalData.CurrentEmployee.Salaried
                                    objNPayHistory.Salary = gobjGlobalData.CurrentEmployee.Salary
                                    rblnPayhistory = False

                                    If objNPayHistory.StdHours = 0 Then
                                        objNPayHistory.StdHours = gobjGlobalData.CurrentEmployee.StdHours
                                    End If
                                    gobjVELRERIX.TorteTecUpdateEntity("PayHistory", objNPayHistory)

                                    Exit For
                                End If
                            Next
                        Else

                            If frmMain.Pay.PayDate = CDate("#12:00:00 AM#") Then
                                If objPays.Count > 0 Then
                                    .StartDate = DateAdd(DateInterval.Day, -1, objPays.Item(objPays.Count).PayDate)
                                Else
                                    .StartDate = CDate("06/04/2010")
                                End If

                            Else
                                .StartDate = DateAdd(DateInterval.Day, -1, frmMain.Pay.PayDate)
                            End If
                            Dim stTaxYear As String = LeftString(gobjGlobalData.TaxYear, 4)
                            If Not IsDateWithinTaxYear(stTaxYear, .StartDate) Then
                                .StartDate = DateAdd(DateInterval.Day, 1, GetPayDate(gobjGlobalData.PaySelectionTaxWm - 1))
                            End If
                            rblnPayhistory = True

                            ' Does this match an existing payhistory record start date?
                            objPayHistorys = New clsPayHistorys
                            If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objPayHistorys, strErrorString) Then
                                'Calculate start_date
                                For Each objNPayHistory As clsPayHistory In objPayHistorys.CollectionObj
                                    If objNPayHistory.StartDate = .StartDate Then

                                        objNPayHistory.CalculationType = gobjGlobalData.CurrentEmployee.CalculationType
                                        objNPayHistory.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                                        objNPayHistory.FKPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
                                        objNPayHistory.PayRate = gobjGlobalData.CurrentEmployee.PayRate
                                        objNPayHistory.Salaried = gobjGlobalData.CurrentEmployee.Salaried
                                        objNPayHistory.Salary = gobjGlobalData.CurrentEmployee.Salary
                                        rblnPayhistory = False
                                        If objNPayHistory.StdHours = 0 Then
                                            objNPayHistory.StdHours = gobjGlobalData.CurrentEmployee.StdHours
                                        End If
                                        gobjVELRERIX.TorteTecUpdateEntity("PayHistory", objNPayHistory)
                                        Exit For

                                    End If
                                Next
                            End If
                        End If
                        ' Hours are always overwritten here, so the pending record carries the
                        ' batch hours. The release check below sits inside the With block in this
                        ' case.
                        .StdHours = gobjGlobalData.CurrentEmployee.StdHours
                        If rblnPayhistory = False Then
                            robjPayHistory = Nothing
                        End If
                    End With


                ' Basic pay rows replace Salary. The old value goes to rdblBasicPay with
                ' rblnBasicPayChanged set, so ProcessEmployee puts the original back after paying
                ' with the batch value.
                Case modEnums.qgBatchInputType.qgBatchInputBasicPay

                    ' If two basic pay rows arrive for one employee, this keeps the value from the
                    ' earlier row, not the stored original.
                    rdblBasicPay = gobjGlobalData.CurrentEmployee.Salary
                    gobjGlobalData.CurrentEmployee.Salary = .Amount
                    If Not EmpChangesOnly Then
                        frmMain.Pay.BasicPay = gobjGlobalData.CurrentEmployee.Salary
                    End If
                    rblnEmployeeDirty = True
                    rblnBasicPayChanged = True

                ' Positive week counts are written to the Pay object and shown in the main form's
                ' pay weeks box. Zero or negative values are ignored.
                Case modEnums.qgBatchInputType.qgBatchInputNoWksPay
                    If .Amount > 0 Then
                        frmMain.Pay.NoWksPay = .Amount
                        frmMain.txtPayWeeks.Text = CStr(.Amount)
                    End If
                ' The payslip message goes only onto the pay being calculated, not onto the
                ' employee record.
                Case modEnums.qgBatchInputType.qgBatchInputPayslipMsg

                    frmMain.Pay.PayslipMessage = .Value

                ' Top-up rows store Amount as accrued holiday pay for a later holiday pay row of
                ' the same employee, which reads it from the class field. The row must therefore
                ' come before the holiday pay row.
                Case modEnums.qgBatchInputType.qgBatchInputTopUpHolPay
                    rblnEmployeeDirty = True
                    ' If a holiday entry already exists, the first entry also gets the employee's
                    ' carried-forward accrued credits and the amount for this period.
                    If frmMain.PayHolidays.Count > 0 Then
                        frmMain.PayHolidays.Item(1).BFHolidayPayCreditsAccrued = gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued
                        frmMain.PayHolidays.Item(1).HolidayPayCreditsAccruedThisPeriod = .Amount
                        mdblAccruedHPay = .Amount
                    Else
                        mdblAccruedHPay = .Amount
                    End If
                    ' Sets the global AccruedHol flag for the pay being built.
                    gobjGlobalData.AccruedHol = True
                ' Adds a main pension entry to the main form for the company fund whose name
                ' equals Value. Amount becomes MPEE and Hours becomes MPER.
                Case modEnums.qgBatchInputType.qgBatchInputEEMEC
                    Dim objPensionFund As clsPensionFund
                    Dim objPensionFunds As clsPensionFunds
                    Dim lngPensionFund As Long
                    Dim objSchemeType As clsLUPensionSchemeType
                    Dim objSchemeTypes As clsLUPensionSchemeTypes
                    Dim strErrorString As String = ""
                    Dim newPayPension As clsPayPensionFund

                    Dim lngSchemeTypeSalaryExchange As Long
                    Dim lngSchemeTypeNPA As Long
                    Dim lngSchemeTypeNPNA As Long
                    objPensionFunds = New clsPensionFunds
                    ' If the company's pension funds cannot be read, the row is accepted with no
                    ' pension added.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("PensionFund", "Company", gobjGlobalData.CurrentCompany.PKCompany, objPensionFunds, strErrorString) Then
                        For Each objPensionFund In objPensionFunds.CollectionObj
                            If objPensionFund.PensionFundName = .Value Then
                                lngPensionFund = objPensionFund.PKPensionFund
                                Exit For
                            End If
                        Next
                        ' No fund with that exact name rejects the row.
                        If lngPensionFund = 0 Then
                            rstrMsg = "Pension fund has not been set up."
                            ProcessExtraInputType = False
                            Exit Function
                        End If
                        ' After the loop objPensionFund still refers to the matched fund, which
                        ' the settings below rely on.
                        objSchemeTypes = New clsLUPensionSchemeTypes
                        If gobjVELRERIX.TorteTecSelectEntities("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.Selection_Basic, objSchemeTypes) Then
                            For Each objSchemeType In objSchemeTypes.CollectionObj
                                ' Scheme type keys are picked by the first letter of the lookup
                                ' description: A, B or H. A letter with no row leaves its key at
                                ' 0.
                                If objSchemeType.Description.StartsWith("A") Then
                                    lngSchemeTypeSalaryExchange = objSchemeType.PKLUPensionSchemeType
                                ElseIf objSchemeType.Description.StartsWith("B") Then
                                    lngSchemeTypeNPA = objSchemeType.PKLUPensionSchemeType
                                ElseIf objSchemeType.Description.StartsWith("H") Then
                                    lngSchemeTypeNPNA = objSchemeType.PKLUPensionSchemeType
                                End If
                            Next
                        End If


                        ' The entry is added straight into the main form's collection used by the
                        ' calculation.
                        newPayPension = frmMain.PayPensionFunds.Add("")
                        ' A value of -1 marks an unsaved row, the same convention used for new pay
                        ' additions and deductions.
                        newPayPension.PKPayPensionFund = -1
                        newPayPension.FKPay = -1
                        newPayPension.FKPensionFund = lngPensionFund
                        ' A COSR selection takes the A type. Otherwise a net pay arrangement takes
                        ' the B type, and everything else takes the H type.
                        If objPensionFund.ECONSCONSelection = modEnums.qgPensionSelectionEnum.qgPensionSelectionCOSR Then
                            newPayPension.FKLUPensionSchemeType = lngSchemeTypeSalaryExchange
                        ElseIf objPensionFund.NetPayArrangement = True Then
                            newPayPension.FKLUPensionSchemeType = lngSchemeTypeNPA
                        Else
                            newPayPension.FKLUPensionSchemeType = lngSchemeTypeNPNA
                        End If
                        newPayPension.EmployeeSchemeRef = ""

                        ' Amount and Hours are taken as fixed values, because both percentage
                        ' flags below are turned off.
                        newPayPension.MPEE = .Amount
                        newPayPension.MPER = .Hours


                        newPayPension.MainPension = True
                        ' Percentages, limits, AVC values and the AE flag are all cleared, so only
                        ' the two fixed amounts drive the contribution.
                        newPayPension.EmployeePercentage = False
                        newPayPension.EmployerPercentage = False
                        newPayPension.EePercent = 0
                        newPayPension.ErPercent = 0
                        newPayPension.Limits = False

                        newPayPension.EmployerPaysEeNIRebate = objPensionFund.ErPaysEeNIRebate
                        newPayPension.AEPension = False
                        newPayPension.EeAVCPercentage = False
                        newPayPension.EEPerAVCValue = 0
                        newPayPension.EmpAVCValue = 0

                        newPayPension.SalaryExchange = objPensionFund.SalaryExchange


                    End If
                ' Any other input type is accepted without change.
                Case Else
            End Select
        End With

        frmMain = Nothing

        Exit Function

' Errors are raised again, so ProcessBatchInput's handler displays them and returns False.
ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".ProcessExtraInputType"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Empties the main form's NI, addition, deduction, pension fund, holiday, AEO, absence, SAP,
    ''' sick, SMP and SPP collections. Nothing from the previous employee is then carried into the
    ''' next calculation. It is called whenever a different employee becomes current.
    ''' </summary>
    Private Function ClearfrmMainCollections() As Boolean

        On Error GoTo ErrLabel

        Dim frmMain As frmMain

        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)

        With frmMain
            ClearfrmMainCollections = True
            .PayNIs.Clear()
            .PayAdditions.Clear()
            .PayDeductions.Clear()
            .PayPensionFunds.Clear()
            .PayHolidays.Clear()
            .PayAEOs.Clear()
            .PayAbsences.Clear()
            .PaySAPs.Clear()
            .PaySicks.Clear()
            .PaySMPs.Clear()
            .PaySPPs.Clear()
        End With

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".ClearfrmMainCollections"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the employee by key into CurrentEmployee. With cross-company search, it also makes the
    ''' employee's company current when that company differs from the current one. The result is the
    ''' last select's outcome; callers in this class ignore it.
    ''' </summary>
    Private Function SetCurrentEmployee(ByVal vlngPKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel

        SetCurrentEmployee = True

        Dim objEmployees As New clsEmployees
        Dim objCompanys As clsCompanys

        SetCurrentEmployee = gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, objEmployees)

        ' The first item of the selected collection becomes the current employee.
        gobjGlobalData.CurrentEmployee = objEmployees.Item(1)

        ' Ensure CurrentCompany holds correct company if Searching all companies
        If gobjGlobalData.CurrentConfiguration.SearchAllCompaniesForEmployee And gobjGlobalData.CurrentEmployee.FKCompany <> gobjGlobalData.CurrentCompany.PKCompany Then
            objCompanys = New clsCompanys
            SetCurrentEmployee = gobjVELRERIX.TorteTecSelectEntity("Company", gobjGlobalData.CurrentEmployee.FKCompany, objCompanys)
            gobjGlobalData.CurrentCompany = objCompanys.Item(1)
        End If
        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".SetCurrentEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills a newly added pay deduction as a fixed amount from its definition. Keys are set to -1,
    ''' the bank account to the blank one, and the customer and billing rate to the "(None)" keys
    ''' found in cmdContinue_Click. The payment method is "N/A", hours are off, and the amount is
    ''' vdblAmount.
    ''' </summary>
    Private Function CopyDeductionToPayDeduction(ByRef robjPayDeduction As clsPayAdditionDeduction, ByVal vobjDeduction As clsAdditionDeduction, ByVal vdblHours As Double, ByVal vdblAmount As Double) As Boolean

        On Error GoTo ErrLabel

        Dim lngKLUPaymentMethod As Integer
        Dim objLUPaymentMethods As clsLUPaymentMethods

        CopyDeductionToPayDeduction = True

        With robjPayDeduction
            ' The -1 keys mark the row as unsaved and not yet linked to a pay.
            .PKPayAdditionDeduction = -1
            .FKPay = -1
            .FKAdditionDeduction = vobjDeduction.PKAdditionDeduction
            Dim lngKBankAccount As Integer
            ' ReturnBlankFKBankAccount supplies the key through its ByRef argument.
            ReturnBlankFKBankAccount(lngKBankAccount)
            .FKBankAccount = lngKBankAccount

            ' These are 0 if cmdContinue_Click found no "(None)" rows.
            .FKBillingRate = mlngKBillingRateNone
            .FKCustomer = mlngKCustomerNone

            ' The payment method lookup is read again on every call and resolved by the literal
            ' "N/A".
            objLUPaymentMethods = New clsLUPaymentMethods
            SelectLUPaymentMethodRecords(objLUPaymentMethods)
            IdentifyLUPaymentMethodRecord("N/A", objLUPaymentMethods, lngKLUPaymentMethod)
            .FKLUPaymentMethod = lngKLUPaymentMethod
            .Hours = False
            .NumberOfHours = 0
            .Rate = 0
            .Amount = vdblAmount
            .GrossedUpAmount = 0
            .BFLoanAmount = 0
            .BFLoanDeduction = 0
        End With

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".CopyDeductionToPayDeduction"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills a new pay addition. An addition with a multiplier or an optional rate is hour-based:
    ''' the rate is kept to four decimals and the amount is rate times hours, rounded to two. Any
    ''' other addition is a fixed amount taken from vdblAmount. The rate source is chosen in the
    ''' branches below.
    ''' </summary>
    Private Function CopyAdditionToPayAddition(ByRef robjPayAddition As clsPayAdditionDeduction, ByVal vobjAddition As clsAdditionDeduction, ByVal vdblHours As Double, ByVal vdblAmount As Double, ByRef rstrMsg As String, ByVal vdblRate As Double, ByVal strVarName As String) As Boolean

        On Error GoTo ErrLabel

        Dim lngKLUPaymentMethod As Integer
        Dim objLUPaymentMethods As clsLUPaymentMethods
        Dim dblPayRate As Double
        CopyAdditionToPayAddition = True
        With robjPayAddition
            .PKPayAdditionDeduction = -1
            .FKPay = -1
            .FKAdditionDeduction = vobjAddition.PKAdditionDeduction
            Dim lngKBankAccount As Integer
            ReturnBlankFKBankAccount(lngKBankAccount)
            .FKBankAccount = lngKBankAccount
            .FKBillingRate = mlngKBillingRateNone
            .FKCustomer = mlngKCustomerNone
            objLUPaymentMethods = New clsLUPaymentMethods
            SelectLUPaymentMethodRecords(objLUPaymentMethods)
            IdentifyLUPaymentMethodRecord("N/A", objLUPaymentMethods, lngKLUPaymentMethod)
            .FKLUPaymentMethod = lngKLUPaymentMethod

            ' For example, a multiplier of 1.5 makes the addition hour-based even without an
            ' optional rate.
            If vobjAddition.Multiplier > 0 Or vobjAddition.OptionalRate > 0 Then
                .Hours = True
            Else
                .Hours = False
            End If

            If .Hours Then
                .NumberOfHours = vdblHours
                ' Variable additions with a batch rate use that rate as given. For example, rate
                ' 12.5 and 8 hours give 12.5000 and 100.00, and the variable name is recorded.
                If vobjAddition.Var And vdblRate > 0 Then
                    .Rate = FormatString(vdblRate, "###################0.0000")
                    .Amount = FormatString(.Rate * .NumberOfHours, "################0.00")
                    .VarName = strVarName
                    .OriginalRateForVar = FormatString(.Rate, "###################0.0000")
                Else
                    ' Otherwise the optional rate times the multiplier is used. For example, 10
                    ' times 1.5 gives 15.0000.
                    If vobjAddition.OptionalRate > 0 Then
                        .Rate = FormatString(vobjAddition.OptionalRate * vobjAddition.Multiplier, "###################0.0000")
                        If vobjAddition.Var Then
                            .OriginalRateForVar = FormatString(vobjAddition.OptionalRate, "###################0.0000")
                        End If

                    Else
                        ' Without an optional rate the employee's pay rate times the multiplier is
                        ' used. A salaried employee with no rate falls back to the current pay
                        ' history rate.
                        If gobjGlobalData.CurrentEmployee.Salaried Then
                            If gobjGlobalData.CurrentEmployee.PayRate > 0 Then
                                .Rate = FormatString(gobjGlobalData.CurrentEmployee.PayRate * vobjAddition.Multiplier, "###################0.0000")
                                If vobjAddition.Var Then
                                    .OriginalRateForVar = FormatString(gobjGlobalData.CurrentEmployee.PayRate, "###################0.0000")
                                End If
                            Else
                                ' CheckPayHistoryRate fills dblPayRate only from a salaried
                                ' history record with a non-zero rate.
                                If CheckPayHistoryRate(dblPayRate, gobjGlobalData.CurrentEmployee.PKEmployee) Then
                                    .Rate = FormatString(dblPayRate * vobjAddition.Multiplier, "###################0.0000")
                                    If vobjAddition.Var Then
                                        .OriginalRateForVar = FormatString(dblPayRate, "###################0.0000")
                                    End If
                                Else
                                    ' As a last resort the rate is salary divided by std hours and
                                    ' is also written onto the current employee. For example, 2000
                                    ' and 160 hours give 12.5, so a 1.5 multiplier gives 18.7500.
                                    gobjGlobalData.CurrentEmployee.PayRate = gobjGlobalData.CurrentEmployee.Salary / gobjGlobalData.CurrentEmployee.StdHours
                                    .Rate = FormatString(gobjGlobalData.CurrentEmployee.PayRate * vobjAddition.Multiplier, "###################0.0000")
                                    If vobjAddition.Var Then
                                        .OriginalRateForVar = FormatString(gobjGlobalData.CurrentEmployee.PayRate, "###################0.0000")
                                    End If
                                End If
                            End If
                        Else
                            .Rate = FormatString(gobjGlobalData.CurrentEmployee.PayRate * vobjAddition.Multiplier, "###################0.0000")
                            If vobjAddition.Var Then
                                .OriginalRateForVar = FormatString(gobjGlobalData.CurrentEmployee.PayRate, "###################0.0000")
                            End If

                        End If
                    End If
                    ' The rate is rounded again to four decimals, and the amount is computed from
                    ' the rounded rate.
                    .Rate = FormatString(.Rate, "###################0.0000")
                    ' A variable addition always carries an original rate. If none was set above,
                    ' the employee's pay rate is used.
                    If vobjAddition.Var And .OriginalRateForVar = 0 Then
                        .OriginalRateForVar = FormatString(gobjGlobalData.CurrentEmployee.PayRate, "###################0.0000")
                    End If
                    .Amount = FormatString(.Rate * .NumberOfHours, "################0.00")

                End If
            Else

                ' Fixed additions take the batch amount unchanged and carry no hours or rate.
                .NumberOfHours = 0
                .Rate = 0
                .Amount = vdblAmount

            End If
            .GrossedUpAmount = 0
            .BFLoanAmount = 0
            .BFLoanDeduction = 0
        End With

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".CopyAdditionToPayAddition"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Finds the employee's current pay history record, whose key comes from
    ''' ReturnCurrentPayRatePK. If that record is salaried with a non-zero rate, its rate is
    ''' returned through rdblRate. The result starts as True and becomes False only for a matching
    ''' salaried record whose rate is 0.
    ''' </summary>
    Private Function CheckPayHistoryRate(ByRef rdblRate As Double, ByVal vlngPKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel

        CheckPayHistoryRate = True
        Dim objPayHistorys As New clsPayHistorys
        Dim lngPK As Integer
        Dim lngKLUPayFrequency As Integer
        If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(objPayHistorys, vlngPKEmployee) Then
            ' Only the record whose key matches the current one is examined.
            lngPK = ReturnCurrentPayRatePK(vlngPKEmployee, objPayHistorys, lngKLUPayFrequency, False, "")
            For Each objNPayHistory As clsPayHistory In objPayHistorys.CollectionObj
                If objNPayHistory.PKPayHistory = lngPK Then
                    If objNPayHistory.Salaried Then
                        If objNPayHistory.PayRate = 0 Then
                            CheckPayHistoryRate = False
                        Else
                            'found the current pay history record so return the payrate
                            rdblRate = objNPayHistory.PayRate
                            CheckPayHistoryRate = True
                        End If
                    End If
                End If
            Next

        End If


        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".CheckPayHistoryRate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Closes the current employee's pay period through the main form when the last pay status is
    ''' 2, writing a lock anomaly if that fails. Status 3 writes the cannot-be-closed anomaly, and
    ''' other statuses do nothing. The result is the anomaly insert's outcome or True.
    ''' </summary>
    Private Function ClosePayPeriod() As Boolean
        On Error GoTo ErrLabel

        Dim frmMain As frmMain
        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)
        ClosePayPeriod = True

        With gobjGlobalData.CurrentEmployee
            If .LastPayStatus = 2 Then
                If Not frmMain.CloseEmployeePayPeriod(False) Then
                    ClosePayPeriod = InsertReportPayAnomalyRecord(.Surname & ", " & .Forenames, .StaffNo, "Record locked by another user", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                End If

            Else
                If .LastPayStatus = 3 Then
                    ClosePayPeriod = InsertReportPayAnomalyRecord(.Surname & ", " & .Forenames, .StaffNo, mstr_ANOMALY_CLOSED, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                End If
            End If
        End With

        frmMain = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".ClosePayPeriod"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Finishes one employee after all its rows have been applied. It sets the global pay
    ''' frequency, then validates, pays and optionally closes the employee, and finally restores the
    ''' std hours and basic pay that batch rows replaced, saving the employee each time. The result
    ''' is True unless an error is raised.
    ''' </summary>
    Private Function ProcessEmployee(ByRef rblnStdHoursChanged As Boolean, ByVal vdblStdHours As Double, ByVal vlngPKEmployee As Integer, ByRef rlngAnomaliesCount As Integer, ByRef rlngPaidCount As Integer, ByVal vdblBasicPay As Double, ByRef rblnBasicPayChanged As Boolean, ByRef rlngWarningsCount As Integer, ByRef rblnRunAnomaly As Boolean) As Boolean

        On Error GoTo ErrLabel

        Dim atoday As Date = Today
        Dim blnOK As Boolean
        Dim lngPayInterval As Integer
        Dim lngPayFrequency As modEnums.qgPayFrequencyEnum

        ' The frequency is turned into an interval for PayEmployee: monthly 1, weekly 2,
        ' two-weekly 3, four-weekly 4, annual 1, quarterly 6 and half-yearly 12. Any other value
        ' leaves 0.
        lngPayFrequency = ReturnPayFrequency(vlngPKEmployee, "")
        Select Case lngPayFrequency

            Case modEnums.qgPayFrequencyEnum.qgPayFreqMonthly
                lngPayInterval = 1


            Case modEnums.qgPayFrequencyEnum.qgPayFreqWeekly
                lngPayInterval = 2

            Case modEnums.qgPayFrequencyEnum.qgPayFreq4Weekly
                lngPayInterval = 4
            Case modEnums.qgPayFrequencyEnum.qgPayFreqAnnual
                lngPayInterval = 1
            Case modEnums.qgPayFrequencyEnum.qgPayFreq2Weekly
                lngPayInterval = 3
            Case modEnums.qgPayFrequencyEnum.qgPayFreqQuarterly
                lngPayInterval = 6
            Case modEnums.qgPayFrequencyEnum.qgPayFreqHalfYearly
                lngPayInterval = 12

        End Select
        Dim strMsg As String
        gobjGlobalData.PayFrequency = lngPayFrequency
        ' In demo mode, once the trial end date has passed or is already the marker date, a
        ' message is shown. The employee is then neither paid nor restored, because the restore
        ' steps are in the Else branch.
        If gobjGlobalData.DemoMode And (CDate2Julian(gobjGlobalData.CurrentConfiguration.DemoEndDate) < CDate2Julian(atoday) Or gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1901#) Then
            strMsg = "Your trial period has now ended. " & vbNewLine & vbNewLine & "In order to continue to use this software you " & vbNewLine & "will need to purchase and enter a registration PIN."
            DisplayInformationMessage(strMsg)

            ' The configuration is saved with the marker date, so every later employee of the run
            ' takes this same branch.
            gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1901#
            gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)

        Else

            ' VB And does not short-circuit and ValidateEmployee is called first. It would therefore
            ' log anomalies even if EmpChangesOnly were set.
            If ValidateEmployee(rlngAnomaliesCount, gobjGlobalData.PaySelectionTaxWm) And Not EmpChangesOnly Then
                ' Payment goes ahead only when validation passes and not in changes-only mode.
                If PayEmployee(gobjGlobalData.PaySelectionTaxWm, rlngPaidCount, rlngAnomaliesCount, lngPayInterval, rblnRunAnomaly, rlngWarningsCount) Then

                    ' Closing is attempted only after a successful pay and only when Close batch
                    ' was ticked.
                    If CloseBatch Then
                        CloseEmployee(gobjGlobalData.PaySelectionTaxWm, rlngPaidCount, rlngAnomaliesCount)
                    End If

                End If
            End If


            ' save changes to employee
            If rblnStdHoursChanged Then
                ' The restore comes after PayEmployee, so the pay used the batch hours while the
                ' stored employee keeps the original. For example, with 37.5 stored and 40 in the
                ' batch, the pay uses 40 and the employee is saved with 37.5.
                gobjGlobalData.CurrentEmployee.StdHours = vdblStdHours
                blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
            End If
            ' Basic pay is restored the same way: the pay uses the batch salary and the employee
            ' keeps the original.
            If rblnBasicPayChanged Then
                gobjGlobalData.CurrentEmployee.Salary = vdblBasicPay
                blnOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
            End If

        End If

        ' Always True, so callers cannot tell from the result whether the employee was paid.
        ProcessEmployee = True

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".ProcessEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Switches to the next employee. A key of -1 keeps the current employee and its collections;
    ''' any other key clears them and loads that employee.
    ''' </summary>
    Private Function PrepareNewEmployee(ByVal vlngPKEmployee As Integer, ByRef rblnEmployeeDirty As Boolean, ByRef rblnStdHoursChanged As Boolean, ByRef rblnBasicPayChanged As Boolean) As Boolean

        On Error GoTo ErrLabel

        Dim frmMain As frmMain
        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)

        ' A key of -1 leaves the employee and its pay collections in place.
        If vlngPKEmployee <> -1 Then
            ClearfrmMainCollections()
            SetCurrentEmployee(vlngPKEmployee)
        End If
        ' The three change flags are reset in every case, so a restore is never applied to the
        ' wrong employee.
        rblnEmployeeDirty = False
        rblnStdHoursChanged = False
        rblnBasicPayChanged = False

        ' Reset other collections whether or not there is a new employee.
        ' some features like RTI copy/import will write out extra input type record WITHOUT a new employee/batchinput record
        frmMain.ResetCollections()

        PrepareNewEmployee = True

        frmMain = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".PrepareNewEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Checks whether the current employee may be paid for vlngPayPeriod, in this order: on hold,
    ''' start date after the month end, trade dispute, left, deceased, last tax period beyond the
    ''' pay period, already paid, and retiree. The first match writes its anomaly, except on-hold
    ''' when on-hold employees are excluded, and returns False. The result is True only when none
    ''' apply.
    ''' </summary>
    Private Function ValidateEmployee(ByRef rlngAnomaliesCount As Integer, ByVal vlngPayPeriod As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim strEmployeeName As String
        Dim strStaffNo As String
        Dim strComment As String
        Dim strNICode As String
        Dim strPayrollStatus As String
        Dim objLUNICodes As clsLUNICodes
        Dim objLUPayrollStatuss As clsLUPayrollStatuss
        Dim dtmMonthEndDate As Date
        Dim objCompanyMonth As Object
        Dim objCompanyMonths As clsCompanyMonths
        Dim frmMain As frmMain

        With gobjGlobalData.CurrentEmployee
            strEmployeeName = .Surname & ", " & .Forenames
            strStaffNo = .StaffNo

            objLUNICodes = New clsLUNICodes
            blnOK = gobjVELRERIX.TorteTecSelectEntity("LUNICode", gobjGlobalData.CurrentEmployee.FKLUNICode, objLUNICodes)
            ' Only the first character of the NI code is kept, for the retiree test.
            strNICode = LeftString(objLUNICodes.Item(1).NICode, 1)

            objLUPayrollStatuss = New clsLUPayrollStatuss
            blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", gobjGlobalData.CurrentEmployee.FKLUPayrollStatus, objLUPayrollStatuss)
            strPayrollStatus = objLUPayrollStatuss.Item(1).PayrollStatus

            frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)

            ' Extract End date  for current month.
            objCompanyMonths = New clsCompanyMonths
            ' The month end comes from the company month whose number equals the Pay object's
            ' PayWM.
            If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyMonths) Then

                For Each objCompanyMonth In objCompanyMonths.CollectionObj
                    ' If no month matches, the date stays unset and the start-date test below is
                    ' skipped.
                    If objCompanyMonth.MonthNumber = frmMain.Pay.PayWM Then
                        dtmMonthEndDate = objCompanyMonth.MonthEndDate
                        Exit For
                    End If
                Next

            End If

            ' On-hold employees are always rejected. The anomaly is written and counted only when
            ' the company does not exclude on-hold employees.
            If True = (strPayrollStatus = "On-hold") Then
                ' With exclude-on-hold set, the employee is left out silently and is not counted
                ' as rejected.
                If Not gobjGlobalData.CurrentCompany.ExcludeOnHold Then
                    rlngAnomaliesCount = rlngAnomaliesCount + 1
                    blnOK = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, _
                        mstr_ANOMALY_ONHOLD, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                End If
                ValidateEmployee = False
            ElseIf True = (CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) > CDate2Julian(dtmMonthEndDate) And Not dtmMonthEndDate = CDate("#12:00:00 AM#")) Then
                ' For example, a join date after the selected month's end rejects the employee for
                ' that period.
                rlngAnomaliesCount = rlngAnomaliesCount + 1
                blnOK = InsertReportPayAnomalyRecord(strEmployeeName, _
                        strStaffNo, "Employee start date after pay period", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                ValidateEmployee = False

            ElseIf True = (strPayrollStatus = "Trade Dispute") Then
                rlngAnomaliesCount = rlngAnomaliesCount + 1
                blnOK = InsertReportPayAnomalyRecord(strEmployeeName, _
                    strStaffNo, mstr_ANOMALY_TRADE_DISPUTE, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                ValidateEmployee = False

            ElseIf True = (strPayrollStatus = "Left") Then
                rlngAnomaliesCount = rlngAnomaliesCount + 1
                blnOK = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, _
                                    mstr_ANOMALY_LEAVER, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                ValidateEmployee = False

            ElseIf True = (strPayrollStatus = "Deceased") Then

                rlngAnomaliesCount = rlngAnomaliesCount + 1
                blnOK = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, _
                    mstr_ANOMALY_DECEASED, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                ValidateEmployee = False

            ElseIf True = (.LastTaxWM > vlngPayPeriod) Then

                ' For example, a last tax period of 9 with pay period 8 is rejected as already
                ' paid. A last tax period equal to the pay period passes here.
                rlngAnomaliesCount = rlngAnomaliesCount + 1
                blnOK = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, _
                    mstr_ANOMALY_ALREADY_PAID, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                ValidateEmployee = False
            ElseIf True = gobjGlobalData.EmployeeAlreadyPaid Then
                ' This uses the flag set in ProcessBatchInput. The wording depends on whether the
                ' system date is used.
                rlngAnomaliesCount = rlngAnomaliesCount + 1
                If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                    strComment = mstr_ANOMALY_ALREADY_PAID_TODAY
                Else
                    strComment = mstr_ANOMALY_ALREADY_PAID
                End If
                blnOK = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, _
                    strComment, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                ValidateEmployee = False

            ElseIf True = (IsEmployeeARetiree(gobjGlobalData.CurrentEmployee, frmMain.Pay.PayDate) And (InStr(1, "cCSX", strNICode) = 0)) Then

                ' A retiree is rejected unless the NI code letter is one of c, C, S or X. InStr
                ' returns 0 when the letter is absent from that string.
                rlngAnomaliesCount = rlngAnomaliesCount + 1
                blnOK = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, _
                    mstr_ANOMALY_RETIREE, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                ValidateEmployee = False
            Else

                ValidateEmployee = True
            End If


        End With

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".ValidateEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Calculates and saves the current employee's pay for vlngPayPeriod through the main form. A
    ''' calculated pay is saved as closed unless net pay is zero or negative and the matching
    ''' allowance box is unchecked. Counters are updated through the ByRef arguments.
    ''' </summary>
    Private Function PayEmployee(ByVal vlngPayPeriod As Integer, ByRef rlngPaidCount As Integer, ByRef rlngAnomaliesCount As Integer, ByVal vlngPayInterval As Integer, ByRef rblnRunAnomaly As Boolean, ByRef rlngWarningsCount As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim strEmployeeName As String
        Dim strStaffNo As String
        Dim frmMain As frmMain

        Dim blnOpen As Boolean

        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)
        PayEmployee = True

        With gobjGlobalData.CurrentEmployee
            strEmployeeName = .Surname & ", " & .Forenames
            strStaffNo = .StaffNo


            ' Statuses 3 and 5 need both the pay period and the Pay's PayWM to be beyond the last
            ' tax period.
            If .LastPayStatus = 3 Or .LastPayStatus = 5 Then

                ' For example, with last tax period 7, pay period 8 and PayWM 8 the pay is
                ' calculated. Pay period 7 is rejected as already paid.
                If (vlngPayPeriod >= .LastTaxWM) And (frmMain.Pay.PayWM > .LastTaxWM) Then
                    With frmMain
                        ' Calculate runs the main form's pay calculation on the Pay object and
                        ' collections built from the employee's rows.
                        If .Calculate Then
                            ' Warning flags raised during Calculate are counted and cleared, so
                            ' they do not carry over to the next employee. Minimum wage and no
                            ' pensionable pay also write anomaly records.
                            If gobjGlobalData.NMWFlag Then
                                gobjGlobalData.NMWFlag = False
                                rlngWarningsCount = rlngWarningsCount + 1
                                PayEmployee = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, mstr_ANOMALY_LESS_THAN_NMW, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                            End If
                            If gobjGlobalData.NoPensionablePay Then
                                PayEmployee = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, _
                                          "Enrolled but they have no pensionable pay", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                rlngWarningsCount = rlngWarningsCount + 1
                                gobjGlobalData.NoPensionablePay = False
                            End If
                            ' Personal allowance, insufficient contribution and employer pension
                            ' warnings are counted only, with no anomaly text.
                            If gobjGlobalData.PersAllow Then
                                'PAs BFwd and AP do not equal PAs Allowance a warning will be returned
                                rlngWarningsCount = rlngWarningsCount + 1
                                gobjGlobalData.PersAllow = False

                            End If
                            If gobjGlobalData.InsufficientContrib Then
                                rlngWarningsCount = rlngWarningsCount + 1
                                gobjGlobalData.InsufficientContrib = False
                            End If
                            If gobjGlobalData.ERPensionContributionWarning Then
                                rlngWarningsCount = rlngWarningsCount + 1

                                gobjGlobalData.ERPensionContributionWarning = False
                            End If
                            ' A holiday year end entry sets rblnRunAnomaly so the report opens,
                            ' but it is not counted as a warning or rejection.
                            If CheckHolCredAnniversary() Then

                                rblnRunAnomaly = True
                                InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, "Employee is approaching their Holiday Year End.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                            End If



                            ' Zero net pay is rejected unless chkZeroPay is ticked, and negative
                            ' net pay unless chkAllowNeg is ticked. A rejected pay is not saved.
                            If frmMain.Pay.NetPay = 0 And chkZeroPay.CheckState = System.Windows.Forms.CheckState.Unchecked Then

                                rlngAnomaliesCount = rlngAnomaliesCount + 1
                                PayEmployee = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, mstr_ANOMALY_ZERO_NET_PAY, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                PayEmployee = False
                            ElseIf frmMain.Pay.NetPay < 0 And chkAllowNeg.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                                rlngAnomaliesCount = rlngAnomaliesCount + 1
                                ' This employee's Net pay is negative.
                                InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, mstr_ANOMALY_NEGATIVE_NET_PAY, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                PayEmployee = False


                            Else
                                ' A negative tax figure is still saved, but it is counted as a
                                ' warning and reported as a refund.
                                If frmMain.Pay.Tax < 0 Then
                                    rblnRunAnomaly = True
                                    InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, "Employee has a Tax Refund", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                                    .SavePay(modEnums.qgPayStatus.qgPayStatusClosed, False)
                                    rlngPaidCount = rlngPaidCount + 1
                                    rlngWarningsCount = rlngWarningsCount + 1
                                Else
                                    .SavePay(modEnums.qgPayStatus.qgPayStatusClosed, False)
                                    rlngPaidCount = rlngPaidCount + 1
                                End If
                            End If
                        Else
                            rlngAnomaliesCount = rlngAnomaliesCount + 1
                            InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, "Calculate failed.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                            PayEmployee = False
                        End If
                    End With
                Else
                    ' The period test failed, so the employee is reported as already paid and
                    ' nothing is calculated.
                    rlngAnomaliesCount = rlngAnomaliesCount + 1
                    PayEmployee = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, mstr_ANOMALY_ALREADY_PAID, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                    PayEmployee = False


                End If
            ElseIf (.LastPayStatus = 1 Or .LastPayStatus = 2 Or .LastPayStatus = 5 Or .LastPayStatus = 6 Or .LastPayStatus = 7 Or .LastPayStatus = 8) And vlngPayPeriod <> .LastTaxWM Then
                'note In this routine then 'payment without leave' should be equivalent to 'SMP plus other pay'.
                rlngAnomaliesCount = rlngAnomaliesCount + 1
                ' Other open statuses for a period different from the last tax period are rejected
                ' as not closed for an earlier period.
                PayEmployee = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, mstr_ANOMALY_CLOSED_EARLIER_PERIOD, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                PayEmployee = False
            ' Status 5 is also in the first branch of this chain.
            ElseIf .LastPayStatus = 5 Then
                'Payment without Leave can not be processed
                rlngAnomaliesCount = rlngAnomaliesCount + 1
                PayEmployee = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, "Employee needs to be manually processed", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                PayEmployee = False
            Else
                ' Remaining statuses skip the period test. Only the pensionable pay and minimum
                ' wage warnings are checked here.
                With frmMain
                    If .Calculate Then

                        If gobjGlobalData.NoPensionablePay Then
                            PayEmployee = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, "Enrolled but they have no pensionable pay", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                            rlngWarningsCount = rlngWarningsCount + 1
                            gobjGlobalData.NoPensionablePay = False
                        End If
                        If gobjGlobalData.NMWFlag Then
                            gobjGlobalData.NMWFlag = False
                            rlngWarningsCount = rlngWarningsCount + 1
                            PayEmployee = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, mstr_ANOMALY_LESS_THAN_NMW, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                        End If
                        ' Same zero and negative net pay rules as above.
                        If frmMain.Pay.NetPay = 0 And chkZeroPay.CheckState = System.Windows.Forms.CheckState.Unchecked Then

                            rlngAnomaliesCount = rlngAnomaliesCount + 1
                            PayEmployee = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, mstr_ANOMALY_ZERO_NET_PAY, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                            PayEmployee = False
                        ElseIf frmMain.Pay.NetPay < 0 And chkAllowNeg.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                            rlngAnomaliesCount = rlngAnomaliesCount + 1
                            ' This employee's Net pay is negative.
                            PayEmployee = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, mstr_ANOMALY_NEGATIVE_NET_PAY, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                            PayEmployee = False
                        Else
                            If frmMain.Pay.Tax < 0 Then

                                rblnRunAnomaly = True
                                InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, "Employee has a Tax Refund", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                                .SavePay(modEnums.qgPayStatus.qgPayStatusClosed, False)
                                rlngPaidCount = rlngPaidCount + 1
                                rlngWarningsCount = rlngWarningsCount + 1
                            Else
                                .SavePay(modEnums.qgPayStatus.qgPayStatusClosed, False)
                                rlngPaidCount = rlngPaidCount + 1

                            End If
                        End If
                    Else

                        rlngAnomaliesCount = rlngAnomaliesCount + 1
                        InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, "Calculate failed.", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                        PayEmployee = False
                    End If
                End With
            End If
            ' In pay mode the lock is released after any outcome, whether paid or rejected.
            If gobjGlobalData.CurrentEmployee.QPayMode Then
                blnOpen = False
                If Not (frmMain.SetEmployeeLock(blnOpen, "Anomaly Pay Record")) Then
                    'Just Keep Processing, even though the record can't be locked

                End If


            End If

        End With

        frmMain = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".PayEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Runs after a successful pay when Close batch is ticked. Status 2 closes the pay period
    ''' through the main form, writing a lock anomaly on failure. Any other status writes an
    ''' anomaly: already paid when the pay period is not after the last tax period, otherwise cannot
    ''' be closed. The result is always True.
    ''' </summary>
    Private Function CloseEmployee(ByVal vlngPayPeriod As Integer, ByRef rlngPaidCount As Integer, ByRef rlngAnomaliesCount As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim strEmployeeName As String
        Dim strStaffNo As String
        Dim frmMain As frmMain

        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)

        With gobjGlobalData.CurrentEmployee
            strEmployeeName = .Surname & ", " & .Forenames
            strStaffNo = .StaffNo
            ' The lock anomaly here is not counted in rlngAnomaliesCount, unlike the two below.
            If .LastPayStatus = 2 Then
                If Not frmMain.CloseEmployeePayPeriod(False) Then
                    blnOK = InsertReportPayAnomalyRecord(.Surname & ", " & .Forenames, .StaffNo, "Record locked by another user", gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                End If
            Else

                ' For example, with pay period 8 and last tax period 8 the already-paid text is
                ' written. With 9 against 8 the cannot-be-closed text is written.
                If Not vlngPayPeriod > .LastTaxWM Then
                    rlngAnomaliesCount = rlngAnomaliesCount + 1
                    blnOK = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, mstr_ANOMALY_ALREADY_PAID, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")

                Else
                    rlngAnomaliesCount = rlngAnomaliesCount + 1
                    blnOK = InsertReportPayAnomalyRecord(strEmployeeName, strStaffNo, mstr_ANOMALY_CLOSED, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                End If
            End If
        End With

        frmMain = Nothing

        CloseEmployee = True

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".CloseEmployee"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Shows a one-line summary and opens the anomaly report when there were rejections, warnings
    ''' or informational entries. For example, 1 paid, 2 rejected and 3 warnings give "1 employee
    ''' paid from Batch - 2 rejected - 3 Warnings".
    ''' </summary>
    Private Function RunAnomalyReport(ByRef rlngAnomaliesCount As Integer, ByRef rlngPaidCount As Integer, ByRef rblnRunAnomaly As Boolean, ByRef rlngWarningsCount As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim objReportValues As clsReportValues
        Dim strMessage As String

        Dim strEmpLiteral As String

        ' The singular or plural follows the paid count, even in the changes-only message, where
        ' it is placed next to the rejected count.
        If rlngPaidCount = 1 Then
            strEmpLiteral = "employee"
        Else
            strEmpLiteral = "employees"
        End If
        ' In changes-only mode the message reports data updates instead of payments.
        If Not EmpChangesOnly Then
            strMessage = rlngPaidCount & " " & strEmpLiteral & " paid from Batch - " & rlngAnomaliesCount & " rejected - " & rlngWarningsCount & " Warning"
        Else
            strMessage = "Employee Maintenance Data updated. " & rlngAnomaliesCount & " " & strEmpLiteral & " rejected- " & rlngWarningsCount & " Warning"
        End If
        ' "Warning" gets an s only above 1, so 0 and 1 both read "Warning".
        If rlngWarningsCount > 1 Then

            strMessage = strMessage & "s"

        End If

        DisplayInformationMessage(strMessage)
        ' The report opens only when there is something to show in it.
        If rlngAnomaliesCount > 0 Or rblnRunAnomaly Or rlngWarningsCount > 0 Then
            objReportValues = New clsReportValues
            objReportValues.ReportId = glng_R50_ANOMALIES
            InitReport(objReportValues, Nothing)
            objReportValues = Nothing
        End If

        RunAnomalyReport = True

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".RunAnomalyReport"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' After the batch, pays and then closes the whole company through ProcessCompany for the given
    ''' period, according to the two check boxes. It uses the pay frequency of the current employee.
    ''' </summary>
    Private Function PayAllEmployeesInCompany(ByVal vlngPayPeriod As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim frmMain As frmMain
        Dim blnBulkProcess As Boolean

        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' BulkProcess is raised for the ProcessCompany calls, and the value found on entry is put
        ' back afterwards.
        blnBulkProcess = gobjGlobalData.BulkProcess
        objLUPayFrequencys = New clsLUPayFrequencys
        blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentEmployee.FKLUPayFrequency, objLUPayFrequencys)

        gobjGlobalData.BulkProcess = True

        ' Paying all employees and closing are two separate ProcessCompany passes, paying first.
        If chkPayAllEmployees.CheckState = System.Windows.Forms.CheckState.Checked Then
            ProcessCompany(vlngPayPeriod, True, False, objLUPayFrequencys.Item(1).PayFrequency, prgEmployeesProcessed, 0, 0, 0, 0)

        End If
        If chkCloseBatch.CheckState = System.Windows.Forms.CheckState.Checked Then
            ProcessCompany(vlngPayPeriod, False, True, objLUPayFrequencys.Item(1).PayFrequency, prgEmployeesProcessed, 0, 0, 0, 0)

        End If

        frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
        ' Restores the value captured on entry, which is False when called from BulkProcess.
        gobjGlobalData.BulkProcess = blnBulkProcess
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        PayAllEmployeesInCompany = True

        frmMain = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".PayAllEmployeesInCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Handles Other rows. It adds Amount holiday hours as a holiday entry dated on the Pay date
    ''' and raises the carried-forward figure and the employee's holidays taken. Employees not on
    ''' holiday hours are rejected.
    ''' </summary>
    Private Function SetHolidayHoursPay(ByVal vobjTempBatchInput As clsTempBatchInput, ByRef rstrMsg As String, ByRef rblnEmployeeDirty As Boolean) As Boolean

        On Error GoTo ErrLabel

        Dim frmMain As frmMain
        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)
        SetHolidayHoursPay = True

        With vobjTempBatchInput

            If gobjGlobalData.CurrentEmployee.HolidayHours Then
                ' For example, with 30 hours taken, Amount 10 and an allowance of 35, the total of
                ' 40 exceeds 35 and the row is rejected.
                If gobjGlobalData.CurrentEmployee.HolsTaken + .Amount > gobjGlobalData.CurrentEmployee.HolsAllowance Then
                    rstrMsg = "Holiday hours taken exceeds holiday allowance."
                    SetHolidayHoursPay = False
                Else
                    ' The entry is new, so its HolidayTaken starts empty and ends up as the row's
                    ' Amount.
                    With frmMain.PayHolidays.Add("")
                        .HolidayHours = True
                        .HolidayTaken = .HolidayTaken + vobjTempBatchInput.Amount
                        .EndDate = frmMain.Pay.PayDate
                        .StartDate = frmMain.Pay.PayDate
                        .HolsAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance
                        .BFHolidayTaken = gobjGlobalData.CurrentEmployee.HolsTaken
                    End With
                    frmMain.Pay.BFHolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken

                    ' The carried-forward figure on the Pay is the employee's taken hours plus
                    ' this row.
                    frmMain.Pay.CFHolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken + .Amount
                    frmMain.Pay.HolAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance
                    gobjGlobalData.CurrentEmployee.HolDaysChanged = True
                    gobjGlobalData.CurrentEmployee.HolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken + vobjTempBatchInput.Amount
                    rblnEmployeeDirty = True
                End If
            Else
                rstrMsg = "Employee Holiday Hours are not set up."
                SetHolidayHoursPay = False
            End If

        End With

        frmMain = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".SetHolidayHours"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Handles Holiday rows. It checks the row's Hours against the allowance, finds the company
    ''' addition described "Holiday Hours", and adds the hours to an existing pay addition for it or
    ''' creates a new one. It then records a holiday entry on the Pay date. The caller adds the
    ''' hours to the employee's HolsTaken.
    ''' </summary>
    Private Function SetHolidayHours(ByVal vobjTempBatchInput As clsTempBatchInput, ByRef rstrMsg As String, ByRef rblnEmployeeDirty As Boolean) As Boolean

        On Error GoTo ErrLabel

        Dim objPayAdditionDeduction As clsPayAdditionDeduction
        Dim objAddDeds As clsAdditionDeductions

        Dim blnOK As Boolean
        Dim lngCount As Integer
        Dim lngPKAddDed As Integer
        Dim blnFound As Boolean
        Dim frmMain As frmMain
        Dim blnAddSet As Boolean

        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)
        SetHolidayHours = True
        blnAddSet = False

        ' Employees not set up for holiday hours are rejected with their own message.
        If gobjGlobalData.CurrentEmployee.HolidayHours Then
            If gobjGlobalData.CurrentEmployee.HolsTaken + vobjTempBatchInput.Hours > gobjGlobalData.CurrentEmployee.HolsAllowance Then
                rstrMsg = "Holiday hours taken exceeds holiday allowance."
                SetHolidayHours = False
            Else
                objAddDeds = New clsAdditionDeductions
                ' Additions are matched by the exact description "Holiday Hours"; the first match
                ' wins.
                blnOK = gobjVELRERIX.TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objAddDeds)
                For lngCount = 1 To objAddDeds.Count
                    If objAddDeds.Item(lngCount).Description = "Holiday Hours" Then
                        lngPKAddDed = objAddDeds.Item(lngCount).PKAdditionDeduction
                        blnFound = True
                        Exit For
                    End If
                Next
                ' After Exit For, lngCount still indexes the matched addition, which the copy
                ' below relies on.
                If blnFound Then

                    ' Hours are added to an existing pay addition for the same definition, so
                    ' several holiday rows make one addition.
                    For Each objPayAdditionDeduction In frmMain.PayAdditions.CollectionObj
                        If objPayAdditionDeduction.FKAdditionDeduction = lngPKAddDed Then
                            objPayAdditionDeduction.NumberOfHours = objPayAdditionDeduction.NumberOfHours + vobjTempBatchInput.Hours
                            blnAddSet = True
                            Exit For
                        End If
                    Next
                    If Not blnAddSet Then
                        objPayAdditionDeduction = frmMain.PayAdditions.Add("")

                        ' Passing Nothing as the Double rate gives 0, so the rate comes from the
                        ' addition's own rate or the employee's rate.
                        If Not CopyAdditionToPayAddition(objPayAdditionDeduction, objAddDeds.Item(lngCount), vobjTempBatchInput.Hours, vobjTempBatchInput.Amount, rstrMsg, Nothing, vobjTempBatchInput.VarName) Then
                            If Len(rstrMsg) = 0 Then
                                rstrMsg = "Holiday Hours Addition not set up correctly"
                                SetHolidayHours = False
                            End If
                        End If
                    End If

                Else
                    ' The missing addition is created and saved for later runs, but this row is
                    ' still rejected.
                    AddHolidayHoursAddition()
                    rstrMsg = "Holiday Hours Addition not set up correctly"

                    SetHolidayHours = False
                End If
                ' The holiday entry is recorded only when the addition step succeeded.
                If SetHolidayHours Then


                    With frmMain.PayHolidays.Add("")

                        .HolidayHours = True
                        .HolidayTaken = vobjTempBatchInput.Hours
                        .EndDate = frmMain.Pay.PayDate
                        .StartDate = frmMain.Pay.PayDate
                        .HolsAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance
                        .BFHolidayTaken = gobjGlobalData.CurrentEmployee.HolsTaken
                    End With
                    frmMain.Pay.BFHolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken
                    frmMain.Pay.CFHolsTaken = gobjGlobalData.CurrentEmployee.HolsTaken + vobjTempBatchInput.Hours
                    frmMain.Pay.HolAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance

                End If
            End If
        Else
            rstrMsg = "Employee Holiday Hours are not set up."
            SetHolidayHours = False
        End If

        frmMain = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".SetHolidayHours"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Handles holiday pay rows. When holiday accrual release is allowed, Amount is only stored as
    ''' credits taken on the first existing holiday entry, and nothing happens when there is none.
    ''' Otherwise the credits are checked and the holiday collection is rebuilt.
    ''' </summary>
    Private Function SetHolidayPay(ByVal vobjTempBatchInput As clsTempBatchInput, ByRef rstrMsg As String, ByVal vdblAccruedHPay As Double) As Boolean

        On Error GoTo ErrLabel

        SetHolidayPay = True

        Dim frmMain As frmMain
        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)

        Dim objPayHoliday As clsPayHoliday
        With vobjTempBatchInput
            If gobjGlobalData.CurrentCompany.AllowHolAccRelease Then
                If frmMain.PayHolidays.Count > 0 Then
                    frmMain.PayHolidays.Item(1).HolidayPayCreditsTaken = vobjTempBatchInput.Amount
                End If
            Else
                ' Both sides are rounded to 2 places away from zero before comparing. For example,
                ' 100.00 taken plus Amount 60.00 against 150.00 accrued and 0 adjustment gives
                ' 160.00 above 150.00, so the row is rejected.
                If Math.Round(gobjGlobalData.CurrentEmployee.BFHolidayCreditsTaken + vobjTempBatchInput.Amount, 2, MidpointRounding.AwayFromZero) > Math.Round(gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued + gobjGlobalData.CurrentEmployee.CFHolidayCreditsAdjustment, 2, MidpointRounding.AwayFromZero) Then
                    rstrMsg = "Holiday Credits Taken exceeded Holiday Pay Credits Accrued."
                    SetHolidayPay = False
                Else
                    ' A holiday credit percentage of gross pay must be set up, or the row is
                    ' rejected.
                    If gobjGlobalData.CurrentEmployee.HolidayGPPer > 0 Then
                        ' The main form's holiday collection is replaced with a new one, so
                        ' earlier holiday entries for this pay are dropped.
                        frmMain.PayHolidays = Nothing
                        frmMain.PayHolidays = New clsPayHolidays
                        objPayHoliday = frmMain.PayHolidays.Add("")
                        objPayHoliday.HolidayPayCreditsTaken = vobjTempBatchInput.Amount
                        objPayHoliday.HolidayGPPer = gobjGlobalData.CurrentEmployee.HolidayGPPer
                        ' A loaded employee supplies its brought-forward figures. Otherwise the
                        ' employee's carried-forward figures become the brought-forward ones.
                        If frmMain.EmployeeLoaded Then
                            objPayHoliday.BFHolidayPayCreditsAccrued = gobjGlobalData.CurrentEmployee.BFHolidayCreditsAccrued
                            objPayHoliday.BFHolidayPayCreditsTaken = gobjGlobalData.CurrentEmployee.BFHolidayCreditsTaken
                            objPayHoliday.BFHolCreditsAdjustment = gobjGlobalData.CurrentEmployee.BFHolidayCreditsAdjustment
                        Else
                            objPayHoliday.BFHolidayPayCreditsTaken = gobjGlobalData.CurrentEmployee.CFHolidayCreditsTaken
                            objPayHoliday.BFHolidayPayCreditsAccrued = gobjGlobalData.CurrentEmployee.CFHolidayCreditsAccrued
                            objPayHoliday.BFHolCreditsAdjustment = gobjGlobalData.CurrentEmployee.CFHolidayCreditsAdjustment
                        End If
                        ' The accrued amount is the one from an earlier top-up row of the same
                        ' employee.
                        objPayHoliday.HolidayPayCreditsAccruedThisPeriod = vdblAccruedHPay

                    Else
                        rstrMsg = "There is no holiday credits as percentage of gross pay set up."
                        SetHolidayPay = False
                    End If
                End If
            End If

        End With

        frmMain = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".SetHolidayPay"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Merges a batch row into an existing pay addition or deduction for the same definition
    ''' instead of adding a second one. The result is True when merged. Only the first entry for the
    ''' definition is considered.
    ''' </summary>
    Private Function PayAdditionDeductionAlreadyExists(ByVal vobjAddDed As clsAdditionDeduction, ByVal vdblHours As Double, ByVal vdblAmount As Double, ByVal vblnAddition As Boolean, ByRef rstrMsg As String, ByVal vdblRate As Double, ByVal vstrVarName As String) As Boolean

        On Error GoTo ErrLabel

        Dim objPayAdditionDeductions As clsPayAdditionDeductions
        Dim objPayAdditionDeduction As clsPayAdditionDeduction
        Dim strAorDText As String
        Dim frmMain As frmMain

        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)
        PayAdditionDeductionAlreadyExists = False
        objPayAdditionDeductions = New clsPayAdditionDeductions
        ' The collection variable points at the main form's own collection, so changes below go
        ' straight into the pay being built.
        If vblnAddition Then
            objPayAdditionDeductions = frmMain.PayAdditions
            strAorDText = "Addition"
        Else
            objPayAdditionDeductions = frmMain.PayDeductions
            strAorDText = "Deduction"
        End If

        ' For variable additions a differing rate returns False at once, so a new entry with the
        ' batch rate is added.
        For Each objPayAdditionDeduction In objPayAdditionDeductions.CollectionObj
            If objPayAdditionDeduction.FKAdditionDeduction = vobjAddDed.PKAdditionDeduction Then
                ' All other entities matching.  Are hours 'equi-synchronized' ?
                If vobjAddDed.Var And objPayAdditionDeduction.Rate <> vdblRate Then
                    ' Matching FKAdditionDeduction must also match rate too if it's a VAR
                    PayAdditionDeductionAlreadyExists = False
                    Exit Function
                End If
                ' From here the row counts as merged, even if a message is set below.
                PayAdditionDeductionAlreadyExists = True
                With objPayAdditionDeduction
                    If vblnAddition Then
                        ' Update existing addition
                        If vobjAddDed.Multiplier > 0 Or vobjAddDed.OptionalRate > 0 Then
                            .Hours = True
                        Else
                            .Hours = False
                        End If

                        ' Hour-based additions accumulate hours and recompute the amount from the
                        ' rate. For example, 5 hours at 12.0000 plus 3 hours give 8 hours and
                        ' 96.00.
                        If .Hours Then
                            ' The hours are added before the rate is chosen, so the recomputed
                            ' amount covers the combined hours.
                            .NumberOfHours = vdblHours + .NumberOfHours
                            If vobjAddDed.Var Then
                                .Rate = FormatString(vdblRate, "###################0.0000")

                                .Amount = FormatString(.Rate * .NumberOfHours, "################0.00")

                                .VarName = vstrVarName

                            Else
                                If vobjAddDed.OptionalRate > 0 Then

                                    .Rate = FormatString(vobjAddDed.OptionalRate * vobjAddDed.Multiplier, "###################0.0000")
                                Else

                                    .Rate = FormatString(gobjGlobalData.CurrentEmployee.PayRate * vobjAddDed.Multiplier, "###################0.0000")
                                End If
                                ' A non-variable hourly addition with a zero rate keeps its
                                ' previous amount and sets rstrMsg. ProcessAddDed treats any
                                ' message as a rejection of the row.
                                If .Rate > 0 Then
                                    .Rate = FormatString(.Rate, "###################0.0000")
                                    .Amount = FormatString(.Rate * .NumberOfHours, "################0.00")

                                Else
                                    rstrMsg = strAorDText & " " & vobjAddDed.Description & " " & "must have a rate"
                                End If

                            End If
                        Else
                            ' Fixed additions drop any hours and rate and add the batch amount.
                            .NumberOfHours = 0
                            .Rate = 0
                            .Amount = .Amount + vdblAmount
                        End If
                    Else
                        ' Deductions are always merged by adding the amount.
                        .Amount = .Amount + vdblAmount
                    End If

                End With

                Exit For
            End If
        Next objPayAdditionDeduction

        frmMain = Nothing

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".PayAdditionDeductionAlreadyExists"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Applies an addition or deduction row to the main form's pay. Additions are merged or added
    ''' as new. An hour-based row for an employee with neither an hourly rate nor an optional rate
    ''' is rejected with an anomaly. A False result stops the rest of the employee's rows.
    ''' </summary>
    Private Function ProcessAddDed(ByVal vobjTempBatchInput As clsTempBatchInput, ByRef rlngAnomaliesCount As Integer) As Boolean

        Dim dblBasicRate As Double = 0

        On Error GoTo ErrLabel
        Dim objAddDeds As clsAdditionDeductions
        Dim blnOK As Boolean
        Dim objNewPayAddition As clsPayAdditionDeduction
        Dim objNewPayDeduction As clsPayAdditionDeduction
        Dim lngPayHistory As Integer
        Dim frmMain As frmMain
        frmMain = CType(System.Windows.Forms.Application.OpenForms(mstr_MODULE_NAME), frmMain)
        Dim blnWriteAnomalyRecord As Boolean = False
        Dim strPayHistoryComment As String = ""
        Dim blnOk1 As Boolean = True
        With vobjTempBatchInput
            'Find the addition/deduction record if a short code has been provided
            If Not vobjTempBatchInput.ShortCode Is Nothing AndAlso vobjTempBatchInput.ShortCode.Length > 0 Then
                ' A short code, if given, is matched against the company's additions and
                ' deductions by short description, and the first match's key replaces the row's
                ' key.
                Dim objAddDeds1 As clsAdditionDeductions
                Dim objAddDed1 As clsAdditionDeduction
                objAddDeds1 = New clsAdditionDeductions
                blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("AdditionDeduction", "Company", gobjGlobalData.CurrentCompany.PKCompany, objAddDeds1, "")
                If blnOK Then
                    ' If no short description matches, the row's own key is kept.
                    For Each objAddDed1 In objAddDeds1.CollectionObj
                        If objAddDed1.ShortDesc = vobjTempBatchInput.ShortCode Then
                            .FKAdditionDeduction = objAddDed1.PKAdditionDeduction
                            Exit For
                        End If
                    Next
                End If
            End If
            ' The definition is read by key; if it cannot be read the row is accepted with nothing
            ' applied.
            objAddDeds = New clsAdditionDeductions
            blnOK = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", .FKAdditionDeduction, objAddDeds)

            If blnOK Then

                Dim dblTempRate As Double
                ' Value is treated as a rate only when it is neither empty nor a single space. It
                ' is converted implicitly, so non-numeric text raises an error.
                If (Len(.Value) > 0) And Not .Value = " " Then
                    dblTempRate = .Value
                Else

                    dblTempRate = 0
                End If

                ' Any message left by the merge or the copy becomes the anomaly text.
                If objAddDeds.Item(1).Addition Then
                    ' All checks must be done in here to ensure rejected records are rejected correctly and nothing else.
                    If Not PayAdditionDeductionAlreadyExists(objAddDeds.Item(1), vobjTempBatchInput.Hours, vobjTempBatchInput.Amount, objAddDeds.Item(1).Addition, strPayHistoryComment, dblTempRate, vobjTempBatchInput.VarName) Then


                        ' The employee's current pay history rate is the basic rate checked before
                        ' adding a new hourly addition.
                        Dim objPayHistorys1 As New clsPayHistorys
                        If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(objPayHistorys1, gobjGlobalData.CurrentEmployee.PKEmployee) Then
                            ' ReturnCurrentPayRatePK identifies the current record, whose rate is
                            ' then looked up in the loop below.
                            lngPayHistory = ReturnCurrentPayRatePK(gobjGlobalData.CurrentEmployee.PKEmployee, objPayHistorys1, 0, False, "")
                            For Each objPayHistory As clsPayHistory In objPayHistorys1.CollectionObj
                                If objPayHistory.PKPayHistory = lngPayHistory Then
                                    If objPayHistory.PayRate = 0 Then
                                        dblBasicRate = 0
                                    Else
                                        dblBasicRate = objPayHistory.PayRate
                                    End If
                                End If
                            Next
                            ' When no current record is identified, so the key is 0, the first
                            ' history record's rate is used instead.
                            If lngPayHistory = 0 And objPayHistorys1.Count > 0 And dblBasicRate = 0 Then
                                dblBasicRate = objPayHistorys1(1).PayRate
                            End If
                        End If

                        ' For example, a row with 8 hours for an employee whose rate is 0, on an
                        ' addition with no optional rate, is rejected. The same row on an addition
                        ' with an optional rate is accepted.
                        If .Hours > 0 And dblBasicRate = 0 And objAddDeds.Item(1).OptionalRate = 0 Then
                            strPayHistoryComment = "Employee has no rate per hour and an hourly addition is included in the batch."
                            blnWriteAnomalyRecord = True
                            blnOk1 = False
                        Else

                            ' The new addition is added to the main form first and then filled by
                            ' the copy.
                            objNewPayAddition = frmMain.PayAdditions.Add("")

                            If Not CopyAdditionToPayAddition(objNewPayAddition, objAddDeds.Item(1), vobjTempBatchInput.Hours, vobjTempBatchInput.Amount, strPayHistoryComment, dblTempRate, vobjTempBatchInput.VarName) Then
                                blnWriteAnomalyRecord = True
                                blnOk1 = False
                            End If


                        End If
                    Else
                        ' A merge that set a message, such as a zero rate, counts as a rejection.
                        If Len(strPayHistoryComment) > 0 Then
                            blnWriteAnomalyRecord = True
                            ' Stop processing the rest of the batch for this employee
                            blnOk1 = False
                        End If
                    End If

                    ' Exactly one anomaly is written per rejected addition row.
                    If blnWriteAnomalyRecord = True Then
                        rlngAnomaliesCount = rlngAnomaliesCount + 1
                        InsertReportPayAnomalyRecord(gobjGlobalData.CurrentEmployee.Surname & ", " & gobjGlobalData.CurrentEmployee.Forenames, gobjGlobalData.CurrentEmployee.StaffNo, _
                                strPayHistoryComment, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                    End If

                Else
                    ' 14/05/05 PCCS-463 - allow duplicate deductions as we do with additions

                    If Not PayAdditionDeductionAlreadyExists(objAddDeds.Item(1), _
                    vobjTempBatchInput.Hours, vobjTempBatchInput.Amount, objAddDeds.Item(1).Addition, strPayHistoryComment, dblTempRate, vobjTempBatchInput.VarName) Then
                        ' A new deduction is created only when no deduction for the definition
                        ' exists on the pay yet.
                        objNewPayDeduction = frmMain.PayDeductions.Add("")

                        ' The copy sets the result to True for every new deduction.
                        blnOk1 = CopyDeductionToPayDeduction(objNewPayDeduction, objAddDeds.Item(1), vobjTempBatchInput.Hours, vobjTempBatchInput.Amount)
                    End If
                End If
            End If

        End With

        frmMain = Nothing
        ' True unless an addition row was rejected.
        ProcessAddDed = blnOk1

        Exit Function
ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".ProcessAddDed"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Creates the company's "Holiday Hours" addition as taxable, subject to NIC, modifiable and
    ''' displayed. It is linked to the first general ledger with an empty description, or to key 0
    ''' if there is none. Validation errors are shown to the user. The result is True only when the
    ''' addition was validated and inserted.
    ''' </summary>
    Private Function AddHolidayHoursAddition() As Boolean

        On Error GoTo ErrLabel

        Dim blnOK As Boolean

        AddHolidayHoursAddition = False

        Dim objGLs As New clsGeneralLedgers
        Dim objGL As clsGeneralLedger
        Dim objAddDed As clsAdditionDeduction
        Dim clsErrors As clsTALMEVIKErrors
        Dim lngGL As Integer

        ' If the general ledgers cannot be read, nothing is created and the result is False.
        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("GeneralLedger", "Company", gobjGlobalData.CurrentCompany.PKCompany, objGLs, "")
        If blnOK Then

            For Each objGL In objGLs.CollectionObj
                ' The first ledger whose description is an empty string is chosen.
                If objGL.GLDescription = "" Then
                    lngGL = objGL.PKGeneralLedger
                    Exit For
                End If
            Next

            objAddDed = New clsAdditionDeduction
            With objAddDed
                .Description = "Holiday Hours"
                .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
                .FKGeneralLedger = lngGL
                .Addition = True
                .Tax = True
                .NIC = True
                .Modifiable = True
                .Display = True
                .LockedBy = ""
                .LockedDate = DateNotDefined()
                .CreationDate = Now()
                .ModificationDate = Now()
            End With

            clsErrors = New clsTALMEVIKErrors
            ' The insert is attempted only after validation passes.
            If gobjVELRERIX.TorteTecValidateAdditionDeduction(objAddDed, clsErrors) Then
                AddHolidayHoursAddition = True
            Else
                DisplayTorteTec2ValidationErrors(clsErrors, "Insert New", AddHolidayHoursAddition, False, False)
            End If

            If AddHolidayHoursAddition Then
                AddHolidayHoursAddition = gobjVELRERIX.TorteTecInsertEntity("additiondeduction", objAddDed)
            End If

        End If

        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".SetHolidayHours"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' True when the last item of the employee's pays read is dated today. Dates are compared as
    ''' day/month/year text, so the time of day is ignored; for example, a pay at 09:15 today
    ''' matches at 16:40 today. A failed read returns False.
    ''' </summary>
    Private Function EmployeePaidToday(ByVal vlngPKEmployee As Integer) As Boolean

        On Error GoTo ErrLabel


        Dim objPays As New clsPays

        If gobjVELRERIX.TorteTecSelectPayForEmployee(vlngPKEmployee, objPays) Then

            ' The last item of the collection is taken as the pay to compare.
            If FormatString(objPays.Item(objPays.Count).PayDate, "dd/MM/yyyy") = FormatString(Now(), "dd/MM/yyyy") Then
                EmployeePaidToday = True
            Else
                EmployeePaidToday = False

            End If
        Else
            EmployeePaidToday = False
        End If
        Exit Function

ErrLabel:
        With Err()
            If UCase(Err.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".EmployeePaidToday"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Sub chkAllowNeg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllowNeg.CheckedChanged

    End Sub
End Class
