' Lets the user pick one or more companies and a pay period, then sends a PAPDIS pension file for
' each chosen company to the GenLife service and shows any validation errors it returns. On load,
' Initialise calls PopulateForm. PopulateForm fills the company list, checks the radio button for
' the current company's most common pay frequency, and fills the start and end period combos
' through PopulatePeriods. Changing a frequency button runs PopulatePeriods again. The Next button
' collects the selected company IDs and reads the GenLife beneficiary type key once. It then
' authenticates, uploads and fetches errors for each company in turn, joining all errors into one
' warning.
Imports System.Threading
Imports System.Data.SqlClient
Imports VELRERIX

Friend Class frmPensionSubmission

    Private Const mstr_MODULE_NAME As String = "frmPensionSubmission"
    Private Const mbln_DEBUG_MODE As Boolean = False
    Private Const mstr_DATE_MASK As String = "##/##/####"
    Private Const mlng_GLCODE_MAXLEN As Integer = 16
    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean
    Private mlngModificationMode As modEnums.qgModificationModeEnum
    ''' <summary>
    ''' Read from the global data once, when the form instance is created, so later changes to the
    ''' global connection string are not seen by this field.
    ''' </summary>
    Private mstrConnection As String = gobjGlobalData.ConnectionString
    Private mintFKCompanyAutomatedReport As Integer
    Private mthrSyncCompanies As Thread
    ' create DataSet object, this is like the back end database in RAM
    Dim data As DataSet = New DataSet
    'create connection to the database
    Dim connection As SqlConnection
    ' create adapter, this is like the drivers that go in between the database and application
    Dim masterDataAdapter As SqlDataAdapter
    ' Commandbuilder helps execute the sql command back to the database to save updates
    Dim commandbuilder As SqlCommandBuilder

    ''<summary>
    ''the current state of the form to determine which functions allowed
    ''</summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum

    '****************************************************************************************************
    ' * Property: Populated
    '****************************************************************************************************
    Public Property Populated() As Boolean
        Get
            ' Initialise and PopulateForm clear this flag before filling the form and set it only
            ' as their last step, so it stays False when filling raises an error.
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    '****************************************************************************************************
    ' * Function: ModificationMode
    '****************************************************************************************************
    Public Property ModificationMode() As modEnums.qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property


    '****************************************************************************************************
    ' * Function: Initialise
    '****************************************************************************************************
    Private Function Initialise() As Boolean

        On Error GoTo PROC_ERR

        Me.Populated = False

        ' Set the application icon
        modMain.DisplayFormIcon(Me)

        Call PopulateForm()


        Me.Populated = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        ' The source is replaced with this routine's name only when it is NORSAVEL, compared
        ' case-insensitively; other sources are kept, and the error number and description pass on
        ' unchanged to the caller.
        If UCase(Err.Source) = "NORSAVEL" Then
            objError.Source = "frmPensionSubmission.Initialise"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
    End Function


    '****************************************************************************************************
    ' * Function: PopulateForm
    '****************************************************************************************************
    Private Sub PopulateForm()
        Dim strPaySchedule As String = ""
        Dim intPayPeriodStart As Integer


        On Error GoTo PROC_ERR

        Me.Populated = False

        'set all the fonts for the form
        modGeneric.AdjustFormControls(Me)


        ' The company list is filled first; the frequency lookup below uses the current company
        ' from the global data, not the list selection.
        Call PopulateCompanyList()


        strPaySchedule = modMain.GetMostPopularPayFrequencyForCompany(gobjGlobalData.CurrentCompany.PKCompany, intPayPeriodStart)

        ' A frequency name other than these four leaves all radio buttons as they are.
        If strPaySchedule = "Monthly" Then
            radMonthly_body.Checked = True
        ElseIf strPaySchedule = "Weekly" Then
            radWeekly_body.Checked = True
        ElseIf strPaySchedule = "2-weekly" Then
            radTwoWeekly_body.Checked = True
        ElseIf strPaySchedule = "4-weekly" Then
            radFourWeekly_body.Checked = True
        End If

        ' Checking a button above already raises its CheckedChanged handler, which calls
        ' PopulatePeriods; this call still fills the period combos when no button changed.
        Call PopulatePeriods()


        Me.Populated = True

