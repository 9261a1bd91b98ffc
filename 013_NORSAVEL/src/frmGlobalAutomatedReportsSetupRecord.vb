''' <summary>
''' Add/edit dialog for one company automated report. A key of -1 opens it for a new report. Load
''' fills every list and, for an existing key, the saved values.
''' </summary>
Friend Class frmGlobalAutomatedReportsSetupRecord

#Region " Constants "

    'Constants holding this forms name - for error handling
    '******************************************************
    Private Const mstr_MODULE_NAME As String = "frmGlobalAutomatedReportsSetupRecord"

    ' Debug mode
    ' **********
    Private Const mbln_DEBUG_MODE As Boolean = False

    'Constants holding the input format of a date field
    '**************************************************
    Private Const mstr_DATE_MASK As String = "##/##/####"

    Private Const mlng_GLCODE_MAXLEN As Integer = 16

#End Region

#Region " Variables "

    'Variables for storing the forms state
    ' *************************************
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Gates the Dirty setter, and is False while the form is being populated.
    ''' </summary>
    Private mblnPopulated As Boolean

    Private mlngModificationMode As qgModificationModeEnum

    ''' <summary>
    ''' Read from gobjGlobalData when the form is constructed, so the global data must exist before
    ''' New.
    ''' </summary>
    Private mstrConnection As String = gobjGlobalData.ConnectionString

    Private mintFKCompanyAutomatedReport As Integer
    Private mintFKPayFrequency As Integer
    Private mintFKCompany As Integer


    Private data As New DataSet
    Private connection As SqlClient.SqlConnection
    Private masterDataAdapter As SqlClient.SqlDataAdapter
    Private commandbuilder As SqlClient.SqlCommandBuilder

#End Region

#Region " Properties "

    Public Property Populated() As Boolean
        '##SUMMARY Variable that holds whether or not the form has been populated.
        Get

            'No error handling required to code

            Populated = mblnPopulated

        End Get
        Set(ByVal blnPopulated As Boolean)

            'No error handling required to code

            mblnPopulated = blnPopulated

        End Set

    End Property

    ''' <summary>
    ''' -1 means a new record; any other value is looked up on load.
    ''' </summary>
    Public Property FKCompanyAutomatedReport() As Integer
        '##SUMMARY Variable that holds the primary key of the current record.
        Get

            'No error handling required to code

            FKCompanyAutomatedReport = mintFKCompanyAutomatedReport

        End Get
        Set(ByVal intPKCompanyAutomatedReport As Integer)

            'No error handling required to code

            mintFKCompanyAutomatedReport = intPKCompanyAutomatedReport

        End Set

    End Property

    ''' <summary>
    ''' Must be set before load. PopulateReportCbo uses it to decide whether the Late Payment
    ''' Warning Report is offered, and inserts store it.
    ''' </summary>
    Public Property FKLUPayFrequency() As Integer
        '##SUMMARY Variable that holds the pay frequency of the current record.
        Get

            'No error handling required to code

            FKLUPayFrequency = mintFKPayFrequency

        End Get
        Set(ByVal intPayFrequency As Integer)

            'No error handling required to code

            mintFKPayFrequency = intPayFrequency

        End Set

    End Property

    ''' <summary>
    ''' Values above 0 are stored as the company on insert; otherwise the current company is used.
    ''' </summary>
    Public Property FKCompany() As Integer
        '###SUMMARY Variable that holds the primary key of the Company record.
        Get

            'No error handling required to code

            FKCompany = mintFKCompany

        End Get
        Set(ByVal intFKCompany As Integer)

            'No error handling required to code

            mintFKCompany = intFKCompany

        End Set

    End Property

    Public Property ModificationMode() As qgModificationModeEnum
        '##SUMMARY Variable that holds the form's modification mode - update or insert.
        Get

            'No error handling required to code

            ModificationMode = mlngModificationMode

        End Get
        Set(ByVal vNewValue As qgModificationModeEnum)

            'No error handling required to code

            mlngModificationMode = vNewValue

        End Set

    End Property

#End Region

#Region " Private Procedures "

    ''' <summary>
    ''' Dirty is set only after Populated becomes True, so the setter takes effect here. For a key
    ''' below 1 this also forces Insert mode.
    ''' </summary>
    Private Function Initialise() As Boolean
        '##SUMMARY Sets the form's initial state.
        '##REMARKS <list type="bullet">
        '## <item>Sets the form's design scheme.</item>
        '## <item>Sets the form's icon.</item>
        '## <item>Calls procedure to populate all fields in the window.</item>
        '## <item>Adjusts the controls on the form.</item>
        '## </list>
        '##KEYWORD Initialise, Form_Load
        '##EXAMPLE <code>Call Initialise</code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "Initialise"

        'Variable holding the clsDesign object for setting the form's design scheme.
        '**************************************************************************
        Dim pobjDesign As New NORMEVEX.Design.clsDesign

        Try

            'Sets the form's display scheme.
            '********************************
            Call pobjDesign.SetFormDesign(Me)

            'Set the forms populated flag to false
            '*************************************
            Populated = False

            'Set the form's icon.
            '********************
            Call DisplayFormIcon(Me)

            'Call subroutine populateform to populate all fields on the form.
            '****************************************************************
            Call PopulateForm()

            'Adjust the controls on the form
            Call AdjustFormControls(Me)

            'Set the forms populated flag to true
            '************************************
            Populated = True

            'Set the form's dirty flag to true
            '*********************************
            Dirty = True


        Catch objException As System.Exception

            'Display an error message.
            '*************************
            gobjMessage.DisplayExceptionError(objException)

        End Try

    End Function

    Private Sub PopulateForm()
        '##SUMMARY Populates all the fields on the window.
        '##REMARKS <list type="bullet">
        '## <item>Populates all the fields on the window.</item>
        '## <item>If a new report has been added sets the modification mode to "insert" and sets the group box's caption to "Add
        '## Report". </item>
        '## </list>
        '##KEYWORD PopulateForm
        '##PARAM mintFKCompanyAutomatedReport - Holds the primary key of the current record.
        '##EXAMPLE <code>Call PopulateForm()</code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "PopulateForm"

        Try

            ' Cleared while the lists are rebuilt, so that Dirty writes raised during population
            ' are ignored.
            Populated = False

            ' Setting the first category here raises cboReportCategory's SelectedIndexChanged,
            ' which fills cboReport; that in turn raises cboReport's change event, which rebuilds
            ' cboAction and may refill cboRecipient. PopulateActionCbo reads cboReport's selected
            ' item, so the category list has to be filled first.
            Call PopulateReportCategoryCbo(cboReportCategory)
            Call PopulateActionCbo(cboAction)
            Dim objReportCategory As DataItem = CType(cboReportCategory.SelectedItem, DataItem)
            Call PopulateReportCbo(cboReport, CInt(objReportCategory.ID))
            Call PopulateRecipientCbo()

            'Does the current record already exist ie. an Update?
            If mintFKCompanyAutomatedReport <> -1 Then
                ' Any key other than -1 is looked up, including the default 0 when the caller
                ' never set one. Only a failed lookup falls back to insert mode.
                If PopulateRecord(mintFKCompanyAutomatedReport) Then

                    'Set the modification mode to update
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate

                    btnAdd.Text = "Update"
                    lblHeaderTitle.Text = "Automated Reports - Update Report"
                Else

                    'Set the modification mode to insert
                    ModificationMode = qgModificationModeEnum.qgModificationModeInsert

                    btnAdd.Text = "Add"
                    lblHeaderTitle.Text = "Automated Reports - Add Report"

                End If
            Else
                'Set the modification mode to insert
                ModificationMode = qgModificationModeEnum.qgModificationModeInsert

                btnAdd.Text = "Add"

                'Set the form's dirty flag to true
                Dirty = True

            End If

            ' From here on, writes to Dirty take effect.
            Populated = True

        Catch objException As System.Exception

            'Display an error message.
            '*************************
            gobjMessage.DisplayExceptionError(objException)

        End Try

    End Sub

    Private Function PopulateRecord(ByVal lngFKCompanyAutomatedReport As Integer) As Boolean
        '##SUMMARY Populates the canvas.
        '##REMARKS
        '##KEYWORD PopulateRecord
        '##PARAM lngFKCompanyAutomatedReport - Specifies the primary key of the current record.
        '##EXAMPLE <code></code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "PopulateRecord"

        'Variables for storing the object.
        '*********************************
        Dim colCompanyAutomatedReports As New VELRERIX.clsCompanyAutomatedReports
        Dim objCompanyAutomatedReport As New VELRERIX.clsCompanyAutomatedReport
        Dim colReport As New VELRERIX.clsReports
        Dim objReport As New VELRERIX.clsReport
        Dim objReportBLL As New BRASAVEL.clsReport

        'Set the default function return value to "false"
        '************************************************
        PopulateRecord = False

        Try

            'Pull back the company automated report object and assign it to the form.
            '************************************************************************
            If gobjVELRERIX.TorteTecSelectEntity("CompanyAutomatedReport", lngFKCompanyAutomatedReport, colCompanyAutomatedReports) Then

                objCompanyAutomatedReport = colCompanyAutomatedReports.Item(1)

                'Set the drop down boxes for report category with the report number that we get back.
                '***********************************************************************************
                If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", CInt(objCompanyAutomatedReport.ReportNumber), colReport) Then
                    objReport = colReport.Item(1)
                    'get the correct index
                    cboReportCategory.SelectedIndex = GetListIndexFromItemDataCbo(cboReportCategory, CInt(objReport.enmReportCategory))

                End If

                ' Setting SelectedIndex to the index it already has raises no change event. The
                ' list is therefore refilled here so that it holds the stored report's category.
                Call PopulateReportCbo(cboReport, CInt(objReport.enmReportCategory))

                'Populate the rest of the form based on the report object values.
                '****************************************************************
                ' Selecting the report raises cboReport_SelectedIndexChanged, which rebuilds
                ' cboAction and selects its first item.
                cboReport.SelectedIndex = GetListIndexFromItemDataCbo(cboReport, CInt(objCompanyAutomatedReport.ReportNumber))
                cboAction.SelectedIndex = GetListIndexFromItemDataCbo(cboAction, CInt(objCompanyAutomatedReport.EnumAction))

                ' The recipient is set last because the action and report changes above rebuild
                ' cboRecipient through their change events. For a company-only report the item
                ' whose ID is 2 is shown, whatever recipient was stored.
                If objReportBLL.IsCompanyOnlyReport(CInt(objCompanyAutomatedReport.ReportNumber)) Then
                    cboRecipient.SelectedIndex = GetListIndexFromItemDataCbo(cboRecipient, 2)
                Else
                    cboRecipient.SelectedIndex = GetListIndexFromItemDataCbo(cboRecipient, CInt(objCompanyAutomatedReport.enmRecipient))
                End If

                chkChecking.Checked = objCompanyAutomatedReport.CheckingReport
                chkFinalReport.Checked = objCompanyAutomatedReport.FinalReport

                PopulateRecord = True

            Else

                'Return failure
                PopulateRecord = False

            End If


        Catch objException As System.Exception

            'Set the function to return false.
            '*********************************
            PopulateRecord = False

            'Display an error message.
            '*************************
            gobjMessage.DisplayExceptionError(objException)

        End Try

    End Function

    ''' <summary>
    ''' FKCompanyAutomatedReport, FKLUPayFrequency and FKCompany must be set before the form is
    ''' shown, because all loading happens here.
    ''' </summary>
    Private Sub frmGlobalAutomatedReportsSetupRecord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '##SUMMARY Initializes the form.
        '##REMARKS <list type="bullet">
        '## <item>Calls procedure to initialize the form.</item>
        '## </list>
        '##KEYWORD frmGlobalAutomatedReportsSetupRecord_Load
        '##PARAM sender - Specifies the sender.
        '##PARAM e - Specifies the event type.
        '##EXAMPLE <code>frmGlobalAutomatedReportsSetupRecord_Load(sender, e)</code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "frmGlobalAutomatedReportsSetupRecord_Load"

        Call Initialise()

    End Sub

    Private Function PopulateReportCategoryCbo(ByVal vcboReportCategory As ComboBox) As Boolean
        '##SUMMARY Populates a specified combobox with the names of Report Categories.
        '##REMARKS <list type="bullet">
        '## <item>Populates a specified combobox with the names of Report Categories.</item>
        '## <item>Returns True to indicate success.</item>
        '## </list>
        '##KEYWORD PopulateCbo
        '##PARAM vcboReportCategory - Specifies the ComboBox to be populated.
        '##EXAMPLE <code></code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "PopulateReportCbo"

        Try

            With vcboReportCategory

                'Clear the combobox.
                '*******************
                .Items.Clear()

                ' Only use the enum values that we want.
                ' If you need another one you will have to
                ' add another item to the list below.
                ' *******************************************************************************
                ' we only want to show the lookup items < 7
                ' *******************************************************************************

                .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportCategory.PayPeriodReport, GetReportCategoryFromEnum(GalneRen.Reports.Enums.ReportCategory.PayPeriodReport)))
                .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportCategory.CompanyReport, GetReportCategoryFromEnum(GalneRen.Reports.Enums.ReportCategory.CompanyReport)))
                .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportCategory.EmployeeReport, GetReportCategoryFromEnum(GalneRen.Reports.Enums.ReportCategory.EmployeeReport)))
                ' The Pension category is listed only when the Bureau or Specialist flag is set.
                If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
                    .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportCategory.AutoEnrolmentReport, GetReportCategoryFromEnum(GalneRen.Reports.Enums.ReportCategory.AutoEnrolmentReport)))
                End If
                .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportCategory.RTIReport, GetReportCategoryFromEnum(GalneRen.Reports.Enums.ReportCategory.RTIReport)))

                'Select the first item.
                '**********************
                .SelectedIndex = 0
            End With

        Catch objException As System.Exception

            'Display an error message.
            '*************************
            gobjMessage.DisplayExceptionError(objException)

        End Try

        ' Returns True even after a caught exception; failures are only reported to the user.
        Return True

    End Function

    Private Function PopulateActionCbo(ByVal vcboAction As ComboBox) As Boolean
        '##SUMMARY Populates a specified combobox with the names of Report Actions.
        '##REMARKS <list type="bullet">
        '## <item>Populates a specified combobox with the names of Report Actions.</item>
        '## <item>Returns True to indicate success.</item>
        '## </list>
        '##KEYWORD PopulateCbo
        '##PARAM vcboAction - Specifies the ComboBox to be populated.
        '##EXAMPLE <code></code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "PopulateActionCbo"

        Dim objLookupAction As DataItem
        Dim enumConversion As GalneRen.Payroll.EnumConversion.clsEnumConversion = New GalneRen.Payroll.EnumConversion.clsEnumConversion

        'Variables for storing the report action.
        '****************************************
        Dim strReportAction As String = ""

        Try

            With vcboAction

                'Clear the combobox.
                '*******************
                .Items.Clear()

                'Add the items to the combo box
                '***************************************************
                If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Standard Then
                    ' Export is offered only under the Bronze feature set, so the first action
                    ' depends on it. Under Bronze it is Export. Otherwise it is Print, or Save PDF
                    ' for Payslip 01.
                    enumConversion.GetGlobalAutomatedReportActionFromEnum(GalneRen.Reports.Enums.ReportAction.Export, strReportAction)
                    .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportAction.Export, strReportAction))
                End If

                'Several reports do not support a print option... 

                objLookupAction = CType(Me.cboReport.SelectedItem, DataItem)
                'The payslip report
                If objLookupAction.ID <> glng_R15_PAYSLIPS Then
                    ' Print is offered for every report except Payslip 01. This reads cboReport's
                    ' selected item, so cboReport must have a selection before this runs.
                    enumConversion.GetGlobalAutomatedReportActionFromEnum(GalneRen.Reports.Enums.ReportAction.Print, strReportAction)
                    .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportAction.Print, strReportAction))
                End If

                enumConversion.GetGlobalAutomatedReportActionFromEnum(GalneRen.Reports.Enums.ReportAction.Portal, strReportAction)
                .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportAction.Portal, strReportAction))

                enumConversion.GetGlobalAutomatedReportActionFromEnum(GalneRen.Reports.Enums.ReportAction.Email, strReportAction)
                .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportAction.Email, strReportAction))

                'Select the first item.
                '**********************
                .SelectedIndex = 0
            End With

        Catch objException As System.Exception

            'Display an error message.
            '*************************
            gobjMessage.DisplayExceptionError(objException)

        End Try

        Return True

    End Function

    ''' <summary>
    ''' Only rows flagged blnAutomatedReport are listed, and a category of 0 lists automated reports
    ''' of every category. DHS01 never appears. The Late Payment Warning Report appears only when
    ''' FKLUPayFrequency is the monthly value.
    ''' </summary>
    Private Function PopulateReportCbo(ByVal vcboReport As ComboBox, ByVal venmReportCategory As Integer) As Boolean
        '##SUMMARY Populates a specified combobox with the names of Reports.
        '##REMARKS <list type="bullet">
        '## <item>Populates a specified combobox with the names of Reports.</item>
        '## <item>Returns True to indicate success.</item>
        '## </list>
        '##KEYWORD PopulateCbo
        '##PARAM venmReportCategory - Specifies the report category to filter on.
        '##EXAMPLE <code></code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "PopulateReportCbo"

        'Variable holding the report type filter conditions for the SQL
        '**************************************************************
        Dim strCriteria As String = ""

        'Variables for storing the report category.
        '****************************************
        Dim objReportNumbers As ADODB.Recordset
        Dim objReport As VELRERIX.clsReport

        ' Adapted to remove reports that cannot be automated
        Dim strReportName As String = ""

        Try

            'Get the Automated reports
            strCriteria = "WHERE blnAutomatedReport = 'True' "

            'Valid values for venmReportCategory range from 1 to 6 so check to make sure we have a valid value.
            'If we have a valid value use it in the criteria else just get ALL reportnames.
            '**************************************************************************
            If venmReportCategory <> 0 Then
                ' The category is an Integer appended as decimal text; for example, category 3
                ' adds "AND lngenmReportCategory = 3".
                strCriteria &= "AND lngenmReportCategory = " & venmReportCategory.ToString
            End If

            'Create a new recordset.
            '***********************
            objReportNumbers = New ADODB.Recordset

            'Call the GetRecordSet procedure to populate the objReportNumbers recordset.
            '***************************************************************************
            gobjVELRERIX.TorteTecSelectRecordset("SELECT * FROM tblReport " & strCriteria, objReportNumbers, ADODB.LockTypeEnum.adLockReadOnly)

            'Empty the combobox.
            '*******************
            cboReport.Items.Clear()

            'If objReportNumbers has any records then create an object for each line.
            '************************************************************************
            If Not (objReportNumbers.BOF And objReportNumbers.EOF) Then

                ' MoveFirst runs only after the BOF/EOF test, because ADO raises an error when
                ' moving on an empty recordset.
                objReportNumbers.MoveFirst()

                ' Setting SelectedIndex to 0 on each pass raises SelectedIndexChanged only when
                ' the index actually changes, that is once, after the first item is added.
                Do While Not objReportNumbers.EOF

                    ' Amended to display a different report name for payslip 01
                    If objReportNumbers.Fields("strReportName").Value = "Payslip QC01" Then
                        ' Change to Payslip
                        strReportName = "Payslip"
                    Else
                        strReportName = objReportNumbers.Fields("strReportName").Value
                    End If

                    ' Do not add 'File DHS01.DAT' to the list as of now...
                    With cboReport

                        'Add the reports to the combo box.
                        '*********************************
                        If objReportNumbers.Fields("lngReportNumber").Value = qgReports.qgReportFileDHS01 Then
                            ' We don't want to Automate this report
                        Else
                            ' Report 82 (Late Payment Warning Report) must not be added if the pay freq is not monthly
                            If objReportNumbers.Fields("lngReportNumber").Value = glng_R82_IR_REMITTANCE Then
                                If mintFKPayFrequency = modEnums.qgPayFrequencyEnum.qgPayFrequencyMonthly Then
                                    .Items.Add(New DataItem(objReportNumbers.Fields("lngReportNumber").Value, strReportName))
                                End If
                            Else
                                .Items.Add(New DataItem(objReportNumbers.Fields("lngReportNumber").Value, strReportName))
                            End If
                        End If
                    End With

                    'Pre-select the first item in the combobox
                    '*****************************************
                    If cboReport.Items.Count > 0 Then cboReport.SelectedIndex = 0

                    ' MoveNext sits outside the skip branches, so skipped rows still advance the
                    ' loop.
                    objReportNumbers.MoveNext()

                Loop

            End If

        Catch objException As System.Exception

            'Display an error message.
            '*************************
            gobjMessage.DisplayExceptionError(objException)

        End Try

        Return True

    End Function

    Private Function PopulateRecipientCbo() As Boolean

        Dim blnResult As Boolean = True

        Try

            ' Email gets three recipient choices. Every other action, including Export, gets
            ' Company and Employee only.
            If cboAction.Text = "Email Report" Then
                Call PopulateEmailRecipientCbo()
            Else
                Call PopulateExportRecipientCbo()
            End If

        Catch objException As System.Exception

            'Display an error message.
            '*************************
            gobjMessage.DisplayExceptionError(objException)

        End Try

    End Function

    Private Function PopulateEmailRecipientCbo() As Boolean
        '##SUMMARY Populates the recipient combobox with the Email recipient options.
        '##REMARKS <list type="bullet">
        '## <item>Populates the recipient combobox with the email recipient options.</item>
        '## <item>Returns True to indicate success.</item>
        '## </list>
        '##KEYWORD PopulateCbo
        '##EXAMPLE <code></code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "PopulateActionCbo"

        'Variables for storing the report category.
        '****************************************
        Dim strReportAction As String = ""

        Dim objReportNumbers As ADODB.Recordset
        Dim objReport As VELRERIX.clsReport

        Try

            ' SetReportRecipient selects these items through cboRecipient.Text, so renaming an
            ' item text breaks that match.
            With cboRecipient

                'Clear the combobox.
                '*******************
                .Items.Clear()

                'Add the items to the combo box
                '***************************************************
                .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportType.All, "Company & Employee"))
                .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportType.Company, "Company"))
                .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportType.Employee, "Employee"))

                'Select the first item.
                '**********************
                .SelectedIndex = 0
            End With

        Catch objException As System.Exception

            'Display an error message.
            '*************************
            gobjMessage.DisplayExceptionError(objException)

        End Try

        Return True

    End Function

    Private Function PopulateExportRecipientCbo() As Boolean
        '##SUMMARY Populates the recipient combobox with the export recipient options.
        '##REMARKS <list type="bullet">
        '## <item>Populates the recipient combobox with the export recipient options.</item>
        '## <item>Returns True to indicate success.</item>
        '## </list>
        '##KEYWORD PopulateCbo
        '##EXAMPLE <code></code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "PopulateActionCbo"

        'Variables for storing the report category.
        '****************************************
        Dim strReportAction As String = ""

        Dim objReportNumbers As ADODB.Recordset
        Dim objReport As VELRERIX.clsReport

        Try

            ' There is no "Company & Employee" item here. For Export, SetReportRecipient locks
            ' only types 2 and 3, and type 1 keeps this list with Company first.
            With cboRecipient

                'Clear the combobox.
                '*******************
                .Items.Clear()

                'Add the items to the combo box
                '***************************************************
                .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportType.Company, "Company"))
                .Items.Add(New DataItem(GalneRen.Reports.Enums.ReportType.Employee, "Employee"))

                'Select the first item.
                '**********************
                .SelectedIndex = 0
            End With

        Catch objException As System.Exception

            'Display an error message.
            '*************************
            gobjMessage.DisplayExceptionError(objException)

        End Try

        Return True

    End Function

    Private Sub cboReportType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReportCategory.SelectedIndexChanged

        Dim objReportType As DataItem = CType(cboReportCategory.SelectedItem, DataItem)
        ' Changing the category refills cboReport, which cascades to the action and recipient
        ' lists through their change events.
        Call PopulateReportCbo(cboReport, CInt(objReportType.ID))

    End Sub

    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)
        '##SUMMARY Initiates the specified action.
        '##REMARKS <list type="bullet">
        '## <item>Initiates the specified action.</item>
        '## <item>If user selects "save" then calls procedure to save the record.</item>
        '## <item>If user selects "undo" then initiates "undo changes" procedure.</item>
        '## <item>If user selects "cancel/close" then closes the window.</item>
        '## </list>
        '##KEYWORD ModificationActions
        '##PARAM vlngAction - Specifies the action to undertake.
        '##EXAMPLE <code>Call ModificationActions(qgModificationActionSave)</code>

        'Constants holding this procedure's name - for error handling
        '************************************************************
        Const cstr_PROCEDURE_NAME As String = "ModificationActions"

        ' Errors are re-raised to the caller; btnSave_Click's trap displays them.
        On Error GoTo ErrorTrap

        'Initiate the specified action.
        '******************************
        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionSave

                'Call ModificationSave procedure
                '********************************
                If ModificationSave() = True Then

                    'Set the form's dirty flag to false
                    '**********************************
                    Dirty = False

                End If

            ' Setting Dirty to False here also switches ModificationMode to Update.
            Case qgModificationActionEnum.qgModificationActionUndo

                'Call ModificationUndo procedure
                '********************************
                Call ModificationUndo()

                'Set the form's dirty flag to false
                '**********************************
                Dirty = False

            Case qgModificationActionEnum.qgModificationActionCancelClose

                'Close the form
                '**************
                Call Me.Close()

        End Select

        ' Keeps the success path out of ErrorTrap.
        Exit Sub