PROC_EXIT:
        Exit Sub
PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(Err.Source) = "NORSAVEL" Then
            objError.Source = "frmPensionSubmission.PopulateForm"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
    End Sub

    Private Function PopulatePeriods() As Boolean
        Dim intNumPeriods As Integer
        Dim intPayPeriodStart As Integer
        Dim strPaySchedule As String

        On Error GoTo PROC_ERR

        ' These two values are handed to PopulateStartEndPeriods to fill both combos before the
        ' company's usual period is looked up.
        intNumPeriods = 1
        intPayPeriodStart = 53

        modReports.PopulateStartEndPeriods(intNumPeriods, intPayPeriodStart, cboStart, cboEnd)

        ' Any other state, including no frequency button checked, is treated as Monthly.
        If radWeekly_body.Checked Then
            strPaySchedule = "Weekly"
        ElseIf radTwoWeekly_body.Checked Then
            strPaySchedule = "2-weekly"
        ElseIf radFourWeekly_body.Checked Then
            strPaySchedule = "4-weekly"
        Else
            strPaySchedule = "Monthly"
        End If

        ' The period number left in intPayPeriodStart after this lookup is written to both combos,
        ' so start and end begin on the same period; if the lookup leaves it unchanged, both show
        ' 53.
        modGeneric.GetPopularPayPeriodForCurrentCompany(strPaySchedule, intPayPeriodStart)

        cboStart.Text = intPayPeriodStart
        cboEnd.Text = intPayPeriodStart

        Return True

PROC_EXIT:
        Exit Function
PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(Err.Source) = "NORSAVEL" Then
            objError.Source = "frmPensionSubmission.PopulatePeriods"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
    End Function

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose_close.Click
        Me.Close()
    End Sub

    '****************************************************************************************************
    'OnClick <Sub> Form Load
    'Load and initialise the module form.
    '****************************************************************************************************
    Private Sub frmPensionSubmission_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Errors re-raised by Initialise are not trapped here.
        Call Initialise()
    End Sub
    Private Sub PopulateCompanyList()
        Dim blnCompanyCanView As Boolean
        Dim blnHasTriviallyPayableEmployees As Boolean
        Dim lngSelectedItemIndex As Long
        Dim objEmployeesForCompany As clsEmployeesForCompanys

        On Error GoTo PROC_ERR

        Dim objCompanys As clsCompanys
        Dim CursorOriginal As System.Windows.Forms.Cursor = Windows.Forms.Cursor.Current
        Dim objCompany As VELRERIX.clsCompany
        ' Index the next added company will take in lstCompany; it only advances when a company is
        ' added, so it follows list positions, not positions in objCompanys.
        Dim currentpointer As Integer = 0


        ' The cursor saved above is restored at the end of a run that raises no error.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'get the Companys for the current user from the database
        objCompanys = New clsCompanys
        'Get and display the records
        blnCompanyCanView = modMain.ReturnCompaniesUserCanView(objCompanys)

        'add the companies and pks to the company and list
        With lstCompany
            .Items.Clear()
            ' Each company goes through the report filters below and is added only if the flag is
            ' still True after them.
            For Each objCompany In objCompanys.CollectionObj

                ' For report 114, a company is listed only when it has at most 2 employees. For
                ' example, 2 employees are listed and 3 are not. If the lookup fails, the company
                ' is not listed.
                If gObjReportValues.ReportId = 114 Then
                    objEmployeesForCompany = New clsEmployeesForCompanys
                    blnHasTriviallyPayableEmployees = False
                    If gobjVELRERIX.TorteTecSelectEmployeesForCompany(objCompany.PKCompany, True, objEmployeesForCompany) Then

                        If objEmployeesForCompany.Count > 2 Then
                            blnHasTriviallyPayableEmployees = False
                        Else
                            blnHasTriviallyPayableEmployees = True
                        End If
                    End If
                Else
                    blnHasTriviallyPayableEmployees = True
                End If

                ' For reports 129 and 130 this check replaces any earlier result: a company is
                ' listed only when its first CompanyExtension record has a ContractorUTR above
                ' zero, and it is dropped when the lookup fails.
                If gObjReportValues.ReportId = 129 Or gObjReportValues.ReportId = 130 Then
                    blnHasTriviallyPayableEmployees = False
                    Dim objCompanyExtension As New clsCompanyExtensions
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "company", CInt(objCompany.PKCompany), objCompanyExtension) Then
                        If objCompanyExtension.Item(1).ContractorUTR > 0 Then
                            blnHasTriviallyPayableEmployees = True
                        End If
                    End If
                End If

                If blnHasTriviallyPayableEmployees Then
                    ' Display text is the client number, a space and the name when a client number
                    ' exists, otherwise the name alone; the item key is the company PK as text,
                    ' which btnNext_event_Click converts back with CInt.
                    If Len(objCompany.ClientNumber) > 0 Then
                        'Long company name
                        .Items.Add(New DataItem(CStr(objCompany.PKCompany), CStr(objCompany.ClientNumber & " " & objCompany.CompanyName)))
                    Else
                        .Items.Add(New DataItem(CStr(objCompany.PKCompany), CStr(objCompany.CompanyName)))
                    End If

                    'set the selected item to the current company
                    If gobjGlobalData.CurrentCompany.PKCompany = objCompany.PKCompany Then
                        lngSelectedItemIndex = currentpointer
                    End If
                    currentpointer = currentpointer + 1
                End If

            Next objCompany

            'Then set the default
            If lngSelectedItemIndex > 0 Then
                If .Items.Count > 0 Then
                    .SelectedIndex = lngSelectedItemIndex
                End If
            Else
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End If

        End With

        'set the current Company record to the first available.
        If objCompanys.Count > 0 Then
            objCompany = objCompanys.Item(1) 'Collection's index base on 1
        End If

        System.Windows.Forms.Cursor.Current = CursorOriginal

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Dim objError As ErrObject
        objError = Err
        If UCase(Err.Source) = "NORSAVEL" Then
            objError.Source = "frmPensionSubmission.PopulateCompanyList"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Each frequency button rebuilds the period combos when its checked state changes; moving from
    ''' one button to another raises the event on both, so PopulatePeriods runs once for each.
    ''' </summary>
    Private Sub chkWeekly_p_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radWeekly_body.CheckedChanged
        PopulatePeriods()
    End Sub
    Private Sub chkMonthly_p_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radMonthly_body.CheckedChanged
        PopulatePeriods()
    End Sub
    Private Sub chkTwoWeekly_p_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radTwoWeekly_body.CheckedChanged
        PopulatePeriods()
    End Sub
    Private Sub chkFourWeekly_p_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radFourWeekly_body.CheckedChanged
        PopulatePeriods()
    End Sub

    '****************************************************************************************************
    '****************************************************************************************************
    Private Sub btnNext_event_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext_event.Click
        Dim selectedCompany As DataItem
        Dim transaction As NORSAVEL.GenLifePension.GenLifeTransaction = New NORSAVEL.GenLifePension.GenLifeTransaction()
        Dim responseAuthentiaction As NORSAVEL.GenLifePension.GenLifeAuthenticationResponse = New NORSAVEL.GenLifePension.GenLifeAuthenticationResponse()
        Dim responseUpload As NORSAVEL.GenLifePension.GenLifeUploadResponse = New NORSAVEL.GenLifePension.GenLifeUploadResponse()
        Dim papsisDocument As PAPDISDocument = New PAPDISDocument()
        Dim validationErrors As String = ""
        Dim i As Integer = 0
        Dim rstTemp As New ADODB.Recordset
        Dim lngBenTypeFK As Integer = 0
        Dim selectedIDs As List(Of Integer)




        selectedIDs = New Collections.Generic.List(Of Integer)

        ' The button is hidden and the animation and status label are shown while the submission
        ' runs.
        btnNext_event.Visible = False
        imgAnimate.Visible = True
        lblSending_hmega.Visible = True

        ' The PKs of all selected companies are copied into a list first, so the loop below works
        ' from a fixed set of IDs.
        While i <= (lstCompany.SelectedItems.Count - 1)
            selectedCompany = lstCompany.SelectedItems(i)
            selectedIDs.Add(CInt(selectedCompany.ID))
            i = i + 1
        End While

        ' The GenLife beneficiary type key is read once for all companies; if no row is found it
        ' stays 0 and 0 is passed on.
        If gobjVELRERIX.TorteTecSelectRecordset("SELECT lngPKBeneficiaryType FROM tblBeneficiaryType WHERE strBeneficiaryType = 'GenLife'", rstTemp, 1) Then
            If Not (rstTemp.BOF And rstTemp.EOF) Then
                rstTemp.MoveFirst()
                lngBenTypeFK = rstTemp.Fields("lngPKBeneficiaryType").Value
            End If
        End If
        ' The recordset is closed only when the query left it open.
        If rstTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rstTemp.Close()

        ' Companies are processed one after another, each through authenticate, PAPDIS generation,
        ' upload and error retrieval, with the label updated before each step.
        For Each intPKCompany As Integer In selectedIDs
            lblSending_hmega.Text = "Authenticating..."
            responseAuthentiaction = transaction.authenticate(intPKCompany)

            lblSending_hmega.Text = "Generating GenLife file..."
            ' The period selected in cboStart is passed as both the start and the end period.
            modPensions.GeneratePapdisObjectV1(intPKCompany, 1, CInt(cboStart.SelectedItem), CInt(cboStart.SelectedItem), lngBenTypeFK, papsisDocument)
            lblSending_hmega.Text = "Submitting..."
            responseUpload = transaction.submitPapdisXml(responseAuthentiaction, papsisDocument)
            lblSending_hmega.Text = "Retrieving response..."
            ' The result is fetched with the access token from this company's own authentication.
            ' The reply is JSON; each company's listed errors are added to validationErrors.
            Dim strCompanyErrors As String = transaction.getValidationErrors(responseUpload, responseAuthentiaction.strAccessToken)
            Dim objCompanyErrors As NORSAVEL.GenLifePension.GenLifeValidationErrorsResponse = Nothing
            ' An empty reply is taken as no errors for this company, and nothing is deserialised.
            If Len(strCompanyErrors) > 0 Then objCompanyErrors = New System.Web.Script.Serialization.JavaScriptSerializer().Deserialize(Of NORSAVEL.GenLifePension.GenLifeValidationErrorsResponse)(strCompanyErrors)
            If objCompanyErrors IsNot Nothing AndAlso objCompanyErrors.errors IsNot Nothing Then
                For Each objError As NORSAVEL.GenLifePension.GenLifeValidationError In objCompanyErrors.errors
                    ' Each error becomes one line: employer, employee and field separated by
                    ' spaces, then a colon and the message.
                    validationErrors = validationErrors & objError.employer & " " & objError.employee & " " & objError.field & ": " & objError.message & vbCrLf
                Next
            End If

        Next
        ' Any collected error text is shown in one warning; otherwise the animation image is
        ' replaced by the success tick.
        If Len(validationErrors) > 0 Then
            imgAnimate.Visible = False
            lblSending_hmega.Text = "Some companies returned validation errors."
            DisplayWarningMessage(validationErrors)
        Else
            imgAnimate.Image = My.Resources.SuccessTickPurple_50x50
            lblSending_hmega.Text = "All companies sucessfully submitted."
        End If

    End Sub
End Class