ErrorTrap:

        Dim objError As ErrObject
        objError = Err

        ' Only errors whose source is the bare project name get this procedure's name; others keep
        ' their own source.
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmGlobalAutomatedReportsSetupRecord.ModificationActions"
        End If

        'Call Err to populate the err object
        Err.Raise(Err.Number, objError.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Update reloads the stored entity and overwrites only action, report, recipient and the two
    ''' flags. Company and pay frequency keep their stored values. Insert goes through InsertData
    ''' and its transaction.
    ''' </summary>
    Public Function ModificationSave()
        '##SUMMARY Saves the current record.
        '##REMARKS <list type="bullet">
        '## <item>Inserts or updates the current record depending on the modification mode.</item>
        '## <item>On success returns true.</item>
        '## </list>
        '##KEYWORD ModificationSave
        '##PARAM ModificationMode - Holds whether the record is inserted or updated.
        '##EXAMPLE <code>ModificationSave()</code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "ModificationSave"

        'Variables for storing the object.
        '*********************************
        Dim colCompanyAutomatedReports As New VELRERIX.clsCompanyAutomatedReports
        Dim objCompanyAutomatedReport As New VELRERIX.clsCompanyAutomatedReport
        Dim objSelectedItem As DataItem

        ' Assume success
        ModificationSave = True

        ' A mode that is neither Insert nor Update leaves the assumed True in place.
        Select Case ModificationMode

            Case qgModificationModeEnum.qgModificationModeInsert
                If InsertData() Then
                    ModificationSave = True
                Else
                    ModificationSave = False
                End If

            Case qgModificationModeEnum.qgModificationModeUpdate
                ' If the key no longer selects a record, the save returns False without a message
                ' from here.
                If gobjVELRERIX.TorteTecSelectEntity("CompanyAutomatedReport", mintFKCompanyAutomatedReport, colCompanyAutomatedReports) Then
                    ' Assign the object
                    objCompanyAutomatedReport = colCompanyAutomatedReports.Item(1)

                    ' Assign all the items in the dropdown to the object ready for update
                    objSelectedItem = cboAction.Items(cboAction.SelectedIndex)
                    objCompanyAutomatedReport.EnumAction = objSelectedItem.ID
                    objSelectedItem = cboReport.Items(cboReport.SelectedIndex)
                    objCompanyAutomatedReport.ReportNumber = objSelectedItem.ID
                    objSelectedItem = cboRecipient.Items(cboRecipient.SelectedIndex)
                    objCompanyAutomatedReport.enmRecipient = objSelectedItem.ID
                    objCompanyAutomatedReport.FinalReport = chkFinalReport.Checked
                    objCompanyAutomatedReport.CheckingReport = chkChecking.Checked

                    ' Update the object
                    If gobjVELRERIX.TorteTecUpdateEntity("CompanyAutomatedReport", objCompanyAutomatedReport) Then
                        ModificationSave = True
                    Else
                        ModificationSave = False
                    End If
                Else
                    ModificationSave = False
                End If

        End Select

    End Function

    ''' <summary>
    ''' Returns True only when both the insert and the commit succeed. A message is shown only when
    ''' strGoldResponse is set, so a failed insert whose rollback succeeds returns False without a
    ''' message.
    ''' </summary>
    Private Function InsertData() As Boolean
        '##SUMMARY Inserts the current record into the database within a transaction.
        '##REMARKS 
        '##KEYWORD InsertData
        '##EXAMPLE Call InsertData

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "InsertData"

        On Error GoTo ErrorTrap

        'Variable holding the error response from the GoldBL.
        '****************************************************
        Dim strGoldResponse As String

        Dim blnResult As Boolean = False

        strGoldResponse = ""


        'Begin transaction
        '*****************
        blnResult = gobjVELRERIX.TorteTecBeginTransaction

        If blnResult Then

            Dim intPKCompanyAutomatedReport As Integer

            If InsertCompanyAutomatedReport(intPKCompanyAutomatedReport) Then
                blnResult = True
            Else
                blnResult = False
                strGoldResponse = ""
            End If

            If blnResult Then

                'Commit the transaction
                '**********************
                If gobjVELRERIX.TorteTecCommitTransaction Then

                Else

                    strGoldResponse = "Failed to commit transaction"
                    blnResult = False

                End If

            Else

                'Rollback the transaction
                '************************
                If gobjVELRERIX.TorteTecRollbackTransaction Then

                Else

                    strGoldResponse = "Failed to rollback the transaction"
                    blnResult = False

                End If

            End If

        Else

            'Transaction failure!
            strGoldResponse = "Failed to open transaction"
        End If

        'If the function has failed then display the error message
        '*********************************************************
        If Not blnResult And strGoldResponse <> "" Then Call DisplayInformationMessage(strGoldResponse)

        ' The Return must stay above ErrorTrap; otherwise the success path would fall into
        ' Err.Raise.
        Return blnResult

ErrorTrap:

        Dim objError As ErrObject
        objError = Err

        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmGlobalAutomatedReportsSetupRecord.InsertData"
        End If

        Dim lngErrNumber As Integer = Err.Number
        Dim strErrSource As String = objError.Source
        Dim strErrDescription As String = Err.Description

        ' An open transaction is rolled back before the error is passed on
        If blnResult Then blnResult = gobjVELRERIX.TorteTecRollbackTransaction

        'Call Err to populate the err object
        Err.Raise(lngErrNumber, strErrSource, strErrDescription)

    End Function

    Private Function InsertCompanyAutomatedReport(ByRef rlngPKCompanyAutomatedReport As Integer) As Boolean
        '##SUMMARY Adds a new company automated report to the database based on the current record in the window.
        '##REMARKS <list type="bullet">
        '## <item>Adds a new company automated report to the database based on the current record in the window.</item>
        '## </list>
        '##KEYWORD InsertCompanyAutomatedReport
        '##EXAMPLE <code>InsertCompanyAutomatedReport(intPKCompanyAutomatedReport)</code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "InsertBillingContact"

        On Error GoTo ErrorTrap

        Dim blnContinue As Boolean

        'Objects for holding data and error response from call to GoldBL.
        '*****************************************************************
        Dim objReport As New VELRERIX.clsCompanyAutomatedReport
        Dim colReports As VELRERIX.clsCompanyAutomatedReports
        Dim objError As VELRERIX.clsTALMEVIKErrors

        ' Copy the controls to the class module
        If CopyControlsToCompanyAutomatedReportsObject(objReport) Then
            blnContinue = True
        Else
            blnContinue = False
        End If

        ' Insert the CompanyAutomatedReports object
        If blnContinue Then
            ' Runs inside the transaction opened by InsertData. The new primary key comes back
            ' through rlngPKCompanyAutomatedReport.
            InsertCompanyAutomatedReport = gobjVELRERIX.TorteTecInsertEntity("CompanyAutomatedReport", objReport, rlngPKCompanyAutomatedReport)
        Else
            InsertCompanyAutomatedReport = False
        End If

        objReport = Nothing
        colReports = Nothing
        objError = Nothing

        Exit Function

ErrorTrap:

        Dim objError2 As ErrObject
        objError2 = Err

        If UCase(objError2.Source) = "NORSAVEL" Then
            objError2.Source = "frmGlobalAutomatedReportsSetupRecord.InsertCompanyAutomatedReport"
        End If

        'Call Err to populate the err object
        Err.Raise(Err.Number, objError2.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Reads SelectedIndex of each combobox directly, so each one needs a selection. The recipient
    ''' is copied even when cboRecipient is hidden.
    ''' </summary>
    Private Function CopyControlsToCompanyAutomatedReportsObject(ByRef robjCompanyAutomatedReport As VELRERIX.clsCompanyAutomatedReport) As Boolean
        '##SUMMARY Populates the company automated report class object to save it to the database.
        '##REMARKS <list type="bullet">
        '## <item>Populates the company automated report class object to save it to the database</item>
        '## </list>
        '##KEYWORD CopyControlToCompanyAutomatedReportObject
        '##PARAM robjCompanyAutomatedReport - Specifies the CompanyAutomatedReports class object.
        '##EXAMPLE <code>If CopyControlsToCompanyAutomatedReportsObject(objReport) Then</code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "CopyControlsToOrganisationObject"

        On Error GoTo ErrorTrap

        Dim objSelectedItem As DataItem

        ' An FKCompany set through the property is used when above 0; otherwise the current
        ' company's key is stored.
        With robjCompanyAutomatedReport
            ' We never get a company in the normal way so this next if bit should never work
            If mintFKCompany > 0 Then
                .FKCompany = mintFKCompany
            Else
                .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
            End If
            objSelectedItem = CType(Me.cboReport.Items(cboReport.SelectedIndex), DataItem)
            .ReportNumber = objSelectedItem.ID
            objSelectedItem = CType(Me.cboAction.Items(cboAction.SelectedIndex), DataItem)
            .EnumAction = objSelectedItem.ID

            objSelectedItem = CType(Me.cboRecipient.Items(cboRecipient.SelectedIndex), DataItem)
            .enmRecipient = objSelectedItem.ID

            .CheckingReport = chkChecking.Checked
            .FinalReport = chkFinalReport.Checked
            ' Pay frequency is written only on insert. The update path in ModificationSave leaves
            ' the stored value as it is.
            .FKLUPayFrequency = mintFKPayFrequency
        End With

        Return True

ErrorTrap:

        Dim objError2 As ErrObject
        objError2 = Err

        If UCase(objError2.Source) = "NORSAVEL" Then
            objError2.Source = "frmGlobalAutomatedReportsSetupRecord.CopyControlsToCompanyAutomatedReportsObject"
        End If

        'Call Err to populate the err object
        Err.Raise(Err.Number, objError2.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Re-runs PopulateForm, which reloads the stored record when the key is not -1.
    ''' </summary>
    Public Function ModificationUndo()
        '##SUMMARY Repopulates the current window.
        '##REMARKS <list type="bullet">
        '## <item>Calls procedure to re-populate the form.</item>
        '## <item>Returns True on success.</item>
        '## </list>
        '##KEYWORD ModificationUndo
        '##EXAMPLE <code>Call ModificationUndo()</code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "ModificationUndo"

        On Error GoTo ErrorTrap

        'Re-populate the form's fields.
        '******************************
        Call PopulateForm()

        'Return success
        '**************
        Return True

ErrorTrap:

        Dim objError As ErrObject
        objError = Err

        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmGlobalAutomatedReportsSetupRecord.ModificationUndo"
        End If

        'Call Err to populate the err object
        Err.Raise(Err.Number, objError.Source, Err.Description)


    End Function

    ''' <summary>
    ''' At least one of Checking or Final must be ticked before a save is attempted. Final starts
    ''' ticked from the designer.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        '##SUMMARY Saves the current record by calling ModificationActions()
        '##REMARKS <list type="bullet">
        '## <item>Calls procedure to save the current record.</item>
        '## <item>Closes the window.</item>
        '## </list>
        '##KEYWORD btnSave_Click
        '##PARAM sender - Specifies the sender.
        '##PARAM e - Specifies the event type.
        '##EXAMPLE <code>Private Sub btnSave_Click(System.Object, System.EventArgs) Handles btnAdd.Click</code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "btnSave_Click"

        On Error GoTo ErrorTrap

        'Save the current record by calling ModificationActions.
        '*******************************************************
        If Not chkChecking.Checked And Not chkFinalReport.Checked Then
            DisplayInformationMessage("You must select whether the report is a checking or final report.")
        Else
            Call ModificationActions(qgModificationActionEnum.qgModificationActionSave)

            If Not Dirty Then Call Me.Close()
        End If

        Exit Sub

ErrorTrap:

        Dim objError As ErrObject
        objError = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "frmGlobalAutomatedReportsSetupRecord.btnSave_Click"
        End If

        ' Errors re-raised along the save chain end here and are shown to the user instead of
        ' propagating.
        Call DisplayErrorMessage(Err)

    End Sub

#End Region

#Region " Public Properties "

    Public Property Dirty() As Boolean
        '##SUMMARY Holds whether the form has unsaved changes and sets the modification mode accordingly
        '##REMARKS
        '##KEYWORD dirty
        '##PARAM
        '##EXAMPLE
        Get

            Dirty = mblnDirty

        End Get
        Set(ByVal Value As Boolean)
            '##SUMMARY Tells the application that the user wishes to modify the information.
            '##REMARKS <list type="bullet">
            '## <item>Mark the form as unsaved.</item>
            '## <item>Set the modification mode.</item>
            '## </list>
            '##KEYWORD Dirty, Property, Set
            '##PARAM mblnDirty - <B>Boolean</B> Returns whether or not the form is "dirty".
            '##EXAMPLE <code>frmGlobalAutomatedReportsSetupRecord.Dirty = True</code>

            'Constants holding this event's name - for error handling
            '********************************************************
            Const cstr_EVENT_NAME As String = "Dirty (Property Let)"

            ' Writes are ignored while Populated is False, so the flag and the mode change only
            ' once PopulateForm has finished.
            On Error GoTo ErrorTrap

            'Variable holding the form's state.
            '**********************************
            Dim lenFormState As qgFormStateEnum

            'If the form is populated set the modification mode and the dirty flag.
            '*******************************************************************************
            If Populated Then

                'If the dirty flag has been set and there is no current record
                'then we must be inserting the record, so
                'we set the modification mode to be qgModificationModeInsert
                '*******************************************************************************
                If Not mblnDirty Then
                    If Value Then
                        ' Keys below 1 count as no stored record. The switch to Insert happens
                        ' only when the flag goes from clean to dirty.
                        If FKCompanyAutomatedReport < CType(1, Integer) Then
                            ModificationMode = qgModificationModeEnum.qgModificationModeInsert
                        End If
                    End If
                End If

                'Set the state depending on whether the form is dirty.
                '*****************************************************
                If Value Then
                    lenFormState = qgFormStateEnum.qgFormStateModification
                Else
                    ' Clearing the flag sets Update mode whatever the key is.
                    lenFormState = qgFormStateEnum.qgFormStateDefault

                    'Set the modification mode
                    ModificationMode = qgModificationModeEnum.qgModificationModeUpdate

                End If

                'Sets the dirty flag.
                '********************
                mblnDirty = Value

            End If

            Exit Property

ErrorTrap:

            Dim objError As ErrObject
            objError = Err

            If UCase(objError.Source) = "NORSAVEL" Then
                objError.Source = "frmGlobalAutomatedReportsSetupRecord.Dirty (Property Let)"
            End If

            'Call Err to populate the err object
            Err.Raise(Err.Number, objError.Source, Err.Description)

        End Set
    End Property

#End Region

#Region " Control Procedures "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        '##SUMMARY Closes the window.
        '##REMARKS <list type="bullet">
        '## <item>Closes the window.</item>
        '## </list>
        '##KEYWORD btnClose_Click
        '##PARAM sender - Specifies the sender.
        '##PARAM e - Specifies the event type.
        '##EXAMPLE <code>Private Sub btnClose_Click(System.Object, System.EventArgs) Handles btnClose.Click</code>

        'Close the window.
        '*****************
        Call Me.Close()

    End Sub

    Private Sub cboReport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReport.SelectedIndexChanged
        '##SUMMARY Initiates the functions of the control.
        '##REMARKS <list type="bullet">
        '## <item>Calls procedure to set the recipient of the selected report.</item>
        '## <item>Repopulates the action combobox.</item>
        '## </list>
        '##KEYWORD cboReport_selectedIndexChanged
        '##PARAM sender - Specifies the sender.
        '##PARAM e - Specifies the event type.
        '##EXAMPLE <code>Private Sub cboReport_SelectedIndexChanged(System.Object, System.EventArgs) Handles cboReport.SelectedIndexChanged</code>

        Call SetReportRecipient(cboReport.Text)
        ' SetReportRecipient runs before the action list is rebuilt. Selecting the first action
        ' then raises cboAction_SelectedIndexChanged, which refills the recipient list and calls
        ' SetReportRecipient again with the new action.
        Call PopulateActionCbo(cboAction)

    End Sub

    Private Function SetReportRecipient(ByVal vstrReportName As String) As Boolean

        Dim objReportBLL As New BRASAVEL.clsReport
        Dim objReportTable As New DORVAVO.Datasets.Standard.dstReport.tblReportDataTable
        Dim objReportRow As DORVAVO.Datasets.Standard.dstReport.tblReportRow
        Dim lngPK As Integer

        SetReportRecipient = True

        Try

            ' The report is looked up by its stored name, so "Payslip" is mapped back to "Payslip
            ' QC01". This reverses the rename in PopulateReportCbo, and the two must change
            ' together.
            If vstrReportName = "Payslip" Then
                vstrReportName = "Payslip QC01"
            End If

            objReportBLL.GetPKFromReportName(objReportTable, vstrReportName, lngPK)

            ' When no report row matches the name, the recipient list is left as it is.
            If objReportTable.Rows.Count > 0 Then

                objReportRow = objReportTable.Rows(0)
                'get the allow options relating to the selected report...
                If cboAction.Text = "Email Report" Or cboAction.Text = "Send to Portal" Then
                    ' Report type 3 fixes the recipient to Employee, type 2 to Company, and type 1
                    ' to Company & Employee with the list left open. Text is matched against the
                    ' item texts added by the recipient fillers. Enabled is set back to True only
                    ' for type 1; every other path leaves it as it was last set.
                    If objReportRow.lngEnumReportType = CType(3, Integer) Then
                        cboRecipient.Text = "Employee"
                        cboRecipient.Enabled = False
                    ElseIf objReportRow.lngEnumReportType = CType(2, Integer) Then
                        cboRecipient.Text = "Company"
                        cboRecipient.Enabled = False
                    ElseIf objReportRow.lngEnumReportType = CType(1, Integer) Then
                        cboRecipient.Text = "Company & Employee"
                        cboRecipient.Enabled = True
                    End If
                ElseIf cboAction.Text = "Export" Then
                    If objReportRow.lngEnumReportType = CType(3, Integer) Then
                        cboRecipient.Text = "Employee"
                        cboRecipient.Enabled = False
                    ElseIf objReportRow.lngEnumReportType = CType(2, Integer) Then
                        cboRecipient.Text = "Company"
                        cboRecipient.Enabled = False
                    ElseIf objReportRow.lngEnumReportType = CType(1, Integer) Then
                        cboRecipient.Enabled = True
                    End If
                End If
            End If

        Catch objException As System.Exception

            'Display an error message.
            '*************************
            gobjMessage.DisplayExceptionError(objException)

        End Try

    End Function

    Private Sub cboAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
        '##SUMMARY Calls SetReportRecipient to set the recipient of a report if a report cannot be sent to the company or employee only.
        '##REMARKS <list type="bullet">
        '## <item>Calls SetReportRecipient to set the recipient of a report if a report cannot be sent to the company or employee only.</item>
        '## </list>
        '##KEYWORD cboAction_SelectedIndexChanged
        '##PARAM sender - Specifies the sender.
        '##PARAM e - Specifies the event type.
        '##EXAMPLE <code>Private Sub cboAction_SelectedIndexChanged(System.Object, System.EventArgs) Handles cboAction.SelectedIndexChanged</code>

        'Constants holding this event's name - for error handling
        '********************************************************
        Const cstr_EVENT_NAME As String = "cboAction_SelectedIndexChanged"


        Try

            ' For Export the same combobox is shown as "Split By". Any other action hides it, but
            ' its selection is still copied when saving. The tests use the displayed action text,
            ' so they depend on the names the action list shows.
            If cboAction.Text = "Email Report" Or cboAction.Text = "Send to Portal" Then
                cboRecipient.Visible = True
                lblRecipient.Visible = True
                lblRecipient.Text = "Recipient"
                Call PopulateRecipientCbo()

                Call SetReportRecipient(cboReport.Text)

            ElseIf cboAction.Text = "Export" Then
                cboRecipient.Visible = True
                lblRecipient.Visible = True
                lblRecipient.Text = "Split By"
                Call PopulateRecipientCbo()

                Call SetReportRecipient(cboReport.Text)

            Else
                cboRecipient.Visible = False
                lblRecipient.Visible = False

            End If

        Catch objException As System.Exception

            'Display an error message.
            '*************************
            gobjMessage.DisplayExceptionError(objException)

        End Try

    End Sub

    ' Form States
    ' ***********
    Private Enum qgFormStateEnum
        ''' <summary>
        ''' Values 0 and 1 come from the enum's default numbering.
        ''' </summary>
        qgFormStateDefault      '0
        qgFormStateModification '1
    End Enum

#End Region

End Class
